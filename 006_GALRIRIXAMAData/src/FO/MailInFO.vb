' Describes the table of incoming correspondence (`MailIn`), with a typed field for each column
' and a text or date filter spec for each column except the key. The spec set `F` is built on
' first access from `T`; the specs below trigger that while the class is being set up. The shared
' `Instance` object's constructor then adds the predefined filters to the inherited
' `m_PredefinedFilters` list, in the order the user sees them.
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports AMA
Imports AMA.Filters.Core

Namespace FO
    Public Class MailInFO
        Inherits BaseFO
        Public Shared T As New TableDList(AMADataMap.DatabaseDescription, Nothing, "MailIn", "MailIn", "Входящая кореспонденция")

        Public Shared f_mail_id As UFieldD = New PKGuidFieldD(T, "mail_id")
        Public Shared f_mail_number As UFieldD = New UFieldD(T, "mail_number", SqlDbType.Text, 0)
        Public Shared f_sender As UFieldD = New UFieldD(T, "sender", SqlDbType.Text, 0)
        Public Shared f_document_name As UFieldD = New UFieldD(T, "document_name", SqlDbType.Text, 0)
        Public Shared f_send_date As UFieldD = New UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        ''' <summary>
        ''' The table has two date columns, sending and receipt, and each gets its own date filter
        ''' below.
        ''' </summary>
        Public Shared f_receipt_date As UFieldD = New UFieldD(T, "receipt_date", SqlDbType.DateTime, 0)
        Public Shared f_notes As UFieldD = New UFieldD(T, "notes", SqlDbType.Text, 0)

        Private Shared _F As Filters.Core.FilterItemsSpecs
        ''' <summary>
        ''' Built on first read from `T`. The spec initializers below make that first read, so `T`
        ''' must stay declared above them.
        ''' </summary>
        Public Shared ReadOnly Property F As Filters.Core.FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New Filters.Core.FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property

        Public Shared ff_mail_number As New Filters.Core.SFISpec(F, f_mail_number, "Номер документа")
        Public Shared ff_sender As New Filters.Core.SFISpec(F, f_sender, "Адресат")
        Public Shared ff_document_name As New Filters.Core.SFISpec(F, f_document_name, "Документ")
        Public Shared ff_send_date As New Filters.Core.DFISpec(F, f_send_date, "Дата отправления")
        Public Shared ff_receipt_date As New Filters.Core.DFISpec(F, f_receipt_date, "Дата получения")
        Public Shared ff_notes As New Filters.Core.SFISpec(F, f_notes, "Заметки")
        Private Shared _instanse As MailInFO = Nothing

        ''' <summary>
        ''' Built once on first read and reused afterwards, so the constructor's filters are created
        ''' only once.
        ''' </summary>
        Public Shared ReadOnly Property Instance As MailInFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New MailInFO
                End If
                Return _instanse
            End Get
        End Property

        Dim mail_numberFilter As NamedCustomDBFilter
        Dim senderFilter As NamedCustomDBFilter
        Dim document_nameFilter As NamedCustomDBFilter
        Dim send_dateFilter As NamedCustomDBFilter
        Dim receipt_dateFilter As NamedCustomDBFilter
        Dim notesFilter As NamedCustomDBFilter

        Sub New()
            ' `AllFilter` comes first and carries no field conditions.
            AllFilter = New Filters.Core.NamedCustomDBFilter(F, "Все входящие")
            m_PredefinedFilters.Add(AllFilter)

            mail_numberFilter = New NamedCustomDBFilter(F, "Номер документа")
            ' Text filters default to "contains" with an empty value, for the user to fill in.
            mail_numberFilter.FieldFilters.Add(ff_mail_number.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(mail_numberFilter)

            senderFilter = New NamedCustomDBFilter(F, "Адресат")
            senderFilter.FieldFilters.Add(ff_sender.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(senderFilter)

            document_nameFilter = New NamedCustomDBFilter(F, "Название документа")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(CompareStringVariants.содержит, "", False))
            m_PredefinedFilters.Add(document_nameFilter)

            send_dateFilter = New NamedCustomDBFilter(F, "Дата отправления")
            ' The window runs from seven days before `DateTime.Now` up to `DateTime.Now`,
            ' evaluated once when the constructor runs. It stays fixed for the life of the shared
            ' object and does not roll forward each day.
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(CompareDateVariants.Period_days, DateTime.Now.Subtract(New TimeSpan(7, 0, 0, 0)), DateTime.Now, False))
            m_PredefinedFilters.Add(send_dateFilter)

            receipt_dateFilter = New NamedCustomDBFilter(F, "Дата получения")
            ' The receipt-date filter computes its own seven-day window separately from the
            ' send-date filter, so it reads the clock again.
            receipt_dateFilter.FieldFilters.Add(ff_receipt_date.CreateField(CompareDateVariants.Period_days, DateTime.Now.Subtract(New TimeSpan(7, 0, 0, 0)), DateTime.Now, False))
            m_PredefinedFilters.Add(receipt_dateFilter)

            notesFilter = New NamedCustomDBFilter(F, "Заметки")
            ' The notes filter uses "starts with", the same as the notes filter for agreements.
            notesFilter.FieldFilters.Add(ff_notes.CreateField(CompareStringVariants.начинается_с, "", False))
            m_PredefinedFilters.Add(notesFilter)

        End Sub
    End Class
End Namespace
