Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>D9: the debtor's bank cards (accounts and payments ride on the same tables).</summary>
Public Class D9Tests

    Private Shared Function AddCard(debtor As Guid, num As String, measure As String) As Guid
        Dim ds As New DebtorBankCardDS
        Dim row = DebtorBankCardBO.NewDebtorBankCardRow(ds)
        row("debtor_id") = debtor
        row("card_num") = num
        row("card_status") = CShort(CardStatus.Active)
        row("account_num") = "40817810000000000001"
        row("comments") = measure
        ds.DebtorBankCard.Rows.Add(row)
        Return DebtorBankCardBO.Create(ds)
    End Function

    <Fact>
    Public Sub CardIsStoredBlockedAndDeleted()
        PD3Db.Open()
        Dim debtor = Guid.NewGuid()
        Dim num = "4276" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim id = AddCard(debtor, num, "Заблокирована по заявлению")
        AddCard(debtor, "", Nothing)

        Assert.True(DebtorBankCardBO.HasCard(num))
        Assert.Equal({num}, DebtorBankCardBO.GetCardNums(debtor).ToArray())
        Assert.Contains("Заблокирована по заявлению", DebtorBankCardBO.GetMeasures().ToList())
        Assert.Equal("Активна", DebtorBankCardBO.GetById(id).DebtorBankCard(0)("_card_state"))

        DebtorBankCardBO.UpdateBankCardState(id, CardStatus.Blocked)
        Assert.Equal("Заблокирована", DebtorBankCardBO.GetById(id).DebtorBankCard(0)("_card_state"))
        Assert.Equal(2, DebtorBankCardBO.GetByAccountNumber("40817810000000000001", debtor).DebtorBankCard.Count)

        DebtorBankCardBO.Delete(id)
        Assert.False(DebtorBankCardBO.HasCard(num))
        Assert.Equal(1, DebtorBankCardBO.GetByDebtorId(debtor).DebtorBankCard.Count)
    End Sub

    <Fact>
    Public Sub AccountCategoriesAreKeptPerKindAndSortedByName()
        PD3Db.Open()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim b = AccountCategoryBO.Create("Б " & tag, "I")
        Dim a = AccountCategoryBO.Create("А " & tag, "I")
        AccountCategoryBO.Create("В " & tag, "E")
        Dim incomes = AccountCategoryBO.GetByType("I").AccountCategory.Where(Function(c) c.category_name.EndsWith(tag)).ToList()
        Assert.Equal({a, b}, incomes.Select(Function(c) c.category_id).ToArray())
        Assert.Single(AccountCategoryBO.GetByType("E").AccountCategory.Where(Function(c) c.category_name.EndsWith(tag)))
    End Sub

End Class
