' Static methods that create, check, delete and list links between a manager and a debtor. Each
' method builds a new ManagerDeptorDAO, binds the two Guid parameters to one of its commands and
' runs it. The DAO uses the shared DB.g_Connection unless a connection is passed in. Transactions
' come from the caller where one is given. Only the Guid-based Create opens, commits and rolls
' back its own transaction when none is given.
Imports GALRIRIX.AMA.Data.DAO
Imports System.Data
Imports GALRIRIX.AMA.Data.Base

Namespace BO

Public Class ManagerDeptorBO
    ' Сохранение набора свойств сведений об управляющем
    Public Shared Sub Create(ByVal tr As IDbTransaction, ByVal table As DataTable)
        ' Only the adapter's InsertCommand is enlisted in tr, so the rows written here are
        ' expected to be inserts.
        Dim dao As ManagerDeptorDAO = New ManagerDeptorDAO(DB.g_Connection)
        dao.oleDBDA.InsertCommand.Transaction = tr
        Dim ds As ManagerDeptorDS = New ManagerDeptorDS()
        ' Merge keeps the row states from table, so DataAdapter.Update sends each Added row
        ' through the InsertCommand.
        ds.ManagerDeptor.Merge(table)
        dao.oleDBDA.Update(ds)
    End Sub

    ''' <summary>Добавление связи управляющего и должника</summary>
    ''' <param name="managerId">Идентификатор управляющего</param>
    ''' <param name="debtorId">Идентификатор должника</param>
    Public Shared Sub Create(ByVal managerId As Guid, _
                             ByVal debtorId As Guid, _
                             Optional ByVal tr As IDbTransaction = Nothing)
        Dim oDAO As New ManagerDeptorDAO(DB.g_Connection)
        Try
            If tr IsNot Nothing Then
                oDAO.trans = tr
            Else
                ' With no caller transaction, this method owns a ReadCommitted transaction on the
                ' DAO's connection and must finish it itself.
                oDAO.trans = oDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If
            ' The DAO's InsertTempCommand becomes the insert statement, and the transaction is
            ' then attached to it.
            oDAO.InsertCommand = oDAO.InsertTempCommand
            oDAO.InsertCommand.Transaction = oDAO.trans
            oDAO.InsertCommand.AddWithValue("@manager_id", managerId)
            oDAO.InsertCommand.AddWithValue("@deptor_id", debtorId)
            oDAO.InsertCommand.ExecuteNonQuery()

            ' A caller-supplied transaction is never committed here; the caller decides its
            ' outcome.
            If tr Is Nothing Then oDAO.trans.Commit()
        Catch ex As Exception
            ' The rollback is only for the transaction opened above; the bare Throw rethrows the
            ' original exception unchanged.
            If tr Is Nothing Then oDAO.trans.Rollback()
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' True when at least one row links the pair, so a count of 2 also gives True. Without tr the
    ''' query runs outside any transaction, and any failure is wrapped in a BOException.
    ''' </summary>
    Public Shared Function IsExist(ByVal ManagerId As Guid, ByVal DeptorId As Guid, _
    Optional ByVal tr As IDbTransaction = Nothing) As Boolean
        Try
            Dim oDAO As New ManagerDeptorDAO(DB.g_Connection)
            If tr IsNot Nothing Then
                oDAO.selectCountCommand.Transaction = tr
            End If
            oDAO.selectCountCommand.AddWithValue("@manager_id", ManagerId)
            oDAO.selectCountCommand.AddWithValue("@deptor_id", DeptorId)
            Return CLng(oDAO.selectCountCommand.ExecuteScalar()) > 0
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка предприятий управляющего", ex)
        End Try
    End Function

    ''' <summary>
    ''' tr is required here, and both ids go through DBCommon.DBValue before binding, unlike in the
    ''' other methods.
    ''' </summary>
    Public Shared Sub Delete(ByVal managerId As Guid, ByVal debtorId As Guid, ByVal tr As IDbTransaction)
        Dim oDAO As New ManagerDeptorDAO(DB.g_Connection)

        oDAO.DeleteCommand.Transaction = tr
        oDAO.DeleteCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
        oDAO.DeleteCommand.AddWithValue("@deptor_id", DBCommon.DBValue(debtorId))
        oDAO.DeleteCommand.ExecuteNonQuery()
    End Sub

    ' Возвращение идентификаторов управляющих по должнику
    Public Shared Function GetManagersByDeptorId(ByVal deptorId As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Guid()
        Dim result As New List(Of Guid)

        Dim dataReader As IDataReader = Nothing
        Try
            Dim dao As New ManagerDeptorDAO(DB.g_Connection)

            ' The Using disposes the command once the reader is finished with it.
            Using dao.selectManagersByDeptor
                dao.selectManagersByDeptor.AddWithValue("@deptor_id", deptorId)
                If tr IsNot Nothing Then
                    dao.selectManagersByDeptor.Transaction = tr
                End If
                dataReader = dao.selectManagersByDeptor.ExecuteReader()

                Using dataReader
                    Do While dataReader.Read
                        ' Column 0 of each row must hold a Guid, or GetGuid throws and the error
                        ' is wrapped below.
                        result.Add(dataReader.GetGuid(0))
                    Loop
                    dataReader.Close()
                End Using
            End Using
        Catch ex As Exception
            ' Closes a reader left open when reading fails part-way, before the error is rethrown.
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            Throw New BOException("Произошла ошибка при получении управляющих по должнику", ex)
        End Try

        ' Returns an empty array when the debtor has no managers.
        Return result.ToArray()
    End Function

    ''' <summary>
    ''' Возвращение идентификаторов управляющих по должнику
    ''' </summary>
    ''' <param name="deptorId">Идентификатор должника</param>
    ''' <param name="connection">Соединение, использущееся для подключения к базе данных</param>
    ''' <returns>Идентификаторы управляющих</returns>
    ''' <remarks>Если <paramref name="connection"/> - Nothing, то используется общее соединение DB.g_Connection</remarks>
    Public Shared Function GetManagersByDeptorId(ByVal deptorId As Guid, Optional ByVal connection As IDbConnection = Nothing) As Guid()
        Dim result As New List(Of Guid)

        Dim dataReader As IDataReader = Nothing
        Try
            If connection Is Nothing Then
                ' Falls back to the shared connection; this overload never enlists in a
                ' transaction.
                connection = DB.g_Connection
            End If
            Dim dao As New ManagerDeptorDAO(connection)

            Using dao.selectManagersByDeptor
                dao.selectManagersByDeptor.AddWithValue("@deptor_id", deptorId)
                dataReader = dao.selectManagersByDeptor.ExecuteReader()
                Using dataReader
                    Do While dataReader.Read
                        result.Add(dataReader.GetGuid(0))
                    Loop
                    dataReader.Close()
                End Using
            End Using
        Catch ex As Exception
            If dataReader IsNot Nothing AndAlso Not dataReader.IsClosed Then dataReader.Close()
            Throw New BOException("Произошла ошибка при получении управляющих по должнику", ex)
        End Try

        Return result.ToArray()
    End Function

End Class

End Namespace
