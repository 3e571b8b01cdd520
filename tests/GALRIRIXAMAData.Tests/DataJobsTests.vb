Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' Rules that the seed rows and the commands of the estate and the financial-analysis data rest on, through
' 006's own classes against the PostgreSQL that tests/run loads (006_GALRIRIXAMAData/sql/setup-db.sh),
' opened from the settings file that script puts in place.
Public Class DataJobsTests

    Public Sub New()
        Pd4Db.Conn()
    End Sub

    <Fact>
    Public Sub GroupTreeLeavesOutTheAllPropertyRowAndIndentsACaseSubgroup()
        Dim manprocId = Guid.NewGuid()
        Dim ds As New ItemGroupDS
        Dim sub1 = ItemGroupBO.NewItemGroupRow(ds)
        sub1.name = "Склады"
        sub1.iscustom = True
        sub1("manproc_id") = manprocId
        sub1.parent_group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings)
        sub1.kind = DBCommon.AssetsType.Extrafloating
        ds.ItemGroup.Rows.Add(sub1)
        ItemGroupBO.Create(ds)

        Dim tree = ItemGroupBO.GetGroupTree(manprocId).ItemGroup.Cast(Of ItemGroupDS.ItemGroupRow)().OrderBy(Function(g) g.report_order_by).ToList()
        Assert.DoesNotContain(tree, Function(g) g.group_id = DBCommon.GroupIDShowAll)
        Dim buildings = tree.FindIndex(Function(g) g.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings))
        Assert.True(buildings >= 0)
        Assert.Equal("    Склады", tree(buildings + 1).name)
    End Sub

    <Fact>
    Public Sub ActiveAnalysisGivesItsLatestBalanceOnPostgreSQL()
        Dim manprocId = Guid.NewGuid()
        Dim ds As New FinanalizDS
        Dim row = BO.FA.FinanalizBO.NewFinanalizRow(ds)
        row.manproc_id = manprocId
        row("name") = "Финанализ"
        row("date_created") = Date.Now
        row("step") = 12
        row("active") = True
        row.author = Guid.NewGuid()
        ds.Finanaliz.AddFinanalizRow(row)
        Dim id = BO.FA.FinanalizBO.Create(ds, New ArrayList({#1/1/2021#, #1/1/2022#}))

        Dim active = BO.FA.FinanalizDataBO.GetActive(manprocId).FinanalizDataNb
        Assert.Equal(1, active.Count)
        Assert.Equal(id, active(0).finanaliz_id)
        Assert.Equal(#1/1/2022#, active(0).date_pick)
    End Sub
End Class
