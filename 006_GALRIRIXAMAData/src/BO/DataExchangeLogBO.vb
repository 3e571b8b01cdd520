' Reads and writes data exchange log records through a DataExchangeLogDAO and a typed
' DataExchangeLogDS. Reads fill the dataset with the DAO's select commands. Writes push the
' dataset's row changes through the DAO's adapter inside a ReadCommitted transaction begun on the
' DAO's connection. They commit on success and otherwise roll back before rethrowing as
' BOException.
Imports log4net
Imports GALRIRIX.AMA.Common

Namespace BO
Public Class DataExchangeLogBO
    Private Shared _opLog As ILog = OptimizationLog.Log
    Public Shared Function GetById(ByVal dataExchangeLogId As Guid) As DataExchangeLogDS

        _opLog.WarnFormat("{0} GetById", GetType(DataExchangeLogBO).Name)

        Dim dao As DAO.DataExchangeLogDAO = Nothing
        Try
            dao = New DAO.DataExchangeLogDAO(DB.g_Connection)
            dao.SelectCommand.AddWithValue("@data_exchange_log_id", dataExchangeLogId)

            Dim ds As New DataExchangeLogDS()
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении записи журнала обновлений", ex)
        End Try
    End Function


    Public Shared Function GetAll() As DataExchangeLogDS

        Dim dao As DAO.DataExchangeLogDAO = Nothing
        Try
            dao = New DAO.DataExchangeLogDAO(DB.g_Connection)

            Dim ds As New DataExchangeLogDS()
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении записей журнала обновлений", ex)
        End Try
    End Function

    Public Shared Sub Update(ByVal ds As DataExchangeLogDS)

        Dim dao As DAO.DataExchangeLogDAO = Nothing
        Try
            dao = New DAO.DataExchangeLogDAO(DB.g_Connection)
            dao.oleDBDA.UpdateCommand = dao.UpdateCommand
            ' The transaction is begun on the DAO's own connection and attached to the commands
            ' before Update, so all row changes commit or roll back together.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            ' Update sends each added or modified row of the dataset through the matching adapter
            ' command; unchanged rows are skipped.
            dao.oleDBDA.Update(ds)
            dao.trans.Commit()
        Catch ex As Exception
            If dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Произошла ошибка при обновлении записи журнала обновлений", ex)
        End Try
    End Sub

    ''' <summary>
    ''' conn lets a caller choose the connection the insert runs on; when it is omitted, the shared
    ''' DB.g_Connection is used.
    ''' </summary>
    Public Shared Sub Insert(ByVal ds As DataExchangeLogDS, Optional ByVal conn As IDbConnection = Nothing)
        If conn Is Nothing Then conn = DB.g_Connection
        Dim dao As DAO.DataExchangeLogDAO = Nothing
        Try
            dao = New DAO.DataExchangeLogDAO(conn)
            dao.oleDBDA.InsertCommand = dao.InsertCommand
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.Update(ds)
            dao.trans.Commit()
        Catch ex As Exception
            If dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Произошла ошибка при добавлении записи в журнал обновлений", ex)
        End Try
    End Sub

End Class
End Namespace
