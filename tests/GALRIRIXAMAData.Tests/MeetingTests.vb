Imports System.Xml.Linq
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' Creditors' meetings and their representatives, on the local PostgreSQL loaded by setup-db.sh.
Public Class MeetingTests

    Private Shared Function NewMeeting(manProcId As Guid, day As Date, Optional type As AssemblyType = AssemblyType.Creditors) As Guid
        Dim ds As New AssemblyDS
        Dim row = AssemblyBO.NewAssemblyDatesRow(ds)
        row.manproc_id = manProcId : row.assembly_date = day : row.type = type : row.is_absentee = False
        ds.Assembly.AddAssemblyRow(row)
        Return AssemblyBO.Create(ds).assembly_id
    End Function

    <Fact>
    Public Sub MeetingWithRepresentativeGetsTheCreditorsVoteBasis()
        Dim manProcId = RegisterTests.NewProcedure()
        RegisterTests.AddClaim(manProcId, "Банк", 3, 1, 700000D)
        RegisterTests.AddClaim(manProcId, "Поставщик", 3, 2, 300000D)
        Dim meetingId = NewMeeting(manProcId, Date.Today.AddDays(14))
        Dim regs As New CreditorRegistryDS
        CreditorRegistryBO.GetAllByManProcId(manProcId, regs)
        Dim bank = regs.CreditorRegistry.First(Function(r) r.queue = 3 AndAlso r.part = 1).contact_id
        Dim supplier = regs.CreditorRegistry.First(Function(r) r.queue = 3 AndAlso r.part = 2).contact_id

        Dim rds As New AssemblyRepresentativeDS
        Dim repr = AssemblyRepresentativeBO.NewAssemblyRepresentativeRow(rds)
        repr.manproc_id = manProcId
        repr.name = "Сидоров С.С." : repr.status = CInt(StatusRepr.competitive_creditor)
        rds.AssemblyRepresentative.Rows.Add(repr)
        ' The supplier's representative comes without a vote.
        Dim observer = AssemblyRepresentativeBO.NewAssemblyRepresentativeRow(rds)
        observer.manproc_id = manProcId
        observer.name = "Петров П.П." : observer.status = CInt(StatusRepr.custom) : observer.custom_status = "Наблюдатель"
        rds.AssemblyRepresentative.Rows.Add(observer)
        AssemblyRepresentativeBO.Create(rds)
        ' The procedure card names its current meeting, the meeting's list the bank's and the supplier's representatives (set by their screens).
        Pd4Db.Exec("UPDATE ManagerProcedure SET assembly_id=@p0 WHERE manproc_id=@p1", meetingId, manProcId)
        Pd4Db.Exec("UPDATE AssemblyRepresentative SET assembly_id=@p0, contact_id=@p1 WHERE repr_id=@p2", meetingId, bank, repr.repr_id)
        Pd4Db.Exec("UPDATE AssemblyRepresentative SET assembly_id=@p0, contact_id=@p1 WHERE repr_id=@p2", meetingId, supplier, observer.repr_id)

        Assert.Equal(meetingId, AssemblyBO.GetCurrentAssemblyID(manProcId))
        Assert.Equal(2, AssemblyRepresentativeBO.GetForProcedure(manProcId).AssemblyRepresentative.Count)
        Assert.Equal(700000.0, AssemblyBO.GetReprSumma(manProcId, meetingId, bank))
        Assert.Equal(2, AssemblyBO.GetCountAssemblyCreditors(manProcId, Date.Today.AddDays(14), False))
        ' Vote shares from the register; the represented bank holds all the votes present.
        Dim votes = AssemblyFacadeBase.Instance(meetingId, True).ListCreditorData.ToDictionary(Function(c) c.Name)
        Assert.Equal({0.7, 0.3, 1.0}, {votes("Банк").VotePercent, votes("Поставщик").VotePercent, votes("Банк").PresentVotePercent})
        Dim xml = AssemblyFacadeBase.GenerateCreditorsXmlDocument(meetingId)
        Assert.Contains("<creditorcount><![CDATA[2]]></creditorcount>", xml)
        ' Each creditor lists its own representatives; only the bank, which has a vote present, gets a present share.
        Dim creditors = XElement.Parse("<doc>" & xml & "</doc>").Elements("representative").ToDictionary(Function(e) e.Element("creditor").Value)
        Assert.Equal({"Сидоров С.С.", "Петров П.П."}, {creditors("Банк").Element("name").Value, creditors("Поставщик").Element("name").Value})
        Assert.Equal("—", creditors("Поставщик").Element("present_vote_percent").Value)
        Assert.Contains("<presentcreditorsumpercent><![CDATA[" & FormatPercent(1, 3) & "]]>", xml)
        ' The representatives' document names the voting representative's creditor and claim sum, and counts only its creditor.
        Dim reprXml = AssemblyFacadeBase.GenerateRepresentativeXmlDocument(meetingId)
        Assert.Contains("<creditorcount><![CDATA[1]]></creditorcount>", reprXml)
        Dim voter = XElement.Parse("<doc>" & reprXml & "</doc>").Elements("representative").Single(Function(e) e.Element("include") IsNot Nothing)
        Assert.Equal({"Сидоров С.С.", "Банк", GALRIRIX.AMA.Common.Util.FormatCurrency(700000.0)}, {voter.Element("name").Value, voter.Element("creditor").Value, voter.Element("claim_sum").Value})
    End Sub

    <Fact>
    Public Sub CurrentMeetingIsTheNearestComingOneElseTheLastHeld()
        Dim manProcId = RegisterTests.NewProcedure()
        NewMeeting(manProcId, Date.Today.AddDays(-10))
        Dim last = NewMeeting(manProcId, Date.Today.AddDays(-3))
        Assert.Equal(last, AssemblyBO.GetCurrentAssemblyByType(manProcId, Date.Today).Assembly.First().assembly_id)
        Dim nearest = NewMeeting(manProcId, Date.Today.AddDays(2))
        NewMeeting(manProcId, Date.Today.AddDays(9))
        Assert.Equal(nearest, AssemblyBO.GetCurrentAssemblyByType(manProcId, Date.Today).Assembly.First().assembly_id)
        ' Seen from four days ago, the meeting held three days ago was still to come.
        Assert.Equal(last, AssemblyBO.GetCurrentAssemblyByType(manProcId, Date.Today.AddDays(-4)).Assembly.First().assembly_id)
    End Sub
    <Fact>
    Public Sub BuildersMeetingSumsTheBuildingClaims()
        Dim manProcId = RegisterTests.NewProcedure("застройщик")
        Dim bds As New BuildingDS
        Dim house = BuildingBO.NewBuildingRow(bds)
        house("manproc_id") = manProcId : house("name") = "Дом 1" : house("number") = BuildingBO.GetNextBuildingNumber(manProcId)
        bds.Building.Rows.Add(house)
        Dim buildingId = BuildingBO.Create(bds)
        RegisterTests.AddClaim(manProcId, "Дольщик 1", 100, 1, 3000000D, buildingId:=buildingId)
        RegisterTests.AddClaim(manProcId, "Дольщик 2", 100, 1, 2500000D, buildingId:=buildingId)
        RegisterTests.AddClaim(manProcId, "Поставщик", 3, 2, 100000D)
        Dim calc As New RegistryBuildingTotalsCalculator(New RegistryTotalsArgs(manProcId))
        Assert.Equal(5500000.0, calc.GetTotalClaimSumAllCreditor(RegisterTests.DayIn, -1))
        Dim votes = AssemblyFacadeBase.Instance(NewMeeting(manProcId, RegisterTests.DayIn, AssemblyType.Builders), True).ListCreditorData
        Assert.Equal(0.54545, votes.Single(Function(c) c.Name = "Дольщик 1").VotePercent)
    End Sub

    <Fact>
    Public Sub RemovedRepresentativesAreDeletedFromTheProcedure()
        Dim manProcId = RegisterTests.NewProcedure()
        Dim rds As New AssemblyRepresentativeDS
        For Each name In {"Сидоров С.С.", "Петров П.П."}
            Dim repr = AssemblyRepresentativeBO.NewAssemblyRepresentativeRow(rds)
            repr.manproc_id = manProcId : repr.name = name : repr.status = CInt(StatusRepr.competitive_creditor)
            rds.AssemblyRepresentative.Rows.Add(repr)
        Next
        AssemblyRepresentativeBO.Create(rds)
        Dim kept = rds.AssemblyRepresentative(1).repr_id
        ' One goes out with the saved list, the other by its id.
        rds.AssemblyRepresentative(0).Delete()
        AssemblyRepresentativeBO.UpdateAll(rds)
        Assert.Equal(1L, CLng(Pd4Db.Exec("SELECT COUNT(*) FROM AssemblyRepresentative WHERE manproc_id=@p0", manProcId)))
        AssemblyRepresentativeBO.Delete(kept)
        Assert.Equal(0L, CLng(Pd4Db.Exec("SELECT COUNT(*) FROM AssemblyRepresentative WHERE manproc_id=@p0", manProcId)))
    End Sub
End Class
