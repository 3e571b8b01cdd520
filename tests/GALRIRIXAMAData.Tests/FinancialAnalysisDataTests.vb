Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO.FA

Public Class FinancialAnalysisDataTests

    Private Shared Function NewAnalysis(manproc As Guid, ParamArray dates() As Date) As Guid
        Dim ds As New FinanalizDS
        Dim row = FinanalizBO.NewFinanalizRow(ds)
        row.manproc_id = manproc
        row("name") = "Финанализ"
        row("date_created") = Date.Now
        row("date_start") = dates.First()
        row("date_finish") = dates.Last()
        row("step") = 12
        row.unit = "тыс. руб."
        row("active") = True
        row("autocompute") = False
        row("refinancing_rate") = 7.5
        row.author = Guid.NewGuid()
        ds.Finanaliz.AddFinanalizRow(row)
        Return FinanalizBO.Create(ds, New ArrayList(dates))
    End Function

    <Fact>
    Public Sub AnalysisIsCreatedWithOneZeroDataRowPerDateAndCloned()
        Pd4Db.Conn()
        Dim manproc = Guid.NewGuid()
        Dim id = NewAnalysis(manproc, #1/1/2020#, #1/1/2021#, #1/1/2022#)
        Dim data = FinanalizDataBO.GetList(id).FinanalizDataNb
        Assert.Equal(3, data.Count)
        Assert.All(data, Sub(r) Assert.Equal(0.0, r.b1600))
        Assert.Equal(1L, FinanalizBO.GetCount(manproc))

        FinanalizBO.Clone(id, "Копия", Guid.NewGuid())
        Dim copy = FinanalizBO.GetList(manproc).Finanaliz.Cast(Of FinanalizDS.FinanalizRow)().Single(Function(r) r.finanaliz_id <> id)
        Assert.Equal("Копия", copy("name"))
        Assert.Equal(3, FinanalizDataBO.GetList(copy.finanaliz_id).FinanalizDataNb.Count)
    End Sub

    <Fact>
    Public Sub InterpolationAveragesNeighboursAndCopyKeepsKeyAndDate()
        Dim ds As New FInanalizDataNbDS
        For Each v In {100.0, 999.0, 140.0}
            Dim r = FinanalizDataBO.NewFinanalizRow(ds)
            r.finanaliz_id = Guid.NewGuid()
            r.date_pick = Date.Today
            r.b1600 = v
            ds.FinanalizDataNb.AddFinanalizDataNbRow(r)
        Next
        ds.FinanalizDataNb(1)("b1100") = 5
        ds.FinanalizDataNb(0)("b1100") = 1
        FinanalizDataBO.InterpolateRowData(ds, 1)
        Assert.Equal(120.0, ds.FinanalizDataNb(1).b1600)
        Assert.Equal(5.0, ds.FinanalizDataNb(1)("b1100"))

        Dim keyBefore = ds.FinanalizDataNb(2).data_id
        ds.FinanalizDataNb(2).date_pick = #1/1/2000#
        FinanalizDataBO.CopyRows(ds, 0, 2)
        Assert.Equal(100.0, ds.FinanalizDataNb(2).b1600)
        Assert.Equal(ds.FinanalizDataNb(0).finanaliz_id, ds.FinanalizDataNb(2).finanaliz_id)
        Assert.Equal(keyBefore, ds.FinanalizDataNb(2).data_id)
        Assert.Equal(#1/1/2000#, ds.FinanalizDataNb(2).date_pick)
        Assert.Throws(Of BOException)(Sub() FinanalizDataBO.InterpolateRowData(ds, 2))
    End Sub
    <Fact>
    Public Sub SavingTheAnalysisKeepsItsReportJson()
        Pd4Db.Conn()
        Dim manproc = Guid.NewGuid()
        Dim id = NewAnalysis(manproc, #1/1/2021#, #1/1/2022#)
        Pd4Db.Exec("UPDATE finanaliz SET bankrupsy_json = @p1 WHERE finanaliz_id = @p0", id, "{""pages"":[]}")
        Dim ds = FinanalizBO.GetById(id)
        ds.Finanaliz(0)("name") = "Финанализ за 2021"
        Assert.Equal(1, FinanalizBO.Update(ds))
        FinanalizBO.UpdateActiveClear(manproc, False)
        Assert.Equal("{""pages"":[]}", Pd4Db.Exec("SELECT bankrupsy_json FROM finanaliz WHERE finanaliz_id = @p0", id))
        Assert.Equal("Финанализ за 2021", FinanalizBO.GetById(id).Finanaliz(0)("name"))
        Assert.Equal(False, FinanalizBO.GetById(id).Finanaliz(0)("active"))
    End Sub
    <Fact>
    Public Sub OldFormStatementsMoveToAnotherAnalysisUnderNewKeys()
        Pd4Db.Conn()
        Dim source = Guid.NewGuid(), target = Guid.NewGuid()
        Dim ds As New FinanalizDataDS
        For Each d In {#1/1/2014#, #1/1/2015#}
            Dim r = FinanalizDataBOold.NewFinanalizRow(ds)
            r.finanaliz_id = source
            r("date_pick") = d
            r("b190") = 1500.0
            ds.FinanalizData.AddFinanalizDataRow(r)
        Next
        FinanalizDataBOold.Create(ds)
        FinanalizDataBOold.MoveAll(source, target)
        Dim moved = FinanalizDataBOold.GetList(target).FinanalizData.Cast(Of FinanalizDataDS.FinanalizDataRow)().ToList()
        Assert.Equal(2, moved.Count)
        Assert.All(moved, Sub(r) Assert.Equal(1500.0, r("b190")))
        Assert.Empty(moved.Select(Function(r) r.data_id).Intersect(ds.FinanalizData.Cast(Of FinanalizDataDS.FinanalizDataRow)().Select(Function(r) r.data_id)))
        Assert.Equal(2, FinanalizDataBOold.GetList(source).FinanalizData.Count)
    End Sub
    <Fact>
    Public Sub SavingAnUnchangedAnalysisWritesNoRows()
        Pd4Db.Conn()
        Dim id = NewAnalysis(Guid.NewGuid(), #1/1/2021#, #1/1/2022#)
        Assert.Equal(0, FinanalizBO.Update(FinanalizBO.GetById(id)))
    End Sub
End Class
