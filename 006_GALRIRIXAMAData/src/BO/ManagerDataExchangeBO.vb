' Reads and updates each manager's consent to data exchange offers, stored as rows in the
' ManagerDataExchange table of a DataExchangeDS. Each method creates a new ManagerDataExchangeDAO
' on a connection, binds named parameters to one of its commands, and then either fills a new
' DataExchangeDS or runs a non-query. Methods that take an optional connection and transaction
' resolve them through GetConnectionByArgs and attach the transaction to the command, so callers
' can group several calls into one transaction. The other methods use the shared DB.g_Connection
' with no transaction. Any failure is rethrown as a BOException wrapping the original exception.
Namespace BO
    Public Class ManagerDataExchangeBO



        Protected Shared ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ManagerDataExchangeBO))
#Region "Дата обмен с приложением"

        ''' <summary>
        ''' Creates a row matching the table's schema; the typed NewXRow call does not add it to the
        ''' table, so the caller must add it.
        ''' </summary>
        Public Shared Function NewManagerDataExchangeRow(ByVal ds As DataExchangeDS) As DataExchangeDS.ManagerDataExchangeRow

            Return ds.ManagerDataExchange.NewManagerDataExchangeRow()

        End Function

        ''' <summary>
        ''' Loads every row through the DAO's SelectAllCommand on the shared connection, with no
        ''' transaction.
        ''' </summary>
        Public Shared Function GetAll() As DataExchangeDS

            Try

                Dim m_ManagerDataExchangeDAO As New Data.DAO.DataExchange.ManagerDataExchangeDAO(DB.g_Connection)

                Dim managerDataExchangeDB As New DataExchangeDS
                m_ManagerDataExchangeDAO.oleDBDA.SelectCommand = m_ManagerDataExchangeDAO.SelectAllCommand

                m_ManagerDataExchangeDAO.oleDBDA.Fill(managerDataExchangeDB)

                Return managerDataExchangeDB

            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных о согласии всех АУ в БД с публичными офертами", ex)
            End Try

        End Function

        Public Shared Function GetByManagerId(ByVal managerId As Guid, Optional conn As IDbConnection = Nothing, Optional tr As IDbTransaction = Nothing) As DataExchangeDS
            Dim connection As IDbConnection = Data.DBCommon.GetConnectionByArgs(conn, tr)
            Try
                Dim m_ManagerDataExchangeDAO As New Data.DAO.DataExchange.ManagerDataExchangeDAO(connection)

                Dim managerDataExchangeDB As New DataExchangeDS
                ' The Using block disposes the DAO's select command once Fill has returned, so
                ' each call binds @manager_id on a fresh DAO.
                Using m_ManagerDataExchangeDAO.SelectCommand
                    m_ManagerDataExchangeDAO.oleDBDA.SelectCommand = m_ManagerDataExchangeDAO.SelectCommand
                    m_ManagerDataExchangeDAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", Data.DBCommon.DBValue(managerId))

                    ' The transaction is assigned even when it is Nothing, so the select runs
                    ' inside the caller's transaction whenever one is passed.
                    m_ManagerDataExchangeDAO.oleDBDA.SelectCommand.Transaction = tr
                    m_ManagerDataExchangeDAO.oleDBDA.Fill(managerDataExchangeDB)
                End Using
                Return managerDataExchangeDB
            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных о согласии АУ с публичными офертами", ex)
            End Try

        End Function

        ''' <summary>
        ''' Writes both consent flags from the row, together with a combined status byte derived
        ''' from them, for the row's manager_id.
        ''' </summary>
        Public Shared Sub UpdateAcceptStatusByManagerId(ByVal row As DataExchangeDS.ManagerDataExchangeRow,
                                                        Optional conn As IDbConnection = Nothing,
                                                        Optional tr As IDbTransaction = Nothing)
            Dim connection As IDbConnection = Data.DBCommon.GetConnectionByArgs(conn, tr)
            Try
                Dim cmd As IDbCommand = New Data.DAO.DataExchange.ManagerDataExchangeDAO(connection).UpdateAcceptStatusByManagerIdCommand
                Using cmd
                    cmd.AddWithValue("@is_accept_data_mart", Data.DBCommon.DBValue(row.is_accept_data_mart))
                    cmd.AddWithValue("@is_accept_access", Data.DBCommon.DBValue(row.is_accept_access))
                    ' The status comes from GetAcceptStatus rather than a stored column, so the
                    ' written status always agrees with the two flags written beside it.
                    cmd.AddParameterWithValue("@is_accept_status", GetAcceptStatus(row), DbType.Byte)
                    cmd.AddWithValue("@manager_id", Data.DBCommon.DBValue(row.manager_id))
                    cmd.Transaction = tr

                    cmd.ExecuteNonQuery()
                End Using

            Catch ex As Exception
                Throw New BOException("Ошибка при обновлении данных о согласии АУ с публичными офертами", ex)
            End Try

        End Sub

        ''' <summary>
        ''' Maps the flags to a status code. With data mart True and access True it returns 3; with
        ''' data mart True and access False it returns 1; with data mart False it returns 0 whatever
        ''' access is. IsAcceptAccess (2) is therefore never returned.
        ''' </summary>
        Private Shared Function GetAcceptStatus(ByVal row As DataExchangeDS.ManagerDataExchangeRow) As Byte
            If (row.is_accept_data_mart AndAlso row.is_accept_access) Then
                Return IsAcceptAllOffers
            ElseIf row.is_accept_data_mart Then
                Return IsAcceptDataMart
            End If
            Return IsNotAccept
        End Function
        ''' <summary>
        ''' Binds only the data mart flag and the manager id, with no combined status. It always
        ''' runs on the shared connection outside any transaction.
        ''' </summary>
        Public Shared Sub UpdateIsAcceptDatamart(ByVal managerId As Guid, ByVal isAcceptDatamart As Boolean)

            Try
                Dim m_managerDataExchangeDAO As New Data.DAO.DataExchange.ManagerDataExchangeDAO(DB.g_Connection)
                Dim cmd As IDbCommand = m_managerDataExchangeDAO.GetUpdateIsAcceptDatamartCommand()
                Using cmd
                    cmd.AddParameterWithValue("@is_accept_data_mart", isAcceptDatamart, DbType.Boolean)
                    cmd.AddParameterWithValue("@manager_id", managerId, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при изменении значения параметра согласия на передачу данных, на витрину данных.", ex)
            End Try

        End Sub



        ''' <summary>
        ''' The values are powers of two, so with Flags they can be combined with Or and tested bit
        ''' by bit.
        ''' </summary>
        <Flags>
        Public Enum DraftCreateOptions
            None = 0
            NoCreate = 1
            SkipWithOutCreditorData = 2
            CreateAll = 4
        End Enum

        <Flags>
        Public Enum OfferAcceptStatus
            None = 0
            NotAccept = 1
            DataMartAccept = 2
            BankroTechAccept = 4
        End Enum

        Public Const IsNotAccept As Byte = 0
        Public Const IsAcceptDataMart As Byte = 1
        Public Const IsAcceptAccess As Byte = 2
        Public Const IsAcceptAllOffers As Byte = 3

#End Region

    End Class
End Namespace
