' Describes the mail register tables for the filter framework and builds the ready-made filters a
' user can pick from. Each of the three classes follows one pattern: shared field descriptors
' (f_*) bind columns of table T, shared filter specs (ff_*) attach those columns to the spec
' collection F with a caption, and the constructor of the single lazily created instance registers
' an unrestricted AllFilter followed by one named filter per searchable field in
' m_PredefinedFilters. Shared fields initialise in declaration order, so T must be declared before
' any ff_* spec, because reading F builds the spec collection from T.
Imports System
Imports System.Data
Imports GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Domain.Mails
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports GALRIRIX.AMA.Common.CS.DataTypeMap
Imports GALRIRIX.AMA.Filters.Core.Filters
Imports AMA.Filters.Core
Imports GALRIRIX.AMA.Common.CS
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.Users

Namespace FO

    Public Class MailOrderFO
       Inherits BaseFO

        ''' <summary>
        ''' Created on the first read of Instance; later reads return the same object, so the
        ''' predefined filters and their default date ranges are built only once.
        ''' </summary>
        Shared _instanse As MailOrderFO = Nothing

        Private Shared _F As FilterItemsSpecs

        Public Shared ReadOnly Property F() As FilterItemsSpecs
            Get
                ' Builds the spec collection from T on first access; the ff_* initialisers below
                ' are what trigger it.
                If _F Is Nothing Then
                    _F = New FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property


        Public Shared ReadOnly Property Instance() As MailOrderFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New MailOrderFO()
                End If

                Return _instanse
            End Get
        End Property

        ''' <summary>
        ''' Table descriptor that every f_* field and the F spec collection of this class are bound
        ''' to; it names the MailOther table.
        ''' </summary>
        Public Shared T As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "MailOther", "MailOther", "Реестр прочих документов")
        ''' <summary>
        ''' Primary key column holding a Guid; no filter spec is defined for it.
        ''' </summary>
        Public Shared f_mail_id As UFieldD = New PKGuidFieldD(T, "mail_id")
        Public Shared f_mail_number As UFieldD = New UFieldD(T, "mail_number", SqlDbType.Text, 0)
        Public Shared f_document_name As UFieldD = New UFieldD(T, "document_name", SqlDbType.Text, 0)
        Public Shared f_send_date As UFieldD = New UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        Public Shared f_contact_name As UFieldD = New UFieldD(T, "contact_name", SqlDbType.Text, 0)
        ''' <summary>
        ''' Contact name, document type and sum are described as columns but get no ff_* spec, so
        ''' none of the predefined filters can search them.
        ''' </summary>
        Public Shared f_document_type As UFieldD = New UFieldD(T, "document_type", SqlDbType.Int, 32)
        Public Shared f_summ As UFieldD = New UFieldD(T, "summ", SqlDbType.Float, 64)
        Public Shared f_notes As UFieldD = New UFieldD(T, "notes", SqlDbType.Text, 0)
        ''' <summary>
        ''' Text fields use SFISpec and the date field DFISpec, which is why the constructor calls
        ''' CreateField with CompareStringVariants for the former and CompareDateVariants for the
        ''' latter.
        ''' </summary>
        Public Shared ff_mail_number As New SFISpec(F, f_mail_number, "Номер приказа")
        Public Shared ff_document_name As New SFISpec(F, f_document_name, "Наименование")
        Public Shared ff_send_date As New DFISpec(F, f_send_date, "Дата приказа")
        Public Shared ff_notes As New SFISpec(F, f_notes, "Заметки")

        Private mail_numberFilter As NamedCustomDBFilter
        Private document_nameFilter As NamedCustomDBFilter

        Private send_dateFilter As NamedCustomDBFilter
        Private notesFilter As NamedCustomDBFilter
        Public Sub New()
            ' AllFilter holds no field filters, so it places no restriction of its own; adding it
            ' first puts it at the head of the predefined list.
            AllFilter = New NamedCustomDBFilter(F, "Все приказы")
            m_PredefinedFilters.Add(AllFilter)

            mail_numberFilter = New NamedCustomDBFilter(F, "Номер приказа")
            ' Starts with an empty search string under the Contains comparison.
            mail_numberFilter.FieldFilters.Add(ff_mail_number.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(mail_numberFilter)

            document_nameFilter = New NamedCustomDBFilter(F, "Наименование")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(document_nameFilter)

            send_dateFilter = New NamedCustomDBFilter(F, "Дата приказа")
            ' The default range runs from seven days before construction to the moment of
            ' construction; since the instance is built once, a window created at noon stays
            ' anchored to noon seven days earlier through that noon for as long as the instance
            ' lives.
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(CompareDateVariants.Between, Date.Now.Subtract(New TimeSpan(7, 0, 0, 0)), Date.Now, False))
            m_PredefinedFilters.Add(send_dateFilter)

            notesFilter = New NamedCustomDBFilter(F, "Заметки")
            ' Notes use the BeginWidth comparison, unlike the other text filters, which use
            ' Contains.
            notesFilter.FieldFilters.Add(ff_notes.CreateField(CompareStringVariants.BeginWidth, "", False))
            m_PredefinedFilters.Add(notesFilter)
        End Sub
    End Class

    ''' <summary>
    ''' Same layout as MailOrderFO over the same MailOther table, differing in captions such as
    ''' "Номер" and "Дата" and in the AllFilter name.
    ''' </summary>
    Public Class MailOtherFO
       Inherits BaseFO

        Shared _instanse As MailOtherFO = Nothing

        Private Shared _F As FilterItemsSpecs

        Public Shared ReadOnly Property F() As FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property


        Public Shared ReadOnly Property Instance() As MailOtherFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New MailOtherFO()
                End If

                Return _instanse
            End Get
        End Property

        Public Shared T As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "MailOther", "MailOther", "Реестр прочих документов")
        Public Shared f_mail_id As UFieldD = New PKGuidFieldD(T, "mail_id")
        Public Shared f_mail_number As UFieldD = New UFieldD(T, "mail_number", SqlDbType.Text, 0)
        Public Shared f_document_name As UFieldD = New UFieldD(T, "document_name", SqlDbType.Text, 0)
        Public Shared f_send_date As UFieldD = New UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        Public Shared f_contact_name As UFieldD = New UFieldD(T, "contact_name", SqlDbType.Text, 0)
        Public Shared f_document_type As UFieldD = New UFieldD(T, "document_type", SqlDbType.Int, 32)
        Public Shared f_summ As UFieldD = New UFieldD(T, "summ", SqlDbType.Float, 64)
        Public Shared f_notes As UFieldD = New UFieldD(T, "notes", SqlDbType.Text, 0)
        Public Shared ff_mail_number As New SFISpec(F, f_mail_number, "Номер")
        Public Shared ff_document_name As New SFISpec(F, f_document_name, "Наименование")
        Public Shared ff_send_date As New DFISpec(F, f_send_date, "Дата")
        Public Shared ff_notes As New SFISpec(F, f_notes, "Заметки")

        Private mail_numberFilter As NamedCustomDBFilter
        Private document_nameFilter As NamedCustomDBFilter

        Private send_dateFilter As NamedCustomDBFilter
        Private notesFilter As NamedCustomDBFilter
        Public Sub New()
            ' Registered first, as in MailOrderFO, so the unrestricted filter heads the list.
            AllFilter = New NamedCustomDBFilter(F, "Все прочие")
            m_PredefinedFilters.Add(AllFilter)

            mail_numberFilter = New NamedCustomDBFilter(F, "Номер")
            mail_numberFilter.FieldFilters.Add(ff_mail_number.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(mail_numberFilter)

            document_nameFilter = New NamedCustomDBFilter(F, "Наименование")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(document_nameFilter)

            send_dateFilter = New NamedCustomDBFilter(F, "Дата")
            ' Same seven-day window, fixed when the shared instance is created.
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(CompareDateVariants.Between, Date.Now.Subtract(New TimeSpan(7, 0, 0, 0)), Date.Now, False))
            m_PredefinedFilters.Add(send_dateFilter)

            notesFilter = New NamedCustomDBFilter(F, "Заметки")
            notesFilter.FieldFilters.Add(ff_notes.CreateField(CompareStringVariants.BeginWidth, "", False))
            m_PredefinedFilters.Add(notesFilter)
        End Sub
    End Class


    ''' <summary>
    ''' Outgoing mail register; besides text and date filters it adds a boolean filter, a fixed SQL
    ''' condition and an enumeration filter.
    ''' </summary>
    Public Class MailOutFO
       Inherits BaseFO

        Shared _instanse As MailOutFO = Nothing

        Private Shared _F As FilterItemsSpecs

        ''' <summary>
        ''' Declared before the field descriptors and, above all, before the ff_* specs further
        ''' down, since those read F, which reads T.
        ''' </summary>
        Public Shared T As TableDList = New TableDList(AMADataMap.DatabaseDescription, Nothing, "MailOut", "MailOut", "Исходящая корреспонденция")

        Public Shared f_mail_id As UFieldD = New PKGuidFieldD(T, "mail_id")
        Public Shared f_mail_number As UFieldD = New UFieldD(T, "mail_number", SqlDbType.Text, 0)
        Public Shared f_sender As UFieldD = New UFieldD(T, "sender", SqlDbType.Text, 0)
        Public Shared f_document_name As UFieldD = New UFieldD(T, "document_name", SqlDbType.Text, 0)
        Public Shared f_send_date As UFieldD = New UFieldD(T, "send_date", SqlDbType.DateTime, 0)
        Public Shared f_receipt_date As UFieldD = New UFieldD(T, "receipt_date", SqlDbType.DateTime, 0)
        Public Shared f_sender_address As UFieldD = New UFieldD(T, "sender_address", SqlDbType.Text, 0)
        Public Shared f_notes As UFieldD = New UFieldD(T, "notes", SqlDbType.Text, 0)
        ''' <summary>
        ''' Bit column; ff_is_return filters it through a boolean spec.
        ''' </summary>
        Public Shared f_is_return As UFieldD = New UFieldD(T, "is_return", SqlDbType.Bit, 1)
        ''' <summary>
        ''' The column name starts with an underscore; ff_status filters it as MailOutResponseState.
        ''' </summary>
        Public Shared f_status As UFieldD = New UFieldD(T, "_status", SqlDbType.SmallInt, 0)

        Public Shared ReadOnly Property F() As FilterItemsSpecs
            Get
                If _F Is Nothing Then
                    _F = New FilterItemsSpecs(T)
                End If
                Return _F
            End Get
        End Property


        Public Shared ReadOnly Property Instance() As MailOutFO
            Get
                If _instanse Is Nothing Then
                    _instanse = New MailOutFO()
                End If

                Return _instanse
            End Get
        End Property

        Public Shared ff_mail_number As New SFISpec(F, f_mail_number, "Номер документа")
        Public Shared ff_sender As New SFISpec(F, f_sender, "Адресат")
        Public Shared ff_document_name As New SFISpec(F, f_document_name, "Документ")
        Public Shared ff_send_date As New DFISpec(F, f_send_date, "Дата отправления")
        Public Shared ff_receipt_date As New DFISpec(F, f_receipt_date, "Дата получения")
        Public Shared ff_sender_address As New SFISpec(F, f_sender_address, "Адрес отправителя")
        Public Shared ff_notes As New SFISpec(F, f_notes, "Заметки")
        Public Shared ff_is_return As New BFISpec(F, f_is_return, "Возврат")
        ''' <summary>
        ''' Not tied to a field descriptor: the condition text is inserted as written and matches
        ''' rows whose mail_registry_id is set. It names the MailOut table explicitly, so the query
        ''' it joins must expose that table under that name.
        ''' </summary>
        Public Shared ff_include_in_registry As New SimpleTextFSpec(F, "В реестре", "NOT MailOut.mail_registry_id IS NULL")
        ''' <summary>
        ''' Passes the MailOutResponseState type so the status column is filtered as that
        ''' enumeration.
        ''' </summary>
        Public Shared ff_status As New EFISpec(F, f_status, "Состояние", GetType(MailOutResponseState))

        Private mail_numberFilter As NamedCustomDBFilter
        Private senderFilter As NamedCustomDBFilter
        Private document_nameFilter As NamedCustomDBFilter


        Private send_dateFilter As NamedCustomDBFilter
        Private receipt_dateFilter As NamedCustomDBFilter
        Private sender_addressFilter As NamedCustomDBFilter
        Private notesFilter As NamedCustomDBFilter
        Private isReturnFilter As NamedCustomDBFilter
        Private includeInRegistryFilter As NamedCustomDBFilter
        Private responseStateFilter As NamedCustomDBFilter

        Public Sub New()
            AllFilter = New NamedCustomDBFilter(F, "Все исходящие")
            m_PredefinedFilters.Add(AllFilter)

            mail_numberFilter = New NamedCustomDBFilter(F, "Номер документа")
            mail_numberFilter.FieldFilters.Add(ff_mail_number.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(mail_numberFilter)

            senderFilter = New NamedCustomDBFilter(F, "Адресат")
            senderFilter.FieldFilters.Add(ff_sender.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(senderFilter)

            document_nameFilter = New NamedCustomDBFilter(F, "Название документа")
            document_nameFilter.FieldFilters.Add(ff_document_name.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(document_nameFilter)


            send_dateFilter = New NamedCustomDBFilter(F, "Дата отправления")
            send_dateFilter.FieldFilters.Add(ff_send_date.CreateField(CompareDateVariants.Between, Date.Now.Subtract(New TimeSpan(7, 0, 0, 0)), Date.Now, False))
            m_PredefinedFilters.Add(send_dateFilter)

            receipt_dateFilter = New NamedCustomDBFilter(F, "Дата получения")
            receipt_dateFilter.FieldFilters.Add(ff_receipt_date.CreateField(CompareDateVariants.Between, Date.Now.Subtract(New TimeSpan(7, 0, 0, 0)), Date.Now, False))
            m_PredefinedFilters.Add(receipt_dateFilter)

            sender_addressFilter = New NamedCustomDBFilter(F, "Адрес отправителя")
            sender_addressFilter.FieldFilters.Add(ff_sender_address.CreateField(CompareStringVariants.Contains, "", False))
            m_PredefinedFilters.Add(sender_addressFilter)

            notesFilter = New NamedCustomDBFilter(F, "Заметки")
            notesFilter.FieldFilters.Add(ff_notes.CreateField(CompareStringVariants.BeginWidth, "", False))
            m_PredefinedFilters.Add(notesFilter)

            isReturnFilter = New NamedCustomDBFilter(F, "Возврат")
            isReturnFilter.FieldFilters.Add(ff_is_return.CreateField(True, True))
            m_PredefinedFilters.Add(isReturnFilter)
            includeInRegistryFilter = New NamedCustomDBFilter(F, "В реестре")
            ' Takes no arguments because the condition is fixed text.
            includeInRegistryFilter.FieldFilters.Add(ff_include_in_registry.CreateField())
            m_PredefinedFilters.Add(includeInRegistryFilter)

            responseStateFilter = New NamedCustomDBFilter(F, "Состояние")
            ' Starts at enumeration value 0.
            responseStateFilter.FieldFilters.Add(ff_status.CreateField(0, False))
            m_PredefinedFilters.Add(responseStateFilter)

        End Sub
    End Class

End Namespace
