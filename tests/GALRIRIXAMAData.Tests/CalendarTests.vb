Imports System.IO
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

Public Class CalendarTests

    Private Shared Function NewAction(procType As Guid, priority As Integer, deadline As Short, skipMonths As Integer, skipDays As Integer, workDays As Boolean, Optional preposition As String = Nothing) As Guid
        Dim id = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO actionlist (action_id, procedure_id, name, priority, deadline, from_date, skip_months, skip_days, work_days, preposition_of_time) " &
                   "VALUES (@p0, @p1, @p2, @p3, @p4, 'procedure_start', @p5, @p6, @p7, @p8)", id, procType, "Мероприятие " & priority, priority, deadline, skipMonths, skipDays, workDays, preposition)
        Return id
    End Function

    ''' <summary>A procedure of the given type started on 16.02.2024, under the 2024 production calendar
    ''' with 23 February a holiday.</summary>
    Private Shared Function NewPlanProcedure(manager As Guid, type As String, ByRef procType As Guid) As Guid
        File.WriteAllText(Path.Combine(Global.GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot, "work_calendar.txt"), "2024" & vbLf & "2024-02-23 H" & vbLf)
        Dim manproc = DataExchangeTests.NewProcedure(manager, type:=type)
        Pd4Db.Exec("UPDATE managerprocedure SET procedure_start = @p0 WHERE manproc_id = @p1", #2/16/2024#, manproc)
        procType = CType(Pd4Db.Exec("SELECT procedure_id FROM procedurelist WHERE shortname = @p0", type), Guid)
        Return manproc
    End Function

    <Fact>
    Public Sub PlanOfAProcedureGivesEachActionItsDeadline()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager(), procType As Guid
        Dim manproc = NewPlanProcedure(manager, "РИ", procType)
        Dim floating = NewAction(procType, 1, 1, 1, 10, False)
        Dim workDays = NewAction(procType, 2, 1, 0, 5, True)
        Dim before = NewAction(procType, 3, 1, 0, 2, True, "За")
        Dim fixedDate = NewAction(procType, 4, 2, 0, 0, False)

        ActionStatusBO.InsertActionStatuses(Nothing, ActionBO.GetByProcedureId(procType), manproc)
        Dim status = ActionStatusBO.GetByID(manproc, fixedDate)
        status.ActionStatus(0).planned_date = #4/1/2024#
        ActionStatusBO.Update(status)

        Dim debtor = CType(Pd4Db.Exec("SELECT deptor_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        Dim plan = ViewMngProcActionBO.GetById(manager, procType, debtor).viewMngProcAction
        Assert.Equal({floating, workDays, before, fixedDate}, plan.Select(Function(a) a.action_id).ToArray())

        Dim mp As New ManagerProcedureDS
        Dim mpRow = mp.ManagerProcedure.NewManagerProcedureRow()
        mpRow.procedure_start = #2/16/2024#
        Dim description As String = Nothing
        Dim deadline = Function(i As Integer) ViewMngProcActionBO.GetActionDeadline(plan(i), mpRow, description)
        Assert.Equal(#3/26/2024#.ToString("d"), deadline(0))
        Assert.Equal(#2/26/2024#.ToString("d"), deadline(1))
        Assert.Equal(#2/14/2024#.ToString("d"), deadline(2))
        Assert.Equal(#4/1/2024#.ToString("d"), deadline(3))
    End Sub
    Private Shared Function NewEntry(type As AppointmentBO.AppointmentType, manproc As Guid, Optional toGoogle As Boolean = False) As Global.GALRIRIX.AMA.Domain.Appointment
        Return New Global.GALRIRIX.AMA.Domain.Appointment With {
            .ManProcID = manproc, .AuthorID = Guid.NewGuid(), .DebtorID = Guid.NewGuid(), .Type = type, .ShortDescription = "Торги",
            .Description = "Открытые торги", .AppointmentDate = #3/1/2024 10:00:00 AM#, .AppointmentEndDate = #3/1/2024 11:00:00 AM#,
            .Notes = "", .LawText = "", .Debtor = "Иванов", .SendToGoogleCalendar = toGoogle, .RefID = Guid.NewGuid(), .Tag = "1",
            .GoogleEventId = "", .Url = "", .Address = "", .Histories = "[]", .UpdatedDate = #2/1/2024#, .AssigneeId = Guid.NewGuid()}
    End Function

    <Fact>
    Public Sub CalendarEntryIsKeptChangedAndRemovedAndItsTypeDecidesTheGoogleFlag()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager()
        Dim manproc = DataExchangeTests.NewProcedure(manager)
        Dim id = AppointmentBO.CreateAppointment(NewEntry(AppointmentBO.AppointmentType.EfrsbTrade, manproc))
        Dim stored = AppointmentBO.GetAppoinmentsByManProcID(manproc)
        Assert.Equal(id, stored.Appointments.Single().appointment_id)
        Assert.False(stored.Appointments(0).send_to_google_calendar)

        AppointmentBO.SetSendToGoogleCalendarByTypes(True, {AppointmentBO.AppointmentType.EfrsbTrade})
        Dim trade = AppointmentBO.CreateAppointment(NewEntry(AppointmentBO.AppointmentType.EfrsbTrade, manproc))
        Dim task = AppointmentBO.CreateAppointment(NewEntry(AppointmentBO.AppointmentType.Acquaintance, manproc))
        Dim flag = Function(a As Guid) AppointmentBO.GetAppointmentByID(a).Appointments.Single().send_to_google_calendar
        Assert.True(flag(id))
        Assert.True(flag(trade))
        Assert.False(flag(task))

        Dim changed = NewEntry(AppointmentBO.AppointmentType.EfrsbTrade, manproc)
        changed.ID = task
        changed.Description = "Перенесены"
        changed.AppointmentDate = #3/5/2024 10:00:00 AM#
        Assert.Equal(task, AppointmentBO.UpdateAppointment(changed))
        Dim row = AppointmentBO.GetAppointmentByID(task).Appointments.Single()
        Assert.Equal("Перенесены", row.description)
        Assert.Equal(#3/5/2024 10:00:00 AM#, row.appointment_date)
        Assert.Equal(Guid.Empty, AppointmentBO.UpdateAppointment(NewEntry(AppointmentBO.AppointmentType.Task, manproc)))

        ' An entry of no procedure on that date, never edited, is listed beside it.
        Dim free = NewEntry(AppointmentBO.AppointmentType.Task, manproc)
        free.ManProcID = Nothing : free.AppointmentDate = #3/5/2024 10:00:00 AM#
        Dim freeId = AppointmentBO.CreateAppointment(free)
        Dim ofDay = AppointmentBO.GetAppointmentsForDate(#3/5/2024 10:00:00 AM#)
        Assert.Equal(task, ofDay.Single(Function(a) a.ManProcID.Equals(manproc)).ID)
        Assert.False(ofDay.Single(Function(a) a.ID = freeId).ManProcID.HasValue)

        Assert.True(AppointmentBO.DeleteByID(task))
        Assert.Equal(2, AppointmentBO.GetAppoinmentsByManProcIDAndPeriod(manproc, #3/1/2024#, #3/31/2024#).Appointments.Count)

        ' Reads and an update under the caller's transaction leave it to the caller, whose rollback undoes the update.
        Dim tr = DB.g_Connection.BeginTransaction()
        Dim ofProc = AppointmentBO.GetAppoinmentsByManProcID(manproc, tr)
        ofProc.Appointments(0).description = "Отменены"
        AppointmentBO.Update(ofProc, tr)
        Assert.Equal(2, AppointmentBO.GetAppointmentsForPeriod(#3/1/2024#, #3/31/2024#, ManagerProcedureBO.GetAll(True), tr).Where(Function(a) a.ManProcID.Equals(manproc)).Count())
        tr.Rollback()
        Assert.DoesNotContain("Отменены", AppointmentBO.GetAppoinmentsByManProcID(manproc).Appointments.Select(Function(a) a.description))
    End Sub
    <Fact>
    Public Sub TasksFromThePlanFallOnTheActionsDeadlines()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager(), procType As Guid
        Dim manproc = NewPlanProcedure(manager, "ФО", procType)
        Dim calendarDays = NewAction(procType, 1, 1, 1, 10, False)
        Dim workDays = NewAction(procType, 2, 1, 1, 5, True)
        Dim noDeadline = NewAction(procType, 3, 0, 0, 0, False)
        ActionStatusBO.InsertActionStatuses(Nothing, ActionBO.GetByProcedureId(procType), manproc)

        Dim mpRow = ManagerProcedureBO.GetByManProcId(manproc).ManagerProcedure(0)
        AppointmentBO.CreateAppointmentsByManProc(mpRow, ActionBO.GetByProcedureId(procType), New Global.AMA.Domain.User With {.Id = manager, .FullName = "Петров П. П."})
        Dim tasks = AppointmentBO.GetAppoinmentsByManProcID(manproc).Appointments.Cast(Of AppointmentDS.AppointmentsRow)().ToDictionary(Function(t) t.ref_id)
        Assert.Equal(2, tasks.Count)
        Assert.False(tasks.ContainsKey(noDeadline))
        Assert.Contains("Создана задача", tasks(workDays).histories)

        Dim debtor = CType(Pd4Db.Exec("SELECT deptor_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        Dim description As String = Nothing
        For Each action In ViewMngProcActionBO.GetById(manager, procType, debtor).viewMngProcAction.Where(Function(a) tasks.ContainsKey(a.action_id))
            Assert.Equal(ViewMngProcActionBO.GetActionDeadline(action, mpRow, description), tasks(action.action_id).appointment_date.ToString("d"))
        Next
        Assert.Equal(#3/22/2024#, tasks(workDays).appointment_date)
    End Sub
    <Fact>
    Public Sub ActionDoneBeforeItHasATaskGetsOneOnItsDeadline()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager(), procType As Guid
        Dim manproc = NewPlanProcedure(manager, "ВУ", procType)
        Dim action = NewAction(procType, 1, 1, 1, 10, False)
        ActionStatusBO.InsertActionStatuses(Nothing, ActionBO.GetByProcedureId(procType), manproc)
        ' The status has no planned date; the task takes the computed deadline.
        Dim status = ActionStatusBO.GetByID(manproc, action).ActionStatus(0)
        status.done_action = True
        Dim id = AppointmentBO.UpdateAppointmentByAction(manproc, action, status, New Global.AMA.Domain.User With {.Id = manager, .FullName = "Петров П. П."})
        Dim row = AppointmentBO.GetAppointmentByID(id).Appointments.Single()
        Assert.Equal(#3/26/2024#, row.appointment_date)
        Assert.True(row.done)
    End Sub
End Class
