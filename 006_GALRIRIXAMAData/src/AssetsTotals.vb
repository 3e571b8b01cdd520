' Builds a tree of asset totals for a procedure's report, with included and excluded figures kept
' side by side. Each node is filled from one row through the DataRow constructor, or by summing
' rows with DataTable filter expressions in CalculateAssets. CalculateGroupKm creates the
' top-level groups in kind and report order, gives each its child groups through
' CalculateSubGroupKm, and gives those their tag subsections through AddSubSectionTotals. A node
' must be attached with AddSubGroup before CalculateAssets runs, because the calculation reads
' ParentGroup. The Itog properties then add each node's own figures to those of all its
' descendants.
Imports System.Collections.Generic
Imports GALRIRIX.AMA.DBHelpers
Imports System.Text
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Analytics.Data
Imports GALRIRIX.AMA.Analytics.Data.BO
Imports System.Globalization, GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Common.CS

Public Class AssetsTotals
    Public grpName As String
    Public grpId As Guid
    Public priceBalancedInc As Double
    Public priceBalancedExc As Double
    Public priceEstimatedInc As Double
    Public priceEstimatedExc As Double
    ''' <summary>
    ''' Estimated values of rows that are not sold. They are only read through MarketPlaceInc and
    ''' MarketPlaceExc, which add them to the sold prices.
    ''' </summary>
    Private _priceEstNotSoldInc, _priceEstNotSoldExc As Double
    Public priceSoldInc, priceSoldExc As Double
    Public CountExc As Int32
    Public CountInc As Int32
    Public UnitExc As Double
    Public UnitInc As Double
    Public ExactSummInc As Double
    Public ExactSummExc As Double
    Public ValutaInc As String
    Public ValutaExc As String
    Public Kind As DBCommon.AssetsType

#Region "Filters"
    ''' <summary>
    ''' Both filters end in a space so that the "AND ..." clauses built in Calculate and CalcUnit
    ''' can be appended directly.
    ''' </summary>
    Private Const CAssetsExc = "item_exclude <> 0 "
    Private Const CAssetsInc = "item_exclude = 0 "
