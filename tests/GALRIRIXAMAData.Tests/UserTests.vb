Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

Public Class UserTests

    <Fact>
    Public Sub UserGetsProcedureRightsAndActionsAreLogged()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Правов")
        Dim debtorId = DebtorJobsDb.NewDebtor(managerId, "Незабудка")
        Dim manprocId = DebtorJobsDb.NewProcedure(managerId, debtorId, DBCommon.ManagerProcedureType.RD)

        ' A helper of the manager who sees only this procedure.
        Dim users As New UserDS
        Dim user = UserBO.NewContactRow(users)
        user.login = "pomoshnik"
        user("password") = "s3cret"
        user("fullname") = "Помощник Арбитражного"
        user.accesslevel = 1
        user("manager_id") = managerId
        users.User.Rows.Add(user)
        Dim rights = UserProcedureBO.GetAllProcedures()
        For Each r As UserProcedureDS.UserProcedureRow In rights.UserProcedure
            r.isassign = (r.manproc_id = manprocId)
        Next
        Dim userId = UserBO.CreateWithUserProcedures(users, rights)

        Assert.True(UserBO.IsValidLoginPassword("pomoshnik", "s3cret"))
        Assert.False(UserBO.IsValidLoginPassword("pomoshnik", "wrong"))
        Assert.True(UserProcedureBO.CheckUserProcedure(userId, manprocId))
        Assert.True(UserProcedureBO.CheckUserDeptor(userId, debtorId))

        ' Journal of user actions.
        Dim journal As New LogsController()
        journal.AddLogsToRow("Deptor", "Должник", debtorId, "Смена наименования", "Изменение", userId, manprocId)
        journal.SaveLogsToDB()
        Dim logged = LogsBO.GetLogsByManProcId(manprocId).Logs.Single()
        Assert.Equal("Смена наименования", logged.description)
        Assert.Equal(userId, logged.author)

        ' System values: the first write inserts the key, the next one updates it.
        SystemBO.SetSystemTableValue(SystemBO.KeyOptimizationDate, "01.02.2025")
        SystemBO.SetSystemTableValue(SystemBO.KeyOptimizationDate, "03.04.2025 10:20:30")
        Assert.Equal(New Date(2025, 4, 3, 10, 20, 30), SystemBO.GetLastOptimizationDate().Value)
    End Sub

    <Fact>
    Public Sub DatabaseUpdateNeedsOwnerOrSuperuserRights()
        Pd4Db.Conn()
        ' The program's role owns every table of its database; a role that owns none may not update it.
        Assert.False(PGPermissionsBO.IsSuperuser(DB.g_Connection, "galririx"))
        Assert.True(PGPermissionsBO.HasPermissionToUpdateDB(DB.g_Connection, "galririx"))
        Assert.True(PGPermissionsBO.IsSuperuser(DB.g_Connection, "postgres"))
        Assert.False(PGPermissionsBO.HasPermissionToUpdateDB(DB.g_Connection, "pg_monitor"))
    End Sub

    <Fact>
    Public Sub EveryOpenCopyOfTheProgramCountsAsAnActiveUser()
        Pd4Db.Conn()
        Using second = CType(Global.AMA.DBHelpers.DbConnectionUtils.GetAndOpenConnectionByConfig(), Npgsql.NpgsqlConnection)
            ' The server lists a session closed just before for a moment longer: these two are found by their process ids.
            Dim active = LegacyBO.GetActiveUserList().Values.Cast(Of Integer)().ToList()
            Assert.Contains(CType(DB.g_Connection, Npgsql.NpgsqlConnection).ProcessID, active)
            Assert.Contains(second.ProcessID, active)
            Assert.True(LegacyBO.GetActiveUserCount() >= 2)
        End Using
    End Sub

    <Fact>
    Public Sub SavedFiltersAreKeptInTheDatabase()
        Pd4Db.Conn()
        FilterStorageBO.InitFilters()
        FilterStorageBO.SaveFilters()
        Dim stored = FilterStorageBO.GetFilterStorageRowByID(GALRIRIX.AMA.Common.Util.ConvertLongToGuid(1))
        Assert.False(stored.Isfilter_dataNull)
        Assert.True(Global.AMA.Filters.Core.UserFilter.Instance.FillStreamFromZippedBytes(stored.filter_data))
    End Sub

    <Fact>
    Public Sub ChangedRightsAddAndRemoveOnlyTheToggledProcedures()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Доступов")
        Dim first = DebtorJobsDb.NewProcedure(managerId, DebtorJobsDb.NewDebtor(managerId, "Фиалка"), DBCommon.ManagerProcedureType.N)
        Dim second = DebtorJobsDb.NewProcedure(managerId, DebtorJobsDb.NewDebtor(managerId, "Гвоздика"), DBCommon.ManagerProcedureType.KP)
        Dim users As New UserDS
        Dim user = UserBO.NewContactRow(users)
        user.login = "dostup"
        user.accesslevel = 1
        user("manager_id") = managerId
        users.User.Rows.Add(user)
        Dim before = UserProcedureBO.GetAllProcedures()
        before.UserProcedure.Single(Function(r) r.manproc_id = first).isassign = True
        Dim userId = UserBO.CreateWithUserProcedures(users, before)

        Dim after = CType(before.Copy(), UserProcedureDS)
        after.UserProcedure.Single(Function(r) r.manproc_id = first).isassign = False
        after.UserProcedure.Single(Function(r) r.manproc_id = second).isassign = True
        UserProcedureBO.Update(before, after, userId)

        Assert.False(UserProcedureBO.CheckUserProcedure(userId, first))
        Assert.True(UserProcedureBO.CheckUserProcedure(userId, second))
        Assert.Equal({second}, UserProcedureBO.AllProcedureByUser(userId).UserProcedure.Where(Function(r) r.isassign).Select(Function(r) r.manproc_id))
    End Sub

End Class
