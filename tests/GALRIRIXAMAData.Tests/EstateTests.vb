Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.ItemListCreditorClaim.BO

''' <summary>The bankruptcy estate and its valuation by asset groups.</summary>
Public Class EstateTests

    Private Shared Sub Add(ds As ItemListDS, group As Guid, tag As DBCommon.AssetsTag, perm As Double, est As Double,
                           Optional exclude As Boolean = False, Optional sold As Double = 0, Optional qty As Double? = Nothing,
                           Optional sum As Double = 0, Optional deposit As Boolean = False)
        Dim r = ds.ItemList.NewItemListRow()
        r.item_id = Guid.NewGuid()
        r.manproc_id = Guid.Empty
        r.group_id = group
        r.name = "Объект"
        r.tag = CShort(tag)
        r.price_permanent = perm
        r.price_estimation = est
        r.price_sold = sold
        r.item_sold = sold > 0
        r.item_exclude = exclude
        r.is_write_off = False
        r.item_deposit = deposit
        r.item_sum = sum
        If qty.HasValue Then r.quantity = qty.Value
        ds.ItemList.AddItemListRow(r)
    End Sub

    Private Shared Function Node(list As IList, group As DBCommon.SystemItemGroups) As AssetsTotals
        Return list.Cast(Of AssetsTotals)().Single(Function(a) a.grpId = DBCommon.GetGuid(group))
    End Function

    <Fact>
    Public Sub EstateIsValuedByNonCurrentAndCurrentGroups()
        Pd4Db.Conn()
        Dim mp = Guid.NewGuid()
        ' A custom group of this procedure under the system group of vehicles.
        Dim gds As New ItemGroupDS
        Dim g = ItemGroupBO.NewItemGroupRow(gds)
        g.name = "Спецтехника"
        g.iscustom = True
        g.kind = CInt(DBCommon.AssetsType.Extrafloating)
        g("manproc_id") = mp
        g.parent_group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport)
        gds.ItemGroup.Rows.Add(g)
        ItemGroupBO.Create(gds)
        Assert.Equal("Спецтехника", ItemGroupBO.GetById(g.group_id).ItemGroup(0).name)

        Dim ds As New ItemListDS
        Dim sys = Function(x As DBCommon.SystemItemGroups) DBCommon.GetGuid(x)
        Add(ds, sys(DBCommon.SystemItemGroups.Buildings), DBCommon.AssetsTag.None, 1000, 800, qty:=2, deposit:=True)
        Add(ds, sys(DBCommon.SystemItemGroups.Buildings), DBCommon.AssetsTag.None, 500, 400, exclude:=True)
        Add(ds, sys(DBCommon.SystemItemGroups.Transport), DBCommon.AssetsTag.None, 300, 250, sold:=270)
        Add(ds, sys(DBCommon.SystemItemGroups.Transport), DBCommon.AssetsTag.None, 100, 90, qty:=3)
        Add(ds, g.group_id, DBCommon.AssetsTag.None, 700, 650)
        Add(ds, sys(DBCommon.SystemItemGroups.CashAssets), DBCommon.AssetsTag.None, 0, 0, sum:=150)
        Add(ds, sys(DBCommon.SystemItemGroups.CashAssets), DBCommon.AssetsTag.None, 0, 0, sum:=-20)

        Dim groups = AssetsTotals.CalculateGroupKm(mp, ds, False)
        Assert.DoesNotContain(groups.Cast(Of AssetsTotals)(), Function(a) a.grpId = DBCommon.GetGuid(DBCommon.SystemItemGroups.NDS))

        Dim buildings = Node(groups, DBCommon.SystemItemGroups.Buildings)
        Assert.Equal(1000.0, buildings.priceBalancedInc)
        Assert.Equal(500.0, buildings.priceBalancedExc)
        Assert.Equal(800.0, buildings.priceEstimatedInc)
        Assert.Equal(2.0, buildings.UnitInc)
        Assert.Equal(1, buildings.CountExc)

        Dim transport = Node(groups, DBCommon.SystemItemGroups.Transport)
        Assert.Equal(400.0, transport.priceBalancedInc)
        Assert.Equal(270.0 + 90.0, transport.MarketPlaceInc)  ' sold price plus estimate of what is unsold
        Assert.Equal(4.0, transport.UnitInc)                   ' 3 units plus one for the row without quantity
        Assert.Equal(700.0, transport.SubGroup.Single().priceBalancedInc)
        Assert.Equal(1100.0, transport.ItogBalancedInc)        ' the custom sub-group adds to its parent

        Dim cash = Node(groups, DBCommon.SystemItemGroups.CashAssets)
        Assert.Equal(150.0, cash.priceBalancedInc)
        Assert.Equal(2, cash.CountInc)
        Assert.Equal(0.0, cash.UnitInc)

        Assert.Equal(2100.0, AssetsTotals.ExtrafloatingAssets(groups).ItogBalancedInc)
        Assert.Equal(150.0, AssetsTotals.FloatingAssets(groups).ItogBalancedInc)
        Assert.Equal(1000.0, AssetsTotals.CreateDepositTotals(ds).priceBalancedInc)

        ' A building moved into the custom group takes the vehicles' category of its parent group.
        ItemListBO.ChangeGroup(ds, ds.ItemList(0).item_id, g.group_id, DBCommon.AssetsTag.None)
        Assert.Equal(CShort(ItemListDS.BiddingCategories.Vehicles), ds.ItemList(0).category_id)
    End Sub

    <Fact>
    Public Sub GroupsOfOneTypeLeaveOutTheProceduresOwnGroupsOfOtherTypes()
        Pd4Db.Conn()
        Dim mp = Guid.NewGuid()
        Dim gds As New ItemGroupDS
        Dim g = ItemGroupBO.NewItemGroupRow(gds)
        g.name = "Спецтехника" : g.iscustom = True : g("manproc_id") = mp : g("group_type") = 1
        gds.ItemGroup.Rows.Add(g)
        ItemGroupBO.Create(gds)
        Assert.Contains(g.group_id, ItemGroupBO.GetList(1, mp).ItemGroup.Select(Function(r) r.group_id))
        Assert.DoesNotContain(g.group_id, ItemGroupBO.GetList(2, mp).ItemGroup.Select(Function(r) r.group_id))
    End Sub

    <Fact>
    Public Sub WrittenOffSumIsCountedOnlyInItsGroup()
        Pd4Db.Conn()
        Dim ds As New ItemListDS
        Add(ds, DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings), DBCommon.AssetsTag.None, 500, 400)
        ds.ItemList(0).is_write_off = True
        Add(ds, DBCommon.GetGuid(DBCommon.SystemItemGroups.Transport), DBCommon.AssetsTag.None, 300, 250)
        Dim groups = AssetsTotals.CalculateGroupKm(Guid.NewGuid(), ds, False)
        Assert.Equal(500.0, Node(groups, DBCommon.SystemItemGroups.Buildings).ExactSummInc)
        Assert.Equal(0.0, Node(groups, DBCommon.SystemItemGroups.Transport).ExactSummInc)
    End Sub

End Class

''' <summary>The inventory of the estate stored through ItemListBO.</summary>
Public Class EstateItemListTests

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
        Pd4Db.Conn()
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
        Pd4Db.Conn()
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

    <Fact>
    Public Sub PledgedItemsAreLinkedToTheirClaims()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        AddItem(mp, 1, "Склад", DBCommon.SystemItemGroups.Buildings, 1000)
        Dim item = ItemListBO.GetList(mp).ItemList(0).item_id
        Dim bankClaim = Guid.NewGuid(), otherClaim = Guid.NewGuid()
        ItemListCreditorClaimBO.CreateNewLinkBetweenClaimAndItem(bankClaim, item)
        ItemListCreditorClaimBO.CreateNewLinkBetweenClaimAndItem(otherClaim, item)
        Dim links = ItemListCreditorClaimBO.GetAllByManProcId(mp)
        Assert.Equal(2, links.ItemListCreditorClaimTable.Rows.Count)

        links.ItemListCreditorClaimTable.Rows.Cast(Of DataRow)().Single(Function(r) CType(r("claim_id"), Guid) = otherClaim).Delete()
        ItemListCreditorClaimBO.Delete(links)
        Assert.Equal(bankClaim, CType(ItemListCreditorClaimBO.GetAllByManProcId(mp).ItemListCreditorClaimTable.Rows(0)("claim_id"), Guid))
    End Sub

    <Fact>
    Public Sub DebtorRegionFillsOnlyItemsWithoutARegion()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Pd4Db.Exec("UPDATE deptor SET region1 = 'Республика Адыгея' WHERE deptor_id = @p0", mp)
        Dim ds As New ItemListDS
        For Each code In {CShort(0), CShort(5)}
            Dim r = ItemListBO.NewItemListRow(ds)
            r.manproc_id = mp
            r.item_number = code + 1
            r.name = "Участок " & code
            r.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings)
            r.tag = 0
            r.item_exclude = False
            r.item_sold = False
            r.is_write_off = False
            r.item_deposit = False
            r.region_code = code
            ds.ItemList.AddItemListRow(r)
        Next
        ItemListBO.Create(ds)
        Assert.Equal({1S, 5S}, ItemListBO.GetList(mp).ItemList.OrderBy(Function(r) r.item_number).Select(Function(r) r.region_code).ToArray())
    End Sub
End Class
