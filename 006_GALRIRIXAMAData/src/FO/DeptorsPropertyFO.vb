' Maps the table of a debtor's property held by third parties and offers filters over its number,
' name, three price columns, owner and note. It follows the same structure as the debtor and debt
' mappings: fields register on T, specs are built into F on first use, and one instance's
' constructor adds a catch-all filter and four filters on single fields to the inherited list.
' Shared declaration order matters here too, because the specs read F and F reads T.
Imports AMA.Filters.Core

Namespace FO
Public Class DeptorsPropertyFO
    Inherits BaseFO

    Public Shared T As New Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "DeptorsProperty", "DeptorsProperty", "Имущество должника, находящееся у третьих лиц")
    Public Shared f_ID As Common.CS.DataMap.UFieldD = New Common.CS.DataMap.PKGuidFieldD(T, "ID")
    Public Shared f_PropNumber As New Common.CS.DataMap.UFieldD(T, "PropNumber", SqlDbType.Int, 32)
    Public Shared f_PropName As New Common.CS.DataMap.UFieldD(T, "PropName", SqlDbType.Text, 0)
    Public Shared f_PropPriceBalance As New Common.CS.DataMap.UFieldD(T, "PropPriceBalance", SqlDbType.Float, 64)
    Public Shared f_PropPricePermanent As New Common.CS.DataMap.UFieldD(T, "PropPricePermanent", SqlDbType.Float, 64)
    Public Shared f_PropPriceEstimation As New Common.CS.DataMap.UFieldD(T, "PropPriceEstimation", SqlDbType.Float, 64)
    Public Shared f_PropOwner As New Common.CS.DataMap.UFieldD(T, "PropOwner", SqlDbType.Text, 0)
    Public Shared f_PropNote As New Common.CS.DataMap.UFieldD(T, "PropNote", SqlDbType.Text, 0)

    Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
    Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
        Get
            If _F Is Nothing Then _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
            Return _F
        End Get
    End Property
    ''' <summary>
    ''' Every field other than the key has a spec. PropNumber uses the Numerator sub-format and the
    ''' three prices use Currency.
    ''' </summary>
    Public Shared ff_PropNumber As New Global.AMA.Filters.Core.NFISpec(F, f_PropNumber, "Номер", NFISpec.NFISubFormat.Numerator)
    Public Shared ff_PropName As New Global.AMA.Filters.Core.SFISpec(F, f_PropName, "Имущество")
    Public Shared ff_PropPriceBalance As New Global.AMA.Filters.Core.NFISpec(F, f_PropPriceBalance, "Первоначальная стоимость", NFISpec.NFISubFormat.Currency)
    Public Shared ff_PropPricePermanent As New Global.AMA.Filters.Core.NFISpec(F, f_PropPricePermanent, "Остаточная стоимость", NFISpec.NFISubFormat.Currency)
    Public Shared ff_PropPriceEstimation As New Global.AMA.Filters.Core.NFISpec(F, f_PropPriceEstimation, "Оценочная стоимость", NFISpec.NFISubFormat.Currency)
    Public Shared ff_PropOwner As New Global.AMA.Filters.Core.SFISpec(F, f_PropOwner, "Третье лицо")
    Public Shared ff_PropNote As New Global.AMA.Filters.Core.SFISpec(F, f_PropNote, "Примечание (основание нахождения у третьего лица)")
    Private Shared _instanse As DeptorsPropertyFO = Nothing
    ''' <summary>
    ''' The instance is created on the first read, and later reads return the same object with its
    ''' filter list.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As DeptorsPropertyFO
        Get
            If _instanse Is Nothing Then _instanse = New DeptorsPropertyFO()
            Return _instanse
        End Get
    End Property

    Private PropNameFilter As NamedCustomDBFilter
    Private PropPriceBalanceFilter As NamedCustomDBFilter
    Private PropOwnerFilter As NamedCustomDBFilter
    Private PropNoteFilter As NamedCustomDBFilter

    Public Sub New()
        ' Me qualifies each member here, unlike in the other FO classes; the members it reaches
        ' are the same inherited ones.
        Me.AllFilter = New NamedCustomDBFilter(F, "Все имущество")
        Me.m_PredefinedFilters.Add(Me.AllFilter)

        Me.PropNameFilter = New NamedCustomDBFilter(F, "Имущество")
        Me.PropNameFilter.FieldFilters.Add(ff_PropName.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(Me.PropNameFilter)

        Me.PropPriceBalanceFilter = New NamedCustomDBFilter(F, "Первоначальная стоимость")
        ' Starts as PropPriceBalance Less than 0D. The residual and estimated prices have specs
        ' but no predefined filter.
        Me.PropPriceBalanceFilter.FieldFilters.Add(ff_PropPriceBalance.CreateField(CompareNumberVariants.Less, 0D, False))
        Me.m_PredefinedFilters.Add(Me.PropPriceBalanceFilter)

        ' The captions of the owner and note filters are set here, separately from the captions of
        ' their specs.
        Me.PropOwnerFilter = New NamedCustomDBFilter(F, "Третье лицо - владелец имущества") 'Третье лицо - владелец имущества
        Me.PropOwnerFilter.FieldFilters.Add(ff_PropOwner.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(Me.PropOwnerFilter)

        Me.PropNoteFilter = New NamedCustomDBFilter(F, "Примечание (основание нахождения у третьего лица)") 'Примечание (основание нахождения у третьего лица)
        Me.PropNoteFilter.FieldFilters.Add(ff_PropNote.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(Me.PropNoteFilter)
    End Sub

End Class
End Namespace
