Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' Rules the claim distribution and the register totals rest on (no database).
Public Class RegisterRuleTests

    Private Shared Function Claim(rest As Decimal, dateIn As Date) As ClaimInfo
        Dim c As New ClaimInfo(Guid.NewGuid(), "", "", 3, 2, dateIn, "")
        c.RestSum = rest
        Return c
    End Function

    <Fact>
    Public Sub PaymentServesEarlierDatesFirstThenSharesInProportion()
        Dim early = Claim(100D, New Date(2024, 1, 1))
        Dim a = Claim(50D, New Date(2024, 2, 1)), b = Claim(100D, New Date(2024, 2, 1))
        Dim late = Claim(70D, New Date(2024, 3, 1))
        Dim toPay As Decimal = 200D
        CreditorClaimBO.CalculatePaidSumForDemands(New List(Of ClaimInfo) From {early, a, b, late}, toPay)
        Assert.Equal(100D, early.SumToPaid)       ' paid in full, 100 passes on
        Assert.Equal(33.33D, a.SumToPaid)         ' 100 over 50 and 100, rounded
        Assert.Equal(66.67D, b.SumToPaid)
        Assert.Equal(0D, late.SumToPaid)          ' nothing left for the later date
        Assert.Equal(0D, toPay)
    End Sub

    <Fact>
    Public Sub GroupOwingLessThanThePaymentIsPaidInFullAndTheRestIsLeft()
        Dim a = Claim(30D, Date.Today), b = Claim(20D, Date.Today)
        Dim toPay As Decimal = 80D
        CreditorClaimBO.CalculatePaidSumForDemands(New List(Of ClaimInfo) From {a, b}, toPay)
        Assert.Equal(30D, a.SumToPaid)
        Assert.Equal(20D, b.SumToPaid)
        Assert.Equal(30D, toPay)
    End Sub

    <Fact>
    Public Sub SharesOfTheDistributionAreThePartsOfTheTotalOwed()
        Dim claims As New List(Of ClaimInfo) From {Claim(250D, Date.Today), Claim(750D, Date.Today)}
        Dim total As Decimal = 1000D
        CreditorClaimBO.CalculateForCreditorRegistry(claims, total)
        Assert.Equal(25D, claims(0).Percent)
        Assert.Equal(75D, claims(1).Percent)
        Assert.Equal(500D, claims(0).DistributeValue(2000))
        Dim none As New List(Of ClaimInfo) From {Claim(0D, Date.Today)}
        CreditorClaimBO.CalculateForCreditorRegistry(none, 0D)
        Assert.Equal(0D, none(0).Percent)
    End Sub

    <Fact>
    Public Sub PaidShareIsCutNotRounded()
        Dim c = Claim(300D, Date.Today)
        c.SumToPaid = 200D
        Assert.Equal(String.Format("{0:0.00}%", 66.66D), c.GetPaidPercentString())
        c.SumToPaid = 300D
        Assert.Equal("100%", c.GetPaidPercentString())
    End Sub

    <Fact>
    Public Sub SecuredAndUnsecuredPartsMapToTheirStoredCodesAndBack()
        ' Part 1 (secured by pledge) 4, part 2 (not secured) 5, interest 7, penalties 6.
        For Each q In {3, 10, 43, 44, 50}
            Assert.Equal(New Byte() {4, 5, 7, 6}, {1, 2, 3, 4}.Select(Function(p) CreditorClaimBO.ConvertClaimPart(q, p)).ToArray())
        Next
        Assert.Equal(0, CInt(CreditorClaimBO.ConvertClaimPart(1, 1)))
        Assert.Equal(New Byte() {1, 2, 3, 4, 1}, {4, 5, 7, 6, 0}.Select(Function(p) CreditorClaimBO.RevertClaimPart(3, p)).ToArray())
        Assert.True(CreditorClaimBO.IsQueuePercent(50, 3))
        Assert.False(CreditorClaimBO.IsQueuePercent(1, 3))
    End Sub

    <Fact>
    Public Sub QueuesOfOneRegister()
        Assert.True(CreditorClaimBO.IsSameRegistry(3, 10))
        Assert.True(CreditorClaimBO.IsSameRegistry(41, 44))
        Assert.False(CreditorClaimBO.IsSameRegistry(3, 41))
        Assert.False(CreditorClaimBO.IsSameRegistry(3, 50))
        Assert.True(CreditorClaimBO.IsQueueBase(42))
        Assert.True(CreditorClaimBO.IsQueueCurrent(12))
        Assert.False(CreditorClaimBO.IsQueueBase(12))
    End Sub

    <Fact>
    Public Sub TotalLineKeepsCancelledShareAndRest()
        Dim item As New BaseRegistryTotalItem
        item.SetSums(1000, 250)
        Assert.Equal(750.0, item.Rest)
        Assert.Equal(25.0, item.Percent)
        Assert.Equal(75.0, item.RestPercent)
        Dim empty As New BaseRegistryTotalItem
        empty.SetSums(0, 0)
        Assert.Equal(100.0, empty.RestPercent)
    End Sub

    <Fact>
    Public Sub RestSumAndPledgeShareKeepAClaimRecordWithoutDateIn()
        Dim ds As New CreditorRegistryDS
        Dim group = Guid.NewGuid()
        For Each dateIn In {CType(New Date(2024, 1, 1), Date?), Nothing}
            Dim c = CreditorClaimBO.NewCreditorClaimRow(ds)
            c.include = True : c.is_archive = False : c._queue = 3 : c.claim_sum = 1000D : c.claim_group_id = group
            If dateIn.HasValue Then c.date_in = dateIn.Value
            ds.CreditorClaim.AddCreditorClaimRow(c)
        Next
        Assert.Equal(1000D, RegistryTotalsCalculator.CalcHistoryRestSum(ds.CreditorClaimHistory, ds.CreditorClaim, New Date(2024, 2, 1), New Date(2024, 2, 1)))
        Dim pawn = ds.CreditorClaimPawn.NewCreditorClaimPawnRow()
        pawn.date_in = New Date(2024, 2, 1) : pawn.pawn_sum = 250D
        RegistryTotalsCalculator.CalcPawnPercentForCoCreditors(pawn, group, ds.CreditorClaim)
        Assert.Equal(0.25, pawn._percent)
    End Sub
End Class
