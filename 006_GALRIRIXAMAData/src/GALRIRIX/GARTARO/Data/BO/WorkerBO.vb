' Reads, writes and reports worker rows held in a typed WorkerDS. Most methods create a fresh
' WorkerDAO on the shared g_Connection (or a connection passed in), point the DAO adapter at one
' of its prepared commands, bind parameters and then fill or update the dataset. Most read methods
' pass the filled dataset through PrepareWorkerDS, which sets procedurename on each fired worker
' whose dismissal date falls inside one of the debtor's manager procedures. Write methods open
' their own ReadCommitted transaction unless a caller's transaction is given. Errors are rethrown
' as BOException with the original exception inside.
Imports GALRIRIX.AMA.Data
Imports System.Xml
Imports GARTARO.DBHelpers
Imports GARTARO.DBHelpers.Controllers
Imports log4net
Imports GALRIRIX.GARTARO.Common

Namespace Global.GALRIRIX.AMA.Data.BO
Public Class WorkerBO

    ''' <summary>
    ''' Shared by all callers; GetById writes a warning to it on every call.
    ''' </summary>
    Private Shared _opLog As ILog = OptimizationLog.Log()
    ''' <summary>
    ''' Builds a detached row with a fresh worker_id; the caller still has to add it to
    ''' dsWorker.Worker before Create or CreateWorkers can see it as an Added row.
    ''' </summary>
    Public Shared Function NewWorkerRow(dsWorker As WorkerDS) As WorkerDS.WorkerRow
        Dim row1 As WorkerDS.WorkerRow = dsWorker.Worker.NewWorkerRow()
        row1.worker_id = Guid.NewGuid
        NewWorkerRow = row1
    End Function
    ''' <summary>
    ''' Lists the only columns that the generated insert and update commands in CreateNewMethod and
    ''' UpdateNewMethod write. Other columns of the table, such as the name parts, fired or
    ''' procedurename, are not sent by those commands. Returns Nothing for a null dataset.
    ''' </summary>
    Public Shared Function GetDataColumnByDB(ds As WorkerDS) As DataColumn()
        If ds Is Nothing Then Return Nothing

        Return {
            ds.Worker.worker_idColumn,
            ds.Worker.positionColumn,
            ds.Worker.date_notificationColumn,
            ds.Worker.order_dateColumn,
            ds.Worker.order_numberColumn,
            ds.Worker.deptor_idColumn,
            ds.Worker.contact_idColumn,
            ds.Worker.is_member_assemblyColumn,
            ds.Worker.snilsColumn
        }
    End Function

    ''' <summary>
    ''' Inserts every Added worker row and returns the worker_id of the first one. When tr is given,
    ''' the caller owns the commit and the rollback. When it is not, this method commits on success
    ''' and rolls back on any failure.
    ''' </summary>
    Public Shared Function Create(ds As WorkerDS, Optional tr As IDbTransaction = Nothing) As Guid
        Dim dao As New DAO.WorkerDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            ' GetChanges returns a copy, so the Update below accepts changes only on that copy.
            ' The rows in ds stay Added, which is why the same call on the next line can still
            ' find them.
            Dim changedRows As WorkerDS.WorkerDataTable = ds.Worker.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(changedRows)
            ' With no Added rows, GetChanges returns Nothing and the Update above already fails,
            ' so control reaches the Catch block instead of this line.
            Dim changedRow As WorkerDS.WorkerRow = ds.Worker.GetChanges(DataRowState.Added).Rows(0)
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
            Return changedRow.worker_id
        Catch ex As Exception
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании работника", ex)
        End Try
    End Function
    ''' <summary>
    ''' Does the same as Create, except the DAO insert command is replaced by one built from the
    ''' nine columns of GetDataColumnByDB.
    ''' </summary>
    Public Shared Function CreateNewMethod(ds As WorkerDS, Optional tr As IDbTransaction = Nothing) As Guid
        Dim dao As New DAO.WorkerDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            ' The generated command must get the transaction on the next line, after it is
            ' assigned; setting it first would be lost when the command is replaced.
            dao.oleDBDA.InsertCommand = Global.GARTARO.DBHelpers.Controllers.CommandController.GetInsertCommand(g_Connection, ds.Worker.TableName, GetDataColumnByDB(ds))
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            Dim changedRows As WorkerDS.WorkerDataTable = ds.Worker.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(changedRows)

            Dim changedRow As WorkerDS.WorkerRow = ds.Worker.GetChanges(DataRowState.Added).Rows(0)
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
            Return changedRow.worker_id
        Catch ex As Exception
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании работника", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the names of all debtors where contactId appears as a worker, one entry per matching
    ''' worker row. Uses g_Connection directly with no transaction, and returns an empty list when
    ''' nothing matches.
    ''' </summary>
    Public Shared Function GetDeptorNames(contactId As Guid) As IEnumerable(Of String)
        Const COMMANDTEXT As String = "SELECT D.name AS name FROM Worker W INNER JOIN Deptor D ON W.deptor_id = D.deptor_id WHERE W.contact_id=@contact_id"
        Try
            Using cmd As IDbCommand = g_Connection.CreateCommand()
                cmd.CommandText = COMMANDTEXT
                cmd.AddWithValue("@contact_id", contactId)
                Using reader As IDataReader = cmd.ExecuteReader()
                    Dim result As New List(Of String)
                    While reader.Read()
                        Dim buf = reader("name")
                        result.Add(buf)
                    End While

                    Return result
                End Using
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении имён должников, у которых контрагент является работником", ex)
        End Try

    End Function
    ''' <summary>
    ''' Like Create, but returns nothing and exits before opening any transaction when there are no
    ''' Added rows. A second save of the same unchanged dataset therefore inserts the rows again,
    ''' because ds itself is never accepted.
    ''' </summary>
    Public Shared Sub CreateWorkers(ds As WorkerDS, Optional tr As IDbTransaction = Nothing)
        Dim dao As New DAO.WorkerDAO(g_Connection)
        Try
            Dim changedRows As DataTable = ds.Worker.GetChanges(DataRowState.Added)
            If changedRows Is Nothing OrElse changedRows.Rows.Count = 0 Then
                'здесь не было изменений
                Exit Sub
            End If

            If tr IsNot Nothing Then
                dao.trans = tr
            Else
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            ' A second copy is taken because the first copy is only typed as DataTable. The
            ' adapter accepts changes only on this copy.
            Dim changedRowsTable As WorkerDS.WorkerDataTable = ds.Worker.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(changedRowsTable)
            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            ' As in Create, a caller-supplied transaction is left to the caller.
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при сохранении данных работников должника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only Modified rows, through the DAO update command, in its own transaction. When
    ''' nothing is modified, the empty transaction is still committed.
    ''' </summary>
    Public Shared Sub Update(ds As WorkerDS)
        Dim dao As DAO.WorkerDAO = Nothing
        Try
            dao = New DAO.WorkerDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            ' Taking the copy from the whole dataset means rows in ds keep their Modified state
            ' after a successful save.
            Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
            If changes IsNot Nothing Then dao.oleDBDA.Update(changes)
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении работника", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as Update, but the update command is generated from the GetDataColumnByDB
    ''' columns and matches rows on worker_id.
    ''' </summary>
    Public Shared Sub UpdateNewMethod(ds As WorkerDS)
        Dim dao As DAO.WorkerDAO = Nothing
        Try
            dao = New DAO.WorkerDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.oleDBDA.UpdateCommand = Global.GARTARO.DBHelpers.Controllers.CommandController.GetUpdateCommand(g_Connection, ds.Worker.TableName, GetDataColumnByDB(ds), {ds.Worker.worker_idColumn})
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            Dim changes As DataSet = ds.GetChanges(DataRowState.Modified)
            If changes IsNot Nothing Then dao.oleDBDA.Update(changes)
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении работника", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sends the whole dataset, so inserts, updates and deletes all run in one transaction. Each of
    ''' the three DAO commands is enlisted first, so every change kind commits or rolls back
    ''' together.
    ''' </summary>
    Public Shared Sub UpdateAll(ds As WorkerDS)
        Dim dao As DAO.WorkerDAO = Nothing
        Try
            dao = New DAO.WorkerDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.DeleteCommand.Transaction = dao.trans

            dao.oleDBDA.Update(ds)
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении таблицы работников", ex)
        End Try
    End Sub
    ''' <summary>
    ''' FilterString is raw SQL condition text. It is appended after WHERE to the select-all text,
    ''' and the empty default returns every worker.
    ''' </summary>
    Public Shared Function GetAll(Optional FilterString As String = "") As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS

            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            If FilterString <> String.Empty Then
                dao.oleDBDA.SelectCommand.CommandText &= " WHERE " & FilterString
            End If
            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка работников", ex)
        End Try
    End Function
    ''' <summary>
    ''' When workerDS is given, rows are filled into it, so repeated calls gather several workers in
    ''' one dataset; DismissWorkersByDate relies on this. The same dataset is returned after
    ''' PrepareWorkerDS.
    ''' </summary>
    Public Shared Function GetById(workerID As Guid, Optional workerDS As WorkerDS = Nothing) As WorkerDS
        _opLog.WarnFormat("{0} GetById", GetType(WorkerBO).Name)
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As WorkerDS
            If workerDS Is Nothing Then
                ds = New WorkerDS
            Else
                ds = workerDS
            End If
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            ' DBCommon.DBValue wraps each key before it is bound, here and in the other lookups.
            ' GetWorkerByCreditorId is the only lookup that binds its key directly.
            dao.oleDBDA.SelectCommand.AddWithValue("@worker_id", DBCommon.DBValue(workerID))
            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работника", ex)
        End Try
    End Function
    ''' <summary>
    ''' The optional connection is passed both to the DAO and to PrepareWorkerDS, so the procedure
    ''' lookups run on the same connection as the worker query.
    ''' </summary>
    Public Shared Function GetByDeptorId(DeptorID As Guid, Optional conn As IDbConnection = Nothing) As WorkerDS
        Try
            If conn Is Nothing Then conn = g_Connection
            Dim dao As New DAO.WorkerDAO(conn)
            Dim ds As New WorkerDS
            dao.oleDBDA.SelectCommand = dao.SelectByDeptorIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds, DeptorID, conn)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function
    ''' <summary>
    ''' The query window starts at proc_start_resolute, or at procedure_start when that is null. It
    ''' ends at procedure_continue, or at procedure_finish when that is null. This is the same
    ''' window GetWorkersXmlDocument uses.
    ''' </summary>
    Public Shared Function GetFiredWorkersInProcedure(DeptorID As Guid, Optional manproc As ManagerProcedureDS.ManagerProcedureRow = Nothing) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS
            Dim manperiodstart = If(manproc.Isproc_start_resoluteNull(), manproc.procedure_start, manproc.proc_start_resolute)
            Dim manperiodend = If(manproc.Isprocedure_continueNull(), manproc.procedure_finish, manproc.procedure_continue)
            dao.oleDBDA.SelectCommand = dao.SelectFiredWorkerByManProcDatesCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_start", DBCommon.DBValue(manperiodstart))
            dao.oleDBDA.SelectCommand.AddWithValue("@manproc_end", DBCommon.DBValue(manperiodend))

            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds, DeptorID)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function

    Public Shared Function GetByDeptorIdAndIsMemberAssembly(DeptorID As Guid) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS

            dao.oleDBDA.SelectCommand = dao.selectByDeptorIDAndIsMemberAssemblyCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            ' The membership flag is always bound as True, so only workers marked as assembly
            ' members come back.
            dao.oleDBDA.SelectCommand.AddWithValue("@is_member_assembly", DBCommon.DBValue(True))
            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds, DeptorID)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function


    Public Shared Function GetFiredWorkerByDeptorId(deptorID As Guid) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS
            dao.oleDBDA.SelectCommand = dao.SelectFiredWorkerByDeptorIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
            dao.oleDBDA.Fill(ds)
            Return PrepareWorkerDS(ds, deptorID)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function

    ''' <summary>
    ''' Tries every row in the list, even after one fails. It returns True when at least one
    ''' deletion succeeded. For example, three rows where only the second delete succeeds give True.
    ''' </summary>
    Public Shared Function Delete(workers As IList, isUserDeptor As Boolean) As Boolean
        Delete = False
        For Each worker As WorkerDS.WorkerRow In workers
            If Delete(worker, isUserDeptor) Then Delete = True
        Next
    End Function

    ''' <summary>
    ''' Turns any exception from the delete into False, so the list overload can continue.
    ''' isUserDeptor is not read here.
    ''' </summary>
    Private Shared Function Delete(worker As WorkerDS.WorkerRow, isUserDeptor As Boolean) As Boolean
        Try
            Delete(worker.worker_id)
            Delete = True
        Catch ex As Exception
            Delete = False
        End Try
    End Function

    ''' <summary>
    ''' Deletes one worker in its own committed transaction. The DAO's delete command parameter is
    ''' looked up by the name worker_id, without the @ prefix.
    ''' </summary>
    Public Shared Sub Delete(workerID As Guid)
        Dim dao As DAO.WorkerDAO = Nothing
        Try
            dao = New DAO.WorkerDAO(g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            dao.DeleteCommand.Parameters("worker_id").Value = DBCommon.DBValue(workerID)
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении работника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' For each row with fired = True, checks every manager procedure of the debtor. Each procedure
    ''' whose window contains order_date triggers a ProcedureBO lookup and overwrites procedurename
    ''' with that procedure's shortname. The last matching procedure therefore wins. Rows that are
    ''' not fired are left unchanged.
    ''' </summary>
    Public Shared Function PrepareWorkerDS(dsWorker As WorkerDS, Optional deptorID As Guid = Nothing, Optional conn As IDbConnection = Nothing) As WorkerDS
        Dim managerProcedureDS As ManagerProcedureDS = ManagerProcedureBO.GetByDeptorId(deptorID, Nothing, conn)
        For Each workerRow In dsWorker.Worker
            If (workerRow.fired = True) Then
                For Each managerProcRow In managerProcedureDS.ManagerProcedure
                    If FiredInProcessProcedure(workerRow, managerProcRow) Then
                        workerRow.procedurename = ProcedureBO.GetById(managerProcRow.procedure_id, Nothing, conn).Procedure.Item(0).shortname
                    End If
                Next
            End If
        Next
        Return dsWorker
    End Function

    ''' <summary>
    ''' Treats a worker as dismissed whenever order_date is set, without looking at the fired
    ''' column.
    ''' </summary>
    Public Shared Function IsFired(worker As WorkerDS.WorkerRow) As Boolean
        Return Not worker.Isorder_dateNull
    End Function

    ''' <summary>
    ''' The window starts at proc_start_resolute, or at procedure_start when that is null. It ends
    ''' at ManagerProcedureBO.GetEndingDate, and both bounds are inclusive. For example, with a
    ''' window from 1 Mar to 31 Aug, an order_date of 31 Aug gives True and 1 Sep gives False. A
    ''' null order_date always gives False.
    ''' </summary>
    Public Shared Function FiredInProcessProcedure(worker As WorkerDS.WorkerRow, procedure As ManagerProcedureDS.ManagerProcedureRow) As Boolean
        If Not worker.Isorder_dateNull Then
            Dim procEndDate As Date = ManagerProcedureBO.GetEndingDate(procedure)
            Dim procedureStartDate = If(procedure.Isproc_start_resoluteNull(), procedure.procedure_start, procedure.proc_start_resolute)
            If (worker.order_date >= procedureStartDate) AndAlso (worker.order_date <= procEndDate) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Returns the full name of the first row found, or an empty string when the id matches no
    ''' worker.
    ''' </summary>
    Public Shared Function GetWorkerName(worker_id As Guid) As String
        Dim worker As WorkerDS = GetById(worker_id)
        If worker.Worker.Count > 0 Then
            Dim row As WorkerDS.WorkerRow = worker.Worker.Item(0)
            Return StringUtils.FullName(row.firstname, row.middlename, row.lastname)
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Builds a workers element holding one worker child per employee who counts during the given
    ''' manager procedure, and returns it as an XML string.
    ''' </summary>
    Public Shared Function GetWorkersXmlDocument(deptor_id As Guid, manproc_id As Guid) As String
        Dim manp As ManagerProcedureDS.ManagerProcedureRow = ManagerProcedureBO.GetByManProcId(manproc_id).ManagerProcedure.Item(0)
        Dim xmldom As New XmlDocument
        Dim ds As WorkerDS = GetByDeptorId(deptor_id)
        Dim manperiodstart = If(manp.Isproc_start_resoluteNull(), manp.procedure_start, manp.proc_start_resolute)
        Dim manperiodend = If(manp.Isprocedure_continueNull(), manp.procedure_finish, manp.procedure_continue)
        Dim workers As List(Of WorkerDS.WorkerRow) = ds.Worker.ToList()
        Dim node As Xml.XmlNode
        Dim workersnode As Xml.XmlNode = xmldom.CreateElement("workers")
        xmldom.AppendChild(workersnode)
        For Each worker As WorkerDS.WorkerRow In workers
            ' A dismissal after the period end counts as still employed during the period. Only
            ' the in-memory row is changed; nothing is saved. For example, with the period ending
            ' 30 Jun, an order_date of 15 Jul makes the worker appear without an order_date.
            If worker.fired AndAlso worker.order_date > manperiodend Then worker.fired = False
            ' Workers dismissed before the period start are left out entirely.
            If worker.fired AndAlso worker.order_date < manperiodstart Then Continue For
            ' PrepareWorkerNode checks the window again with GetEndingDate, which can drop more
            ' fired rows by returning Nothing.
            node = PrepareWorkerNode(worker, xmldom, manp)
            If node IsNot Nothing Then
                workersnode.AppendChild(node)
            End If
        Next
        Return xmldom.InnerXml
    End Function

    ''' <summary>
    ''' Writes fullname, position, date_notification, order_date and order_number children. Dates
    ''' use ToLongDateString, so the text follows the current culture. Empty text stands for a
    ''' missing notification date or a worker who is not fired.
    ''' </summary>
    Public Shared Function PrepareWorkerNode(row As WorkerDS.WorkerRow, xmldom As XmlDocument, managerProcRow As ManagerProcedureDS.ManagerProcedureRow) As Xml.XmlNode
        Dim workernode As Xml.XmlNode = xmldom.CreateElement("worker")
        Dim newnode As Xml.XmlNode

        newnode = xmldom.CreateElement("fullname")
        newnode.InnerText = StringUtils.FullName(row.firstname, row.middlename, row.lastname)
        workernode.AppendChild(newnode)

        newnode = xmldom.CreateElement("position")
        newnode.InnerText = row.position
        workernode.AppendChild(newnode)

        newnode = xmldom.CreateElement("date_notification")
        If row.Isdate_notificationNull Then
            newnode.InnerText = ""
        Else
            newnode.InnerText = row.date_notification.ToLongDateString
        End If
        workernode.AppendChild(newnode)

        newnode = xmldom.CreateElement("order_date")
        If row.fired = False Then
            newnode.InnerText = ""
        Else
            newnode.InnerText = row.order_date.ToLongDateString
        End If
        workernode.AppendChild(newnode)

        newnode = xmldom.CreateElement("order_number")

        newnode.InnerText = row.order_number
        workernode.AppendChild(newnode)

        ' A fired worker gets an extra fired element with the text True only if the dismissal
        ' falls inside the procedure window. Otherwise Nothing is returned and the caller skips
        ' that worker.
        If row.fired = True Then
            If FiredInProcessProcedure(row, managerProcRow) = True Then
                newnode = xmldom.CreateElement("fired")
                newnode.InnerText = row.fired.ToString
                workernode.AppendChild(newnode)
                Return workernode
            Else
                Return Nothing
            End If
        Else
            Return workernode
        End If
    End Function

    ''' <summary>
    ''' Returns the raw filled dataset without PrepareWorkerDS, so procedurename is not set on these
    ''' rows.
    ''' </summary>
    Public Shared Function GetWorkerByDateDeptorId(DeptorID As Guid, DateStart As Date) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS
            dao.oleDBDA.SelectCommand = dao.SelectWorkerByDateDeptorIdCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(DeptorID))
            dao.oleDBDA.SelectCommand.AddWithValue("@date_start", DBCommon.DBValue(DateStart))

            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function

    Public Shared Function GetWorkerByCreditorId(CreditorID As Guid) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS
            dao.oleDBDA.SelectCommand = dao.selectByCreditorCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", CreditorID)

            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function

    ''' <summary>
    ''' Loads every listed worker into one dataset, sets the same order_date on each row, and saves
    ''' them through the DAO update command. Ids that match no worker simply add no row.
    ''' </summary>
    Public Shared Function DismissWorkersByDate(ids As Guid(), orderDate As Date) As WorkerDS
        Try
            Dim dao As New DAO.WorkerDAO(g_Connection)
            Dim ds As New WorkerDS

            For Each id As Guid In ids
                GetById(id, ds)
            Next

            ' Every row loaded by GetById stays Unchanged until this assignment. That makes each
            ' of them Modified, so the Update below writes all of them.
            For Each worker As WorkerDS.WorkerRow In ds.Worker
                worker.order_date = orderDate
            Next

            dao.oleDBDA.UpdateCommand = dao.UpdateCommand
            dao.oleDBDA.Update(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении работников по предприятию", ex)
        End Try
    End Function

End Class
End Namespace
