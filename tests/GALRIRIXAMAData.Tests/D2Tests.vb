' Tests creditors' meetings and their representatives on the live database. Procedures and claims
' come from the D1Tests helpers, and meetings come from NewMeeting. The cases are: vote bases for
' a meeting, choosing the current meeting by date, and the claim total for a builders' meeting.
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' D2: creditors' meetings and their representatives, on the local PostgreSQL loaded by setup-db.sh.
Public Class D2Tests

    ''' <summary>
    ''' Saves an in-person creditors' meeting on the given day and returns the id of the row that
    ''' AssemblyBO.Create gives back.
    ''' </summary>
    Private Shared Function NewMeeting(manProcId As Guid, day As Date) As Guid
        Dim ds As New AssemblyDS
        Dim row = AssemblyBO.NewAssemblyDatesRow(ds)
        row.manproc_id = manProcId : row.assembly_date = day : row.type = AssemblyType.Creditors : row.is_absentee = False
        ds.Assembly.AddAssemblyRow(row)
        Return AssemblyBO.Create(ds).assembly_id
    End Function

    <Fact>
    Public Sub MeetingWithRepresentativeGetsTheCreditorsVoteBasis()
        Dim manProcId = D1Tests.NewProcedure()
        D1Tests.AddClaim(manProcId, "Банк", 3, 1, 700000D)
        D1Tests.AddClaim(manProcId, "Поставщик", 3, 2, 300000D)
        Dim meetingId = NewMeeting(manProcId, Date.Today.AddDays(14))
        Dim regs As New CreditorRegistryDS
        CreditorRegistryBO.GetAllByManProcId(manProcId, regs)
        ' The creditor in queue 3, part 1 is the one whose vote basis is read later.
        Dim bank = regs.CreditorRegistry.First(Function(r) r.queue = 3 AndAlso r.part = 1).contact_id

        Dim rds As New AssemblyRepresentativeDS
        Dim repr = AssemblyRepresentativeBO.NewAssemblyRepresentativeRow(rds)
        repr.manproc_id = manProcId
        repr.name = "Сидоров С.С." : repr.status = CInt(StatusRepr.competitive_creditor)
        rds.AssemblyRepresentative.Rows.Add(repr)
        AssemblyRepresentativeBO.Create(rds)
        ' The procedure card names its current meeting (set by the procedure screen).
        Pd4Db.Exec("UPDATE ManagerProcedure SET assembly_id=@p0 WHERE manproc_id=@p1", meetingId, manProcId)

        ' With the procedure row pointing at the meeting, the current meeting id is read from
        ' there.
        Assert.Equal(meetingId, AssemblyBO.GetCurrentAssemblyID(manProcId))
        Assert.Equal(1, AssemblyRepresentativeBO.GetForProcedure(manProcId).AssemblyRepresentative.Count)
        ' The vote basis for that creditor equals its whole 700000 claim.
        Assert.Equal(700000.0, AssemblyBO.GetReprSumma(manProcId, meetingId, bank))
        Assert.Equal(2, AssemblyBO.GetCountAssemblyCreditors(manProcId, Date.Today.AddDays(14), False))
        ' The meeting's vote-share list reads its representatives through GetForAssembly, which the
        ' code leaves unsupported.
        Assert.Throws(Of NotSupportedException)(Function() AssemblyFacadeBase.GenerateCreditorsXmlDocument(meetingId))
    End Sub

    <Fact>
    Public Sub CurrentMeetingIsTheNearestComingOneElseTheLastHeld()
        Dim manProcId = D1Tests.NewProcedure()
        ' While only past meetings exist, the most recently held one, three days ago, is current.
        ' Once meetings two and nine days ahead are added, the nearest coming one wins over both
        ' the later one and the past ones.
        NewMeeting(manProcId, Date.Today.AddDays(-10))
        Dim last = NewMeeting(manProcId, Date.Today.AddDays(-3))
        Assert.Equal(last, AssemblyBO.GetCurrentAssemblyByType(manProcId, Date.Today).Assembly.First().assembly_id)
        Dim nearest = NewMeeting(manProcId, Date.Today.AddDays(2))
        NewMeeting(manProcId, Date.Today.AddDays(9))
        Assert.Equal(nearest, AssemblyBO.GetCurrentAssemblyByType(manProcId, Date.Today).Assembly.First().assembly_id)
    End Sub
    <Fact>
    Public Sub BuildersMeetingSumsTheBuildingClaims()
        ' The debtor is created with the builder category, and the building gets the next building
        ' number of the procedure.
        Dim manProcId = D1Tests.NewProcedure("застройщик")
        Dim bds As New BuildingDS
        Dim house = BuildingBO.NewBuildingRow(bds)
        house("manproc_id") = manProcId : house("name") = "Дом 1" : house("number") = BuildingBO.GetNextBuildingNumber(manProcId)
        bds.Building.Rows.Add(house)
        Dim buildingId = BuildingBO.Create(bds)
        D1Tests.AddClaim(manProcId, "Дольщик 1", 100, 1, 3000000D, buildingId:=buildingId)
        D1Tests.AddClaim(manProcId, "Дольщик 2", 100, 1, 2500000D, buildingId:=buildingId)
        D1Tests.AddClaim(manProcId, "Поставщик", 3, 2, 100000D)
        Dim calc As New RegistryBuildingTotalsCalculator(New RegistryTotalsArgs(manProcId))
        ' Only the two building claims in queue 100 count, 3000000 + 2500000 = 5500000. The
        ' supplier's 100000 in queue 3 is left out.
        Assert.Equal(5500000.0, calc.GetTotalClaimSumAllCreditor(D1Tests.DayIn, -1))
    End Sub
End Class
