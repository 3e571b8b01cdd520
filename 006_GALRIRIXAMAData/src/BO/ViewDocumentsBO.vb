' Builds the document and action lists shown for one manager, procedure and deptor by loading rows
' through ViewDocumentsDAO and reshaping the returned ViewDocumentsDS in memory. GetByAction and
' GetByGroup both start from GetAll and drop repeated document templates within each group. Both
' finish with FillRowsWithShortDS, which numbers action names and sets each row's deadline date.
' The by-action path also adds a placeholder row for each action that has no document, then
' returns a copy sorted by the numbered name. Deadlines come from GetActionDeadline, which either
' takes a stored planned date or derives one in GetDeadlineAuto from a date column of the
' manager-procedure row and the shared WorkCalendar.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Domain
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.SharpUtils.Actions
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.Util

Namespace BO
Public Class ViewDocumentsBO

    ''' <summary>
    ''' Name given to the placeholder rows that FillEmptyActions adds for actions with no document;
    ''' those rows also carry Guid.Empty as dd_document_id.
    ''' </summary>
    Public Const TEXT_NEWDOC = "Добавить шаблон документа"
    Public Const COLUMN_DOCUMENT = "dd_document_name"

    ''' <summary>
    ''' Created once, when the class is first used, and shared by all callers; GetDeadlineAuto uses
    ''' it to shift dates by working days.
    ''' </summary>
    Private Shared WorkCalendar As New WorkCalendarManager(GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot)