#End Region

    ''' <summary>
    ''' Создаем пустые итоги
    ''' </summary>
    Public Sub New(ByVal grpId As Guid, ByVal grpName As String, ByVal Kind As DBCommon.AssetsType, Optional ByVal AssetsTotalsTag As DBCommon.AssetsTag = DBCommon.AssetsTag.None)
        ' The totals start at zero and are filled later by CalculateAssets. They can also be left
        ' empty as a pure sum node whose Itog values come only from its subgroups.
        Me.grpId = grpId
        Me.grpName = grpName
        Me.Kind = Kind
        Me.m_AssetsTag = AssetsTotalsTag
    End Sub

    ''' <summary>
    ''' Пустые итоги можно заполнить строкой (элемент, или карточка должника)
    ''' </summary>
    ''' <param name="item"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal item As DataRow)
        ' A row of any other type leaves every field at its default. Kind is never set by this
        ' constructor, and the tag is set only for item rows.
        If TypeOf (item) Is ItemListDS.ItemListRow Then
            PrepareItemRow(DirectCast(item, ItemListDS.ItemListRow))
        End If
        If TypeOf (item) Is DeptorsDebtDS.DeptorsDebtRow Then
            PrepareDeptorDebtRow(DirectCast(item, DeptorsDebtDS.DeptorsDebtRow))
        End If
    End Sub

#Region "Row Preparing methods"
    Private Sub PrepareItemRow(ByVal item As ItemListDS.ItemListRow)
        grpId = item.item_id
        grpName = item.name
        m_AssetsTag = CType(item.tag, DBCommon.AssetsTag)

        ' Rows in the cash and NDS system groups count only a positive item_sum, used as both
        ' balance and estimate. They always give one unit and one count, whatever their quantity
        ' or exclude flag.
        If (item.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.CashAssets)) OrElse (item.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.NDS)) Then
            If item.item_sum > 0 Then
                priceBalancedInc = item.item_sum
                priceEstimatedInc = priceBalancedInc
                _priceEstNotSoldInc = priceBalancedInc
            End If
            UnitInc = 1
            CountInc = 1
        Else
            ' Every other row goes entirely to the Exc side or the Inc side. A null quantity
            ' counts as one unit, which matches how CalcUnit counts null quantities.
            If item.item_exclude Then
                'строка исклюающая из расчета
                CountExc = 1
                UnitExc = 1
                If Not item.IsquantityNull Then
                    UnitExc = item.quantity
                End If
                priceBalancedExc = item.price_permanent
                priceEstimatedExc = item.price_estimation
                _priceEstNotSoldExc = item.price_estimation
                priceSoldExc = item.price_sold
                ' For written-off rows the exact sum is the permanent price. The same rule is
                ' applied in bulk by Calculate through the is_write_off<>0 filter.
                If item.is_write_off Then
                    ExactSummExc = item.price_permanent
                End If
            Else
                ' строка включаемая в расчет
                CountInc = 1
                UnitInc = 1
                If Not item.IsquantityNull Then
                    UnitInc = item.quantity
                End If
                priceBalancedInc = item.price_permanent
                priceEstimatedInc = item.price_estimation
                _priceEstNotSoldInc = item.price_estimation
                priceSoldInc = item.price_sold
                If item.is_write_off Then
                    ExactSummInc = item.price_permanent
                End If
            End If
        End If
    End Sub

    Private Sub PrepareDeptorDebtRow(ByVal dept As DeptorsDebtDS.DeptorsDebtRow)
        grpId = dept.ID
        grpName = dept.DebitorName
        ' Every debtor row counts as one unit. The not-sold estimate is kept only when item_sold
        ' is false. For example, a debt valued at 50 and sold for 40 gives a market value of 40 +
        ' 0 = 40, and the same debt unsold gives 0 + 50 = 50.
        If dept.item_exclude Then
            'строка исключающая из расчета
            CountExc = 1
            UnitExc = 1
            priceBalancedExc = dept.Summ
            priceEstimatedExc = dept.DebtValue
            If Not dept.item_sold Then
                _priceEstNotSoldExc = dept.DebtValue
            End If
            priceSoldExc = dept.price_sold
            If Not dept.IsExactSummNull Then
                ExactSummExc = dept.ExactSumm
            End If
        Else
            ' строка включаемая в расчет
            CountInc = 1
            UnitInc = 1
            priceBalancedInc = dept.Summ
            priceEstimatedInc = dept.DebtValue
            If Not dept.item_sold Then
                _priceEstNotSoldInc = dept.DebtValue
            End If
            priceSoldInc = dept.price_sold
            If Not dept.IsExactSummNull Then
                ExactSummInc = dept.ExactSumm
            End If
        End If
    End Sub

#End Region

#Region "Calculate methods"
    Private Function ComputeGroupSum(ByVal dsItemList As DataSet, ByVal exp As String, ByVal filter As String) As Double
        ' Compute runs on the first table of the DataSet. It returns DBNull when no row matches
        ' the filter, and that result is turned into 0.
        Dim tmp As Object = dsItemList.Tables(0).Compute(exp, filter)
        Dim RetVal As Double = 0
        If tmp IsNot Convert.DBNull Then RetVal = CDbl(tmp)
        Return RetVal
    End Function


    Public Sub CalculateAssets(ByVal dsItemList As ItemListDS)
        ' When the node has a real parent, the parent's id decides which branch Calculate takes,
        ' so children of the cash and NDS groups are summed the cash way. A parent whose id is
        ' Guid.Empty, such as the Extrafloating and Floating nodes, makes the node fall back to
        ' its own id.
        If (ParentGroup IsNot Nothing) AndAlso (ParentGroup.grpId <> Guid.Empty) AndAlso (ParentGroup.grpId <> DBCommon.GroupIDShowAll) Then
            Calculate(ParentGroup.grpId, dsItemList)
        Else
            Calculate(grpId, dsItemList)
        End If
    End Sub

    Private Sub Calculate(ByVal GroupID As Guid, ByVal dsItemList As ItemListDS)
        Dim ExtFilter As New StringBuilder

        ' GroupID only chooses the branch. Every row filter below uses this node's own grpId.
        Select Case GroupID
            Case DBCommon.GetGuid(DBCommon.SystemItemGroups.CashAssets), DBCommon.GetGuid(DBCommon.SystemItemGroups.NDS)
                ' In the cash branch everything lands on the Inc side and only positive item_sum
                ' values are summed. UnitInc and CountInc are both the number of rows in the
                ' group, counting excluded rows and rows with non-positive sums as well.
                priceBalancedInc = ComputeGroupSum(dsItemList, "Sum(item_sum)", String.Format("group_id = '{0}' AND item_sum > 0", grpId))
                priceEstimatedInc = priceBalancedInc
                _priceEstNotSoldInc = priceBalancedInc
                UnitInc = dsItemList.ItemList.Select(String.Format("group_id = '{0}'", grpId)).Count
                CountInc = CInt(UnitInc)
            Case Else
                ' Without a real group id no group condition is added, so the sums cover every
                ' item that passes the tag filter. CreateDepositTotals relies on this.
                If (grpId <> Guid.Empty) AndAlso (grpId <> DBCommon.GroupIDShowAll) Then
                    ExtFilter.AppendFormat("AND group_id = '{0}' ", grpId)
                End If
                FillExtFilter(ExtFilter)

                priceBalancedExc = ComputeGroupSum(dsItemList, "Sum(price_permanent)", CAssetsExc + ExtFilter.ToString())
                priceBalancedInc = ComputeGroupSum(dsItemList, "Sum(price_permanent)", CAssetsInc + ExtFilter.ToString())
                priceEstimatedExc = ComputeGroupSum(dsItemList, "Sum(price_estimation)", CAssetsExc + ExtFilter.ToString())
                priceEstimatedInc = ComputeGroupSum(dsItemList, "Sum(price_estimation)", CAssetsInc + ExtFilter.ToString())

                ' The not-sold estimates add item_sold=0 to the same filter. Together with the
                ' sold prices they give the MarketPlace values.
                _priceEstNotSoldExc = ComputeGroupSum(dsItemList, "Sum(price_estimation)", CAssetsExc + ExtFilter.ToString + " AND item_sold=0")
                _priceEstNotSoldInc = ComputeGroupSum(dsItemList, "Sum(price_estimation)", CAssetsInc + ExtFilter.ToString + " AND item_sold=0")
                priceSoldInc = ComputeGroupSum(dsItemList, "Sum(price_sold)", CAssetsInc + ExtFilter.ToString())
                priceSoldExc = ComputeGroupSum(dsItemList, "Sum(price_sold)", CAssetsExc + ExtFilter.ToString())

                ' ExactSumm is the permanent price of the written-off rows only.
                ExactSummExc = ComputeGroupSum(dsItemList, "Sum(price_permanent)", CAssetsExc + ExtFilter.ToString + " AND is_write_off<>0")
                ExactSummInc = ComputeGroupSum(dsItemList, "Sum(price_permanent)", CAssetsInc + ExtFilter.ToString + " AND is_write_off<>0")
                CalcUnit(dsItemList, ExtFilter.ToString())
        End Select

    End Sub

    Private Sub FillExtFilter(ByVal ExtFilter As StringBuilder)
        Select Case m_AssetsTag
            Case DBCommon.AssetsTag.None
                ' An untagged node also takes the rows tagged NDS. Deposit nodes filter on the
                ' item_deposit flag instead of a tag, and every other tag must match exactly.
                ExtFilter.AppendFormat("AND (tag={0} OR tag={1})", CInt(m_AssetsTag), CInt(DBCommon.AssetsTag.NDS))
            Case DBCommon.AssetsTag.AssetsDeposit
                ExtFilter.Append("AND item_deposit <> 0")
            Case Else
                ExtFilter.AppendFormat("AND tag = {0}", CInt(m_AssetsTag))
        End Select
    End Sub

    ''' <summary>
    ''' Counts are row counts. Units add up the quantities and count each row with a null quantity
    ''' as 1. For example, included quantities 3, null and 2 give UnitInc = 5 + 1 = 6 with CountInc
    ''' = 3.
    ''' </summary>
    Private Sub CalcUnit(ByVal dsItemList As ItemListDS, ByVal ExtFilter As String)
        CountInc = dsItemList.ItemList.Select(CAssetsInc & ExtFilter).Count
        CountExc = dsItemList.ItemList.Select(CAssetsExc & ExtFilter).Count
        UnitInc = ComputeGroupSum(dsItemList, "SUM (quantity)", "item_exclude = 0 AND Not quantity Is Null " + ExtFilter)
        UnitExc = ComputeGroupSum(dsItemList, "SUM (quantity)", "item_exclude <> 0 AND Not quantity Is Null " + ExtFilter)
        UnitInc += dsItemList.ItemList.Select("item_exclude = 0 AND quantity Is Null " + ExtFilter).Count
        UnitExc += dsItemList.ItemList.Select("item_exclude <> 0 AND quantity Is Null " + ExtFilter).Count
    End Sub

    Public Sub CalculateAssets(ByVal dsItemList As DeptorsDebtDS)
        ' The debited part of included debts is taken off the Inc balance and added to the Exc
        ' balance. For example, an included Summ of 100 with 30 debited gives Inc 70 and adds 30
        ' to Exc.
        priceBalancedInc = ComputeGroupSum(dsItemList, "Sum(Summ)- Sum(sum_debited)", CAssetsInc)
        priceBalancedExc = ComputeGroupSum(dsItemList, "Sum(Summ)", CAssetsExc)
        priceBalancedExc += ComputeGroupSum(dsItemList, "Sum(sum_debited)", CAssetsInc)
        ' The included estimate is the nominal sum minus the exact, debited and repaid amounts.
        ' The excluded estimate uses DebtValue directly.
        priceEstimatedInc = ComputeGroupSum(dsItemList, "Sum(Summ) - Sum(ExactSumm) - Sum(sum_debited) - Sum(sum_repaid_debtor)", CAssetsInc)
        priceEstimatedExc = ComputeGroupSum(dsItemList, "Sum(DebtValue)", CAssetsExc)

        _priceEstNotSoldExc = ComputeGroupSum(dsItemList, "Sum(DebtValue)", CAssetsExc & " AND item_sold=0")
        _priceEstNotSoldInc = ComputeGroupSum(dsItemList, "Sum(DebtValue)", CAssetsInc & " AND item_sold=0")
        priceSoldInc = ComputeGroupSum(dsItemList, "Sum(price_sold)", CAssetsInc)
        priceSoldExc = ComputeGroupSum(dsItemList, "Sum(price_sold)", CAssetsExc)

        ' COUNT only counts rows whose DebtNumber is not null. The result passes through the
        ' Double of ComputeGroupSum and is converted back to Integer. Each debt counts as one
        ' unit.
        CountInc = CInt(ComputeGroupSum(dsItemList, "COUNT(DebtNumber)", CAssetsInc))
        CountExc = CInt(ComputeGroupSum(dsItemList, "COUNT(DebtNumber)", CAssetsExc))
        UnitExc = CountExc
        UnitInc = CountInc
        ExactSummExc = ComputeGroupSum(dsItemList, "Sum(ExactSumm)", CAssetsExc)
        ExactSummInc = ComputeGroupSum(dsItemList, "Sum(ExactSumm)", CAssetsInc)
    End Sub
