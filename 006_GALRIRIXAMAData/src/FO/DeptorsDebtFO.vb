' Maps the table of debts linked to a debtor and offers filters over it, in the same layout as the
' debtor mapping. Field descriptors register on T, typed filter specs are built into F on first
' use, and one instance's constructor fills the inherited predefined-filter list. The type of spec
' follows the column type: NFISpec for numbers, DFISpec for dates, BFISpec for the bit column and
' SFISpec for text. The two date filters take their range from the clock at the moment the
' instance is first built.
Imports AMA.Filters.Core

Namespace FO
Public Class DeptorsDebtFO
    Inherits BaseFO

    ''' <summary>
    ''' T is declared first because the shared initializers below read it, through the field
    ''' constructors and through F, in declaration order.
    ''' </summary>
    Public Shared T As New Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "DeptorsDebt", "DeptorsDebt", "Долги должника") 'Долги должника
    Public Shared f_ID As Common.CS.DataMap.UFieldD = New Common.CS.DataMap.PKGuidFieldD(T, "ID")
    Public Shared f_DebtNumber As New Common.CS.DataMap.UFieldD(T, "DebtNumber", SqlDbType.Int, 32)
    Public Shared f_DebitorName As New Common.CS.DataMap.UFieldD(T, "DebitorName", SqlDbType.Text, 0)
    Public Shared f_DebitorAddress As New Common.CS.DataMap.UFieldD(T, "DebitorAddress", SqlDbType.Text, 0)
    Public Shared f_Summ As New Common.CS.DataMap.UFieldD(T, "Summ", SqlDbType.Float, 64)
    Public Shared f_DebtDate As New Common.CS.DataMap.UFieldD(T, "DebtDate", SqlDbType.DateTime, 0)
    Public Shared f_DebtValue As New Common.CS.DataMap.UFieldD(T, "DebtValue", SqlDbType.Float, 64)
    Public Shared f_PropNote As New Common.CS.DataMap.UFieldD(T, "PropNote", SqlDbType.Text, 0)
    Public Shared f_ExactDate As New Common.CS.DataMap.UFieldD(T, "ExactDate", SqlDbType.DateTime, 0)
    Public Shared f_ExactSumm As New Common.CS.DataMap.UFieldD(T, "ExactSumm", SqlDbType.Float, 64)
    Public Shared f_WriteBase As New Common.CS.DataMap.UFieldD(T, "WriteBase", SqlDbType.Text, 0)
    Public Shared f_WriteDate As New Common.CS.DataMap.UFieldD(T, "WriteDate", SqlDbType.DateTime, 0)
    ''' <summary>
    ''' DebtStatus is a one-byte TinyInt column and is the only field other than the key that has no
    ''' filter spec.
    ''' </summary>
    Public Shared f_DebtStatus As New Common.CS.DataMap.UFieldD(T, "DebtStatus", SqlDbType.TinyInt, 8)
    Public Shared f_inn As New Common.CS.DataMap.UFieldD(T, "inn", SqlDbType.Text, 0)
    Public Shared f_comment As New Common.CS.DataMap.UFieldD(T, "comment", SqlDbType.Text, 0)
    ''' <summary>
    ''' The sale fields use the column names item_sold, price_sold, date_sold and
    ''' sold_contract_number. These strings, not the variable names, are what gets mapped.
    ''' </summary>
    Public Shared f_item_sold As New Common.CS.DataMap.UFieldD(T, "item_sold", SqlDbType.Bit, 1)
    Public Shared f_PriceSold As New Common.CS.DataMap.UFieldD(T, "price_sold", SqlDbType.Float, 64)
    Public Shared f_DateSold As New Common.CS.DataMap.UFieldD(T, "date_sold", SqlDbType.DateTime, 0)
    Public Shared f_ContractNumber As New Common.CS.DataMap.UFieldD(T, "sold_contract_number", SqlDbType.Text, 0)

    Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
    ''' <summary>
    ''' Created from T on the first read. The first spec initializer below performs that read, and
    ''' every later spec shares the cached object.
    ''' </summary>
    Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
        Get
            If _F Is Nothing Then _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
            Return _F
        End Get
    End Property
    ''' <summary>
    ''' DebtNumber uses the Numerator sub-format, while the money columns below use Currency. The
    ''' sub-format is the only difference between these NFISpec calls.
    ''' </summary>
    Public Shared ff_DebtNumber As New Global.AMA.Filters.Core.NFISpec(F, f_DebtNumber, "Номер", NFISpec.NFISubFormat.Numerator)
    Public Shared ff_DebitorName As New Global.AMA.Filters.Core.SFISpec(F, f_DebitorName, "Дебитор") 'Дебитор
    Public Shared ff_DebitorAddress As New Global.AMA.Filters.Core.SFISpec(F, f_DebitorAddress, "Адрес дебитора")
    Public Shared ff_Summ As New Global.AMA.Filters.Core.NFISpec(F, f_Summ, "Сумма задолженности", NFISpec.NFISubFormat.Currency) 'Сумма задолженности
    Public Shared ff_DebtDate As New Global.AMA.Filters.Core.DFISpec(F, f_DebtDate, "Дата возникновения задолженности") 'Дата возникновения задолженности
    Public Shared ff_DebtValue As New Global.AMA.Filters.Core.NFISpec(F, f_DebtValue, "Задолженность", NFISpec.NFISubFormat.Currency) 'Задолженность
    Public Shared ff_PropNote As New Global.AMA.Filters.Core.SFISpec(F, f_PropNote, "Отметка об изменении")
    Public Shared ff_ExactDate As New Global.AMA.Filters.Core.DFISpec(F, f_ExactDate, "Дата взыскания")
    Public Shared ff_ExactSumm As New Global.AMA.Filters.Core.NFISpec(F, f_ExactSumm, "Сумма взыскания", NFISpec.NFISubFormat.Currency)
    Public Shared ff_WriteBase As New Global.AMA.Filters.Core.SFISpec(F, f_WriteBase, "Причина списания") 'Причина списания
    Public Shared ff_WriteDate As New Global.AMA.Filters.Core.DFISpec(F, f_WriteDate, "Дата списания") 'Дата списания
    Public Shared ff_inn As New Global.AMA.Filters.Core.SFISpec(F, f_inn, "ИНН") 'ИНН
    Public Shared ff_comment As New Global.AMA.Filters.Core.SFISpec(F, f_comment, "Примечания")
    Public Shared ff_item_sold As New Global.AMA.Filters.Core.BFISpec(F, f_item_sold, "Объект продан?") 'Объект продан?
    Public Shared ff_PriceSold As New Global.AMA.Filters.Core.NFISpec(F, f_PriceSold, "Цена продажи", NFISpec.NFISubFormat.Currency)
    Public Shared ff_DateSold As New Global.AMA.Filters.Core.DFISpec(F, f_DateSold, "Дата договора")
    Public Shared ff_ContractNumber As New Global.AMA.Filters.Core.SFISpec(F, f_ContractNumber, "Номер договора")

    Private Shared _instanse As DeptorsDebtFO = Nothing

    ''' <summary>
    ''' The instance is built on the first read and returned on every later read, so the date
    ''' windows in the constructor are computed once.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As DeptorsDebtFO
        Get
            If _instanse Is Nothing Then _instanse = New DeptorsDebtFO()
            Return _instanse
        End Get
    End Property

    Private DebitorNameFilter As NamedCustomDBFilter
    Private SummFilter As NamedCustomDBFilter
    Private DebtDateFilter As NamedCustomDBFilter
    Private ExactDateFilter As NamedCustomDBFilter

    Public Sub New()
        ' The catch-all filter has no field filters and is added ahead of the four filters on
        ' single fields.
        AllFilter = New NamedCustomDBFilter(F, "Все долги")
        Me.m_PredefinedFilters.Add(AllFilter)

        DebitorNameFilter = New NamedCustomDBFilter(F, "Дебитор")
        DebitorNameFilter.FieldFilters.Add(ff_DebitorName.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(DebitorNameFilter)

        SummFilter = New NamedCustomDBFilter(F, "Сумма задолженности")
        ' Starts as Summ Less than zero, with zero passed as the Decimal literal 0D.
        SummFilter.FieldFilters.Add(ff_Summ.CreateField(CompareNumberVariants.Less, 0D, False))
        Me.m_PredefinedFilters.Add(SummFilter)

        DebtDateFilter = New NamedCustomDBFilter(F, "Дата возникновения задолженности")
        ' The window covers the 30 days up to the moment the constructor runs: DateTime.Now minus
        ' a 30-day TimeSpan, up to DateTime.Now. For example, an instance built at 14:00 spans
        ' from 14:00 thirty days earlier to 14:00 now. These bounds stay fixed for the life of
        ' that instance.
        DebtDateFilter.FieldFilters.Add(ff_DebtDate.CreateField(CompareDateVariants.Between, System.DateTime.Now.Subtract(New System.TimeSpan(30, 0, 0, 0)), System.DateTime.Now, False))
        Me.m_PredefinedFilters.Add(DebtDateFilter)

        ExactDateFilter = New NamedCustomDBFilter(F, "Дата взыскания задолженности")
        ' Uses the same 30-day window, computed again from the clock, applied to ExactDate. The
        ' caption is set here and differs from the caption of ff_ExactDate.
        ExactDateFilter.FieldFilters.Add(ff_ExactDate.CreateField(CompareDateVariants.Between, System.DateTime.Now.Subtract(New System.TimeSpan(30, 0, 0, 0)), System.DateTime.Now, False))
        Me.m_PredefinedFilters.Add(ExactDateFilter)
    End Sub

End Class
End Namespace