#Region "Методы для независимой от профессии работы (Сервис мероприятий и документов операционистов)"


    ''' <summary>
    ''' Получение списка мероприятий
    ''' </summary>
    ''' <param name="managerID">идентификатор профессии</param>
    ''' <param name="procedureID">идентификатор процедуры</param>
    Public Shared Function GetActions(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid) As ViewDocumentsDS

        Try

            ' A new DAO is built on the shared g_Connection for each call, and any failure is
            ' rethrown as a BOException that keeps the original as its inner exception.
            Dim dao As New ViewDocumentsDAO(g_Connection)
            Dim dsActions As New ViewDocumentsDS

            dao.oleDBDA.SelectCommand = dao.SelectActions
            dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
            dao.oleDBDA.Fill(dsActions)

            Return dsActions

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка мероприятий", ex)
        End Try

    End Function

    ''' <summary>
    ''' Получение списка документов по действиям. Требует повторной группировки
    ''' </summary>
    ''' <param name="managerID">профессия</param>
    ''' <param name="procedureID">процедура</param>
    ''' <param name="deptorID">субъект учета</param>
    Public Shared Function GetByAction(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid) As ViewDocumentsDS
        ' The order matters: FillEmptyActions matches actions by their bare a_name, and
        ' FillRowsWithShortDS later adds a number prefix to it, so running those two the other way
        ' round would stop names from matching and add placeholders for actions that already have
        ' documents.
        Dim ds = GetAll(managerID, procedureID, deptorID)
        RemoveDuplicateDocumentsByActions(deptorID, ds)
        FillEmptyActions(ds, managerID, procedureID, deptorID)
        FillRowsWithShortDS(ds)
        Dim renamedds As New ViewDocumentsDS
        ' The sort sees the already-numbered names; rows are copied into a new dataset so the
        ' returned table holds them in that order.
        For Each row In ds.ViewDocuments.OrderBy(Function(r) r.a_name).ToList
            Dim newRow = renamedds.ViewDocuments.NewViewDocumentsRow
            newRow.ItemArray = row.ItemArray
            renamedds.ViewDocuments.AddViewDocumentsRow(newRow)
        Next
        Return renamedds
    End Function

    ''' <summary>
    ''' Получение списка документов по группам документов (уже сгруппирован)
    ''' </summary>
    ''' <param name="managerID">профессия</param>
    ''' <param name="procedureID">процедура</param>
    ''' <param name="deptorID">субъект учета</param>
    Public Shared Function GetByGroup(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid) As ViewDocumentsDS
        ' No placeholders are added here; after deduplication, rows with action priority 999 are
        ' dropped before names are numbered.
        Dim ds = GetAll(managerID, procedureID, deptorID)
        RemoveDuplicateDocumentsByGroup(deptorID, ds)
        RemoveOldDocuments(ds)
        FillRowsWithShortDS(ds)
        Return ds
    End Function

    Private Shared Function GetAll(ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid) As ViewDocumentsDS

        Try
            Dim dao As New ViewDocumentsDAO(g_Connection)
            Dim dsDocuments = New ViewDocumentsDS

            dao.oleDBDA.SelectCommand = dao.SelectByProcedure
            dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
            dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))

            dao.oleDBDA.Fill(dsDocuments)

            Return dsDocuments

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка документов по процедуре", ex)
        End Try

    End Function

    ''' <summary>
    ''' Copies each action that has no row with the same a_name in ds and turns the copy into a
    ''' TEXT_NEWDOC placeholder, so every action appears at least once in the by-action list.
    ''' </summary>
    Private Shared Sub FillEmptyActions(ByVal ds As ViewDocumentsDS, ByVal managerID As Guid, ByVal procedureID As Guid, ByVal deptorID As Guid)
        Dim dsActions As ViewDocumentsDS = GetActions(managerID, procedureID, deptorID)
        For Each action As ViewDocumentsDS.ViewDocumentsRow In dsActions.ViewDocuments
            If ds.ViewDocuments.LongCount(Function(r) r.a_name = action.a_name) = 0 Then
                Dim row = ds.ViewDocuments.NewViewDocumentsRow
                row.ItemArray = action.ItemArray
                row.dd_document_name = TEXT_NEWDOC
                row.dd_document_id = Guid.Empty
                ds.ViewDocuments.AddViewDocumentsRow(row)
            End If
        Next
    End Sub

    Private Shared Sub FillRowsWithShortDS(ByVal ds As ViewDocumentsDS, Optional ByVal conn As IDbConnection = Nothing)
        ' One GetByManProcId call per distinct manproc_id; the query runs when ToDictionary is
        ' called, and First throws there, outside FillRowsInternal's handler, if a lookup returns
        ' no row.
        Dim shortDS = ds.ViewDocuments.Select(Function(vd) vd.manproc_id).Distinct.Select(Function(p) ManagerProcedureBO.GetByManProcId(p, conn).ManagerProcedure.First)
        FillRowsInternal(shortDS.ToDictionary(Function(m) m.manproc_id, Function(m) m), ds, conn)
    End Sub

    ''' <summary>
    ''' Loads every manager-procedure row at once instead of one per distinct id; the rows are then
    ''' filled the same way.
    ''' </summary>
    Public Shared Sub FillRows(ByVal ds As ViewDocumentsDS, Optional ByVal conn As IDbConnection = Nothing)
        Dim shortDS = ManagerProcedureBO.GetAll(conn)
        FillRowsInternal(shortDS.ManagerProcedure.ToDictionary(Function(m) m.manproc_id, Function(m) m), ds, conn)
    End Sub

    ''' <summary>
    ''' Changes rows in place, so it must run once per dataset: a second run would add the number
    ''' prefix again.
    ''' </summary>
    Private Shared Sub FillRowsInternal(ByVal manproc_ds As Dictionary(Of Guid, ManagerProcedureDS.ManagerProcedureRow), ByVal ds As ViewDocumentsDS, Optional ByVal conn As IDbConnection = Nothing)

        Try
            Dim manproc As ManagerProcedureDS.ManagerProcedureRow = Nothing
            For Each doc In ds.ViewDocuments
                ' The last matched manager-procedure row is reused while consecutive rows share
                ' its procedure, manager and deptor ids, so a run of such rows needs one
                ' dictionary lookup.
                If manproc Is Nothing OrElse doc.procedure_id <> manproc.procedure_id OrElse doc.manager_id <> manproc.manager_id OrElse doc.deptor_id <> manproc.deptor_id Then
                    manproc = Nothing
                    ' A row whose manproc_id is not in the dictionary is skipped, leaving its name
                    ' unnumbered and its deadline unchanged.
                    manproc_ds.TryGetValue(doc.manproc_id, manproc)
                    If manproc Is Nothing Then Continue For
                End If
                ' Only priorities below 900 get a number prefix followed by a period and a space.
                If doc.a_priority < 900 Then
                    doc.a_name = DocumentGroupValuesBO.PrepNumber(doc.a_priority) & ". " & doc.a_name
                Else
                    doc.a_name = doc.a_name
                End If
                Dim deadlineDate As DateTime = DateTime.MinValue
                ' GetActionDeadline returns a short date string or an empty one; parsing it back
                ' with the current culture leaves a_deadline_date unchanged when no deadline is
                ' known.
                If DateTime.TryParse(GetActionDeadline(doc, manproc), deadlineDate) Then
                    doc.a_deadline_date = deadlineDate
                End If
            Next
        Catch ex As Exception
            Throw New BOException("Ошибка при заполнении списка документов", ex)
        End Try

    End Sub

    Private Shared Sub RemoveDuplicateDocumentsByActions(ByVal deptorID As Guid, ByVal ds As ViewDocumentsDS)
        RemoveDuplicateDocuments(deptorID, ds, ds.ViewDocuments.GroupBy(Function(r) r.a_name).OrderBy(Function(g) g.Key))
    End Sub

    Private Shared Sub RemoveDuplicateDocumentsByGroup(ByVal deptorID As Guid, ByVal ds As ViewDocumentsDS)
        RemoveDuplicateDocuments(deptorID, ds, ds.ViewDocuments.GroupBy(Function(r) r.g_groupname).OrderBy(Function(g) g.Key))
    End Sub

    ''' <summary>
    ''' Works in two passes: first it drops the building-document groups when the deptor is not a
    ''' builder, then each repeated dd_document_name within a group.
    ''' </summary>
    Private Shared Sub RemoveDuplicateDocuments(ByVal deptorID As Guid, ByVal ds As ViewDocumentsDS, ByVal grouping As IEnumerable(Of Linq.IGrouping(Of String, ViewDocumentsDS.ViewDocumentsRow)))

        If Not DeptorBO.IsBuilder(deptorID, Nothing) Then
            ' ToArray takes a snapshot so rows can be removed while looping.
            For Each row In ds.ViewDocuments.ToArray()
                For Each docConstId In DocumentGroupBO.DocumentsOnBuildings
                    If row.g_documentgroup_id = docConstId Then
                        ds.ViewDocuments.Rows.Remove(row)
                        Exit For
                    End If
                Next
            Next
        End If

        ' The grouping query is evaluated only here, after the builder filter, so rows removed by
        ' that filter never reach any group.
        For Each grp In grouping
            'обеспечим уникальность шаблонов документов
            Dim GroupContainsDocument = New Hashtable
            ' The first row seen for each name is kept, so among repeats the one with the greatest
            ' id stays: two rows named X with ids A > B keep A and remove B.
            For Each rowD In grp.OrderByDescending(Function(d) d.dd_document_id)
                If Not GroupContainsDocument.Contains(rowD.dd_document_name) Then
                    GroupContainsDocument.Add(rowD.dd_document_name, Nothing)
                Else
                    ds.ViewDocuments.Rows.Remove(rowD)
                End If
            Next
        Next
    End Sub

    Private Shared Sub RemoveOldDocuments(ByVal ds As ViewDocumentsDS)
        For Each row In ds.ViewDocuments.ToArray()
            For Each docConstId In DocumentGroupBO.DocumentsOnBuildings
                ' The check ignores docConstId, so a row with priority 999 is removed on the first
                ' inner pass whenever the id list is not empty.
                If row.a_priority = 999 Then
                    ds.ViewDocuments.Rows.Remove(row)
                    Exit For
                End If
            Next
        Next
    End Sub


    ''' <summary>
    ''' a_from_date holds a column name of the manager-procedure row, and that column supplies the
    ''' base date. The result is a short date string, or empty when no base date after 1950 is found
    ''' or the working-day lookup yields no date.
    ''' </summary>
    Public Shared Function GetDeadlineAuto(ByVal action As ViewDocumentsDS.ViewDocumentsRow, ByVal manproc As ManagerProcedureDS.ManagerProcedureRow) As String
        Dim plannedDate As String = String.Empty
        If Not action.Isa_from_dateNull AndAlso Not String.IsNullOrEmpty(action.a_from_date) Then
            ' Indexing by the stored name fails if it is not a column of the row; a DBNull value
            ' leaves startDate at MinValue.
            Dim hasStartDate = Not IsDBNull(manproc(action.a_from_date))
            Dim startDate = If(hasStartDate, CDate(manproc(action.a_from_date).ToString), DateTime.MinValue)
            ' proc_start_resolute goes on even when its own column is empty, because it falls back
            ' to procedure_start below.
            If hasStartDate OrElse action.a_from_date = "proc_start_resolute" Then
                Select Case action.a_from_date
                    Case "procedure_start"
                        If Not manproc.Isprocedure_startNull AndAlso manproc.procedure_start > MinDate Then
                            startDate = manproc.procedure_start
                        End If
                    Case "proc_start_resolute"
                        If Not manproc.Isproc_start_resoluteNull AndAlso manproc.proc_start_resolute > MinDate Then
                            startDate = manproc.proc_start_resolute
                        Else
                            If Not manproc.Isprocedure_startNull AndAlso manproc.procedure_start > MinDate Then
                                startDate = manproc.procedure_start
                            End If
                        End If

                    ' For this case the date is replaced by assigned_manager_resolute when that is
                    ' set and later than MinDate.
                    Case "assigned_manager_date"
                        If Not manproc.Isassigned_manager_resoluteNull AndAlso manproc.assigned_manager_resolute > MinDate Then
                            startDate = manproc.assigned_manager_resolute
                        End If

                End Select

                ' Any base date in or before 1950, MinValue included, yields an empty result.
                If startDate.Year > 1950 Then
                    Dim fact = 1
                    If Not action.Isa_preposition_of_timeNull AndAlso action.a_preposition_of_time = "За" Then
                        fact = -1
                    End If
                    ' Example: base date D, one skip month, five skip days, "За", calendar days: D
                    ' moves back one month, then back five days; without "За" both shifts go
                    ' forward.
                    If action.a_skip_months > 0 Then
                        startDate = startDate.AddMonths(action.a_skip_months * fact)
                    End If
                    ' A backward shift passes a negative day count to GetFirstWorkDateForPeriod,
                    ' and a forward shift passes the positive count to GetLastWorkDateForPeriod;
                    ' the month shift above stays in calendar months.
                    If action.a_work_days Then
                        Dim workDate As DateTime
                        If fact < 0 Then
                            workDate = WorkCalendar.GetFirstWorkDateForPeriod(startDate, action.a_skip_days * fact)
                        Else
                            workDate = WorkCalendar.GetLastWorkDateForPeriod(startDate, action.a_skip_days)
                        End If
                        ' Nothing here is the default DateTime, so a lookup that finds no date
                        ' leaves the result empty.
                        If workDate <> Nothing Then
                            plannedDate = workDate.ToString("d")
                        End If
                    Else
                        plannedDate = startDate.AddDays(action.a_skip_days * fact).ToString("d")
                    End If
                End If
            End If
        End If

        Return plannedDate
    End Function

    ''' <summary>
    ''' Only a_deadline 1 with an unmodified deadline computes the date automatically; every other
    ''' case returns the stored a_planned_date as a short date, or an empty string when it is null.
    ''' </summary>
    Public Shared Function GetActionDeadline(ByVal action As ViewDocumentsDS.ViewDocumentsRow, ByVal manproc As ManagerProcedureDS.ManagerProcedureRow) As String
        Dim plannedDate As String = String.Empty
        If action.a_deadline = 1 Then
            If action.a_deadline_modified Then
                If Not action.Isa_planned_dateNull Then
                    plannedDate = action.a_planned_date.ToString("d")
                End If
            Else
                plannedDate = GetDeadlineAuto(action, manproc)
            End If
        Else
            If action.a_deadline = 2 Then
                If Not action.Isa_planned_dateNull Then
                    plannedDate = action.a_planned_date.ToString("d")
                End If
            Else
                If Not action.Isa_planned_dateNull Then
                    plannedDate = action.a_planned_date.ToString("d")
                End If
            End If
        End If

        Return plannedDate
    End Function
#End Region

End Class
End Namespace
