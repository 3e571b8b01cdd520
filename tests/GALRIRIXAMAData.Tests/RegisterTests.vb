Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' The creditor claims register through 006's BO classes, on the local PostgreSQL loaded by setup-db.sh.
Public Class RegisterTests

    Friend Shared ReadOnly DayIn As New Date(2024, 3, 1)

    ' Manager, debtor and a bankruptcy (KP) procedure, through their BO classes.
    Friend Shared Function NewProcedure(Optional category As String = "Юридическое лицо") As Guid
        Pd4Db.Conn()
        Dim user = ManagerBO.CreateManagerRecord("Иван", "Иванович", "Иванов", Guid.NewGuid().ToString("N").Substring(0, 8), False)
        Dim managerId As Guid = CType(user("manager_id"), Guid)
        Dim deptors As New DeptorDS
        Dim deptor = DeptorBO.NewDeptorRow(deptors)
        deptor.name = "ООО Ромашка" : deptor.category = category : deptor.manager_id = managerId
        deptors.Deptor.AddDeptorRow(deptor)
        Dim procs As New ManagerProcedureDS
        Dim proc = ManagerProcedureBO.NewManagerProcedureRow(procs)
        proc.manager_id = managerId : proc.deptor_id = DeptorBO.Create(deptors)
        proc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        procs.ManagerProcedure.AddManagerProcedureRow(proc)
        Return ManagerProcedureBO.Create(procs, New Global.AMA.Domain.User With {.Id = user.user_id, .Login = user.login})
    End Function

    ' A creditor (company contact) entered into queue/part with one claim, through CreditorClaimBO.Create.
    Friend Shared Function AddClaim(manProcId As Guid, name As String, queue As Byte, part As Byte, sum As Decimal,
                                    Optional groupId As Guid = Nothing, Optional buildingId As Guid = Nothing) As Guid
        Dim contacts As New ContactDS
        Dim contact = ContactBO.NewContactRow(contacts)
        contact.lastname = name : contact.type_id = DBCommon.GetGuid(DBCommon.ContactType.Company)
        contacts.Contact.AddContactRow(contact)
        Dim contactId = ContactBO.Create(contacts)
        Dim ds As New CreditorRegistryDS
        Dim reg = CreditorRegistryBO.NewCreditorRegistryRow(ds)
        reg.manproc_id = manProcId : reg.contact_id = contactId : reg.queue = queue : reg.part = part
        reg.creditor_no = CreditorRegistryBO.GetNextCreditorNumber(manProcId)
        reg.number_line = CreditorRegistryBO.GetNextNumberLine(manProcId, queue, part)
        reg.date_in = DayIn : reg.name = name
        If buildingId <> Guid.Empty Then reg.building_id = buildingId
        ds.CreditorRegistry.AddCreditorRegistryRow(reg)
        Dim claim = CreditorClaimBO.NewCreditorClaimRow(ds)
        claim.registry_id = reg.registry_id : claim.claim_sum = sum : claim.include = True : claim.canvote = True
        claim.date_in = DayIn : claim.claim_date = DayIn : claim.claim_no = CreditorClaimBO.GetNextNumber(manProcId, Guid.Empty, queue)
        claim.number_line = CreditorClaimBO.GetNextNumberLine(manProcId, queue, part, Guid.Empty)
        If groupId <> Guid.Empty Then claim.claim_group_id = groupId
        If buildingId <> Guid.Empty Then claim.building_sum = sum : claim.building_id = buildingId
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
        Dim total = RegistryFacade.GetQueueTable(New RegistryTotalsArgs(manProcId), onDay, False, Guid.Empty).First(Function(q) q.Name = "Итого:")
        Assert.Equal(940000.0, total.Sum)
        Assert.Equal(120000.0, total.Cancel)
        Assert.Equal(12.77, total.Percent)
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
    <Fact>
    Public Sub ValidatorReportsTwoCreditorsUnderOneNumber()
        Dim manProcId = NewProcedure()
        AddClaim(manProcId, "Первый", 3, 2, 10D)
        AddClaim(manProcId, "Второй", 3, 2, 20D)
        Dim check As New RegistryValidator(manProcId)
        check.Start()
        Assert.DoesNotContain("одинаковыми номерами", IO.File.ReadAllText(check.LogReportFile))
        Exec("UPDATE CreditorRegistry SET creditor_no=1 WHERE manproc_id=@p0", manProcId)
        check = New RegistryValidator(manProcId)
        check.Start()
        Assert.Contains("Кредиторы с одинаковыми номерами по реестру:", IO.File.ReadAllText(check.LogReportFile))
    End Sub
    <Fact>
    Public Sub ClaimMovedFromSecuredToUnsecuredPartCountsThere()
        Dim manProcId = NewProcedure()
        Dim bank = AddClaim(manProcId, "Банк", 3, 1, 700000D)
        AddClaim(manProcId, "Поставщик", 3, 2, 100000D)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, 3, 1, ds)
        Dim line As Long, no As Long, group As Guid
        Assert.True(CreditorClaimBO.MoveClaimToOtherPart(ds.CreditorClaim.First(Function(c) c.claim_id = bank), manProcId, 3, 2, line, no, group))
        Dim calc As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcId))
        Assert.Equal(0D, calc.TotalSumClaim(3, 1, DayIn, False))
        Assert.Equal(800000D, calc.TotalSumClaim(3, 2, DayIn, False))
        Assert.Equal(800000D, calc.TotalSumClaimQueue(3, DayIn, False))
    End Sub
    <Fact>
    Public Sub SumDistributedOverAQueuePartGoesByShares()
        Dim manProcId = NewProcedure()
        Dim small = AddClaim(manProcId, "Малый", 3, 2, 100000D)
        Dim big = AddClaim(manProcId, "Большой", 3, 2, 300000D)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, 3, 2, ds)
        Dim owed As Decimal
        Dim claims = CreditorClaimBO.CalculateForDistributeClaim(ds, owed)
        Assert.Equal(400000D, owed)
        Dim paid = CreditorClaimBO.DistributeClaim(False, claims, 200000, DayIn.AddDays(5), DayIn.AddDays(5), "распределение")
        Assert.Equal(50000D, paid.CreditorClaimHistory.First(Function(h) h.claim_id = small).sum_paid)
        Assert.Equal(150000D, paid.CreditorClaimHistory.First(Function(h) h.claim_id = big).sum_paid)
        CreditorClaimHistoryBO.Create(paid)
        Dim calc As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcId))
        Assert.Equal(200000.0, calc.TotalSumPaid(3, 2, DayIn.AddDays(5), False))
    End Sub
    <Fact>
    Public Sub PledgeOfASecuredClaimGoesToTheCourtExport()
        Dim manProcId = NewProcedure()
        Dim bank = AddClaim(manProcId, "Банк", 3, 1, 700000D)
        AddClaim(manProcId, "Поставщик", 3, 2, 100000D)
        Dim ds As New CreditorRegistryDS
        Dim pawn = CreditorClaimPawnBO.NewCreditorClaimPawnRow(ds)
        pawn.claim_id = bank : pawn.contract = "договор ипотеки №7" : pawn.date_in = DayIn : pawn.pawn_sum = 650000D
        pawn.number_line = CreditorClaimPawnBO.GetNextNumberLine(bank)
        ds.CreditorClaimPawn.AddCreditorClaimPawnRow(pawn)
        CreditorClaimPawnBO.Create(ds)
        Dim pawns = CreditorClaimToXmlBO.GetClaimsAndPawnsForXml(manProcId).Tables("ClaimPawnInfo")
        Assert.Equal(1, pawns.Rows.Count)
        Assert.Equal(2, CreditorClaimToXmlBO.GetClaimsAndHistoriesForXml(manProcId).Tables("MainInfo").Rows.Count)
    End Sub
    <Fact>
    Public Sub IncludedClaimsCountAGroupOnceBesideAnUngroupedClaim()
        Dim manProcId = NewProcedure()
        AddClaim(manProcId, "Одиночный", 3, 2, 1000D)
        AddClaim(manProcId, "Совместный", 3, 2, 2000D, Guid.NewGuid())
        Assert.Equal(2L, CreditorClaimBO.GetIncludeClaimsCount(manProcId))
    End Sub
    <Fact>
    Public Sub ClaimLinesOfABuildingAreNumberedWithinIt()
        Dim manProcId = NewProcedure()
        Dim house = Guid.NewGuid()
        AddClaim(manProcId, "Дольщик", 100, 1, 1000D, buildingId:=house)
        Assert.Equal(2L, CreditorClaimBO.GetNextNumberLine(manProcId, 100, 1, house))
        Assert.Equal(1L, CreditorClaimBO.GetNextNumberLine(manProcId, 100, 1, Guid.NewGuid()))
    End Sub
    <Fact>
    Public Sub InterestForAPeriodBeforeJune2015EndsWithThePeriod()
        Dim manProcId = NewProcedure()
        Dim claimId = AddClaim(manProcId, "Банк", 3, 2, 100000D)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetById(claimId, ds)
        ds.CreditorClaim(0).claim_ref_id = claimId
        Dim logFile As String = Nothing
        ' 1 January to 30 April 2014 is 120 days: 100000 * 120 * 0.1 / 360
        Assert.Equal(3333.33, Math.Round(CreditorClaimBO.PercentCalculate(New Date(2014, 1, 1), New Date(2014, 4, 30), 0.1D, ds, logFile), 2))
    End Sub
    <Fact>
    Public Sub PaymentOnAJointClaimBesideASingleOneMarksTheWholeGroupAsHistory()
        Dim manProcId = NewProcedure()
        Dim group = Guid.NewGuid()
        Dim first = AddClaim(manProcId, "Созаёмщик 1", 3, 2, 300000D, group)
        AddClaim(manProcId, "Созаёмщик 2", 3, 2, 300000D, group)
        AddClaim(manProcId, "Кредитор", 3, 2, 50000D)
        PayOff(manProcId, 3, 2, first)
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, 3, 2, ds)
        CreditorClaimBO.CalculateIsHistoryForBuilding(ds)
        Assert.All(ds.CreditorClaim.Where(Function(c) Not c.Isclaim_group_idNull), Sub(c) Assert.True(c._is_hist))
    End Sub
    <Fact>
    Public Sub IncludedCreditorsAreThoseOfTheQueueAsked()
        Dim manProcId = NewProcedure()
        AddClaim(manProcId, "ФНС", 2, 1, 40000D)
        AddClaim(manProcId, "Банк", 3, 1, 700000D)
        Assert.Equal({"ФНС"}, CreditorRegistryBO.GetListCreditorsIncluded(manProcId, 2, DayIn).Select(Function(c) c.lastname))
    End Sub
End Class
