' Checks that the predefined filters of the assembly and mail-registry filter objects turn into
' SQL WHERE text and matching SqlParameters. Two helpers drive each filter, passing Nothing as the
' first argument and collecting the condition text in a StringBuilder and the parameters in an
' ArrayList. The filters come from shared Instance objects, so a test that changes a condition
' must restore it before it ends.
Imports System.Data.SqlClient
Imports System.Text
Imports AMA.Filters.Core
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.FO

Public Class FilterTests

    Private Shared Function Where(filter As NamedCustomDBFilter) As String
        Dim sb As New StringBuilder
        filter.PrepareWhereCondition(Nothing, sb)
        Return sb.ToString()
    End Function

    Private Shared Function Params(filter As NamedCustomDBFilter) As List(Of SqlParameter)
        Dim list As New ArrayList
        filter.PrepareParameters(Nothing, list)
        ' Cast throws if the filter adds anything other than a SqlParameter to the list.
        Return list.Cast(Of SqlParameter)().ToList()
    End Function

    <Fact>
    Public Sub MeetingTypeFilterTurnsIntoWhereTextWithItsParameter()
        Dim creditors = DirectCast(AssemblyFO.Instance.PredefinedFilters(1), NamedCustomDBFilter)
        ' The single parameter is named @flt0a; the date-period filter below shows @flt0a and
        ' @flt0b for its two bounds.
        Assert.Equal("AssemblyDates.type = @flt0a", Where(creditors))
        Dim p = Params(creditors).Single()
        Assert.Equal("@flt0a", p.ParameterName)
        Assert.Equal(DbType.Int32, p.DbType)
        Assert.Equal(0, p.Value)
    End Sub

    <Fact>
    Public Sub InAgendaFilterIsRecognisedByNameAndContent()
        Dim fo = AssemblyFO.Instance
        Assert.True(AssemblyFO.IsInAgendaFilter(AssemblyFO.InAgendaFilter))
        Assert.False(AssemblyFO.IsInAgendaFilter(fo.AllFilter))
        Assert.False(AssemblyFO.IsInAgendaFilter(Nothing))
    End Sub

    <Fact>
    Public Sub UnfilledConditionsAddNothingAndFilledTextStartsTheLikePattern()
        Dim byNumber = MailRegistryFO.Instance.PredefinedFilters.Cast(Of NamedCustomDBFilter)().First(Function(f) f.Name = "Номер документа")
        ' With no condition filled, the filter adds neither text nor parameters.
        Assert.Equal(String.Empty, Where(byNumber))
        Assert.Empty(Params(byNumber))

        Dim condition = DirectCast(byNumber.FieldFilters(0), StringFieldFilter)
        condition.Value = "12"
        condition.IsFilled = True
        Assert.Equal("MailRegistry.registry_number LIKE @flt0a", Where(byNumber))
        ' The filled text becomes a prefix pattern: "12" gets a trailing % for LIKE.
        Assert.Equal("12%", Params(byNumber).Single().Value)
        ' Resets the shared instance's condition so later tests see it unfilled.
        condition.IsFilled = False
    End Sub

    <Fact>
    Public Sub DatePeriodIsBoundOnBothSides()
        Dim bySendDate = MailRegistryFO.Instance.PredefinedFilters.Cast(Of NamedCustomDBFilter)().First(Function(f) f.Name = "Дата отправления")
        Assert.Equal("(MailRegistry.send_date >= @flt0a and MailRegistry.send_date <= @flt0b)", Where(bySendDate))
        Dim p = Params(bySendDate)
        Assert.Equal(2, p.Count)
        ' Only the order of the two bounds is checked, not their values.
        Assert.True(CDate(p(0).Value) < CDate(p(1).Value))
    End Sub

End Class
