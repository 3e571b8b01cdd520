' Sets up the filters for assembly records in the AssemblyDates table. Shared field specs and
' filters are all built on one lazily created FilterItemsSpecs. The constructor fills the first
' predefined list with an all-assemblies filter plus filters for type 0 and type 1. It fills the
' second list with an all-questions filter and an in-agenda filter. IsInAgendaFilter recognises
' the in-agenda filter by its name and contents.
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA.Filters.Core
Imports GALRIRIX.AMA.Common.CS

Namespace FO
Public Class AssemblyFO
    Inherits BaseFO

    Private m_CreditorsFilter As NamedCustomDBFilter
    Private m_ConstructionParticipantsFilter As NamedCustomDBFilter

    Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "AssemblyDates", "AssemblyDates", "Собрания")
    Public Shared f_type As New UFieldD(T, "type", SqlDbType.Int)
    Public Shared ff_type As New NFISpec(F, f_type, "Тип")
    Private Shared f_inagenda As New UFieldD(T, "inagenda", SqlDbType.Bit)
    Private Shared ff_inagenda As New BFISpec(F, f_inagenda, "В повестке")
    Public Shared InAgendaFilter As New NamedCustomDBFilter(F, "Только в повестке")

    ''' <summary>
    ''' IC has no initializer, so the shared initializers above can call F first without IC being
    ''' reset afterwards.
    ''' </summary>
    Private Shared IC As FilterItemsSpecs
    Public Shared ReadOnly Property F() As FilterItemsSpecs
        Get
            If IC Is Nothing Then IC = New FilterItemsSpecs(T)
            Return IC
        End Get
    End Property

    Private Shared m_Instance As AssemblyFO = Nothing
    Public Shared ReadOnly Property Instance() As AssemblyFO
        Get
            If m_Instance Is Nothing Then
                m_Instance = New AssemblyFO
            End If
            Return m_Instance
        End Get
    End Property
    ''' <summary>
    ''' Of the filters built in New, only AllFilter goes into this list.
    ''' </summary>
    Public ReadOnly Property PredefinedBuilderFilters() As ArrayList
        Get
            Return Me.m_PredefinedBuilderFilters
        End Get
    End Property
    Protected m_PredefinedBuilderFilters As ArrayList = New ArrayList()

    Public Sub New()
        AllFilter = New NamedCustomDBFilter(F, "Все собрания")
        Me.m_PredefinedFilters.Add(AllFilter)
        m_PredefinedBuilderFilters.Add(AllFilter)

        m_CreditorsFilter = New NamedCustomDBFilter(F, "Собрания кредиторов")
        ' Type value 0 selects creditors' assemblies here, and type 1 selects construction
        ' participants' assemblies in the filter below.
        m_CreditorsFilter.FieldFilters.Add(ff_type.CreateField(CompareNumberVariants.Equal, 0, True))
        Me.m_PredefinedFilters.Add(m_CreditorsFilter)

        m_ConstructionParticipantsFilter = New NamedCustomDBFilter(F, "Собрания участников строительства")
        m_ConstructionParticipantsFilter.FieldFilters.Add(ff_type.CreateField(CompareNumberVariants.Equal, 1, True))
        Me.m_PredefinedFilters.Add(m_ConstructionParticipantsFilter)

        AllSecondFilter = New NamedCustomDBFilter(F, "Все вопросы")
        Me.m_SecondPredefinedFilters.Add(AllSecondFilter)

        ' InAgendaFilter is shared across instances, so this guard stops each new AssemblyFO from
        ' adding the inagenda condition again.
        If InAgendaFilter.FieldFilters.Count = 0 Then InAgendaFilter.FieldFilters.Add(ff_inagenda.CreateField(True, True))
        Me.m_SecondPredefinedFilters.Add(InAgendaFilter)
    End Sub

    Public Shared Function IsInAgendaFilter(ByVal filter As NamedCustomDBFilter) As Boolean
        If filter IsNot Nothing AndAlso _
            filter.Name = InAgendaFilter.Name AndAlso _
            filter.FieldFilters.Count = InAgendaFilter.FieldFilters.Count Then
            ' The check uses the exact type, so a subclass of BooleanFieldFilter does not match.
            If filter.FieldFilters.Item(0).GetType Is GetType(BooleanFieldFilter) Then
                Dim ff As BooleanFieldFilter = CType(filter.FieldFilters.Item(0), BooleanFieldFilter)
                ' A filter named like InAgendaFilter, with one filled boolean condition titled "В
                ' повестке" set to True, returns True; the same filter set to False returns False.
                If ff.Title = ff_inagenda.Title AndAlso ff.IsFilled AndAlso ff.ValueToCompareWith = True Then Return True
            End If
        End If
        Return False
    End Function
End Class
End Namespace
