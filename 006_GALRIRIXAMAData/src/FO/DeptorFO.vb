' Describes the table of debtor enterprises for the shared data map and builds a set of filters
' over it. Each shared field descriptor registers with the table descriptor T. String filter specs
' then wrap a subset of those fields inside the spec set F, which is built on first use. One
' instance, created on first access to Instance, fills the inherited predefined-filter list with a
' catch-all filter and then five filters on one field each. Shared initializers run in declaration
' order, so T has to come before every field and spec that passes it on.
Imports AMA.Filters.Core

Namespace FO
Public Class DeptorFO
    Inherits BaseFO

    ''' <summary>
    ''' Every field below registers with this descriptor. It must stay the first shared field:
    ''' Visual Basic runs shared initializers from top to bottom, so if T were declared later, the
    ''' field constructors and F would receive Nothing.
    ''' </summary>
    Public Shared T As New Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "D", "Deptor", "Предприятие-должник") 'Предприятие-должник
    ''' <summary>
    ''' The key and the foreign key are declared as the base UFieldD but hold the PK and FK
    ''' subclasses. The foreign key reads ManagerFO.T, so ManagerFO's shared initialization runs no
    ''' later than this line.
    ''' </summary>
    Public Shared f_deptor_id As Common.CS.DataMap.UFieldD = New Common.CS.DataMap.PKGuidFieldD(T, "deptor_id")
    Public Shared f_manager_id As Common.CS.DataMap.UFieldD = New Common.CS.DataMap.FKGuidFieldD(T, "manager_id", ManagerFO.T, "Управляющий")
    Public Shared f_name As New Common.CS.DataMap.UFieldD(T, "name", SqlDbType.Text, 0)
    Public Shared f_fullname As New Common.CS.DataMap.UFieldD(T, "fullname", SqlDbType.Text, 0)
    Public Shared f_category As New Common.CS.DataMap.UFieldD(T, "category", SqlDbType.Text, 0)

    Public Shared f_inn As New Common.CS.DataMap.UFieldD(T, "inn", SqlDbType.Text, 0)
    Public Shared f_kpp As New Common.CS.DataMap.UFieldD(T, "kpp", SqlDbType.Text, 0)
    Public Shared f_ogrn As New Common.CS.DataMap.UFieldD(T, "ogrn", SqlDbType.Text, 0)
    Public Shared f_okved As New Common.CS.DataMap.UFieldD(T, "okved", SqlDbType.Text, 0)
    Public Shared f_okpo As New Common.CS.DataMap.UFieldD(T, "okpo", SqlDbType.Text, 0)

    ''' <summary>
    ''' The manager's name parts and type, the full addresses, phone_code, employer and activity are
    ''' mapped but get no ff_ spec below, so this class offers no filter item for them.
    ''' </summary>
    Public Shared f_managerfirstname As New Common.CS.DataMap.UFieldD(T, "manager_firstname", SqlDbType.Text, 0)
    Public Shared f_managerlastname As New Common.CS.DataMap.UFieldD(T, "manager_lastname", SqlDbType.Text, 0)
    Public Shared f_managermiddlename As New Common.CS.DataMap.UFieldD(T, "manager_middlename", SqlDbType.Text, 0)
    Public Shared f_managertype As New Common.CS.DataMap.UFieldD(T, "manager_type", SqlDbType.Int, 32)
    Public Shared f_account As New Common.CS.DataMap.UFieldD(T, "account", SqlDbType.Text, 0)
    Public Shared f_post_index As New Common.CS.DataMap.UFieldD(T, "post_index", SqlDbType.Text, 0)
    Public Shared f_region1 As New Common.CS.DataMap.UFieldD(T, "region1", SqlDbType.Text, 0)
    Public Shared f_city As New Common.CS.DataMap.UFieldD(T, "city", SqlDbType.Text, 0)
    Public Shared f_a_address As New Common.CS.DataMap.UFieldD(T, "a_address", SqlDbType.Text, 0)
    Public Shared f_post_index2 As New Common.CS.DataMap.UFieldD(T, "post_index2", SqlDbType.Text, 0)
    Public Shared f_region2 As New Common.CS.DataMap.UFieldD(T, "region2", SqlDbType.Text, 0)
    Public Shared f_city2 As New Common.CS.DataMap.UFieldD(T, "city2", SqlDbType.Text, 0)
    Public Shared f_a_address2 As New Common.CS.DataMap.UFieldD(T, "a_address2", SqlDbType.Text, 0)
    Public Shared f_phone_code As New Common.CS.DataMap.UFieldD(T, "phone_code", SqlDbType.Text, 0)
    Public Shared f_phone As New Common.CS.DataMap.UFieldD(T, "phone", SqlDbType.Text, 0)
    Public Shared f_celphone As New Common.CS.DataMap.UFieldD(T, "celphone", SqlDbType.Text, 0)
    Public Shared f_fax As New Common.CS.DataMap.UFieldD(T, "fax", SqlDbType.Text, 0)
    Public Shared f_employer As New Common.CS.DataMap.UFieldD(T, "employer", SqlDbType.Int, 0)
    Public Shared f_activity As New Common.CS.DataMap.UFieldD(T, "activity", SqlDbType.Text, 0)

    Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
    ''' <summary>
    ''' The spec set is built from T on the first read and cached in _F. The first ff_ initializer
    ''' below triggers that read, and every later spec joins the same object.
    ''' </summary>
    Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
        Get
            If _F Is Nothing Then _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
            Return _F
        End Get
    End Property
    ''' <summary>
    ''' Each spec binds one mapped field to F under a display caption. The constructor creates its
    ''' field filters from these specs.
    ''' </summary>
    Public Shared ff_name As New Global.AMA.Filters.Core.SFISpec(F, f_name, "Сокращенное наименование") 'Сокращенное наименование
    Public Shared ff_fullname As New Global.AMA.Filters.Core.SFISpec(F, f_fullname, "Полное наименование") 'Полное наименование
    Public Shared ff_category As New Global.AMA.Filters.Core.SFISpec(F, f_category, "Категория предприятия")
    Public Shared ff_phone As New Global.AMA.Filters.Core.SFISpec(F, f_phone, "Телефон")
    Public Shared ff_celphone As New Global.AMA.Filters.Core.SFISpec(F, f_celphone, "Мобильный телефон")
    Public Shared ff_fax As New Global.AMA.Filters.Core.SFISpec(F, f_fax, "Факс")

    Public Shared ff_post_index As New Global.AMA.Filters.Core.SFISpec(F, f_post_index, "Индекс (юрид.)")
    Public Shared ff_region1 As New Global.AMA.Filters.Core.SFISpec(F, f_region1, "Регион (юрид.)")
    Public Shared ff_city As New Global.AMA.Filters.Core.SFISpec(F, f_city, "Город (юрид.)")

    Public Shared ff_post_index2 As New Global.AMA.Filters.Core.SFISpec(F, f_post_index2, "Индекс (почт.)")
    Public Shared ff_region2 As New Global.AMA.Filters.Core.SFISpec(F, f_region2, "Регион (почт.)")
    Public Shared ff_city2 As New Global.AMA.Filters.Core.SFISpec(F, f_city2, "Город (почт.)")

    Public Shared ff_inn As New Global.AMA.Filters.Core.SFISpec(F, f_inn, "ИНН")
    Public Shared ff_kpp As New Global.AMA.Filters.Core.SFISpec(F, f_kpp, "КПП")
    Public Shared ff_ogrn As New Global.AMA.Filters.Core.SFISpec(F, f_ogrn, "ОГРН")
    Public Shared ff_okved As New Global.AMA.Filters.Core.SFISpec(F, f_okved, "ОКВЭД")
    Public Shared ff_okpo As New Global.AMA.Filters.Core.SFISpec(F, f_okpo, "ОКПО")

    Public Shared ff_managerlastname As New Global.AMA.Filters.Core.SFISpec(F, f_managerlastname, "Фамилия руководителя")
    Public Shared ff_account As New Global.AMA.Filters.Core.SFISpec(F, f_account, "Номер расчетного счета")

    Private Shared _instanse As DeptorFO = Nothing

    ''' <summary>
    ''' The instance is created on the first read and then reused, so the constructor and its list
    ''' of predefined filters run once for that object.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As DeptorFO
        Get
            If _instanse Is Nothing Then _instanse = New DeptorFO()
            Return _instanse
        End Get
    End Property

    ''' <summary>
    ''' These fields hold the same filter objects that the constructor adds to the inherited
    ''' predefined list.
    ''' </summary>
    Private ManagerNameFilter As NamedCustomDBFilter
    Private NameFilter As NamedCustomDBFilter
    Private AccountFilter As NamedCustomDBFilter
    Private INNFilter As NamedCustomDBFilter
    Private RegionFilter As NamedCustomDBFilter

    Public Sub New()
        ' The catch-all filter gets no field filters. It is stored in the inherited AllFilter and
        ' added before the filters on single fields.
        AllFilter = New NamedCustomDBFilter(F, "Все предприятия") 'Все предприятия
        Me.m_PredefinedFilters.Add(AllFilter)

        NameFilter = New NamedCustomDBFilter(F, "Полное наименование")
        ' Each filter from here on holds exactly one field filter: a Likes comparison on one
        ' string spec, starting from an empty value.
        NameFilter.FieldFilters.Add(ff_fullname.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(NameFilter)

        ManagerNameFilter = New NamedCustomDBFilter(F, "Фамилия руководителя")
        ManagerNameFilter.FieldFilters.Add(ff_managerlastname.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(ManagerNameFilter)

        RegionFilter = New NamedCustomDBFilter(F, "Регион (юрид.)")
        RegionFilter.FieldFilters.Add(ff_region1.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(RegionFilter)

        INNFilter = New NamedCustomDBFilter(F, "ИНН")
        INNFilter.FieldFilters.Add(ff_inn.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(INNFilter)

        ' This filter's caption differs from the caption of ff_account, but its field filter still
        ' comes from that spec.
        AccountFilter = New NamedCustomDBFilter(F, "Расчетный счет (основной)")
        AccountFilter.FieldFilters.Add(ff_account.CreateField(CompareStringVariants.Likes, "", False))
        Me.m_PredefinedFilters.Add(AccountFilter)
    End Sub

End Class
End Namespace
