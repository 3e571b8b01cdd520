Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>D8: the inventory of the estate stored through ItemListBO.</summary>
Public Class D8ItemListTests

    Private Shared Sub AddItem(mp As Guid, number As Integer, name As String, group As DBCommon.SystemItemGroups, perm As Double)
        Dim ds As New ItemListDS
        Dim r = ItemListBO.NewItemListRow(ds)
        r.manproc_id = mp
        r.item_number = number
        r.name = name
        r.group_id = DBCommon.GetGuid(group)
        r.tag = 0
        r.price_permanent = perm
        r.price_estimation = perm / 2
        r.item_exclude = False
        r.item_sold = False
        r.is_write_off = False
        r.item_deposit = False
        ds.ItemList.AddItemListRow(r)
        ItemListBO.Create(ds)
    End Sub

    <Fact>
    Public Sub InventoryItemsAreNumberedGroupedAndValued()
        PD3Db.Open()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Assert.Equal(0L, ItemListBO.GetLastNumber(mp))
        AddItem(mp, 1, "Склад", DBCommon.SystemItemGroups.Buildings, 1000)
        AddItem(mp, 2, "Грузовик", DBCommon.SystemItemGroups.Transport, 300)
        AddItem(mp, 3, "Станок", DBCommon.SystemItemGroups.Equipment, 200)
        Assert.Equal(3L, ItemListBO.GetLastNumber(mp))
        Assert.True(ItemListBO.CheckForSimilar(mp, 2, "Грузовик"))
        Assert.False(ItemListBO.CheckForSimilar(mp, 2, "Склад"))
        Assert.Equal(3, ItemListBO.GetList(mp).ItemList.Count)
        Assert.Single(ItemListBO.GetByGroup(mp, DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport)).ItemList)

        Dim groups = AssetsTotals.CalculateGroupKm(mp, ItemListBO.GetList(mp), False)
        Assert.Equal(1500.0, AssetsTotals.ExtrafloatingAssets(groups).ItogBalancedInc)
        Assert.Equal(750.0, AssetsTotals.ExtrafloatingAssets(groups).ItogEstimatedInc)

        Assert.Equal(1, ItemListBO.DeleteByGroup(mp, DBCommon.GetGuid(DBCommon.SystemItemGroups.Equipment)))
        Assert.Equal(2, ItemListBO.GetList(mp).ItemList.Count)
        Assert.Equal(2, ItemListBO.DeleteAll(mp))
    End Sub

    Private Shared Sub AddDebt(mp As Guid, number As Integer, summ As Double, debited As Double, exact As Double, repaid As Double, value As Double, exclude As Boolean)
        Dim ds As New DeptorsDebtDS
        Dim r = DeptorDebtsBO.NewDeptorsDebtRow(ds)
        r.manproc_id = mp
        r.DebtNumber = number
        r.DebitorName = "Дебитор " & number
        r.Summ = summ
        r.sum_debited = debited
        r.ExactSumm = exact
        r.sum_repaid_debtor = repaid
        r.DebtValue = value
        r.price_sold = 0
        r.item_exclude = exclude
        r.item_sold = False
        r.DebtStatus = 0
        ds.DeptorsDebt.AddDeptorsDebtRow(r)
        DeptorDebtsBO.Create(ds)
    End Sub

    <Fact>
    Public Sub ReceivablesAreValuedNetOfDebitedAndRepaidSums()
        PD3Db.Open()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        AddDebt(mp, 1, 1000, 200, 100, 50, 600, False)
        AddDebt(mp, 2, 500, 0, 0, 0, 300, True)
        Dim groups = AssetsTotals.CalculateGroupKm(mp, New ItemListDS, False)
        Dim debts = groups.Cast(Of AssetsTotals)().Single(Function(a) a.grpId = DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt))
        Assert.Equal(800.0, debts.priceBalancedInc)       ' the debited part leaves the included balance ...
        Assert.Equal(700.0, debts.priceBalancedExc)       ' ... and joins the excluded one
        Assert.Equal(650.0, debts.priceEstimatedInc)      ' face sum less exacted, debited and repaid
        Assert.Equal(300.0, debts.priceEstimatedExc)
        Assert.Equal(1, debts.CountInc)
        Assert.Equal(0.0, debts.UnitInc)                  ' receivables report no units
        Assert.Equal(2, DeptorDebtsBO.GetLastNumber(mp))
    End Sub

End Class