#End Region

#Region "TechnicalProperties"
    Private m_SubGroup As New List(Of AssetsTotals)
    ''' <summary>
    ''' Only adding the same node twice to this list is rejected. Adding a node to another parent
    ''' overwrites its ParentGroup but leaves it in the earlier parent's list, and CreateAssestItogi
    ''' does this to the main groups.
    ''' </summary>
    Public Sub AddSubGroup(ByVal SubGroup As AssetsTotals)
        If SubGroup Is Nothing Then Throw New ArgumentNullException("SubGroup")
        If m_SubGroup.Contains(SubGroup) Then Throw New InvalidOperationException("Can't add sub group: sub group has already been added.")

        SubGroup.m_ParentGroup = Me
        m_SubGroup.Add(SubGroup)
    End Sub

    Public ReadOnly Property SubGroup() As List(Of AssetsTotals)
        Get
            Return m_SubGroup
        End Get
    End Property

    Private m_ParentGroup As AssetsTotals
    Public ReadOnly Property ParentGroup() As AssetsTotals
        Get
            Return m_ParentGroup
        End Get
    End Property

    Private m_AssetsTag As DBCommon.AssetsTag
    Public ReadOnly Property CurrentAssetsTag() As DBCommon.AssetsTag
        Get
            Return m_AssetsTag
        End Get
    End Property


    ''' <summary>
    ''' Only the Buildings and Constructions system groups get tag subsections. Every other group
    ''' gets an empty array, so CalculateSubGroupKm adds nothing under it.
    ''' </summary>
    Public ReadOnly Property ChildAssetsTag() As DBCommon.AssetsTag()
        Get
            Select Case grpId
                Case DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings)
                    'Данные .tag должны совпадать со списком dsProcedure.AssetsTagSelect
                    Return New DBCommon.AssetsTag() {DBCommon.AssetsTag.Houses, _
                    DBCommon.AssetsTag.SocialObject, DBCommon.AssetsTag.Other}
                Case DBCommon.GetGuid(DBCommon.SystemItemGroups.Constructions)
                    Return New DBCommon.AssetsTag() {DBCommon.AssetsTag.SocialObject, DBCommon.AssetsTag.Other}
                Case Else
                    Return New DBCommon.AssetsTag() {}
            End Select
        End Get
    End Property

    Public ReadOnly Property MarketPlaceInc() As Double
        Get
            Return priceSoldInc + _priceEstNotSoldInc
        End Get
    End Property
    Public ReadOnly Property MarketPlaceExc() As Double
        Get
            Return priceSoldExc + _priceEstNotSoldExc
        End Get
    End Property


    ''' <summary>
    ''' This and the other Itog properties recurse through SubGroup, so a node's total is its own
    ''' value plus the totals of every descendant. A cycle in the tree would recurse without end.
    ''' </summary>
    Public ReadOnly Property ItogoMarketPlaceInc() As Double
        Get
            Dim grSum As Double = MarketPlaceInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogoMarketPlaceInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogoMarketPlaceExc() As Double
        Get
            Dim grSum As Double = MarketPlaceExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogoMarketPlaceExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogBalancedInc() As Double
        Get
            Dim grSum As Double = priceBalancedInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogBalancedInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogBalancedExc() As Double
        Get
            Dim grSum As Double = priceBalancedExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogBalancedExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogEstimatedInc() As Double
        Get
            Dim grSum As Double = priceEstimatedInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogEstimatedInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogEstimatedExc() As Double
        Get
            Dim grSum As Double = priceEstimatedExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogEstimatedExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogSoldInc() As Double
        Get
            Dim grSum As Double = priceSoldInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogSoldInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogSoldExc() As Double
        Get
            Dim grSum As Double = priceSoldExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogSoldExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogCountInc() As Integer
        Get
            Dim grSum As Integer = CountInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogCountInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogCountExc() As Integer
        Get
            Dim grSum As Integer = CountExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogCountExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogUnitInc() As Double
        Get
            Dim grSum As Double = UnitInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogUnitInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogUnitExc() As Double
        Get
            Dim grSum As Double = UnitExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogUnitExc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogExactSummInc() As Double
        Get
            Dim grSum As Double = ExactSummInc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogExactSummInc
            Next
            Return grSum
        End Get
    End Property

    Public ReadOnly Property ItogExactSummExc() As Double
        Get
            Dim grSum As Double = ExactSummExc
            For Each grAss As AssetsTotals In SubGroup
                grSum += grAss.ItogExactSummExc
            Next
            Return grSum
        End Get
    End Property

    ''' <summary>
    ''' есть ли реальные балансовые показатели в группе (для вывода на страницу)
    ''' </summary>
    ''' <remarks></remarks>
    Public Function IsEmpty() As Boolean
        ' Only the balance values and the included estimate are tested. Sold prices, counts and
        ' units do not make a group non-empty. The loop stops at the first subgroup that is not
        ' empty.
        Dim NestedRes As Boolean = (priceBalancedInc = 0) AndAlso (priceBalancedExc = 0) AndAlso _
        (priceBalancedExc = 0) AndAlso (priceEstimatedInc = 0)

        For Each itg As AssetsTotals In SubGroup
            NestedRes = NestedRes AndAlso itg.IsEmpty
            If Not NestedRes Then Return NestedRes
        Next
        Return NestedRes
    End Function

#End Region

#Region "Create Assets Structure"

    Private Shared Function CreateAssetsTotals(ByVal ItemGroup As ItemGroupDS.ItemGroupRow) As AssetsTotals
        ' The group row supplies the id, the name and the kind. The tag stays None, so the tag
        ' filter takes untagged and NDS-tagged rows.
        Return New AssetsTotals(ItemGroup.group_id, ItemGroup.name, CType(ItemGroup.kind, DBCommon.AssetsType))
    End Function

    Public Shared Function CalculateGroupKm(ByVal ManProcID As Guid, ByVal AllItemList As ItemListDS) As IList
        ' NDS inclusion is taken from the AVAT setting.
        Return CalculateGroupKm(ManProcID, AllItemList, Common.Settings.Instance.AVAT)
    End Function

    ''' <summary>
    ''' Рассчитываем главные итоги , т.е. все группы упрощенно с итогами 
    ''' т.е. все активы от имущества до денежных средств должников
    ''' </summary>
    ''' <param name="ManProcID"></param>
    ''' <param name="AllItemList">все активы - для расчета итогов всего имущества.(а не до первого уровня)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CalculateGroupKm(ByVal ManProcID As Guid, ByVal AllItemList As ItemListDS, ByVal IncludeNDS As Boolean) As IList

        ' Получаем список всех  упрощенных групп для текущего мероприятия, 
        ' с помощью сортировки kind, report_order_by расставляем их в нужном порядке
        Dim ItGrList As ItemGroupDS = ItemGroupBO.GetList(ManProcID)
        Dim ParentAssetsTotalsList As IList = New ArrayList

        ' The top-level groups are those with no parent, except one fixed group id, sorted by kind
        ' and then by report_order_by.
        Dim ParentGroupexpression As String = _
             String.Format("parent_group_id Is Null And Not {0}", "group_id = '00000001-0000-0000-0000-000000000000'")
        Dim rowsItGr As DataRow() = ItGrList.ItemGroup.Select(ParentGroupexpression, "kind, report_order_by")

        For Each rowItGr As ItemGroupDS.ItemGroupRow In rowsItGr
            ' перебираем  все главные упрощенные группы для текущего мероприятия ,
            ' т.е. все активы от имущества до денежных средств должников 
            Dim ParentAssetsTotals As AssetsTotals = CreateAssetsTotals(rowItGr)
            ' The debtors group is summed from its own debtor DataSet. Every other top-level group
            ' is summed from the item list.
            If ParentAssetsTotals.grpId = DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt) Then
                'Дебиторка не из ItemList
                ParentAssetsTotals.CalculateAssets(DeptorDebtsBO.GetDeptors(ManProcID, True))
            Else
                ' Рассчитываем группы Имущества , Деб.задолж., Деньги.активы
                ' и расчитывают  их суммирующую строку
                ParentAssetsTotals.CalculateAssets(AllItemList)
            End If

            ' Создаем дочерние упрощенные подразделы (начиная п.2 с ItemGr Column 5) 
            ' которые начинаются с Х1,Х2,Х3 для каждой главной группы 
            CalculateSubGroupKm(AllItemList, ItGrList, ParentAssetsTotals)

            ' For two fixed group ids only the parent's own units are reset to 0 after the
            ' subgroups are built. The ItogUnit values still include the units of their children.
            If Not ((ParentAssetsTotals.grpId.ToString = "0000000c-0000-0000-0000-000000000000" _
        Or ParentAssetsTotals.grpId.ToString = "0000000f-0000-0000-0000-000000000000")) Then
            Else
                ParentAssetsTotals.UnitInc = 0
                ParentAssetsTotals.UnitExc = 0
            End If

            ' The NDS group is calculated like every other group but is left out of the result
            ' unless IncludeNDS is set.
            If IncludeNDS OrElse ParentAssetsTotals.grpId <> DBCommon.GetGuid(DBCommon.SystemItemGroups.NDS) Then
                ' Добавляем в список общих итогов упрощенные группы
                ' НДС --не выводим- если задан AVAT flag
                ParentAssetsTotalsList.Add(ParentAssetsTotals)
            End If

        Next

        Return ParentAssetsTotalsList

    End Function

    ''' <summary>
    ''' Функция заполняет ManProc Groups упрощенными группами
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub CalculateSubGroupKm(ByVal AllItemList As ItemListDS, ByVal GroupList As ItemGroupDS, ByVal ParentAssetsTotals As AssetsTotals)

        ' Only the direct children of the parent group are added. In the sort, report_order_by
        ' only breaks ties between rows with the same iscustom and group_id.
        Dim filter As String = String.Format("parent_group_id = '{0}'", ParentAssetsTotals.grpId)
        ' увеличиваем подгруппы всех главных групп в нужном порядке
        Dim rows As DataRow() = GroupList.ItemGroup.Select(filter, "iscustom ASC, group_id, report_order_by")

        For Each row As ItemGroupDS.ItemGroupRow In rows

            Dim AssetsTotals As AssetsTotals = CreateAssetsTotals(row)
            ' The child is attached before CalculateAssets so that ParentGroup is set when
            ' Calculate picks its branch.
            ParentAssetsTotals.AddSubGroup(AssetsTotals)

            'делаем расчет итогов для данной упрощ. группы 
            AssetsTotals.CalculateAssets(AllItemList)

            ' упрощенные группы 1,2,3 тоже разбиты , начало из Itemlist Add sub sections totals
            For Each ta As DBCommon.AssetsTag In AssetsTotals.ChildAssetsTag
                AddSubSectionTotals(AllItemList, AssetsTotals, ta)
            Next

        Next

    End Sub

    ''' <summary>
    ''' Создаем итоги для внеоборотных активов
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ExtrafloatingAssets(ByVal AllAssetsTotals As IList) As AssetsTotals
        ' The title contains HTML line-break markup for page output.
        Const ExtrafloatingAssetsTitle As String = "I. Внеоборотные активы всего,<br/>в том числе:"
        Dim ExtrafloatingAssetsTotals As New AssetsTotals(Guid.Empty, ExtrafloatingAssetsTitle, DBCommon.AssetsType.Extrafloating)
        ' The new node keeps zero figures of its own, so its Itog values are just the sums over
        ' the attached main groups.
        CreateAssestItogi(ExtrafloatingAssetsTotals, AllAssetsTotals)
        Return ExtrafloatingAssetsTotals
    End Function

    ''' <summary>
    ''' Создаем итоги для оборотных активов
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function FloatingAssets(ByVal AllAssetsTotals As IList) As AssetsTotals
        Const FloatingAssetsTitle As String = "II. Оборотные активы всего,<br/>в том числе:"
        Dim FloatingAssetsTotals As New AssetsTotals(Guid.Empty, FloatingAssetsTitle, DBCommon.AssetsType.Floating)
        CreateAssestItogi(FloatingAssetsTotals, AllAssetsTotals)
        Return FloatingAssetsTotals
    End Function

    ''' <summary>
    ''' Заполняем суммарными итогами ExtrafloatingAssets/FloatingAssets
    ''' </summary>
    ''' <param name="ParentAssetsTotals">ExtrafloatingAssets/FloatingAssets</param>
    ''' <param name="AllAssetsTotals"> <see cref="CalculateGroupKm"/></param>
    ''' <remarks></remarks>
    Private Shared Sub CreateAssestItogi(ByVal ParentAssetsTotals As AssetsTotals, ByVal AllAssetsTotals As IList)
        For Each mainGr As AssetsTotals In AllAssetsTotals
            ' Main groups are matched by Kind only. A group whose Kind is neither Extrafloating
            ' nor Floating is attached to neither node.
            If mainGr.Kind = ParentAssetsTotals.Kind Then
                ParentAssetsTotals.AddSubGroup(mainGr)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Создаем итоги для залоговых активов
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CreateDepositTotals(ByVal AllItemList As ItemListDS) As AssetsTotals
        Const Title As String = "Справочно: в том числе имущество, являющееся предметом залога"
        ' With an empty id and the deposit tag, CalculateAssets has no parent and takes the
        ' general branch. It sums every item flagged as a deposit, with no group filter.
        Dim DepositTotals As New AssetsTotals(Guid.Empty, Title, DBCommon.AssetsType.Extrafloating, DBCommon.AssetsTag.AssetsDeposit)
        DepositTotals.CalculateAssets(AllItemList)
        Return DepositTotals
    End Function

    ''' <summary>
    ''' Создаем 3 уровень дерева - по тегу
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub AddSubSectionTotals(ByVal AllItemList As ItemListDS, ByVal ParrentAssetsTotals As AssetsTotals, ByVal Tag As DBCommon.AssetsTag)
        ' The title is the description attached to the tag value.
        Dim Title As String = DataMap.CodeAndDescriptionAttribute.GetDescription(Tag)
        ' The subsection reuses the parent's id, so its sums are that group's rows narrowed by the
        ' tag. It is attached before calculating so that the parent's id also decides the branch.
        Dim SubSectionTotals As New AssetsTotals(ParrentAssetsTotals.grpId, Title, DBCommon.AssetsType.Extrafloating, Tag)
        ParrentAssetsTotals.AddSubGroup(SubSectionTotals)
        SubSectionTotals.CalculateAssets(AllItemList)
    End Sub

#End Region
End Class
