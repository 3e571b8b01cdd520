' Describes the database table of estate items and its item-group table, with a typed field for
' each column and a filter spec for each column that users can filter on. It also builds one
' shared object holding the ready-made filters for this table. Shared fields are set up in the
' order they are written: the table descriptions first, then the columns, then the two spec sets,
' then the per-column specs that take `F`. The first read of `Instance` runs the constructor,
' which puts each predefined filter into the inherited `m_PredefinedFilters` list in the order it
' should appear.
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA

Namespace FO
    Public Class ItemListFO
        Inherits BaseFO
        Private Shared _F As Filters.Core.FilterItemsSpecs

        ''' <summary>
        ''' Every field below receives `T`, so `T` must stay declared first; a field declared above
        ''' it would be built with `Nothing`.
        ''' </summary>
        Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "ItemList", "ItemList", "Объекты конкурсной массы")
        ''' <summary>
        ''' `T_Group` is used only as the target of the `group_id` foreign key and as the base of
        ''' `F_Group`; none of its own columns are declared here.
        ''' </summary>
        Public Shared T_Group As New TableDList(AMADataMap.DatabaseDescription, Nothing, "ItemGroup", "ItemGroup", "Группа объектов конкурсной массы")
        Public Shared f_item_id As UFieldD = New PKGuidFieldD(T, "item_id")
        ''' <summary>
        ''' Links `group_id` to `T_Group`, so an item row references one group row by its Guid.
        ''' </summary>
        Public Shared f_group_id As UFieldD = New FKGuidFieldD(T, "group_id", T_Group, "Группа объектов конкурсной массы")
        ''' <summary>
        ''' Points at `ContactFO.T`, so building this field reads that shared table description from
        ''' another class.
        ''' </summary>
        Public Shared f_bank As UFieldD = New FKGuidFieldD(T, "bank", ContactFO.T, "Ссылка на контрагента-кредитную организацию")
        ''' <summary>
        ''' The last argument follows the column type here: 32 for Int, 64 for Float, 1 for Bit and
        ''' 0 for Text and DateTime columns.
        ''' </summary>
        Public Shared f_item_number As UFieldD = New UFieldD(T, "item_number", SqlDbType.Int, 32)
        Public Shared f_name As UFieldD = New UFieldD(T, "name", SqlDbType.Text, 0)
        Public Shared f_inventory_number As UFieldD = New UFieldD(T, "inventory_number", SqlDbType.Text, 0)
        Public Shared f_made_year As UFieldD = New UFieldD(T, "made_year", SqlDbType.Int, 32)
        Public Shared f_quantity As UFieldD = New UFieldD(T, "quantity", SqlDbType.Float, 64)
        Public Shared f_price_balance As UFieldD = New UFieldD(T, "price_balance", SqlDbType.Float, 64)
        Public Shared f_price_permanent As UFieldD = New UFieldD(T, "price_permanent", SqlDbType.Float, 64)
        Public Shared f_price_estimation As UFieldD = New UFieldD(T, "price_estimation", SqlDbType.Float, 64)
        Public Shared f_price_sold As UFieldD = New UFieldD(T, "price_sold", SqlDbType.Float, 64)
        Public Shared f_item_exclude As UFieldD = New UFieldD(T, "item_exclude", SqlDbType.Bit, 1)
        Public Shared f_item_deposit As UFieldD = New UFieldD(T, "item_deposit", SqlDbType.Bit, 1)
        Public Shared f_item_sold As UFieldD = New UFieldD(T, "item_sold", SqlDbType.Bit, 1)
        Public Shared f_comment As UFieldD = New UFieldD(T, "comment", SqlDbType.Text, 0)
        Public Shared f_date_sold As UFieldD = New UFieldD(T, "date_sold", SqlDbType.DateTime, 0)
        Public Shared f_is_canceled As UFieldD = New UFieldD(T, "is_canceled", SqlDbType.Bit, 1)
        Public Shared f_sold_contract_number As UFieldD = New UFieldD(T, "sold_contract_number", SqlDbType.Text, 0)
        Public Shared f_item_sum As UFieldD = New UFieldD(T, "item_sum", SqlDbType.Float, 64)
        Public Shared f_valuta As UFieldD = New UFieldD(T, "valuta", SqlDbType.Text, 0)
        ''' <summary>
        ''' `type6`, like the key, group and bank columns, gets no filter spec below, so it cannot
        ''' be picked as a filter field through `F`.
        ''' </summary>
        Public Shared f_type6 As UFieldD = New UFieldD(T, "type6", SqlDbType.Int, 32)
        Public Shared f_is_write_off As UFieldD = New UFieldD(T, "is_write_off", SqlDbType.Bit, 1)
        Public Shared f_write_off_reason As UFieldD = New UFieldD(T, "write_off_reason", SqlDbType.Text, 0)
        Public Shared f_write_off_date As UFieldD = New UFieldD(T, "write_off_date", SqlDbType.DateTime, 0)
        Public Shared f_is_available As UFieldD = New UFieldD(T, "is_available", SqlDbType.Bit, 1)
        Public Shared f_at_balance As UFieldD = New UFieldD(T, "at_balance", SqlDbType.Bit, 1)

        ''' <summary>
        ''' `F_Group` must stay above `F`, because `F` receives it as an argument while shared
        ''' fields are being set up; if the two were swapped, `F` would get `Nothing`.
        ''' </summary>
        Public Shared F_Group As New Filters.Core.FilterItemsSpecs(T_Group)
        Public Shared F As New Filters.Core.FilterItemsSpecs(T, F_Group, "Объект конкурсной массы")

        ''' <summary>
        ''' Each spec receives `F`, so all spec lines must stay below it. The `NFISpec` sub-format
        ''' selects Int, Price or Money handling for the number.
        ''' </summary>
        Public Shared ff_item_number As New Filters.Core.NFISpec(F, f_item_number, "Порядковый номер", Filters.Core.NFISpec.NFISubFormat.Int)
        Public Shared ff_name As New Filters.Core.SFISpec(F, f_name, "Наименование")
        Public Shared ff_inventory_number As New Filters.Core.SFISpec(F, f_inventory_number, "Инвентарный номер")
        Public Shared ff_made_year As New Filters.Core.NFISpec(F, f_made_year, "Год выпуска", Filters.Core.NFISpec.NFISubFormat.Int)
        ''' <summary>
        ''' Quantity is a Float column, so it uses the Price sub-format rather than Int, which keeps
        ''' fractional amounts such as 2.5.
        ''' </summary>
        Public Shared ff_quantity As New Filters.Core.NFISpec(F, f_quantity, "Количество", Filters.Core.NFISpec.NFISubFormat.Price)
        Public Shared ff_price_balance As New Filters.Core.NFISpec(F, f_price_balance, "Первоначальная стоимость", Filters.Core.NFISpec.NFISubFormat.Money)
        Public Shared ff_price_permanent As New Filters.Core.NFISpec(F, f_price_permanent, "Остаточная стоимость", Filters.Core.NFISpec.NFISubFormat.Money)
        Public Shared ff_price_estimation As New Filters.Core.NFISpec(F, f_price_estimation, "Оценочная стоимость", Filters.Core.NFISpec.NFISubFormat.Money)
        Public Shared ff_price_sold As New Filters.Core.NFISpec(F, f_price_sold, "Цена продажи", Filters.Core.NFISpec.NFISubFormat.Money)
        ''' <summary>
        ''' Bit columns use `BFISpec`, DateTime columns use `DFISpec` and Text columns use
        ''' `SFISpec`, which matches the column types declared above.
        ''' </summary>
        Public Shared ff_item_exclude As New Filters.Core.BFISpec(F, f_item_exclude, "Объект включен в конкурсную массу?")
        Public Shared ff_item_deposit As New Filters.Core.BFISpec(F, f_item_deposit, "Объект залога?")
        Public Shared ff_item_sold As New Filters.Core.BFISpec(F, f_item_sold, "Объект продан?")
        Public Shared ff_comment As New Filters.Core.SFISpec(F, f_comment, "Примечание")
        Public Shared ff_date_sold As New Filters.Core.DFISpec(F, f_date_sold, "Дата договора продажи")
        Public Shared ff_is_canceled As New Filters.Core.BFISpec(F, f_is_canceled, "Объект был использован в качестве погашения требования кредитора?")
        Public Shared ff_sold_contract_number As New Filters.Core.SFISpec(F, f_sold_contract_number, "Номер договора продажи")
        Public Shared ff_item_sum As New Filters.Core.NFISpec(F, f_item_sum, "Денежная сумма (для денежных средств)", Filters.Core.NFISpec.NFISubFormat.Money)
        Public Shared ff_valuta As New Filters.Core.SFISpec(F, f_valuta, "Валюта cчета (для денежных средств)")
        Public Shared ff_is_write_off As New Filters.Core.BFISpec(F, f_is_write_off, "Объект списан?")
        Public Shared ff_write_off_reason As New Filters.Core.SFISpec(F, f_write_off_reason, "Основание списания")
        Public Shared ff_write_off_date As New Filters.Core.DFISpec(F, f_write_off_date, "Дата списания")
        Public Shared ff_is_available As New Filters.Core.BFISpec(F, f_is_available, "Имеется в наличии?")
        Public Shared ff_at_balance As New Filters.Core.BFISpec(F, f_at_balance, "Состоит на балансе?")


        Private Shared _instanse As ItemListFO = Nothing

        ''' <summary>
        ''' Builds the object on first read and returns that same object afterwards, so the
        ''' constructor and its filter list run only once per process.
        ''' </summary>
        Public Shared ReadOnly Property Instance As ItemListFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New ItemListFO
                End If
                Return _instanse
            End Get
        End Property

        ''' <summary>
        ''' These fields keep a reference to each predefined filter on the instance. The same
        ''' objects are also added to `m_PredefinedFilters`.
        ''' </summary>
        Dim nameFilter As Filters.Core.NamedCustomDBFilter
        Dim price_estimationFilter As Filters.Core.NamedCustomDBFilter
        Dim item_sumFilter As Filters.Core.NamedCustomDBFilter
        Dim item_excludeFilter As Filters.Core.NamedCustomDBFilter
        Dim item_soldFilter As Filters.Core.NamedCustomDBFilter
        Dim item_depositFilter As Filters.Core.NamedCustomDBFilter
        Dim price_balanceless100000Filter As Filters.Core.NamedCustomDBFilter
        Dim at_balanceFilter As Filters.Core.NamedCustomDBFilter

        Sub New()
            ' `AllFilter` is added first and gets no field conditions, so it is the unrestricted
            ' choice at the top of the list.
            AllFilter = New Filters.Core.NamedCustomDBFilter(F, "Вся масса")
            m_PredefinedFilters.Add(AllFilter)

            nameFilter = New Filters.Core.NamedCustomDBFilter(F, "Наименование")
            ' The string filter starts as "contains" with an empty value; the user is expected to
            ' type the text to search for.
            nameFilter.FieldFilters.Add(ff_name.CreateField(Filters.Core.CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(nameFilter)

            price_estimationFilter = New Filters.Core.NamedCustomDBFilter(F, "Оценочная стоимость")
            ' The default is "greater than 0", so items whose estimated price is 0 are left out
            ' until the user changes the bound.
            price_estimationFilter.FieldFilters.Add(ff_price_estimation.CreateField(Filters.Core.CompareNumberVariants.более, 0D, False))
            m_PredefinedFilters.Add(price_estimationFilter)

            item_sumFilter = New Filters.Core.NamedCustomDBFilter(F, "Cумма (для денежных средств)")
            item_sumFilter.FieldFilters.Add(ff_item_sum.CreateField(Filters.Core.CompareNumberVariants.более, 0D, False))
            m_PredefinedFilters.Add(item_sumFilter)

            item_excludeFilter = New Filters.Core.NamedCustomDBFilter(F, "Объекты не включенные в конкурсную массу")
            ' Bit filters are built from two booleans; every flag filter here passes `True` for
            ' both, except the balance filter at the end.
            item_excludeFilter.FieldFilters.Add(ff_item_exclude.CreateField(True, True))
            m_PredefinedFilters.Add(item_excludeFilter)

            item_depositFilter = New Filters.Core.NamedCustomDBFilter(F, "Объекты залога")
            item_depositFilter.FieldFilters.Add(ff_item_deposit.CreateField(True, True))
            m_PredefinedFilters.Add(item_depositFilter)

            item_soldFilter = New Filters.Core.NamedCustomDBFilter(F, "Проданные объекты")
            item_soldFilter.FieldFilters.Add(ff_item_sold.CreateField(True, True))
            m_PredefinedFilters.Add(item_soldFilter)

            ' This is the only filter built from two field conditions. With the defaults, an item
            ' with `price_balance` 50000 and `item_sum` 0 meets both conditions. An item with
            ' `item_sum` 1000 fails the second one whatever its price.
            price_balanceless100000Filter = New Filters.Core.NamedCustomDBFilter(F, "Первоначальная стоимость < 100 000 руб (без денежных средств)")
            price_balanceless100000Filter.FieldFilters.Add(ff_price_balance.CreateField(Filters.Core.CompareNumberVariants.менее, 100000D, True))
            price_balanceless100000Filter.FieldFilters.Add(ff_item_sum.CreateField(Filters.Core.CompareNumberVariants.равно, 0D, True))
            m_PredefinedFilters.Add(price_balanceless100000Filter)

            at_balanceFilter = New Filters.Core.NamedCustomDBFilter(F, "Состоит на балансе?")
            ' Unlike the other flag filters, the second argument here is `False`.
            at_balanceFilter.FieldFilters.Add(ff_at_balance.CreateField(True, False))
            m_PredefinedFilters.Add(at_balanceFilter)


        End Sub

    End Class
End Namespace
