Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' D1: the creditor claims register through 006's BO classes, on the local PostgreSQL loaded by setup-db.sh.
Public Class D1Tests

    Private Shared ReadOnly DayIn As New Date(2024, 3, 1)

    Friend Shared Sub Exec(sql As String, ParamArray values() As Object)
        Using cmd = DB.g_Connection.CreateCommand()
            cmd.CommandText = sql
            For i = 0 To values.Length - 1
                cmd.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' Manager, debtor and a bankruptcy (KP) procedure as rows of the loaded database.
    Friend Shared Function NewProcedure() As Guid
        Assert.True(DB.OpenDatabaseConnectionBySettingsConfig(False))
        Dim managerId = Guid.NewGuid(), deptorId = Guid.NewGuid(), manProcId = Guid.NewGuid()
        Exec("INSERT INTO Manager (manager_id, lastname, firstname) VALUES (@p0, 'Иванов', 'Иван')", managerId)
        Exec("INSERT INTO Deptor (deptor_id, name, category) VALUES (@p0, 'ООО Ромашка', 'Юридическое лицо')", deptorId)
        Exec("INSERT INTO ManagerProcedure (manproc_id, manager_id, deptor_id, procedure_id) VALUES (@p0, @p1, @p2, @p3)",
             manProcId, managerId, deptorId, DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP))
        Return manProcId
    End Function

    ' A creditor (company contact) entered into queue/part with one claim, through CreditorClaimBO.Create.
    Friend Shared Function AddClaim(manProcId As Guid, name As String, queue As Byte, part As Byte, sum As Decimal,
                                    Optional groupId As Guid = Nothing) As Guid
        Dim contactId = Guid.NewGuid()
        Exec("INSERT INTO Contact (contact_id, lastname, type_id) VALUES (@p0, @p1, @p2)", contactId, name, DBCommon.GetGuid(DBCommon.ContactType.Company))
        Dim ds As New CreditorRegistryDS
        Dim reg = CreditorRegistryBO.NewCreditorRegistryRow(ds)
        reg.manproc_id = manProcId : reg.contact_id = contactId : reg.queue = queue : reg.part = part
        reg.creditor_no = CreditorRegistryBO.GetNextCreditorNumber(manProcId)
        reg.number_line = CreditorRegistryBO.GetNextNumberLine(manProcId, queue, part)
        reg.date_in = DayIn : reg.name = name
        ds.CreditorRegistry.AddCreditorRegistryRow(reg)
        Dim claim = CreditorClaimBO.NewCreditorClaimRow(ds)
        claim.registry_id = reg.registry_id : claim.claim_sum = sum : claim.include = True : claim.canvote = True
        claim.date_in = DayIn : claim.claim_date = DayIn : claim.status = 0 : claim.claim_no = 1
        claim.number_line = CreditorClaimBO.GetNextNumberLine(manProcId, queue, part, Guid.Empty)
        If groupId <> Guid.Empty Then claim.claim_group_id = groupId
        ds.CreditorClaim.AddCreditorClaimRow(claim)
        Return CreditorClaimBO.Create(ds)
    End Function

    ' Pays the claim's whole rest through the distribution rules and the payment history.
    Friend Shared Sub PayOff(manProcId As Guid, queue As Byte, part As Byte, claimId As Guid)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, queue, part, ds)
        Dim claims = CreditorClaimBO.GetClaimInfo(ds).Where(Function(c) c.ClaimID = claimId).ToList()
        Dim toPay = claims.Sum(Function(c) c.RestSum)
        CreditorClaimBO.CalculatePaidSumForDemands(claims, toPay)
        CreditorClaimHistoryBO.Create(CreditorClaimBO.DistributeClaimCurrent(True, claims, 0, DayIn.AddDays(10), "погашение"))
    End Sub

    <Fact>
    Public Sub RegisterTotalsFollowClaimsAndPayments()
        Dim manProcId = NewProcedure()
        AddClaim(manProcId, "ФНС", 2, 1, 40000D)
        AddClaim(manProcId, "Банк", 3, 1, 700000D)
        Dim supplier = AddClaim(manProcId, "Поставщик", 3, 2, 120000D)
        AddClaim(manProcId, "Подрядчик", 3, 2, 80000D)
        PayOff(manProcId, 3, 2, supplier)

        Dim calc As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcId))
        Dim onDay = DayIn.AddDays(30)
        Assert.Equal(40000D, calc.TotalSumClaimQueue(2, onDay, False))
        Assert.Equal(900000D, calc.TotalSumClaimQueue(3, onDay, False))
        Assert.Equal(700000D, calc.TotalSumClaim(3, 1, onDay, False))     ' secured by pledge
        Assert.Equal(200000D, calc.TotalSumClaim(3, 2, onDay, False))     ' not secured
        Assert.Equal(120000.0, calc.TotalSumPaidQueue(3, onDay, 0, 0, False))
        Assert.Equal(0.0, calc.TotalSumPaidQueue(3, DayIn, 0, 0, False))  ' not yet paid on the day of entry
        Assert.Equal(4, calc.CountInClaims(onDay, False))
    End Sub

    <Fact>
    Public Sub JointClaimCountsOnceInQueueTotals()
        Dim manProcId = NewProcedure()
        Dim group = Guid.NewGuid()
        AddClaim(manProcId, "Созаёмщик 1", 3, 2, 300000D, group)
        AddClaim(manProcId, "Созаёмщик 2", 3, 2, 300000D, group)
        AddClaim(manProcId, "Кредитор", 3, 2, 50000D)
        Dim calc As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcId))
        Assert.Equal(350000D, calc.TotalSumClaim(3, 2, DayIn, False))
        Assert.Equal(2, calc.CountInClaims(3, 2, DayIn, False))
        Assert.Equal(3L, calc.CountCreditors(3, 2, DayIn, False))
    End Sub

    <Fact>
    Public Sub SecondEntryOfACreditorInOneQueueIsRefused()
        Dim manProcId = NewProcedure()
        AddClaim(manProcId, "Банк", 3, 1, 1000D)
        Dim ds As New CreditorRegistryDS
        CreditorRegistryBO.GetAllByManProcId(manProcId, ds)
        Dim again As New CreditorRegistryDS
        Dim reg = CreditorRegistryBO.NewCreditorRegistryRow(again)
        reg.manproc_id = manProcId : reg.contact_id = ds.CreditorRegistry(0).contact_id : reg.queue = 3 : reg.part = 1
        again.CreditorRegistry.AddCreditorRegistryRow(reg)
        Dim claim = CreditorClaimBO.NewCreditorClaimRow(again)
        claim.registry_id = reg.registry_id : claim.claim_sum = 5D : claim.include = True
        again.CreditorClaim.AddCreditorClaimRow(claim)
        Assert.Throws(Of BOException)(Sub() CreditorClaimBO.Create(again))
        Dim after As New CreditorRegistryDS
        CreditorRegistryBO.GetAllByManProcId(manProcId, after)
        Assert.Equal(1, after.CreditorRegistry.Count)
    End Sub
End Class
