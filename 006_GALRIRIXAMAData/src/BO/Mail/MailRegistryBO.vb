' Static business-object methods for outgoing mail registries. They create, read, renumber and
' update registry rows, and they also delete a registry together with the outgoing-mail references
' to it. Most methods build a MailRegistryDAO on the shared DB.g_Connection, select the command
' they need, and then fill a new MailRegistryDS, run a scalar query, or push row changes. Writes
' open their own ReadCommitted transaction and commit or roll back. The exception is UpdateAll,
' which can join a caller's transaction and leave commit and rollback to that caller. Delete runs
' a MailOutDAO and a MailRegistryDAO under one transaction, so the references go first and the
' registry row second. Data-access failures surface as BOException wrapping the cause.
Option Explicit On
Option Strict On

Imports log4net
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Data.DAO.Mail
Imports GALRIRIX.AMA.Common

Namespace BO.Mail
Public Class MailRegistryBO

    ''' <summary>
    ''' _opLog is the shared optimization logger and is used only by GetById. Log is specific to
    ''' this class and is used for Delete's debug trace.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log
    Protected Shared ReadOnly Log As log4net.ILog = LogManager.GetLogger(GetType(BO.Mail.MailRegistryBO))

    Public Shared Function Create(ByVal ds As MailRegistryDS) As Guid
        Dim mrDAO As MailRegistryDAO = Nothing
        Dim mrDT As DataTable
        Dim mrRow As MailRegistryDS.MailRegistryRow
        Try
            mrDAO = New MailRegistryDAO(DB.g_Connection)
            mrDAO.trans = mrDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            mrDAO.oleDBDA.InsertCommand.Transaction = mrDAO.trans

            ' The copy of the added rows must be taken before Update. Update is given the whole
            ' dataset, and once it accepts the rows in ds, a later GetChanges there would return
            ' Nothing.
            mrDT = ds.MailRegistry.GetChanges(DataRowState.Added)
            mrDAO.oleDBDA.Update(ds)

            ' The returned ID comes from the first row of the copy taken above; with several new
            ' rows, only the first row's registry_id is returned.
            mrRow = CType(mrDT.Rows(0), MailRegistryDS.MailRegistryRow)

            mrDAO.trans.Commit()
            Return mrRow.registry_id
        Catch ex As Exception
            If mrDAO IsNot Nothing AndAlso mrDAO.trans IsNot Nothing Then mrDAO.trans.Rollback()
            Throw New BOException("Ошибка при создании записи о почтовом реестре", ex)
        End Try
    End Function

    Public Shared Function Create396(ByVal ds As MailRegistryDS) As Guid
        Dim dao As MailRegistryDAO = Nothing
        Try
            dao = New MailRegistryDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Insert396Command is swapped in before the transaction is attached, because the
            ' transaction must sit on the command the adapter will actually run.
            dao.oleDBDA.InsertCommand = dao.Insert396Command
            dao.oleDBDA.InsertCommand.Transaction = dao.trans

            dao.oleDBDA.Update(ds.MailRegistry.GetChanges(DataRowState.Added))

            ' Update was given only a copy of the added rows, so ds still holds them as Added and
            ' this second GetChanges finds the same first row.
            Dim mr As MailRegistryDS.MailRegistryRow = CType(ds.MailRegistry.GetChanges(DataRowState.Added).Rows(0), MailRegistryDS.MailRegistryRow)

            dao.trans.Commit()

            Return mr.registry_id
        Catch ex As Exception
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при создании записи о почтовом реестре", ex)
        End Try
    End Function

    Public Shared Function NewMailRegistryRow(ByVal ds As MailRegistryDS) As MailRegistryDS.MailRegistryRow
        Dim mrRow As MailRegistryDS.MailRegistryRow = ds.MailRegistry.NewMailRegistryRow
        ' The key is assigned here, but the row is not added to ds.MailRegistry; the caller must
        ' add it before calling Create or Create396.
        mrRow.registry_id = Guid.NewGuid
        Return mrRow
    End Function

    Public Shared Function GetById(ByVal manProcID As Guid, ByVal mailRegistryID As Guid) As MailRegistryDS
        _opLog.WarnFormat("{0} GetById", GetType(MailRegistryBO).Name)
        Try
            Dim dao As New MailRegistryDAO(DB.g_Connection)
            Dim ds As New MailRegistryDS
            dao.oleDBDA.SelectCommand = dao.SelectbyIDCommand
            ' Both the procedure ID and the registry ID are bound, manproc first and registry
            ' second, so a row matches only within its own procedure.
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))

            dao.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBCommon.DBValue(mailRegistryID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении реестра исходящих писем", ex)
        End Try
    End Function

    Public Shared Function GetByFilter(manProcID As Guid, ByVal where As String, ByVal parameters As ArrayList) As MailRegistryDS
        Try
            Dim dao As New MailRegistryDAO(DB.g_Connection)
            Dim ds As New MailRegistryDS
            dao.oleDBDA.SelectCommand = dao.SelectByFilterCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))

            ' The rewrite works like the one in MailAgreementBO.GetByFilter: "WHERE" in the
            ' caller's clause becomes "AND", appended after SelectByFilterCommand's own condition.
            ' The caller's parameters follow @manproc_id in the collection.
            If where <> String.Empty Then
                For Each p As IDbDataParameter In parameters
                    dao.oleDBDA.SelectCommand.Parameters.Add(p)
                Next

                where = where.Replace("WHERE", "AND")
                dao.oleDBDA.SelectCommand.CommandText += where
            End If

            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка реестров исходящих писем", ex)
        End Try
    End Function

    ''' <summary>
    ''' The next registry number is the last one plus one. DBNull gives 1, and so does a query that
    ''' returns no row, because Nothing converts to 0 through CType. For example, a last number of 7
    ''' gives 8.
    ''' </summary>
    Public Shared Function GetNextRegistryNumber(manProcID As Guid) As Long
        Dim val As Object
        ' The DAO is built outside the Try, so a failure in its constructor propagates without the
        ' BOException wrapper.
        Dim dao As New MailRegistryDAO(DB.g_Connection)
        Try
            dao.GetLastReestrNumberCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
            val = dao.GetLastReestrNumberCommand.ExecuteScalar()
            Try
                If IsDBNull(val) Then
                    Return 1
                Else
                    Return CType(val, Long) + 1
                End If
            Catch
                ' A value that cannot be converted to Long also restarts numbering at 1 instead of
                ' raising an error. Failures of the query itself still become BOException.
                Return 1
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера реестра исходящих писем", ex)
        End Try
    End Function

    Public Shared Sub Update(ByVal ds As MailRegistryDS)
        Dim regDAO As MailRegistryDAO = Nothing
        Try
            regDAO = New MailRegistryDAO(DB.g_Connection)
            regDAO.trans = regDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            regDAO.oleDBDA.UpdateCommand.Transaction = regDAO.trans
            ' GetChanges is called twice, once for the null test and once for the copy sent to the
            ' adapter. Only rows in the Modified state are written.
            If ds.GetChanges(DataRowState.Modified) IsNot Nothing Then regDAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            regDAO.trans.Commit()
        Catch ex As Exception
            If regDAO IsNot Nothing AndAlso regDAO.trans IsNot Nothing Then regDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении записи почтового реестра", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal mailRegistryID As Guid, ByVal manprocID As Guid)
        Log.DebugFormat("Удаление почтового реестра ID: {0}", mailRegistryID)
        Dim mailoutDAO As MailOutDAO = Nothing
        Try
            Log.DebugFormat("Удалить ссылки на почтовый реестр: {0}", mailRegistryID)

            mailoutDAO = New MailOutDAO(DB.g_Connection)
            mailoutDAO.trans = mailoutDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' This transaction is the one shared by both deletes below; committing or rolling it
            ' back covers the link removal and the registry removal together.
            mailoutDAO.DeleteFromMailRegistryCommand.Transaction = mailoutDAO.trans

            mailoutDAO.DeleteFromMailRegistryCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))
            mailoutDAO.DeleteFromMailRegistryCommand.AddWithValue("@mail_registry_id", DBCommon.DBValue(mailRegistryID))
            'удаление ссылок на реестр
            Dim results As Integer = mailoutDAO.DeleteFromMailRegistryCommand.ExecuteNonQuery()

            Dim mrDAO As New MailRegistryDAO(DB.g_Connection)
            ' The second DAO adopts the first DAO's transaction instead of opening its own, so
            ' both deletes are part of a single unit of work.
            mrDAO.trans = mailoutDAO.trans
            mrDAO.DeleteCommand.Transaction = mailoutDAO.trans

            mrDAO.DeleteCommand.AddWithValue("@registry_id", DBCommon.DBValue(mailRegistryID))
            mrDAO.DeleteCommand.ExecuteNonQuery()

            mailoutDAO.trans.Commit()

            ' These debug lines are written only after the commit, so they appear only when both
            ' deletes succeeded.
            Log.DebugFormat("Ссылки на почтовый реестр ID: {0} удалены из таблицы MailOut, удалено ссылок: {1}", mailRegistryID, results)
            Log.DebugFormat("Почтовый реестре с ID: {0} удален ", mailRegistryID)
        Catch ex As Exception
            ' Rollback goes through mailoutDAO.trans because that is the only transaction object
            ' begun in this method.
            If mailoutDAO IsNot Nothing AndAlso mailoutDAO.trans IsNot Nothing Then mailoutDAO.trans.Rollback()
            Throw New BOException($"Ошибка при удалении записи почтового реестра с ID: {mailRegistryID}, ID процедуры: {manprocID}", ex)
        End Try

    End Sub

    Public Shared Sub UpdateMailCountByRegistryId(manProcId As Guid, registryId As Guid, mailCount As Integer)
        Dim regDAO As MailRegistryDAO = Nothing
        Try
            regDAO = New MailRegistryDAO(DB.g_Connection)
            regDAO.trans = regDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' UpdateRegistryIdCommand replaces the adapter's UpdateCommand and is executed
            ' directly, not through adapter.Update. Its parameters are added in the order
            ' mail_count, manproc_id, registry_id.
            regDAO.oleDBDA.UpdateCommand = regDAO.UpdateRegistryIdCommand
            regDAO.oleDBDA.UpdateCommand.Transaction = regDAO.trans
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@mail_count", DBCommon.DBValue(mailCount))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryId))
            regDAO.oleDBDA.UpdateCommand.ExecuteNonQuery()

            regDAO.trans.Commit()
        Catch ex As Exception
            If regDAO IsNot Nothing AndAlso regDAO.trans IsNot Nothing Then regDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении количества записей в реестре исходящих писем", ex)
        End Try
    End Sub

    Public Shared Sub UpdateRussianPostIdByRegistryId(russian_post_id As String, registry_id As Guid)
        Dim regDAO As MailRegistryDAO = Nothing
        Try
            regDAO = New MailRegistryDAO(DB.g_Connection)
            regDAO.trans = regDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The update follows the same direct-execution pattern; only russian_post_id changes,
            ' for the single registry_id given.
            regDAO.oleDBDA.UpdateCommand = regDAO.UpdateRussianPostIdByRegistryId
            regDAO.oleDBDA.UpdateCommand.Transaction = regDAO.trans
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@russian_post_id", DBCommon.DBValue(russian_post_id))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(registry_id))
            regDAO.oleDBDA.UpdateCommand.ExecuteNonQuery()

            regDAO.trans.Commit()
        Catch ex As Exception
            If regDAO IsNot Nothing AndAlso regDAO.trans IsNot Nothing Then regDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении поля russian_post_id", ex)
        End Try
    End Sub

    Public Shared Sub UpdateRussianPostInfoByRegistryId(russian_post_batch_amount As Double, _
                                                        russian_post_batch_name As String, _
                                                        postoffice_code As String, _
                                                        postoffice_address As String, _
                                                        registry_id As Guid)
        Dim regDAO As MailRegistryDAO = Nothing
        Try
            regDAO = New MailRegistryDAO(DB.g_Connection)
            regDAO.trans = regDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' The update follows the same pattern and writes four values for one registry. The
            ' parameters are added in the order they are listed, ending with registry_id.
            regDAO.oleDBDA.UpdateCommand = regDAO.UpdateRussianPostInfoByRegistryId
            regDAO.oleDBDA.UpdateCommand.Transaction = regDAO.trans
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@russian_post_batch_amount", DBCommon.DBValue(russian_post_batch_amount))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@russian_post_batch_name", DBCommon.DBValue(russian_post_batch_name))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@postoffice_code", DBCommon.DBValue(postoffice_code))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@postoffice_address", DBCommon.DBValue(postoffice_address))
            regDAO.oleDBDA.UpdateCommand.AddWithValue("@registry_id", DBCommon.DBValue(registry_id))
            regDAO.oleDBDA.UpdateCommand.ExecuteNonQuery()

            regDAO.trans.Commit()
        Catch ex As Exception
            If regDAO IsNot Nothing AndAlso regDAO.trans IsNot Nothing Then regDAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении полей russian_post_batch_amount, russian_post_batch_name", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the mail count stored for the registry. It is 0 for DBNull, for no row (Nothing
    ''' converts to 0), and for a value that fails the Integer conversion.
    ''' </summary>
    Public Shared Function GetMailCountByRegistryId(manProcId As Guid, registryId As Guid) As Integer
        Dim val As Object
        Dim dao As New MailRegistryDAO(DB.g_Connection)
        Try
            dao.GetMailCountByRegistryIdCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            dao.GetMailCountByRegistryIdCommand.AddWithValue("@registry_id", DBCommon.DBValue(registryId))
            val = dao.GetMailCountByRegistryIdCommand.ExecuteScalar()
            Try
                If IsDBNull(val) Then
                    Return 0
                Else
                    Return CType(val, Integer)
                End If
            Catch
                Return 0
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества записей в реестре исходящих писем", ex)
        End Try
    End Function

    ''' <summary>
    ''' Applies inserts, updates and deletes for ds.MailRegistry. When tr is supplied, the work
    ''' joins that transaction and the caller owns commit and rollback; otherwise this method opens
    ''' and finishes its own transaction.
    ''' </summary>
    Public Shared Sub UpdateAll(ByVal ds As MailRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
        Dim dao As New MailRegistryDAO(DB.g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.DeleteCommand.Transaction = dao.trans
            ' A @registry_id Guid parameter without a value, naming the registry_id column, is
            ' added to DeleteCommand before any Update can run it. Each call builds a new DAO, so
            ' the parameter is added once per DAO.
            dao.oleDBDA.DeleteCommand.AddParameterWithoutValue("@registry_id", DbType.Guid, 0, "registry_id")

            ' Added, Modified and Deleted rows are sent as three separate Update calls in that
            ' order, and any state with no rows is skipped. For example, one new row and one
            ' deleted row lead to two Update calls.
            If ds.MailRegistry.GetChanges(DataRowState.Added) IsNot Nothing Then dao.oleDBDA.Update(ds.MailRegistry.GetChanges(DataRowState.Added))

            If ds.MailRegistry.GetChanges(DataRowState.Modified) IsNot Nothing Then dao.oleDBDA.Update(ds.MailRegistry.GetChanges(DataRowState.Modified))

            If ds.MailRegistry.GetChanges(DataRowState.Deleted) IsNot Nothing Then dao.oleDBDA.Update(ds.MailRegistry.GetChanges(DataRowState.Deleted))
            If tr Is Nothing Then dao.trans.Commit()
        Catch ex As Exception
            ' With a caller-supplied transaction, nothing is rolled back here; the caller receives
            ' the BOException and decides.
            If tr Is Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении почтового реестра", ex)
        End Try
    End Sub

End Class

End Namespace
