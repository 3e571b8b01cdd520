Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

Public Class ProcedureTests

    <Fact>
    Public Sub ProcedureIsOpenedStaffedClosedAndDeleted()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Процедуркин")
        Dim debtorId = DebtorJobsDb.NewDebtor(managerId, "Лютик")
        Dim kp = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        Dim manprocId = DebtorJobsDb.NewProcedure(managerId, debtorId, DBCommon.ManagerProcedureType.KP)

        Assert.Equal(manprocId, ManagerProcedureBO.GetManProcID(managerId, kp, debtorId))
        Assert.Equal("Конкурсное производство", ProcedureBO.GetProcedureName(kp))

        ' A hired specialist joins the procedure's team.
        Dim team As New ManagerProcedureTeamDS
        Dim member = ManagerProcedureTeamBO.NewManagerProcedureTeamRow(team)
        member.manproc_id = manprocId
        team.ManagerProcedureTeam.AddManagerProcedureTeamRow(member)
        Dim teamId = ManagerProcedureTeamBO.Create(team)
        Assert.Equal(teamId, ManagerProcedureTeamBO.GetAll(manprocId).ManagerProcedureTeam.Single().team_id)

        ManagerProcedureBO.CloseProcedure(managerId, kp, debtorId)
        Assert.Empty(ManagerProcedureBO.GetByDeptorId(debtorId, False).ManagerProcedure)
        Assert.True(ManagerProcedureBO.GetByDeptorId(debtorId, True).ManagerProcedure.Single().closed)

        ManagerProcedureBO.CascadeDelete(managerId, kp, debtorId)
        Assert.Empty(ManagerProcedureBO.GetByDeptorId(debtorId, True).ManagerProcedure)
    End Sub

    <Fact>
    Public Sub ProcedureCloneOfACloneKeepsTheBaseTypeAsParent()
        Pd4Db.Conn()
        Dim kp = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        Dim first = ProcedureBO.Clone(kp, "КП упрощённое", "КПу")
        Dim second = ProcedureBO.Clone(first, "КП упрощённое 2", "КПу2")

        Dim row = ProcedureBO.GetById(second).Procedure.Single()
        Assert.Equal(kp, row.parent_id)
        Assert.True(row.custom)
        Assert.Equal(DBCommon.ManagerProcedureType.KP, DBCommon.GetProcedureType(second))
    End Sub

    <Fact>
    Public Sub PropertySaleMovedBackToDebtRestructuringLosesItsEndDate()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Переводов")
        Dim debtorId = DebtorJobsDb.NewDebtor(managerId, "Сидоров Пётр Ильич")
        Dim manprocId = DebtorJobsDb.NewProcedure(managerId, debtorId, DBCommon.ManagerProcedureType.RI)
        Dim ds = ManagerProcedureBO.GetByManProcId(manprocId)
        ds.ManagerProcedure(0).procedure_start = New Date(2025, 1, 10)
        ds.ManagerProcedure(0).procedure_finish = New Date(2025, 6, 30)
        ManagerProcedureBO.Update(ds)

        Dim user As New Global.AMA.Domain.User With {.Id = Guid.NewGuid(), .Login = "test"}
        Dim move = ManagerProcedureBO.GetByManProcId(manprocId)
        Assert.Throws(Of ArgumentException)(Sub() ManagerProcedureBO.MoveRIToRD(move, user, Nothing))
        move.ManagerProcedure(0).procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
        ManagerProcedureBO.MoveRIToRD(move, user, Nothing)

        Dim row = ManagerProcedureBO.GetByManProcId(manprocId).ManagerProcedure.Single()
        Assert.Equal(DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD), row.procedure_id)
        Assert.True(row.Isprocedure_finishNull())
    End Sub

    <Fact>
    Public Sub SavingAnUnchangedProcedureCardDoesNothing()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Сохранов")
        Dim manprocId = DebtorJobsDb.NewProcedure(managerId, DebtorJobsDb.NewDebtor(managerId, "Ромашка"), DBCommon.ManagerProcedureType.KP)
        ManagerProcedureBO.Update(ManagerProcedureBO.GetByManProcId(manprocId))
        Assert.Equal(manprocId, ManagerProcedureBO.GetByManProcId(manprocId).ManagerProcedure.Single().manproc_id)
    End Sub

End Class
