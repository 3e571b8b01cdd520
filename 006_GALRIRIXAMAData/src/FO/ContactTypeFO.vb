' Describes two database tables for the filtering layer. Each class keeps shared column
' descriptors bound to its table descriptor T, plus shared filter-item specs that pair those
' columns with Russian captions. ContactTypeFO only declares descriptors and specs. MailRegistryFO
' also builds, in its constructor, a list of named predefined filters from its specs, with an
' all-records filter first. Shared fields initialize in declaration order, so a table and its
' columns exist before any spec that refers to them.
Namespace FO

    ''' <summary>
    ''' Holds only shared descriptors: each Bit column has a matching boolean spec and the text
    ''' column a string spec, all registered on the private spec set F.
    ''' </summary>
    Public Class ContactTypeFO
        Inherits BaseFO

        Public Shared T As New AMA.Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "ContactType", "ContactType", "Тип контрагента")
        ''' <summary>
        ''' Declared as UFieldD but created as PKGuidFieldD, so the primary key can be used wherever
        ''' a plain column descriptor is expected.
        ''' </summary>
        Public Shared f_contact_id As AMA.Common.CS.DataMap.UFieldD = New AMA.Common.CS.DataMap.PKGuidFieldD(T, "type_id")
        Public Shared f_name As New AMA.Common.CS.DataMap.UFieldD(T, "name", System.Data.SqlDbType.Text, 0)
        Public Shared f_person As New AMA.Common.CS.DataMap.UFieldD(T, "person", System.Data.SqlDbType.Bit, 1)
        Public Shared f_company As New AMA.Common.CS.DataMap.UFieldD(T, "company", System.Data.SqlDbType.Bit, 1)
        Public Shared f_judg As New AMA.Common.CS.DataMap.UFieldD(T, "judg", System.Data.SqlDbType.Bit, 1)
        Public Shared f_press As New AMA.Common.CS.DataMap.UFieldD(T, "press", System.Data.SqlDbType.Bit, 1)
        Public Shared f_other As New AMA.Common.CS.DataMap.UFieldD(T, "other", System.Data.SqlDbType.Bit, 1)
        Public Shared f_bank As New AMA.Common.CS.DataMap.UFieldD(T, "bank", System.Data.SqlDbType.Bit, 1)
        Public Shared f_tax As New AMA.Common.CS.DataMap.UFieldD(T, "tax", System.Data.SqlDbType.Bit, 1)
        Public Shared f_commissioner As New AMA.Common.CS.DataMap.UFieldD(T, "commissioner", System.Data.SqlDbType.Bit, 1)
        Public Shared f_selfcontrol As New AMA.Common.CS.DataMap.UFieldD(T, "selfcontrol", System.Data.SqlDbType.Bit, 1)

        ''' <summary>
        ''' Must stay below the column descriptors it wraps and above the specs that use it, because
        ''' it is an eagerly initialized shared field; it also reads ContactFO.F, so first use of
        ''' ContactTypeFO triggers ContactFO's shared initialization.
        ''' </summary>
        Private Shared F As New Global.AMA.Filters.Core.FilterItemsSpecs(T, ContactFO.F, "Тип")
        Public Shared ff_name As New Global.AMA.Filters.Core.SFISpec(F, f_name, "роль")
        Public Shared ff_person As New Global.AMA.Filters.Core.BFISpec(F, f_person, "физическое лицо?")
        Public Shared ff_company As New Global.AMA.Filters.Core.BFISpec(F, f_company, "организация?")
        Public Shared ff_judg As New Global.AMA.Filters.Core.BFISpec(F, f_judg, "cуд?")
        Public Shared ff_press As New Global.AMA.Filters.Core.BFISpec(F, f_press, "печатный орган?")
        Public Shared ff_other As New Global.AMA.Filters.Core.BFISpec(F, f_other, "фискальный орган?")
        Public Shared ff_bank As New Global.AMA.Filters.Core.BFISpec(F, f_bank, "кредитная организация?")
        Public Shared ff_tax As New Global.AMA.Filters.Core.BFISpec(F, f_tax, "налоговый орган?")
        Public Shared ff_commissioner As New Global.AMA.Filters.Core.BFISpec(F, f_commissioner, "уполномоченный орган?")
        Public Shared ff_selfcontrol As New Global.AMA.Filters.Core.BFISpec(F, f_selfcontrol, "саморегулируемая организация?")

    End Class

    ''' <summary>
    ''' Serves the mail registry table: the shared part describes columns and specs, and each
    ''' instance carries its own list of predefined filters built in New.
    ''' </summary>
    Public Class MailRegistryFO
        Inherits BaseFO

        ''' <summary>
        ''' These per-instance fields refer to the same filter objects that the constructor also
        ''' places in m_PredefinedFilters.
        ''' </summary>
        Private registry_numberFilter As Global.AMA.Filters.Core.NamedCustomDBFilter
        Private document_nameFilter As Global.AMA.Filters.Core.NamedCustomDBFilter
        Private send_dateFilter As Global.AMA.Filters.Core.NamedCustomDBFilter
        Private notesFilter As Global.AMA.Filters.Core.NamedCustomDBFilter
        Private mailCountFilter As Global.AMA.Filters.Core.NamedCustomDBFilter

        Public Shared T As New AMA.Common.CS.DataMap.TableDList(AMADataMap.DatabaseDescription, Nothing, "MailRegistry", "MailRegistry", "Почтовые реестры")
        Public Shared f_mail_id As AMA.Common.CS.DataMap.UFieldD = New AMA.Common.CS.DataMap.PKGuidFieldD(T, "registry_id")
        Public Shared f_registry_number As New AMA.Common.CS.DataMap.UFieldD(T, "registry_number", SqlDbType.Text, 0)
        Public Shared f_registry_name As New AMA.Common.CS.DataMap.UFieldD(T, "registry_name", SqlDbType.Text, 0)
        Public Shared f_send_date As New AMA.Common.CS.DataMap.UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        Public Shared f_mail_count As New AMA.Common.CS.DataMap.UFieldD(T, "mail_count", SqlDbType.Int, 0)
        Public Shared f_notes As New AMA.Common.CS.DataMap.UFieldD(T, "notes", SqlDbType.Text, 0)

        Private Shared _F As Global.AMA.Filters.Core.FilterItemsSpecs
        ''' <summary>
        ''' Built on first access and cached in _F, so every spec in this class registers with one
        ''' shared set regardless of declaration order.
        ''' </summary>
        Public Shared ReadOnly Property F() As Global.AMA.Filters.Core.FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New Global.AMA.Filters.Core.FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property

        Public Shared ff_registry_number As New Global.AMA.Filters.Core.SFISpec(F, f_registry_number, "Номер документа")
        Public Shared ff_document_name As New Global.AMA.Filters.Core.SFISpec(F, f_registry_name, "Документ")
        Public Shared ff_send_date As New Global.AMA.Filters.Core.DFISpec(F, f_send_date, "Дата отправления")
        Public Shared ff_mail_count As New Global.AMA.Filters.Core.NFISpec(F, f_mail_count, "Количество сообщений")
        Public Shared ff_notes As New Global.AMA.Filters.Core.SFISpec(F, f_notes, "Заметки")

        Private Shared _instanse As MailRegistryFO = Nothing
        ''' <summary>
        ''' Creates the instance on first access and returns it afterwards; because New is public,
        ''' other callers can still build separate instances, each with its own filter list and date
        ''' window.
        ''' </summary>
        Public Shared ReadOnly Property Instance() As MailRegistryFO
            Get
                If _instanse Is Nothing Then _instanse = New MailRegistryFO
                Return _instanse
            End Get
        End Property

        ''' <summary>
        ''' Fills m_PredefinedFilters in display order, adding six entries: the all-records filter
        ''' first, then one filter for each of five columns.
        ''' </summary>
        Public Sub New()
            'фильтр "Все" (ставится по умолчанию при открытии формы)
            AllFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Все почтовые реестры")
            ' заполнение списка предопределённых фильтров
            m_PredefinedFilters.Add(AllFilter)

            registry_numberFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Номер документа")
            ' Registry number and document name use the Start comparison; only the notes filter
            ' uses Contains.
            registry_numberFilter.FieldFilters.Add(ff_registry_number.CreateField(Global.AMA.Filters.Core.CompareStringVariants.Start))
            m_PredefinedFilters.Add(registry_numberFilter)

            document_nameFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Название документа")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(Global.AMA.Filters.Core.CompareStringVariants.Start))
            m_PredefinedFilters.Add(document_nameFilter)

            send_dateFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Дата отправления")
            ' The range is fixed when the instance is built: New run at 10:00 on the 20th gives
            ' 10:00 on the 13th to 10:00 on the 20th, and the instance reached through Instance
            ' keeps that initial window.
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(Global.AMA.Filters.Core.CompareDateVariants.Between, DateTime.Now.Subtract(New TimeSpan(7, 0, 0, 0)), DateTime.Now))
            m_PredefinedFilters.Add(send_dateFilter)

            notesFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Заметки")
            notesFilter.FieldFilters.Add(ff_notes.CreateField(Global.AMA.Filters.Core.CompareStringVariants.Contains))
            m_PredefinedFilters.Add(notesFilter)

            mailCountFilter = New Global.AMA.Filters.Core.NamedCustomDBFilter(F, "Количество отправлений")
            ' The count filter starts with zero as its GreatOrEqual bound.
            mailCountFilter.FieldFilters.Add(ff_mail_count.CreateField(Global.AMA.Filters.Core.CompareNumberVariants.GreatOrEqual, 0))
            m_PredefinedFilters.Add(mailCountFilter)
        End Sub

    End Class

End Namespace
