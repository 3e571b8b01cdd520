Imports AMA.Domain
Imports System.Text
Imports AMA.Common
Imports GALRIRIX.AMA.SharpUtils
Imports GALRIRIX.AMA.SharpUtils.Actions
Imports GALRIRIX.AMA.Domain
Imports AMA.Common.BO
Namespace BO
	Partial Public Class AppointmentBO
		''' <summary>
		''' Shared log4net logger for the class. FillAppointmentByManProc, UpdateAppointmentByAction
		''' and UpdateAppointmentsByManagerProcedure write their debug and info lines through it.
		''' </summary>
		Public Shared Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(AppointmentBO))

		''' <summary>
		''' Saves one entry and returns the id that AddAppointmentToDS generated, not
		''' appointment.ID. The insert goes through Create(ds), which begins and commits its own
		''' transaction on DB.g_Connection. A failure reaches the caller as a BOException wrapping
		''' the BOException thrown inside Create.
		''' </summary>
		Public Shared Function CreateAppointment(ByVal appointment As Appointment, Optional tr As IDbTransaction = Nothing) As Guid
			Dim AppointmentDS As New AppointmentDS
			Try
				' CheckSendToGoogle runs first, so its query always executes. OrElse then keeps a
				' caller's True, which means the flag can only be switched on here, never off.
				' Example: the caller passes False and no stored entry of this type is flagged, so
				' the flag stays False.
				appointment.SendToGoogleCalendar = CheckSendToGoogle(appointment.Type, tr) OrElse appointment.SendToGoogleCalendar
				Dim id As Guid = AddAppointmentToDS(appointment, AppointmentDS)

				Create(AppointmentDS)
				Return id
			Catch ex As Exception
				Throw New BOException("Ошибка при создании уведомлений, мероприятий и задач", ex)
			End Try
		End Function

		''' <summary>
		''' Inserts a whole batch as rows of one AppointmentDS with a single adapter Update under
		''' tr. The ids come back in the same order as appointmentList. An empty list gives an empty
		''' id list, and Create returns without touching the database because there are no Added
		''' rows.
		''' </summary>
		Public Shared Function CreateAppointments(ByVal appointmentList As List(Of Appointment), Optional tr As IDbTransaction = Nothing) As List(Of Guid)
			Dim IdList As New List(Of Guid)
			Dim AppointmentDS As New AppointmentDS

			' The flags must be settled before rows are built, because AddAppointmentToDS copies
			' SendToGoogleCalendar into each row.
			SetSendToGoogleCalendarBySettings(appointmentList, tr)

			For Each appointment In appointmentList
				Dim id As Guid = AddAppointmentToDS(appointment, AppointmentDS)
				IdList.Add(id)
			Next
			Create(AppointmentDS, tr)
			Return IdList
		End Function

		''' <summary>
		''' Для каждого мероприятия проверяем настройки, чтоб определить необходимость создания в googl-календаре
		''' </summary>
		''' <param name="appointmentList"></param>
		''' <param name="tr"></param>
		Private Shared Sub SetSendToGoogleCalendarBySettings(ByVal appointmentList As List(Of Appointment), Optional tr As IDbTransaction = Nothing)
			' Runs one CheckSendToGoogle query per entry, even when several entries share a type.
			' Each entry's own True is kept.
			For Each appointment In appointmentList
				appointment.SendToGoogleCalendar = CheckSendToGoogle(appointment.Type, tr) OrElse appointment.SendToGoogleCalendar
			Next
		End Sub

		''' <summary>
		''' Copies an Appointment into a new row of ds.Appointments and returns the row's key. A
		''' fresh appointment_id is generated on every call and appointment.ID is ignored, so
		''' passing the same object twice gives two rows with different ids. The row joins the table
		''' only after all its columns are set.
		''' </summary>
		Private Shared Function AddAppointmentToDS(ByVal appointment As Appointment, ByVal ds As Data.AppointmentDS) As Guid
			Dim AppointmentNewRow As AppointmentDS.AppointmentsRow = ds.Appointments.NewAppointmentsRow
			AppointmentNewRow.appointment_id = Guid.NewGuid
			AppointmentNewRow.author_id = appointment.AuthorID
			AppointmentNewRow.debtor_id = appointment.DebtorID
			' A missing ManProcID becomes a null manproc_id column rather than Guid.Empty.
			If appointment.ManProcID.HasValue Then
				AppointmentNewRow.manproc_id = appointment.ManProcID.Value
			Else
				AppointmentNewRow.Setmanproc_idNull()
			End If
			AppointmentNewRow.appointment_date = appointment.AppointmentDate
			AppointmentNewRow.short_description = appointment.ShortDescription
			AppointmentNewRow.description = appointment.Description
			AppointmentNewRow.done = appointment.Done
			AppointmentNewRow.law_text = appointment.LawText
			AppointmentNewRow.notes = appointment.Notes
			AppointmentNewRow.type = appointment.Type
			AppointmentNewRow.debtor_name = appointment.Debtor
			AppointmentNewRow.ref_id = appointment.RefID
			AppointmentNewRow.tag = appointment.Tag
			AppointmentNewRow.priority = appointment.Priority
			AppointmentNewRow.google_event_id = appointment.GoogleEventId
			AppointmentNewRow.is_unread = appointment.IsUnread
			AppointmentNewRow.send_to_google_calendar = appointment.SendToGoogleCalendar
			AppointmentNewRow.address = appointment.Address
			AppointmentNewRow.url = appointment.Url
			AppointmentNewRow.hearing_place = appointment.HearingPlace
			' The end date is copied only when it is not before the start, and equal values are
			' copied. An end earlier than the start, or an unset end (DateTime.MinValue), leaves
			' the column unset.
			If appointment.AppointmentEndDate >= appointment.AppointmentDate Then
				AppointmentNewRow.appointment_end_date = appointment.AppointmentEndDate
			End If
			AppointmentNewRow.assignee_id = appointment.AssigneeId
			AppointmentNewRow.task_status = appointment.TaskStatus
			AppointmentNewRow.histories = appointment.Histories
			ds.Appointments.AddAppointmentsRow(AppointmentNewRow)
			Return AppointmentNewRow.appointment_id
		End Function

		''' <summary>
		''' Wraps Create(ds, tr) in a ReadCommitted transaction begun on DB.g_Connection. It commits
		''' on success; on failure it rolls back, but only if the transaction was begun, and
		''' rethrows the error wrapped. When BeginTransaction itself fails, tr is still Nothing and
		''' there is nothing to roll back.
		''' </summary>
		Private Shared Sub Create(ByVal ds As Data.AppointmentDS)
			Dim tr As IDbTransaction = Nothing
			Try
				tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
				Create(ds, tr)
				tr.Commit()
			Catch ex As Exception
				If tr IsNot Nothing Then
					tr.Rollback()
				End If
				Throw New BOException("Ошибка при создании уведомлений, мероприятий и задач", ex)
			End Try
		End Sub

		''' <summary>
		''' Returns before using the adapter when ds has no Added rows, since GetChanges returns
		''' Nothing or an empty table in that case. Otherwise it binds the DAO insert command to tr
		''' and lets the adapter write the dataset. The callers here fill ds only through
		''' AddAppointmentToDS, so every row it carries is Added.
		''' </summary>
		Private Shared Sub Create(ByVal ds As Data.AppointmentDS, ByVal tr As IDbTransaction)
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				Dim ChangedTable As DataTable = ds.Appointments.GetChanges(DataRowState.Added)
				If (ChangedTable Is Nothing) OrElse (ChangedTable.Rows.Count = 0) Then Exit Sub
				appointments.trans = tr
				appointments.oleDBDA.InsertCommand.Transaction = appointments.trans
				appointments.oleDBDA.Update(ds)
			Catch ex As Exception
				Throw New BOException("Ошибка при создании уведомлений, мероприятий и задач", ex)
			End Try
		End Sub

		Public Shared Sub CreateAppointmentsByManProc(manProcRow As ManagerProcedureDS.ManagerProcedureRow, actionDS As ActionDS, user As Global.AMA.Domain.User, Optional tr As IDbTransaction = Nothing)
			' Passes every row of the Action table to the list overload, with the same user and
			' tr.
			CreateAppointmentsByManProc(manProcRow, actionDS.Action.ToList(), user, tr)
		End Sub

		''' <summary>
		''' Builds the task entries a procedure would get for the given actions but does not save
		''' them. Unlike CreateAppointmentsByManProc, it keeps actions whose date was set by hand
		''' when they have a pending planned status. AuthorID is Guid.Empty, and no assignee, task
		''' status or history is set. Actions whose date cannot be worked out are logged and left
		''' out.
		''' </summary>
		Public Shared Function FillAppointmentByManProc(manProcRow As ManagerProcedureDS.ManagerProcedureRow, actionsList As List(Of ActionDS.ActionRow), actionsStatusList As List(Of Global.AMA.Domain.ActionStatus)) As List(Of Appointment)
			Dim appointments As New List(Of Appointment)
			For Each actionRow In actionsList
				Dim plannedStatus As Global.AMA.Domain.ActionStatus = Nothing
				' An action with deadline 0 or no from_date has no date that can be computed. It
				' is kept only if actionsStatusList holds a status for this action and procedure
				' that is not done and has a real planned date, meaning neither MinValue nor the
				' 1900-01-01 value. Example: a matching status with a PlannedDate but IsDone True
				' causes the action to be skipped.
				If (actionRow.deadline = 0) Or actionRow.Isfrom_dateNull Then
					If (actionsStatusList.Where(Function(a) a.ActionID = actionRow.action_id And a.ManProcID = manProcRow.manproc_id And Not IsMinDateOrNothing(a.PlannedDate) And Not a.IsDone)).Count <= 0 Then
						Continue For
					End If
					' Uses the same filter as the check above, so a match is certain. When several
					' pending statuses match, only the first one in list order supplies the date.
					plannedStatus = actionsStatusList.FirstOrDefault(Function(a) a.ActionID = actionRow.action_id And a.ManProcID = manProcRow.manproc_id And Not IsMinDateOrNothing(a.PlannedDate) And Not a.IsDone)
					Log.DebugFormat("Создание задачи для мероприятия, у которого дата задана вручную. ActionID: {0}, ManProcID: {1}", actionRow.action_id, plannedStatus.ManProcID)
				End If

				Dim appointmentDate As DateTime
				If plannedStatus IsNot Nothing Then
					' For an action whose date was set by hand, CalculateAppointmentDateByAction
					' simply returns this planned date. For an action with a computed deadline,
					' the planned date is used only if the calculation yields nothing.
					appointmentDate = CalculateAppointmentDateByAction(manProcRow, actionRow, plannedStatus.PlannedDate)
				Else
					appointmentDate = CalculateAppointmentDateByAction(manProcRow, actionRow)
				End If

				' This test catches both DateTime.MinValue, which is what Nothing returns, and the
				' 1900-01-01 value.
				If IsMinDateOrNothing(appointmentDate) Then
					Log.DebugFormat("Не удалось расчитать дату задачи по мероприятию. ActionID: {0}, ManProcID: {1}", actionRow.action_id, manProcRow.manproc_id)
					Continue For
				End If

				Dim appointment As New Appointment
				appointment.AuthorID = Guid.Empty
				appointment.Description = actionRow.recommendations
				appointment.ShortDescription = actionRow.name
				appointment.ManProcID = manProcRow.manproc_id
				appointment.DebtorID = manProcRow.deptor_id
				appointment.Notes = String.Empty
				appointment.LawText = actionRow.description
				appointment.Done = False
				appointment.Type = AppointmentType.Task
				appointment.Debtor = manProcRow.d_name
				appointment.RefID = actionRow.action_id
				' Tag takes the action's priority while Priority stays 0, the same as in
				' CreateAppointmentsByManProc.
				appointment.Tag = actionRow.priority
				appointment.Priority = 0
				appointment.AppointmentDate = appointmentDate
				appointment.Casenumber = manProcRow.verdict_id

				appointments.Add(appointment)
			Next
			Return appointments
		End Function

		''' <summary>
		''' Расчет даты задачи по мероприятию
		''' </summary>
		''' <param name="manProcRow">Строка процедуры</param>
		''' <param name="actionRow">Строка мероприятия</param>
		''' <param name="plannedDate">Запланированная дата мероприятия, если дату нельзя рассчитать</param>
		''' <returns>Дата</returns>
		Public Shared Function CalculateAppointmentDateByAction(manProcRow As ManagerProcedureDS.ManagerProcedureRow, actionRow As ActionDS.ActionRow, Optional plannedDate As DateTime = Nothing) As DateTime
			' An action with deadline 0 or without from_date never uses the procedure's dates. The
			' result is plannedDate when that date is real, and otherwise Nothing
			' (DateTime.MinValue), which callers test with IsMinDateOrNothing.
			If (actionRow.deadline = 0) Or actionRow.Isfrom_dateNull Then
				If Not IsMinDateOrNothing(plannedDate) Then
					Return plannedDate
				Else
					Return Nothing
				End If
			End If

			Dim ActionDate As String = actionRow.from_date
			Dim ActionPreposition As String = String.Empty
			' A null preposition becomes an empty string, which CalculateAppointmentDate treats as
			' counting forward.
			If Not actionRow.Ispreposition_of_timeNull Then
				ActionPreposition = actionRow.preposition_of_time
			End If
			Dim AppointmentDate As DateTime = Nothing

			' from_date names which date of the procedure row is the base, and a value not listed
			' here leaves AppointmentDate as Nothing. Example: "procedure_start", empty
			' preposition, skip_months 0, skip_days 10, work_days False and a procedure_start on
			' the 5th give the 15th of the same month.
			Select Case ActionDate
				' proc_start_resolute falls back to procedure_start when it is null. When both are
				' null, no date is computed here.
				Case "proc_start_resolute"
					If Not manProcRow.Isproc_start_resoluteNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.proc_start_resolute, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					ElseIf Not manProcRow.Isprocedure_startNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.procedure_start, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "procedure_start"
					If Not manProcRow.Isprocedure_startNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.procedure_start, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "publication_date"
					If Not manProcRow.Ispublication_dateNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.publication_date, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "assigned_manager_date"
					If Not manProcRow.Isassigned_manager_dateNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.assigned_manager_date, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "next_session_date"
					If Not manProcRow.Isnext_session_dateNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.next_session_date, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "procedure_finish"
					If Not manProcRow.Isprocedure_finishNull Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.procedure_finish, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
				Case "assembly_date"
					' assembly_date also rejects a non-null column that holds MinValue or the
					' 1900-01-01 value.
					If Not manProcRow.Isassembly_dateNull AndAlso Not IsMinDateOrNothing(manProcRow.assembly_date) Then
						AppointmentDate = CalculateAppointmentDate(manProcRow.assembly_date, ActionPreposition, actionRow.skip_months, actionRow.skip_days, actionRow.work_days)
					End If
			End Select

			' The fallback applies when nothing was computed, either because from_date is unknown
			' or because the base column is null. The test compares with Nothing, which means
			' MinValue, so a computed 1900-01-01 is not replaced here.
			If AppointmentDate = Nothing AndAlso Not IsMinDateOrNothing(plannedDate) Then
				AppointmentDate = plannedDate
			End If

			Return AppointmentDate
		End Function

		''' <summary>
		''' Returns True for DateTime.MinValue, which is what Nothing means for a DateTime, and for
		''' 1900-01-01 00:00:00 exactly. The same day with any time part returns False.
		''' </summary>
		Private Shared Function IsMinDateOrNothing(checkedDate As DateTime) As Boolean
			If checkedDate = Nothing Then
				Return True
			End If

			Dim nullDate = New DateTime(1900, 1, 1)
			If checkedDate = nullDate Then
				Return True
			End If

			Return False
		End Function

		Public Shared Sub CreateAppointmentsByManProc(manProcRow As ManagerProcedureDS.ManagerProcedureRow, actionsList As List(Of ActionDS.ActionRow), user As Global.AMA.Domain.User, Optional tr As IDbTransaction = Nothing)
			Dim appointments As New List(Of Appointment)
			For Each actionRow In actionsList
				' Unlike FillAppointmentByManProc, there is no planned-date fallback here. Actions
				' with hand-set dates are skipped outright, which is why
				' CalculateAppointmentDateByAction is called below without a plannedDate.
				If (actionRow.deadline = 0) Or actionRow.Isfrom_dateNull Then
					Continue For
				End If

				Dim AppointmentDate As DateTime = CalculateAppointmentDateByAction(manProcRow, actionRow)
				' Actions whose base procedure date is null, or whose from_date is not recognised,
				' are skipped silently.
				If IsMinDateOrNothing(AppointmentDate) Then
					Continue For
				End If

				Dim appointment As New Appointment
				appointment.AuthorID = user.Id
				appointment.Description = actionRow.recommendations
				appointment.ShortDescription = actionRow.name
				appointment.ManProcID = manProcRow.manproc_id
				appointment.DebtorID = manProcRow.deptor_id
				appointment.Notes = String.Empty
				appointment.LawText = actionRow.description
				appointment.Done = False
				appointment.Type = AppointmentType.Task
				appointment.Debtor = manProcRow.d_name
				appointment.Tag = actionRow.priority
				appointment.Priority = 0
				appointment.RefID = actionRow.action_id
				appointment.AppointmentDate = AppointmentDate
				appointment.Casenumber = manProcRow.verdict_id
				appointment.TaskStatus = TaskStatus.Todo
				appointment.AssigneeId = user.Id
				appointment.Histories = TaskHistoryHelper.CreateHistoryItem(user)


				appointments.Add(appointment)
			Next
			CreateAppointments(appointments, tr)
		End Sub

		''' <summary>
		''' Fills a new dataset from the DAO's SelectAllCommand. No transaction is set on the
		''' command here.
		''' </summary>
		Public Shared Function GetAll() As AppointmentDS
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				appointments = New DAO.AppointmentsDAO(DB.g_Connection)

				Dim AppointmentsDS As New AppointmentDS
				appointments.oleDBDA.SelectCommand = appointments.SelectAllCommand
				appointments.oleDBDA.Fill(AppointmentsDS)

				Return AppointmentsDS
			Catch ex As Exception
				Throw New BOException("Ошибка при получении всех мероприятий", ex)
			End Try
		End Function


		''' <summary>
		''' Returns the entries whose type is in appointmentTypes as Appointment objects, through
		''' DSToList, so they are sorted by date and carry case numbers. When appointmentTypes is
		''' Nothing or empty, no WHERE is added and every entry is returned.
		''' </summary>
		Public Shared Function GetAppointmentsWithTypes(ByVal appointmentTypes As IEnumerable(Of AppointmentType)) As List(Of Appointment)
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Dim sTypes As New List(Of String)
			If (appointmentTypes IsNot Nothing) Then
				' Each enum value becomes its integer text. For example, two types with values 1
				' and 3 give " WHERE type IN (1, 3)".
				sTypes = appointmentTypes.Select(Function(t) CInt(t)).Select(Function(a) a.ToString).ToList
			End If

			Dim query = String.Empty
			If sTypes.Count > 0 Then
				query = String.Join(", ", sTypes.ToArray)
				query = String.Format(" WHERE type IN ({0})", query)
			End If

			Try
				Dim AppointmentsDS As New AppointmentDS
				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				appointments.oleDBDA.SelectCommand = appointments.SelectAllCommand
				If Not String.IsNullOrEmpty(query) Then
					' The filter is appended to the text of SelectAllCommand, so that text must
					' end where a WHERE clause can follow.
					appointments.oleDBDA.SelectCommand.CommandText &= query
				End If
				appointments.oleDBDA.Fill(AppointmentsDS)
				Return DSToList(AppointmentsDS)
			Catch ex As Exception
				Throw New BOException("Ошибка при получении мероприятий принадлежащих перечню типов", ex)
			End Try
		End Function

		''' <summary>
		''' Loads the entries for the period through SelectByPeriodCommand, adds procedure data
		''' taken from manProcDS, and sorts the result by AppointmentDate. An entry tied to a
		''' procedure that is absent from manProcDS is dropped. An entry with no procedure is kept,
		''' with an empty case number and no Debtor, because Debtor is filled only from a found
		''' procedure.
		''' </summary>
		Public Shared Function GetAppointmentsForPeriod(ByVal startDate As DateTime, ByVal finishDate As DateTime, manProcDS As ManagerProcedureDS, Optional ByVal tr As IDbTransaction = Nothing) As List(Of Appointment)
			Dim ListNew As New List(Of Appointment)
			Try
				Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
				Dim AppointmentsDS As New AppointmentDS
				' Without tr, a transaction is begun just for this read and committed right after
				' the fill. A caller's transaction is never committed here.
				If (tr IsNot Nothing) Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If
				appointments.oleDBDA.SelectCommand = appointments.SelectByPeriodCommand
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@start_date", DBCommon.DBValue(startDate))
				appointments.oleDBDA.SelectCommand.AddWithValue("@finish_date", DBCommon.DBValue(finishDate))
				appointments.oleDBDA.Fill(AppointmentsDS)

				If tr Is Nothing Then appointments.oleDBDA.SelectCommand.Transaction.Commit()

				If AppointmentsDS Is Nothing Then
					Return ListNew
				End If

				Dim list As New List(Of Appointment)
				For Each row In AppointmentsDS.Appointments
					Dim manProc As ManagerProcedureDS.ManagerProcedureRow = Nothing
					Dim Casenumber As String = String.Empty


					If Not row.Ismanproc_idNull Then
						' Each row searches manProcDS linearly for its procedure.
						manProc = manProcDS.ManagerProcedure.FirstOrDefault(Function(mpr) mpr.manproc_id = row.manproc_id)
						If manProc Is Nothing Then
							Continue For
						End If
						Casenumber = manProc.verdict_id
					End If


					Dim appointment As Appointment = New Appointment With {.ID = row.appointment_id,
					                                                       .AuthorID = row.author_id,
					                                                       .DebtorID = row.debtor_id,
					                                                       .Done = row.done,
					                                                       .Type = row.type,
					                                                       .AppointmentDate = row.appointment_date,
					                                                       .ShortDescription = row.short_description,
					                                                       .Description = row.description,
					                                                       .LawText = row.law_text,
					                                                       .Notes = row.notes,
					                                                       .Tag = row.tag,
					                                                       .Priority = row.priority,
					                                                       .GoogleEventId = row.google_event_id,
					                                                       .SendToGoogleCalendar = row.send_to_google_calendar,
					                                                       .IsUnread = row.is_unread,
					                                                       .Url = row.url,
					                                                       .Address = row.address,
					                                                       .TaskStatus = row.task_status,
					                                                       .AssigneeId = row.assignee_id,
					                                                       .Histories = row.histories,
					                                                       .Casenumber = Casenumber
					                                                       }
					' Only the columns checked here, plus manproc_id, hearing_place and
					' appointment_end_date below, may be null. The other columns are read
					' directly.
					If Not row.Isref_idNull Then
						appointment.RefID = row.ref_id
					End If

					If Not row.Ismanproc_idNull Then
						appointment.ManProcID = row.manproc_id
					End If

					If Not row.Isappointment_end_dateNull Then
						appointment.AppointmentEndDate = row.appointment_end_date
					End If
					If Not row.Ishearing_placeNull Then
						appointment.HearingPlace = row.hearing_place
					End If

					If manProc IsNot Nothing Then
						appointment.Debtor = manProc.d_name
						appointment.ProcedureType = manProc.p_shortname
						appointment.Casenumber = manProc.verdict_id
					End If

					list.Add(appointment)
				Next

				' OrderBy is a stable sort, so entries with the same date keep the order in which
				' they were filled.
				Return list.OrderBy(Function(appointment) appointment.AppointmentDate).ToList()
			Catch ex As Exception
				Throw New BOException("Ошибка при получении списка мероприятий за период", ex)
			End Try
		End Function

		''' <summary>
		''' The range runs from the 1st at 00:00:00 to the last day at 23:59:59; for example, month
		''' 2 of a leap year ends on the 29th at 23:59:59. A month outside 1 to 12 makes the
		''' DateTime constructor throw before the Try block, so that error is not wrapped in a
		''' BOException.
		''' </summary>
		Public Shared Function GetAppointmentsForMonth(ByVal month As Integer, ByVal year As Integer, manProcDS As ManagerProcedureDS, Optional ByVal tr As IDbTransaction = Nothing) As List(Of Appointment)
			Dim startDate As New DateTime(year, month, 1)
			Dim finishDate As New DateTime(year, month, DateTime.DaysInMonth(year, month), 23, 59, 59)
			Try
				Return GetAppointmentsForPeriod(startDate, finishDate, manProcDS, tr)
			Catch ex As Exception
				Throw New BOException("Ошибка при получении списка мероприятий на месяц", ex)
			End Try
		End Function

		''' <summary>
		''' Loads the entries at one exact moment. Procedure data comes from
		''' ManagerProcedureBO.GetAll(True), which is called before the Try block, so its errors are
		''' not wrapped here. Unlike GetAppointmentsForPeriod, this method takes Debtor from the
		''' stored debtor_name and also reads UpdatedDate.
		''' </summary>
		Public Shared Function GetAppointmentsForDate(ByVal dateTime As DateTime, Optional ByVal tr As IDbTransaction = Nothing) As List(Of Appointment)
			Dim manProcDS As ManagerProcedureDS = ManagerProcedureBO.GetAll(True)

			Dim ListNew As New List(Of Appointment)
			Try
				Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
				Dim AppointmentsDS As New AppointmentDS
				If (tr IsNot Nothing) Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If
				appointments.oleDBDA.SelectCommand = appointments.SelectAllCommand
				appointments.oleDBDA.SelectCommand.Connection = appointments.conn
				' dateTime is put into the SQL text through String.Format's default DateTime
				' formatting and compared for equality. The time part of dateTime therefore has to
				' match the stored value.
				appointments.oleDBDA.SelectCommand.CommandText += String.Format(" WHERE appointment_date = DATEADD('m', 0, '{0}')", dateTime)
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.Fill(AppointmentsDS)
				If tr Is Nothing Then appointments.trans.Commit()

				If AppointmentsDS Is Nothing Then
					Return ListNew
				End If

				Dim list As New List(Of Appointment)
				For Each row In AppointmentsDS.Appointments
					' An entry without a procedure, or whose procedure is gone, gets no procedure fields.
					Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = If(row.Ismanproc_idNull, Nothing, manProcDS.ManagerProcedure.FirstOrDefault(Function(mpr) mpr.manproc_id = row.manproc_id))
					Dim appointment As Appointment = New Appointment With {.ManProcID = If(row.Ismanproc_idNull, New Guid?, row.manproc_id),
					                                                       .DebtorID = row.debtor_id,
					                                                       .Done = row.done,
					                                                       .Type = row.type,
					                                                       .ProcedureType = If(manProcRow Is Nothing, Nothing, manProcRow.p_shortname),
					                                                       .AppointmentDate = row.appointment_date,
					                                                       .ShortDescription = row.short_description,
					                                                       .Description = row.description,
					                                                       .LawText = row.law_text,
					                                                       .Debtor = row.debtor_name,
					                                                       .RefID = row.ref_id,
					                                                       .Notes = row.notes,
					                                                       .Tag = row.tag,
					                                                       .Priority = row.priority,
					                                                       .GoogleEventId = row.google_event_id,
					                                                       .SendToGoogleCalendar = row.send_to_google_calendar,
					                                                       .IsUnread = row.is_unread,
					                                                       .Url = row.url,
					                                                       .Address = row.address,
					                                                       .Casenumber = If(manProcRow Is Nothing, Nothing, manProcRow.verdict_id),
					                                                       .Histories = row.histories,
					                                                       .AuthorID = row.author_id,
					                                                       .AssigneeId = row.assignee_id,
					                                                       .ID = row.appointment_id,
					                                                       .TaskStatus = row.task_status,
					                                                       .UpdatedDate = If(row.Isupdated_dateNull, Nothing, row.updated_date)}
					If Not row.Ishearing_placeNull Then
						appointment.HearingPlace = row.hearing_place
					End If
					If Not row.Isappointment_end_dateNull Then
						appointment.AppointmentEndDate = row.appointment_end_date
					End If
					list.Add(appointment)
				Next

				Return list.OrderBy(Function(appointment) appointment.AppointmentDate).ToList()
			Catch ex As Exception
				Throw New BOException("Ошибка при получении списка мероприятий на месяц", ex)
			End Try
		End Function



		''' <summary>
		''' Counts a deadline from startDate. The preposition "За" (exact text, case-sensitive)
		''' counts backwards; any other value, including an empty string, counts forward. Months
		''' are applied first, then days. For example, going back 1 month
		''' and 3 days from the 20th gives the 17th of the previous month. AddMonths clamps to the
		''' end of the month, so going forward one month from the 31st into a 30-day month gives the
		''' 30th.
		''' </summary>
		Private Shared Function CalculateAppointmentDate(startDate As DateTime, preposition As String, month As Integer, days As Integer, workDays As Boolean) As DateTime

			Dim direction As Integer = 1 ' 1 - вперед
			Dim AppointmentDate As DateTime = startDate
			Dim manager As New WorkCalendarManager(Common.Settings.Instance.AConnectedFMRoot)


			If preposition = "За" Then
				direction = -1 ' -1 - назад
			End If

			If month > 0 Then
				AppointmentDate = AppointmentDate.AddMonths(month * direction)
			End If

			If workDays Then

				If direction < 0 Then
					AppointmentDate = manager.GetFirstWorkDateForPeriod(AppointmentDate, days * direction)
				Else
					AppointmentDate = manager.GetLastWorkDateForPeriod(AppointmentDate, days)
				End If
				Return AppointmentDate
			Else
				Return AppointmentDate.AddDays(days * direction)
			End If
		End Function

		''' <summary>
		''' Deletes one entry by id, running DeleteByIDCommand directly rather than through the
		''' adapter's Update. It returns True on success; any failure is thrown as a BOException, so
		''' False is never returned. A transaction begun here is rolled back on failure, while a
		''' caller's tr is left to the caller.
		''' </summary>
		Public Shared Function DeleteByID(ByVal appointmentID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Boolean
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If


				appointments.oleDBDA.DeleteCommand = appointments.DeleteByIDCommand
				appointments.oleDBDA.DeleteCommand.Connection = appointments.conn
				appointments.oleDBDA.DeleteCommand.Transaction = appointments.trans
				appointments.oleDBDA.DeleteCommand.AddWithValue("@appointment_id", DBCommon.DBValue(appointmentID))
				appointments.oleDBDA.DeleteCommand.ExecuteNonQuery()
				If tr Is Nothing Then appointments.trans.Commit()
				Return True
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при удалении мероприятия из календаря", ex)
			End Try
		End Function

		''' <summary>
		''' Deletes the entries whose manproc_id and ref_id both match. The affected-row count is
		''' ignored, so a call that matches no rows still returns True.
		''' </summary>
		Public Shared Function DeleteByActionID(ByVal manProcID As Guid, actionID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As Boolean
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.DeleteCommand = appointments.DeleteByActionIDCommand
				appointments.oleDBDA.DeleteCommand.Connection = appointments.conn
				appointments.oleDBDA.DeleteCommand.Transaction = appointments.trans
				appointments.oleDBDA.DeleteCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
				appointments.oleDBDA.DeleteCommand.AddWithValue("@ref_id", DBCommon.DBValue(actionID))
				appointments.oleDBDA.DeleteCommand.ExecuteNonQuery()
				If tr Is Nothing Then appointments.trans.Commit()
				Return True
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при удалении мероприятия из календаря", ex)
			End Try
		End Function

		''' <summary>
		''' Редактирование мероприятия
		''' </summary>
		Public Shared Function UpdateAppointment(ByVal appointment As Appointment) As Guid
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				' Reads the current row first, in a separate read transaction, and returns
				' Guid.Empty without writing when the id is not found. Every column is then
				' overwritten from appointment on row 0 only, each value passed to
				' DBCommon.SetDBValue as text together with a DBTypeEnum. The Modified row is then
				' sent in a new transaction.
				Dim appointmentDS As AppointmentDS = GetAppointmentByID(appointment.ID)
				If appointmentDS.Appointments.Count = 0 Then
					Return Guid.Empty
				End If
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "author_id", appointment.AuthorID.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "debtor_id", appointment.DebtorID.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "appointment_date", appointment.AppointmentDate.ToString(), DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "short_description", appointment.ShortDescription, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "description", appointment.Description, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "done", appointment.Done.ToString(), DBCommon.DBTypeEnum.TypeBoolean)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "law_text", appointment.LawText, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "notes", appointment.Notes, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "type", appointment.Type.ToString(), DBCommon.DBTypeEnum.TypeInteger)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "debtor_name", appointment.Debtor, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "ref_id", appointment.RefID.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				' appointment_id is written back with the same id the row was loaded by.
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "appointment_id", appointment.ID.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "google_event_id", appointment.GoogleEventId, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "appointment_end_date", appointment.AppointmentEndDate.ToString(), DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "send_to_google_calendar", appointment.SendToGoogleCalendar.ToString(), DBCommon.DBTypeEnum.TypeBoolean)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "updated_date", appointment.UpdatedDate.ToString(), DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "is_unread", appointment.IsUnread.ToString(), DBCommon.DBTypeEnum.TypeBoolean)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "address", appointment.Address, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "url", appointment.Url, DBCommon.DBTypeEnum.TypeString)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "assignee_id", appointment.AssigneeId.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "task_status", appointment.TaskStatus.ToString(), DBCommon.DBTypeEnum.TypeInteger)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "histories", appointment.Histories, DBCommon.DBTypeEnum.TypeString)

				' When there is no ManProcID, Nothing is passed for manproc_id instead of a Guid
				' text.
				If appointment.ManProcID.HasValue Then
					DBCommon.SetDBValue(appointmentDS.Appointments(0), "manproc_id", appointment.ManProcID.Value.ToString(), DBCommon.DBTypeEnum.TypeGuid)
				Else
					DBCommon.SetDBValue(appointmentDS.Appointments(0), "manproc_id", Nothing, DBCommon.DBTypeEnum.TypeGuid)
				End If

				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				appointments.oleDBDA.UpdateCommand.Transaction = appointments.trans
				' The id parameter is bound to UpdateCommand before Update runs, and the adapter
				' then executes that command for the one modified row.
				appointments.oleDBDA.UpdateCommand.AddWithValue("@appointment_id", appointment.ID)
				appointments.oleDBDA.Update(appointmentDS.GetChanges(DataRowState.Modified))
				appointments.trans.Commit()

				Return appointment.ID
			Catch ex As Exception
				If appointments IsNot Nothing AndAlso appointments.trans IsNot Nothing Then
					appointments.trans.Rollback()
				End If
				Throw New BOException("Ошибка при обновлении статуса мероприятия", ex)
			End Try
		End Function

		Public Shared Sub UpdateAppointmentReadStatus(appointmentId As Guid, isUnread As Boolean)
			' Changes is_unread for one entry through UpdateIsReadCommand. An unknown id makes the
			' method return silently. The read and the write run in separate transactions.
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				Dim appointmentDS As AppointmentDS = GetAppointmentByID(appointmentId)
				If appointmentDS.Appointments.Count = 0 Then
					Exit Sub
				End If
				Dim AppointmentsRowData = appointmentDS.Appointments(0)

				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				' Changing the row in memory is what gives GetChanges a Modified row. Without it
				' there would be no row for the adapter to send, even though the command's
				' parameters are bound explicitly from the arguments.
				DBCommon.SetDBValue(AppointmentsRowData, "is_unread", isUnread.ToString(), DBCommon.DBTypeEnum.TypeBoolean)
				appointments.UpdateIsReadCommand.AddWithValue("@is_unread", DBCommon.DBValue(isUnread))
				appointments.UpdateIsReadCommand.AddWithValue("@appointment_id", DBCommon.DBValue(appointmentId))
				appointments.oleDBDA.UpdateCommand = appointments.UpdateIsReadCommand
				appointments.oleDBDA.UpdateCommand.Transaction = appointments.trans
				appointments.oleDBDA.Update(appointmentDS.GetChanges(DataRowState.Modified))
				appointments.trans.Commit()
			Catch ex As Exception
				If appointments IsNot Nothing AndAlso appointments.trans IsNot Nothing Then
					appointments.trans.Rollback()
				End If
				Throw New BOException("Ошибка при обновлении признака определяющего прочитана ли информация о мероприятии загруженном с Google", ex)
			End Try
		End Sub

		''' <summary>
		''' Редактирование мероприятия на основе измененных данных задачи
		''' </summary>
		Public Shared Function UpdateAppointmentByAction(ByVal manProcID As Guid, ByVal actionID As Guid, statusRow As ActionStatusDS.ActionStatusRow, user As Global.AMA.Domain.User, Optional tr As IDbTransaction = Nothing) As Guid
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)

			Try
				' Finds the entry by procedure and action. When none exists, it creates one with
				' CreateAppointmentByAction and reloads it; if creation is declined, it logs and
				' returns Guid.Empty. Only the first matching row is changed, and its id is
				' returned.
				Dim appointmentDS As AppointmentDS = GetAppointmentByRefID(manProcID, actionID)
				If appointmentDS.Appointments.Count = 0 Then
					If CreateAppointmentByAction(manProcID, statusRow, user) <> Guid.Empty Then
						appointmentDS = GetAppointmentByRefID(manProcID, actionID)
					Else
						Log.InfoFormat("Изменили свойства мероприятия {0} / {1}, но задача не создана", statusRow.action_id, statusRow.manproc_id)
						Return Guid.Empty
					End If
				End If

				' When the status date was set by hand, the entry takes the planned date's date
				' part only, because ToShortDateString drops the time.
				If (statusRow.deadline_modified) Then
					DBCommon.SetDBValue(appointmentDS.Appointments(0), "appointment_date", statusRow.planned_date.ToShortDateString(), DBCommon.DBTypeEnum.TypeDate)
				End If

				If (statusRow.done_action) Then
					DBCommon.SetDBValue(appointmentDS.Appointments(0), "task_status", TaskStatus.Done, DBCommon.DBTypeEnum.TypeString)
				Else
					DBCommon.SetDBValue(appointmentDS.Appointments(0), "task_status", TaskStatus.Todo, DBCommon.DBTypeEnum.TypeString)
				End If

				DBCommon.SetDBValue(appointmentDS.Appointments(0), "done", statusRow.done_action.ToString(), DBCommon.DBTypeEnum.TypeBoolean)
				DBCommon.SetDBValue(appointmentDS.Appointments(0), "notes", statusRow.document_body, DBCommon.DBTypeEnum.TypeString)

				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				appointments.oleDBDA.UpdateCommand.Transaction = appointments.trans
				' Both ids are bound to UpdateCommand before the Modified row is sent in a
				' transaction begun here.
				appointments.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", manProcID)
				appointments.oleDBDA.UpdateCommand.AddWithValue("@appointment_id", appointmentDS.Appointments(0).appointment_id)
				appointments.oleDBDA.Update(appointmentDS.GetChanges(DataRowState.Modified))

				appointments.trans.Commit()

				Return appointmentDS.Appointments(0).appointment_id
			Catch ex As Exception
				appointments.trans.Rollback()
				Throw New BOException("Ошибка при обновлении статуса мероприятия", ex)
			End Try
		End Function


		''' <summary>
		''' Изменяем автора в таблице задач (appointments) 
		''' </summary>
		Public Shared Function ChangeAuthorChangeAssignee(ByVal userId As Guid, newUserId As Guid) As Boolean
			' Moves authorship and then assignment from userId to newUserId with two direct
			' commands and no transaction. Returns True when either command changed at least one
			' row; for example, 0 author rows and 2 assignee rows give True. If the assignee
			' update throws, the author update has already run.
			Dim updated As Integer = 0
			Dim updatedAssignee As Integer = 0
			Try
				Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)

				'Дописываем нового
				appointments.UpdateTaskAuthorCommand.AddWithValue("@new_user_id", DBCommon.DBValue(newUserId))
				appointments.UpdateTaskAuthorCommand.AddWithValue("@old_user_id", DBCommon.DBValue(userId))
				updated = appointments.UpdateTaskAuthorCommand.ExecuteNonQuery()

				appointments.UpdateTaskAssigneeCommand.AddWithValue("@new_user_id", DBCommon.DBValue(newUserId))
				appointments.UpdateTaskAssigneeCommand.AddWithValue("@old_user_id", DBCommon.DBValue(userId))
				updatedAssignee = appointments.UpdateTaskAssigneeCommand.ExecuteNonQuery()

			Catch ex As Exception
				Throw New BOException("Ошибка при обновлении сведений о постановщике и ответственном за задачу", ex)
			End Try
			Return updated > 0 Or updatedAssignee > 0
		End Function


		Private Shared Function CreateAppointmentByAction(manProcID As Guid, actionStatusRow As ActionStatusDS.ActionStatusRow, user As Global.AMA.Domain.User, Optional tr As IDbTransaction = Nothing) As Guid
			Dim actionDS = ActionBO.GetById(actionStatusRow.action_id)
			If actionDS.Action.Count = 0 Then
				Return Guid.Empty
			End If
			' An action with a hand-set date needs both deadline_modified True and a non-null
			' planned_date. For example, deadline_modified True with a null planned_date returns
			' Guid.Empty.
			If (actionDS.Action(0).deadline = 0) Or actionDS.Action(0).Isfrom_dateNull Then
				If actionStatusRow.deadline_modified = False Or actionStatusRow.Isplanned_dateNull Then
					Return Guid.Empty
				End If
			End If

			Dim appointment As New Appointment
			appointment.AuthorID = user.Id
			appointment.AssigneeId = user.Id
			appointment.Description = actionDS.Action(0).recommendations
			appointment.ShortDescription = actionDS.Action(0).name
			appointment.ManProcID = manProcID
			appointment.Notes = actionStatusRow.document_body
			appointment.LawText = actionDS.Action(0).description
			appointment.Done = False
			appointment.Type = AppointmentType.Task
			appointment.RefID = actionDS.Action(0).action_id
			appointment.Tag = actionDS.Action(0).priority
			appointment.Priority = 0
			appointment.TaskStatus = TaskStatus.Todo

			' Fills a null preposition in the in-memory action row with an empty string, which
			' counts forward, the same way CalculateAppointmentDateByAction treats a null.
			If actionDS.Action(0).Ispreposition_of_timeNull Then
				actionDS.Action(0).preposition_of_time = String.Empty
			End If

			' The procedure must exist. ManagerProcedure(0) on an empty result throws, and with no
			' Try block in this method, that error is not wrapped here.
			Dim manProcDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manProcID)
			' A null planned_date is passed as Nothing (MinValue), which
			' CalculateAppointmentDateByAction treats as having no fallback.
			appointment.AppointmentDate = CalculateAppointmentDateByAction(manProcDS.ManagerProcedure(0), actionDS.Action(0), If(actionStatusRow.Isplanned_dateNull, Nothing, actionStatusRow.planned_date))
			appointment.DebtorID = manProcDS.ManagerProcedure(0).deptor_id
			appointment.Debtor = manProcDS.ManagerProcedure(0).d_name

			Return CreateAppointment(appointment)
		End Function

		Public Shared Function GetAppoinmentsbyRefID(manProcID As Guid, refID As Guid) As List(Of Appointment)
			' Selects by procedure and action id, then converts and sorts the rows through
			' DSToList.
			Dim ds As AppointmentDS = GetAppointmentByRefID(manProcID, refID)
			Return DSToList(ds)
		End Function

		''' <summary>
		''' Converts rows into Appointment objects sorted by date, loading each referenced procedure
		''' to fill Casenumber. An empty table returns an empty list without any query.
		''' ProcedureType is not filled here.
		''' </summary>
		Public Shared Function DSToList(ds As AppointmentDS) As List(Of Appointment)
			Dim appointments As New List(Of Appointment)
			If ds.Appointments.Count = 0 Then
				Return appointments
			End If

			' Procedure rows are cached by manproc_id, so each found procedure is loaded once. A
			' procedure that is not found is never cached and is queried again for every row that
			' refers to it.
			Dim cases As New Dictionary(Of Guid, ManagerProcedureDS.ManagerProcedureRow)

			For Each appointmentRow As AppointmentDS.AppointmentsRow In ds.Appointments
				If Not appointmentRow.Ismanproc_idNull AndAlso Not cases.ContainsKey(appointmentRow.manproc_id) Then
					Dim manProcDs = ManagerProcedureBO.GetByManProcId(appointmentRow.manproc_id)
					If manProcDs.ManagerProcedure.Count > 0 Then
						Dim manProcRow = manProcDs.ManagerProcedure(0)
						cases.Add(manProcRow.manproc_id, manProcRow)
					End If
				End If


				Dim appointment As Appointment = New Appointment With {.ID = appointmentRow.appointment_id,
				                                                       .DebtorID = appointmentRow.debtor_id,
				                                                       .Done = appointmentRow.done,
				                                                       .Type = appointmentRow.type,
				                                                       .Debtor = appointmentRow.debtor_name,
				                                                       .AppointmentDate = appointmentRow.appointment_date,
				                                                       .ShortDescription = appointmentRow.short_description,
				                                                       .Description = appointmentRow.description,
				                                                       .LawText = appointmentRow.law_text,
				                                                       .Notes = appointmentRow.notes,
				                                                       .Tag = appointmentRow.tag,
				                                                       .Priority = appointmentRow.priority,
				                                                       .GoogleEventId = appointmentRow.google_event_id,
				                                                       .SendToGoogleCalendar = appointmentRow.send_to_google_calendar,
				                                                       .IsUnread = appointmentRow.is_unread,
				                                                       .Address = appointmentRow.address,
				                                                       .Url = appointmentRow.url
				                                                       }
				' Unlike GetAppointmentsForDate, the nullable columns are checked before reading,
				' and an unset value keeps the Appointment default.
				If Not appointmentRow.Isref_idNull Then
					appointment.RefID = appointmentRow.ref_id
				End If
				If Not appointmentRow.Isauthor_idNull Then
					appointment.AuthorID = appointmentRow.author_id
				End If

				If Not appointmentRow.Ismanproc_idNull Then
					appointment.ManProcID = appointmentRow.manproc_id
					If cases.ContainsKey(appointmentRow.manproc_id) Then
						appointment.Casenumber = cases(appointmentRow.manproc_id).verdict_id
					End If
				End If
				If Not appointmentRow.Isupdated_dateNull Then
					appointment.UpdatedDate = appointmentRow.updated_date
				End If
				If Not appointmentRow.Isappointment_end_dateNull Then
					appointment.AppointmentEndDate = appointmentRow.appointment_end_date
				End If
				If Not appointmentRow.Ishearing_placeNull Then
					appointment.HearingPlace = appointmentRow.hearing_place
				End If

				If Not appointmentRow.Isassignee_idNull Then
					appointment.AssigneeId = appointmentRow.assignee_id
				End If
				If Not appointmentRow.Istask_statusNull Then
					appointment.TaskStatus = appointmentRow.task_status
				End If


				appointments.Add(appointment)
			Next
			Return appointments.OrderBy(Function(appointment) appointment.AppointmentDate).ToList()
		End Function


		''' <summary>
		''' Selects the entries whose manproc_id and ref_id both match. Without tr, a transaction is
		''' begun just for the read and committed; it is rolled back on failure, while a caller's tr
		''' is never committed or rolled back here.
		''' </summary>
		Private Shared Function GetAppointmentByRefID(manProcID As Guid, actionID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				Dim appointmentDS As New AppointmentDS
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.SelectCommand = appointments.SelectByActionIDCommand
				appointments.oleDBDA.SelectCommand.Connection = appointments.conn
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
				appointments.oleDBDA.SelectCommand.AddWithValue("@ref_id", actionID)
				appointments.oleDBDA.Fill(appointmentDS)
				If tr Is Nothing Then appointments.trans.Commit()

				Return appointmentDS
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при получении данных по мероприятию", ex)
			End Try
		End Function


		''' <summary>
		''' Selects one entry by id under the same transaction rule. When the id is not found, the
		''' dataset comes back empty, so callers check Appointments.Count.
		''' </summary>
		Public Shared Function GetAppointmentByID(appointmentID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)

			Try
				Dim appointmentDS As New AppointmentDS
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.SelectCommand = appointments.SelectByIDCommand
				appointments.oleDBDA.SelectCommand.Connection = appointments.conn
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@appointment_id", appointmentID)
				appointments.oleDBDA.Fill(appointmentDS)
				If tr Is Nothing Then appointments.trans.Commit()

				Return appointmentDS
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при получении данных по мероприятию", ex)
			End Try
		End Function

		''' <summary>
		''' Обновление задачи по мероприятию при его изменении
		''' </summary>
		''' <param name="appointment">Мероприятие</param>
		Public Shared Sub UpdateActionByAppointment(appointment As Appointment)
			Try
				' Writes the entry's date and notes back to its action status. ManProcID must have
				' a value and a status row must exist, or the exception comes back wrapped.
				' Setting deadline_modified to True marks the date as set by hand, so
				' UpdateAppointmentsByManagerProcedure stops recomputing this entry afterwards.
				Dim manProcID As Guid = appointment.ManProcID.Value
				Dim actionID As Guid = appointment.RefID
				Dim statusDS As ActionStatusDS = ActionStatusBO.GetByID(manProcID, actionID)
				Dim statusRow As ActionStatusDS.ActionStatusRow = statusDS.ActionStatus(0)
				statusRow.deadline_modified = True
				statusRow.planned_date = appointment.AppointmentDate
				statusRow.document_body = appointment.Notes
				ActionStatusBO.Update(statusDS)
			Catch ex As Exception
				Throw New BOException("Ошибка при обновлении данных по мероприятию", ex)
			End Try
		End Sub

		''' <summary>
		''' Изменения содержания запланированного мероприятия
		''' </summary>
		''' <param name="manProcRow">Строка процедуры</param>
		Public Shared Sub UpdateAppointmentsByManagerProcedure(manProcRow As ManagerProcedureDS.ManagerProcedureRow, Optional tr As IDbTransaction = Nothing)
			' Recomputes the dates of stored entries after the procedure changes, and saves only
			' if something changed. Entries are skipped when their type is not 1, when they have
			' no action status, when their status has deadline_modified, or when recalculation
			' gives Nothing. Example: for an action counted 10 calendar days from procedure_start,
			' moving procedure_start one week later moves the entry one week later too.
			Dim appointmentsDS As AppointmentDS = GetAppoinmentsByManProcID(manProcRow.manproc_id)
			If appointmentsDS.Appointments.Count = 0 Then Return

			For Each appointmentRow In appointmentsDS.Appointments
				' Изменения не затрагивают новые мероприятия
				If appointmentRow.type <> 1 Then
					Continue For
				End If

				Dim actionStatusDS As ActionStatusDS = ActionStatusBO.GetByID(manProcRow.manproc_id, appointmentRow.ref_id)
				' Изменения не затрагивают проводимые мероприятия 
				If Not actionStatusDS.ActionStatus.Count > 0 OrElse actionStatusDS.ActionStatus(0).deadline_modified Then
					Continue For
				End If

				' The action is assumed to exist. Action(0) on an empty result throws, and that
				' error is not caught in this method.
				Dim actionDS As ActionDS = ActionBO.GetById(appointmentRow.ref_id)
				' No planned date is passed here, so actions with hand-set dates give Nothing and
				' are skipped.
				Dim appointmentDate = CalculateAppointmentDateByAction(manProcRow, actionDS.Action(0))
				' Расчет невозможен
				If appointmentDate = Nothing Then
					Continue For
				End If

				Log.DebugFormat("Меняем дату мероприятия ID: {0} c {1} на {2}", appointmentRow.appointment_id, appointmentRow.appointment_date, appointmentDate)
				' This changes only the in-memory row. Update below writes all such changes at
				' once.
				appointmentRow.appointment_date = appointmentDate
			Next

			' Возвращаем изменения
			If appointmentsDS.GetChanges(DataRowState.Modified) Is Nothing Then
				Return
			End If

			Update(appointmentsDS)
		End Sub

		''' <summary>
		''' Selects every entry of one procedure under the same transaction rule as
		''' GetAppointmentByID.
		''' </summary>
		Public Shared Function GetAppoinmentsByManProcID(manProcID As Guid, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				Dim appointmentDS As New AppointmentDS
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.SelectCommand = appointments.SelectByManProcIDCommand
				appointments.oleDBDA.SelectCommand.Connection = appointments.conn
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@manproc_id", manProcID)
				appointments.oleDBDA.Fill(appointmentDS)
				If tr Is Nothing Then appointments.trans.Commit()

				Return appointmentDS
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при получении данных по мероприятию", ex)
			End Try
		End Function

		''' <summary>
		''' Only Modified rows are sent; added or deleted rows in ds are ignored. An empty change
		''' set is replaced by an empty dataset, so nothing is sent and a transaction opened here
		''' still commits. A caller's tr is left to the caller to commit or roll back.
		''' </summary>
		Public Shared Sub Update(ds As AppointmentDS, Optional ByVal tr As IDbTransaction = Nothing)
			Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
			Try
				' The adapter's UpdateCommand is bound to this connection and transaction before
				' the Modified rows are sent.
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If
				appointments.oleDBDA.UpdateCommand.Connection = appointments.conn
				appointments.oleDBDA.UpdateCommand.Transaction = appointments.trans
				Dim changes As AppointmentDS = ds.GetChanges(DataRowState.Modified)
				If changes Is Nothing Then
					changes = New AppointmentDS()
				End If
				appointments.oleDBDA.Update(changes)
				If tr Is Nothing Then appointments.trans.Commit()
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка обновлении данных по мероприятиям", ex)
			End Try
		End Sub

		''' <summary>
		''' Sets the flag on every stored entry with one command and no transaction. Because
		''' CheckSendToGoogle reads the stored flags, setting False means no type counts as flagged,
		''' so new entries keep only the flag the caller gave them.
		''' </summary>
		Public Shared Sub UpdateSendToGoogleCalendarAll(value As Boolean)
			Try
				Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
				appointments.UpdateSendToGoogleCalendarAllCommand.AddWithValue("@send_to_google_calendar", DBCommon.DBValue(value))
				appointments.UpdateSendToGoogleCalendarAllCommand.ExecuteNonQuery()
			Catch ex As Exception
				Throw New BOException("Ошибка при обновлении признака отправки задачи в Google календарь у всех мероприятий", ex)
			End Try
		End Sub

		''' <summary>
		''' Picks a query from the filters that are set; Nothing means Guid.Empty for a Guid and
		''' MinValue for a DateTime. Procedure and start together use
		''' GetAppoinmentsByManProcIDAndPeriod; procedure alone uses GetAppoinmentsByManProcID and
		''' ignores finishDate; start alone uses GetAppoinmentsByPeriod; neither uses GetAll.
		''' Example: Guid.Empty with a set startDate returns every procedure's entries in the
		''' period.
		''' </summary>
		Public Shared Function GetAppointmentForExport(ByVal startDate As DateTime, finishDate As DateTime, Optional manProcID As Guid = Nothing, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				If manProcID <> Nothing And startDate <> Nothing Then
					Return GetAppoinmentsByManProcIDAndPeriod(manProcID, startDate, finishDate)
				ElseIf manProcID <> Nothing And startDate = Nothing Then
					Return GetAppoinmentsByManProcID(manProcID)
				ElseIf startDate <> Nothing Then
					Return GetAppoinmentsByPeriod(startDate, finishDate)
				ElseIf manProcID = Nothing And startDate = Nothing Then
					Return GetAll()
				End If
				Return Nothing
			Catch ex As Exception
				If appointments IsNot Nothing AndAlso appointments.trans IsNot Nothing Then
					appointments.trans.Rollback()
				End If
				Throw New BOException("Ошибка при получении мероприятий", ex)
			End Try
		End Function

		''' <summary>
		''' Selects the entries of one procedure between startDate and finishDate, and runs its own
		''' read transaction when no tr is given.
		''' </summary>
		Public Shared Function GetAppoinmentsByManProcIDAndPeriod(manProcID As Guid, startDate As DateTime, finishDate As DateTime, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				Dim appointmentDS As New AppointmentDS
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.SelectCommand = appointments.SelectByManProcAndPeriodCommand
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))
				appointments.oleDBDA.SelectCommand.AddWithValue("@start_date", DBCommon.DBValue(startDate))
				appointments.oleDBDA.SelectCommand.AddWithValue("@finish_date", DBCommon.DBValue(finishDate))
				appointments.oleDBDA.Fill(appointmentDS)
				If tr Is Nothing Then appointments.trans.Commit()

				Return appointmentDS
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при получении данных по мероприятию", ex)
			End Try
		End Function

		''' <summary>
		''' Selects the entries of all procedures between startDate and finishDate, with the same
		''' transaction rule.
		''' </summary>
		Public Shared Function GetAppoinmentsByPeriod(startDate As DateTime, finishDate As DateTime, Optional ByVal tr As IDbTransaction = Nothing) As AppointmentDS
			Dim appointments As DAO.AppointmentsDAO = Nothing
			Try
				appointments = New DAO.AppointmentsDAO(DB.g_Connection)
				Dim appointmentDS As New AppointmentDS
				If tr IsNot Nothing Then
					appointments.trans = tr
				Else
					appointments.trans = appointments.conn.BeginTransaction(IsolationLevel.ReadCommitted)
				End If

				appointments.oleDBDA.SelectCommand = appointments.SelectByPeriodCommand
				appointments.oleDBDA.SelectCommand.Transaction = appointments.trans
				appointments.oleDBDA.SelectCommand.AddWithValue("@start_date", DBCommon.DBValue(startDate))
				appointments.oleDBDA.SelectCommand.AddWithValue("@finish_date", DBCommon.DBValue(finishDate))
				appointments.oleDBDA.Fill(appointmentDS)
				If tr Is Nothing Then appointments.trans.Commit()

				Return appointmentDS
			Catch ex As Exception
				If tr Is Nothing Then appointments.trans.Rollback()
				Throw New BOException("Ошибка при получении данных по мероприятию", ex)
			End Try
		End Function

		''' <summary>
		''' Needs the caller's transaction. The delete runs inside it, and commit or rollback is
		''' left to the caller.
		''' </summary>
		Public Shared Sub DeleteActionsByManprocId(manprocId As Guid, tr As IDbTransaction)
			Try
				Dim appointments As New DAO.AppointmentsDAO(DB.g_Connection)
				Dim command As IDbCommand = appointments.GetDeleteActionsByManprocIdCommand(manprocId)
				command.Transaction = tr
				command.ExecuteNonQuery()
			Catch ex As Exception
                Throw New BOException("Произошла ошибка при удалении событий по мероприятиям процедуры в планировщике", ex)
            End Try
		End Sub

        ''' <summary>
        ''' Builds default Russian description texts from an entry and its debtor row, with the
        ''' debtor named through DeptorBO.GetShortDebtorName.
        ''' </summary>
        Public Class DescriptionHelper


            ''' <summary>
            ''' With no debtor row, the stored Description is returned. A trade entry gets the fixed
            ''' trade text, and the four meeting types get text from the stored meeting information;
            ''' that text can be an empty string rather than the stored Description. Any other type
            ''' returns the stored Description.
            ''' </summary>
            Public Shared Function GetDefaultDescription(amaEvent As Appointment, debtorRow As DeptorDS.DeptorRow) As String
                If (debtorRow Is Nothing) Then Return amaEvent.Description
                Select Case CType(amaEvent.Type, AppointmentType)
                    Case AppointmentType.EfrsbTrade
                        Return GetDefaultEfrsbTradeDescription(amaEvent, debtorRow)
                    Case AppointmentType.EfrsbCreditorsMeeting, AppointmentType.EfrsbWorkersMeeting,
							 AppointmentType.EfrsbCompanyWorkersMeeting, AppointmentType.EfrsbMemberMeeting
                        Return GetDefaultEfrsbMeetingDescription(amaEvent, debtorRow)
                    Case Else
                        Return amaEvent.Description
                End Select
            End Function

            ''' <summary>
            ''' Produces one line naming the procedure. When HearingPlace is not Nothing or empty, a
            ''' second line gives the place.
            ''' </summary>
            Private Shared Function GetDefaultCaseBookCourtDescription(amaEvent As Appointment, debtorRow As DeptorDS.DeptorRow) As String
                Dim description As New StringBuilder
                description.AppendFormat("Судебное заседание по процедуре {0}", DeptorBO.GetShortDebtorName(debtorRow))
                If Not String.IsNullOrEmpty(amaEvent.HearingPlace) Then
                    description.AppendLine()
                    description.AppendFormat("Место проведения: {0}", amaEvent.HearingPlace)
                End If
                Return description.ToString
            End Function

            ''' <summary>
            ''' Looks up the meeting information using RefID converted by
            ''' Common.Util.ConvertGuidToInt. With no debtor row, it returns an empty string before
            ''' doing any lookup.
            ''' </summary>
            Public Shared Function GetDefaultEfrsbMeetingDescription(amaEvent As Appointment, debtorRow As DeptorDS.DeptorRow) As String
                If (debtorRow Is Nothing) Then Return String.Empty
                Dim mInfo As Efrsb.MeetingInfo = EfirMessagesBO.GetMeetingInfo(Common.Util.ConvertGuidToInt(amaEvent.RefID))
                Return GetDefaultEfrsbMeetingDescription(amaEvent, debtorRow, mInfo)
            End Function

            ''' <summary>
            ''' Chooses the text by meeting type. Only creditors' and workers' meetings have an
            ''' absent-form variant. A missing debtor row, missing meeting information or an
            ''' unlisted meeting type all give an empty string.
            ''' </summary>
            Public Shared Function GetDefaultEfrsbMeetingDescription(amaEvent As Appointment, debtorRow As DeptorDS.DeptorRow, mInfo As Efrsb.MeetingInfo) As String
                If (debtorRow Is Nothing) Then Return String.Empty
                If (mInfo Is Nothing) Then Return String.Empty
                Dim debtorName As String = DeptorBO.GetShortDebtorName(debtorRow)

                Select Case mInfo.Type
                    Case Efrsb.MeetingType.CreditorsMeeting
                        If mInfo.IsAbsentForm Then
                            Return String.Format("Заочное собрание кредиторов по процедуре {0}", debtorName)
                        Else
                            Return String.Format("Собрание кредиторов по процедуре {0}", debtorName)
                        End If
                    Case Efrsb.MeetingType.CreditorsCommitee
                        Return String.Format("Комитет кредиторов по процедуре {0}", debtorName)
                    Case Efrsb.MeetingType.WorkersMeeting
                        If mInfo.IsAbsentForm Then
                            Return String.Format("Заочное собрание работников по процедуре {0}", debtorName)
                        Else
                            Return String.Format("Собрание работников по процедуре {0}", debtorName)
                        End If
                    Case Efrsb.MeetingType.MembersMeeting
                        Return String.Format("Собрание участников строительства (дольщиков) по процедуре {0}", debtorName)
                End Select
                Return String.Empty
            End Function


            Private Shared Function GetDefaultEfrsbTradeDescription(amaEvent As Appointment, debtorRow As DeptorDS.DeptorRow) As String
                Dim debtorName As String = DeptorBO.GetShortDebtorName(debtorRow)

                Return String.Format("Проведение торгов по процедуре {0}", debtorName)
            End Function

        End Class

		Public Shared Sub SetSendToGoogleCalendarByTypes(sendToGoogleCalendar As Boolean, types As IEnumerable(Of AppointmentType), Optional ByVal tr As IDbTransaction = Nothing)
			Try
				' Enum values become integer text joined by commas with no space; for example,
				' values 1 and 3 give the filter "type IN (1,3)", which is applied under tr.
				Dim typesList = types.Select(Function(t) CType(t, Integer).ToString())
				Dim inClause = String.Format("IN ({0})", String.Join(",", typesList))
				Dim filter As String = String.Format("type {0}", inClause)

				Call SetSendToGoogleCalendarByFilter(sendToGoogleCalendar, filter, tr)
			Catch ex As Exception
				Throw New BOException("Произошла ошибка при обновлении признака отправки мероприятий в Google календарь, по типу мероприятий", ex)
			End Try
		End Sub

		Public Shared Sub SetSendToGoogleCalendarExcludingTypes(sendToGoogleCalendar As Boolean, types As IEnumerable(Of AppointmentType), Optional ByVal tr As IDbTransaction = Nothing)
			Try
				' This is the complement: values 1 and 3 give "type NOT IN (1,3)", which sets the
				' flag on every other type.
				Dim typesList = types.Select(Function(t) CType(t, Integer).ToString())
				Dim inClause = String.Format("IN ({0})", String.Join(",", typesList))
				Dim filter As String = String.Format("type NOT {0}", inClause)

				Call SetSendToGoogleCalendarByFilter(sendToGoogleCalendar, filter, tr)
			Catch ex As Exception
				Throw New BOException("Произошла ошибка при обновлении признака отправки мероприятий в Google календарь, по типу мероприятий", ex)
			End Try
		End Sub

		''' <summary>
		''' Whether entries of this type go to the Google calendar: the choice per type is kept on the
		''' stored entries (SetSendToGoogleCalendarByTypes/ExcludingTypes), so a type is on when one of
		''' its entries is flagged.
		''' </summary>
		Private Shared Function CheckSendToGoogle(type As AppointmentType, Optional ByVal tr As IDbTransaction = Nothing) As Boolean
			' Runs on tr's connection when tr has one, and otherwise on DB.g_Connection. Joining
			' tr lets the count include rows written earlier in the same transaction.
			' ExecuteScalar's COUNT is converted with CLng, and any count above zero gives True.
			Dim conn As IDbConnection = If(tr IsNot Nothing AndAlso tr.Connection IsNot Nothing, tr.Connection, DB.g_Connection)
			Using cmd As IDbCommand = conn.CreateCommand()
				cmd.CommandText = "SELECT COUNT(*) FROM Appointments WHERE type = @type AND send_to_google_calendar = @send_to_google_calendar"
				cmd.AddWithValue("@type", CInt(type))
				cmd.AddWithValue("@send_to_google_calendar", True)
				If tr IsNot Nothing Then cmd.Transaction = tr
				Return CLng(cmd.ExecuteScalar()) > 0
			End Using
		End Function

		Private Shared Sub SetSendToGoogleCalendarByFilter(sendToGoogleCalendar As Boolean, filter As String, Optional ByVal tr As IDbTransaction = Nothing)
			Dim conn As IDbConnection = Nothing
			' The connection is chosen the same way as in CheckSendToGoogle. Without tr, the
			' update runs on DB.g_Connection outside any transaction.
			If tr IsNot Nothing AndAlso tr.Connection IsNot Nothing Then
				conn = tr.Connection
			Else
				conn = DB.g_Connection
			End If
			Using cmd As IDbCommand = conn.CreateCommand()
				' filter is placed verbatim after WHERE. The two callers here build it from enum
				' integer values.
				cmd.CommandText = String.Format("UPDATE Appointments SET send_to_google_calendar = @send_to_google_calendar WHERE {0}", filter)
				cmd.AddWithValue("@send_to_google_calendar", sendToGoogleCalendar)
				If tr IsNot Nothing Then cmd.Transaction = tr
				cmd.ExecuteNonQuery()
			End Using
		End Sub

	End Class
End Namespace
