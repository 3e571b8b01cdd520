Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>D8: the bankruptcy estate and its valuation by asset groups.</summary>
Public Class D8Tests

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
        PD3Db.Open()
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
    End Sub

End Class
