' Reads, clones, updates and deletes procedure-type records through ProcedureDAO, filling typed
' ProcedureDS datasets. Connections come from the shared DB.g_Connection unless a caller supplies
' its own. Most read methods follow one pattern: build a DAO, assign one of its prepared commands
' to the adapter's SelectCommand, bind parameters, fill a new dataset, and wrap any failure in a
' BOException. Clone combines GetById, NewProcedureRow and ActionBO to copy a procedure with its
' actions and action documents inside one transaction. The write methods begin a ReadCommitted
' transaction on the DAO's connection and either commit it or roll it back.
Imports System.Data.OleDb

Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common

Namespace BO
Public Class ProcedureBO

    ''' <summary>
    ''' Shared by all calls; only GetById and GetByIdAndConnection write to it, one Warn-level entry
    ''' per call.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

    Public Sub New()
    End Sub

    ' Получение всех видов процедур
    Public Shared Function GetAll() As ProcedureDS
        Try
            Dim dao As New ProcedureDAO(DB.g_Connection)
            Dim ds As New ProcedureDS
            ' The DAO holds several prepared commands and the adapter runs whichever one is
            ' assigned to SelectCommand, so this assignment must come before Fill.
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As System.Exception
            Throw New BOException("Ошибка при получении списка процедур", ex)
        End Try
    End Function

    ' Получение всех видов процедур, кроме "Старое дело(не менять)"
    Public Shared Function GetAllExceptOld() As ProcedureDS
        Try
            Dim dao As New ProcedureDAO(DB.g_Connection)
            Dim ds As New ProcedureDS
            ' Same as GetAll except for the command; the filtering lives in the DAO's command
            ' text.
            dao.oleDBDA.SelectCommand = dao.SelectExceptOldCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As System.Exception
            Throw New BOException("Ошибка при получении списка процедур", ex)
        End Try
    End Function

    ' Загрузка процедуры по идентификатору
    Public Shared Function GetById(procedureID As Guid, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing) As ProcedureDS

        _opLog.WarnFormat("{0} GetById", GetType(ProcedureBO).Name)

        Try
            ' When no connection is passed, the method falls back to the shared connection; a
            ' passed transaction has to belong to the connection that is actually used.
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If

            Dim dao As New ProcedureDAO(conn)

            If Not tr Is Nothing Then
                dao.trans = tr
            End If

            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            Dim ds As New ProcedureDS

            dao.oleDBDA.SelectCommand = dao.SelectCommand
            ' The id is converted by DBCommon.DBValue before binding, and the result set is
            ' filtered on that single value.
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))

            dao.oleDBDA.Fill(ds)

            Return ds
        Catch e As System.Exception
            Throw New BOException("Ошибка при получении процедуры", e)
        End Try

    End Function

    ' Загрузка процедуры по идентификатору
    Public Shared Function GetByIdAndConnection(procedureID As Guid, conn As IDbConnection, Optional tr As IDbTransaction = Nothing)

        _opLog.WarnFormat("{0} GetByIdAndConnection", GetType(ProcedureBO).Name)

        Try

            ' Unlike GetById there is no fallback, so the caller must supply an open, usable
            ' connection.
            Dim dao As New ProcedureDAO(conn)

            If Not tr Is Nothing Then
                dao.trans = tr
            End If

            If Not tr Is Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If

            Dim ds As New ProcedureDS

            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))

            dao.oleDBDA.Fill(ds)

            ' The function declares no return type, so callers receive this ProcedureDS typed as
            ' Object.
            Return ds
        Catch e As System.Exception
            Throw New BOException("Ошибка при получении процедуры", e)
        End Try

    End Function

    ' Получение списка процедур(клонов), для которых переданная процедура является родительской
    Public Shared Function GetByParentId(procedureID As Guid) As ProcedureDS
        Try
            Dim dao As New ProcedureDAO(DB.g_Connection)
            Dim ds As New ProcedureDS
            dao.oleDBDA.SelectCommand = dao.SelectByParentIdCommand
            ' The same id is bound twice under two names, once for each place the command uses it;
            ' OleDb binds by position, so the count and order must match the command text.
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id1", DBCommon.DBValue(procedureID))
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id2", DBCommon.DBValue(procedureID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As System.Exception
            Throw New BOException("Ошибка при получении списка процедур", ex)
        End Try
    End Function

    ''' <summary>
    ''' Delegates to GetById on the shared connection, optionally within tr, and returns the first
    ''' row's name; an unknown id yields an empty table and therefore String.Empty instead of an
    ''' error.
    ''' </summary>
    Public Shared Function GetProcedureName(proc_id As Guid, Optional tr As IDbTransaction = Nothing) As String
        Dim proc As ProcedureDS = ProcedureBO.GetById(proc_id, tr)
        If proc.Procedure.Count > 0 Then
            Return proc.Procedure.Item(0).name
        Else
            Return String.Empty
        End If
    End Function

    ' Создание новой строки процедуры
    Public Shared Function NewProcedureRow(ds As ProcedureDS) As ProcedureDS.ProcedureRow
        ' The row is detached and has only its new Guid key set; the caller must fill the required
        ' columns and add it to the table, as Clone does.
        Dim row As ProcedureDS.ProcedureRow = ds.Procedure.NewProcedureRow
        row.procedure_id = System.Guid.NewGuid
        Return row
    End Function

    ' Создание клона процедуры
    Public Shared Function Clone(procedure_id As Guid, readablename As String, shortname As String) As Guid
        ' The DAO is created outside the Try so that the Catch can still reach its transaction.
        Dim dao As New ProcedureDAO(DB.g_Connection)
        Try

            Dim ds As New ProcedureDS

            Dim newProcedureRow As ProcedureDS.ProcedureRow = ProcedureBO.NewProcedureRow(ds)
            ' Procedure(0) throws when the id does not exist; this happens before the transaction
            ' begins and ends up wrapped in the BOException.
            Dim oldProcedureRow As ProcedureDS.ProcedureRow = ProcedureBO.GetById(procedure_id).Procedure(0)
            newProcedureRow.name = oldProcedureRow.name
            newProcedureRow.readablename = readablename
            newProcedureRow.shortname = shortname
            newProcedureRow.padezh_name = oldProcedureRow.padezh_name
            newProcedureRow.padezh_managertitle = oldProcedureRow.padezh_managertitle
            newProcedureRow.custom = True
            newProcedureRow.managertitle = oldProcedureRow.managertitle
            ' Clones always point at the root. If A is a root, cloning A gives B with parent A,
            ' and cloning B gives C whose parent is also A, not B.
            If oldProcedureRow.Isparent_idNull Then
                newProcedureRow.parent_id = procedure_id
            Else
                newProcedureRow.parent_id = oldProcedureRow.parent_id
            End If

            ' Actions are read on the shared connection before the transaction starts, so this
            ' read is not part of the transaction.
            Dim actions As ActionDS = ActionBO.GetByProcedureId(procedure_id)

            ' The loop's action and document commands are given this same transaction, so the
            ' insert and all copies commit or roll back together.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.InsertCommand.Transaction = dao.trans

            ds.Procedure.AddProcedureRow(newProcedureRow)

            ' GetChanges returns a copy of the added rows; the id read here is the Guid assigned
            ' in NewProcedureRow. Updating only that copy sends just the insert.
            Dim newAddedRow As ProcedureDS.ProcedureRow = ds.Procedure.GetChanges(DataRowState.Added).Rows(0)
            Dim addedDataTable As ProcedureDS.ProcedureDataTable = ds.Procedure.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(addedDataTable)

            ' Assigning to Clone sets the return value without leaving the method, and the loop
            ' then uses it as the new procedure id.
            Clone = newAddedRow.procedure_id

            'Копируем действия для клонируемой процедуры
            For Each actionRow As ActionDS.ActionRow In actions.Action
                Dim actDAO As New ActionDAO(DB.g_Connection)
                actDAO.CopyActionsCommand.Transaction = dao.trans
                ' Each copied action gets a fresh id, which the document clone below uses to
                ' attach its copies to the new action rather than the old one.
                Dim id As Guid = Guid.NewGuid()
                actDAO.CopyActionsCommand.AddWithValue("@action_id", id)
                actDAO.CopyActionsCommand.AddWithValue("@new_procedure_id", Clone)
                actDAO.CopyActionsCommand.AddWithValue("@old_procedure_id", procedure_id)
                actDAO.CopyActionsCommand.AddWithValue("@old_action_id", actionRow.action_id)
                actDAO.CopyActionsCommand.ExecuteNonQuery()

                Dim adDAO As New ActionDocumentDAO(DB.g_Connection)
                adDAO.CloneCommand.Transaction = dao.trans
                adDAO.CloneCommand.AddWithValue("@new_procedure_id", Clone)
                adDAO.CloneCommand.AddWithValue("@new_action_id", id)
                adDAO.CloneCommand.AddWithValue("@old_procedure_id", procedure_id)
                adDAO.CloneCommand.AddWithValue("@old_action_id", actionRow.action_id)
                adDAO.CloneCommand.ExecuteNonQuery()
            Next

            dao.trans.Commit()

        Catch e As System.Exception
            ' The Nothing check covers failures that happen while no transaction has been set on
            ' the DAO.
            If dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при создании шаблона процедуры", e)
        End Try
    End Function

    ' Обновление процедуры
    Public Shared Sub Update(ds As ProcedureDS)
        Dim dao As New ProcedureDAO(DB.g_Connection)
        Try
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            ' Only modified rows are sent, and added or deleted rows in ds are ignored; when
            ' nothing is modified, an empty transaction is still committed.
            If ds.HasChanges(DataRowState.Modified) Then dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            dao.trans.Commit()
        Catch e As System.Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении шаблона процедуры", e)
        End Try
    End Sub

    ' Удаление процедуры
    Public Shared Sub Delete(procedure_id As Guid)
        Dim dao As New ProcedureDAO(DB.g_Connection)
        Try
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            ' Only this single delete command is issued, within its own transaction.
            dao.DeleteCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedure_id))
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch e As System.Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении шаблона процедуры", e)
        End Try
    End Sub

    Public Shared Function GetProceduresType() As List(Of Object)
        ' Procedures marked custom, such as those created by Clone, are skipped. Each remaining
        ' row becomes an anonymous object with a string id and readablename, reachable by callers
        ' only through late binding or reflection.
        Dim ds As ProcedureDS = ProcedureBO.GetAllExceptOld
        Dim types As New List(Of Object)()
        For Each proc As ProcedureDS.ProcedureRow In ds.Procedure
            If Not proc.custom Then
                Dim item As Object = New With {Key .id = proc.procedure_id.ToString(), Key .procedureName = proc.readablename}
                types.Add(item)
            End If
        Next
        Return types
    End Function

    ''' <summary>
    ''' Проверяет существует ли переданный <paramref name="procedureId"/> как системный тип процедуры,
    ''' а затем возвращает его
    ''' </summary>
    ''' <param name="procedureId">Идентификатор типа процедуры, системный тип которого необходимо получить</param>
    ''' <returns>
    ''' Системный идентификатор типа процедуры для переданного <paramref name="procedureId"/>,
    ''' если он существует, иначе выбрасывается исключение
    ''' </returns>
    Public Shared Function GetSystemProcedureIdById(procedureId As Guid) As Guid
        ' When procedureId already equals the Guid of one of the ManagerProcedureType values, it
        ' is returned without a database call.
        For Each sysProcedureType As DBCommon.ManagerProcedureType In [Enum].GetValues(GetType(DBCommon.ManagerProcedureType))
            Dim sysTypeId = DBCommon.GetGuid(sysProcedureType)
            If sysTypeId = procedureId Then
                Return sysTypeId
            End If
        Next

        Try
            Dim dao As New ProcedureDAO(DB.g_Connection)

            ' Otherwise the database maps the id to its system type; Nothing or DBNull means no
            ' match. The ArgumentException raised in that case is caught just below and rewrapped,
            ' so callers always receive a BOException.
            Using command = dao.GetCommandSelectSystemProcedureIdById(procedureId)
                Dim proceduretypeid = command.ExecuteScalar
                If proceduretypeid Is Nothing OrElse IsDBNull(proceduretypeid) Then
                    Throw New ArgumentException($"Данный тип процедуры не существует ({procedureId}).")
                Else
                    Return CType(proceduretypeid, Guid)
                End If
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении идентификатора системного типа процедуры по текущему идентификатору типа процедуры", ex)
        End Try
    End Function
End Class
End Namespace
