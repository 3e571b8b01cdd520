' Describes the table of agreement records (stored in the `MailOther` table), with a typed field
' for each column and text, date and number filter specs over it. The spec set `F` is built on
' first access, and the specs below call it while the class is being set up. `T` is declared above
' them, so it already exists when `F` is first built. The shared `Instance` object's constructor
' fills the inherited `m_PredefinedFilters` list once, in display order.
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA
Imports AMA.Filters.Core

Namespace FO
    Public Class MailAgreementFO
        Inherits BaseFO
        Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "MailOther", "MailOther", "Реестр договоров")

        Public Shared f_mail_id As UFieldD = New PKGuidFieldD(T, "mail_id")
        Public Shared f_mail_number As UFieldD = New UFieldD(T, "mail_number", SqlDbType.Text, 0)
        Public Shared f_document_name As UFieldD = New UFieldD(T, "document_name", SqlDbType.Text, 0)
        Public Shared f_send_date As UFieldD = New UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        Public Shared f_contact_name As UFieldD = New UFieldD(T, "contact_name", SqlDbType.Text, 0)
        Public Shared f_document_type As UFieldD = New UFieldD(T, "document_type", SqlDbType.Int, 32)
        ''' <summary>
        ''' `summ` is the only number column that has a filter spec. `document_type` is an Int
        ''' column but has no spec.
        ''' </summary>
        Public Shared f_summ As UFieldD = New UFieldD(T, "summ", SqlDbType.Float, 64)
        Public Shared f_notes As UFieldD = New UFieldD(T, "notes", SqlDbType.Text, 0)

        Private Shared _F As Filters.Core.FilterItemsSpecs
        ''' <summary>
        ''' Builds the spec set on first read from `T`. This first happens when `ff_mail_number` is
        ''' set up, so `T` must stay declared above these specs.
        ''' </summary>
        Public Shared ReadOnly Property F As Filters.Core.FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New Filters.Core.FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property

        Public Shared ff_mail_number As New Filters.Core.SFISpec(F, f_mail_number, "Номер договора")
        Public Shared ff_document_name As New Filters.Core.SFISpec(F, f_document_name, "Предмет договора")
        Public Shared ff_send_date As New Filters.Core.DFISpec(F, f_send_date, "Дата договора")
        Public Shared ff_contact_name As New Filters.Core.SFISpec(F, f_contact_name, "Контрагент")
        Public Shared ff_summ As New Filters.Core.NFISpec(F, f_summ, "Сумма", Filters.Core.NFISpec.NFISubFormat.Money)
        Public Shared ff_notes As New Filters.Core.SFISpec(F, f_notes, "Заметки")

        Private Shared _instanse As MailAgreementFO = Nothing

        ''' <summary>
        ''' Built once on first read, so the filter list below, including its date window, is fixed
        ''' from then on.
        ''' </summary>
        Public Shared ReadOnly Property Instance As MailAgreementFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New MailAgreementFO
                End If
                Return _instanse
            End Get
        End Property

        Dim mail_numberFilter As NamedCustomDBFilter
        Dim document_nameFilter As NamedCustomDBFilter
        Dim send_dateFilter As NamedCustomDBFilter
        Dim contact_nameFilter As NamedCustomDBFilter
        Dim summFilter As NamedCustomDBFilter
        Dim notesFilter As NamedCustomDBFilter


        Sub New()
            ' `AllFilter` goes in first with no field conditions.
            AllFilter = New Filters.Core.NamedCustomDBFilter(F, "Все договоры")
            m_PredefinedFilters.Add(AllFilter)

            mail_numberFilter = New NamedCustomDBFilter(F, "Номер договора")
            mail_numberFilter.FieldFilters.Add(ff_mail_number.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(mail_numberFilter)

            document_nameFilter = New NamedCustomDBFilter(F, "Предмет договора")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(document_nameFilter)

            send_dateFilter = New NamedCustomDBFilter(F, "Дата договора")
            ' The default date window runs from seven days before `DateTime.Now` to `DateTime.Now`
            ' at construction time. Because the object is built only once, a process that starts
            ' at 09:00 keeps the window ending at 09:00 of that day; it does not move forward.
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(CompareDateVariants.Period_days, DateTime.Now.Subtract(New TimeSpan(7, 0, 0, 0)), DateTime.Now, False))
            m_PredefinedFilters.Add(send_dateFilter)

            contact_nameFilter = New NamedCustomDBFilter(F, "Контрагент")
            contact_nameFilter.FieldFilters.Add(ff_contact_name.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(contact_nameFilter)

            summFilter = New NamedCustomDBFilter(F, "Сумма")
            ' The default sum condition is "greater than 0", so zero-sum agreements are hidden
            ' until the bound is changed.
            summFilter.FieldFilters.Add(ff_summ.CreateField(CompareNumberVariants.более, 0D, False))
            m_PredefinedFilters.Add(summFilter)

            notesFilter = New NamedCustomDBFilter(F, "Заметки")
            ' The notes filter defaults to "starts with" rather than "contains", unlike the other
            ' text filters in this class.
            notesFilter.FieldFilters.Add(ff_notes.CreateField(CompareStringVariants.начинается_с, "", False))
            m_PredefinedFilters.Add(notesFilter)
        End Sub
    End Class
End Namespace
