' Gathers the text fields a document needs about one manager procedure, starting from a single
' ManagerProcedure row and three lookups. The row's procedure_id selects a fixed procedure phrase
' and, through ProcedureBO, the procedure's own managertitle. rosreestr_id and contact_id each
' fetch a contact through ContactBO, and that contact's name and address parts are flattened into
' strings. DBNull columns become empty strings. All declined title variants are delegated to
' ManagerTitleController.GetTitle on the same row, and the result is returned as one
' ManagerProcedureInfo.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.BO
Namespace ManagerProcedure.Controllers
    ''' <summary>
    ''' Holds no state: the single Shared method reads everything on each call, so calls never
    ''' depend on one another.
    ''' </summary>
    Public Class ManagerProcedureController
        ''' <summary>
        ''' Builds the info for the procedure with id manProcId. managerTitles gets fifteen GetTitle
        ''' results, all with uplow True so each starts with a capital. For each of five cases there
        ''' are three forms: a short form (isShort True, prefix "и.о."), a full form, and a БезИО
        ''' form with showIO False, which never has a prefix. The nominative calls omit padezh and
        ''' take its default.
        ''' </summary>
        Public Shared Function GetManagerProcedureInfo(manProcId As Guid) As Domain.ManagerProcedure.ManagerProcedureInfo
            ' The first row is taken without a count check, so an id with no stored row throws
            ' here rather than returning empty fields.
            Dim manProcRow As ManagerProcedureDS.ManagerProcedureRow = ManagerProcedureBO.GetByManProcId(manProcId).ManagerProcedure(0)
            Dim procedureType As String = String.Empty
            ' Only the built-in procedure GUIDs are matched, and each pair such as KPN and KP
            ' shares one phrase. Any other id, such as a custom procedure, leaves procedureType
            ' empty, so видПроцедуры and its genitive form are empty too.
            ' ManagerTitleController.GetProcedureType, by contrast, follows a custom procedure's
            ' parent_id.
            Select Case manProcRow.procedure_id
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN), DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
                    procedureType = "конкурсное производство"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N), DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN)
                    procedureType = "наблюдение"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD), DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN)
                    procedureType = "отсутствующий должник"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU), DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN)
                    procedureType = "внешнее управление"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
                    procedureType = "реструктуризация долгов"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
                    procedureType = "реализация имущества"
                Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD)
                    procedureType = "умерший должник"
            End Select
            Dim IO As Boolean = manProcRow.is_iomanager
            Dim rosreestrInfo As String = String.Empty
            Dim rosreestrAddress As String = String.Empty
            Dim rosreestrShortName As String = String.Empty
            ' All three росреестр strings stay empty when rosreestr_id is null or the contact
            ' lookup returns no row.
            If Not manProcRow.Isrosreestr_idNull() Then
                Dim rosreestrContact As ContactDS = ContactBO.GetById(manProcRow.rosreestr_id, Nothing, Nothing)
                If rosreestrContact.Contact.Count > 0 Then
                    rosreestrInfo = rosreestrContact.Contact(0).ContactFullName
                    Dim rosreestrPostIndex As String = String.Empty
                    Dim rosreestrAddress1 As String = String.Empty
                    Dim rosreestrRegion As String = String.Empty
                    Dim rosreestrCity As String = String.Empty
                    ' Each address part is kept only when the column is set and non-empty, so
                    ' StringUtils.Address receives empty strings for missing parts.
                    If Not rosreestrContact.Contact(0).Ispost_indexNull() And Not String.IsNullOrEmpty(rosreestrContact.Contact(0).post_index) Then rosreestrPostIndex = rosreestrContact.Contact(0).post_index
                    If Not rosreestrContact.Contact(0).Isa_addressNull() And Not String.IsNullOrEmpty(rosreestrContact.Contact(0).a_address) Then rosreestrAddress1 = rosreestrContact.Contact(0).a_address
                    If Not rosreestrContact.Contact(0).Isregion1Null() And Not String.IsNullOrEmpty(rosreestrContact.Contact(0).region1) Then rosreestrRegion = rosreestrContact.Contact(0).region1
                    If Not rosreestrContact.Contact(0).IscityNull() And Not String.IsNullOrEmpty(rosreestrContact.Contact(0).city) Then rosreestrCity = rosreestrContact.Contact(0).city
                    ' The registry address is formatted by StringUtils.Address with the
                    ' AddressForm.GlobalSettings option, unlike the court address below, which is
                    ' joined by hand.
                    rosreestrAddress = StringUtils.Address(rosreestrPostIndex, rosreestrRegion, rosreestrCity, rosreestrAddress1, StringUtils.AddressForm.GlobalSettings)
                    ' ShortName falls back to ContactFullName when shortname is empty.
                    If Not String.IsNullOrEmpty(rosreestrContact.Contact(0).shortname) Then
                        rosreestrShortName = rosreestrContact.Contact(0).shortname
                    Else
                        rosreestrShortName = rosreestrContact.Contact(0).ContactFullName
                    End If
                End If
            End If
            ' contact_id is used without a null check. The court name and address stay empty when
            ' this lookup finds no row.
            Dim contact As ContactDS = ContactBO.GetById(manProcRow.contact_id, Nothing, Nothing)
            Dim arbitrInfo As String = String.Empty
            Dim arbitrAddress As String = String.Empty
            If contact.Contact.Count > 0 Then
                arbitrInfo = contact.Contact(0).ContactFullName
                ' The parts are joined in the order post index, region, city, street. A part is
                ' preceded by ", " only when both it and the text so far are non-empty. Example:
                ' an empty post_index, region "R" and city "C" give "R", then "R, C". Post index
                ' "101", an empty region and city "C" give "101", then "101, C".
                If Not String.IsNullOrEmpty(contact.Contact(0).post_index) Then arbitrAddress = contact.Contact(0).post_index
                If Not String.IsNullOrEmpty(contact.Contact(0).region1) And Not String.IsNullOrEmpty(arbitrAddress) Then
                    arbitrAddress &= ", " + contact.Contact(0).region1
                Else
                    arbitrAddress &= contact.Contact(0).region1
                End If
                If Not String.IsNullOrEmpty(contact.Contact(0).city) And Not String.IsNullOrEmpty(arbitrAddress) Then
                    arbitrAddress &= ", " + contact.Contact(0).city
                Else
                    arbitrAddress &= contact.Contact(0).city
                End If
                If Not String.IsNullOrEmpty(contact.Contact(0).a_address) And Not String.IsNullOrEmpty(arbitrAddress) Then
                    arbitrAddress &= ", " + contact.Contact(0).a_address
                Else
                    arbitrAddress &= contact.Contact(0).a_address
                End If
            End If
            Dim managerTitle As String = String.Empty
            ' managerTitle is the procedure's managertitle column, lowercased before being
            ' declined below. It stays empty when the procedure row is missing, and it is
            ' independent of the fixed phrases in managerTitles.
            Dim procedureDS As ProcedureDS = ProcedureBO.GetById(manProcRow.procedure_id, Nothing, Nothing)
            If procedureDS.Procedure.Count > 0 Then
                managerTitle = procedureDS.Procedure(0).managertitle.ToLower
            End If

            Dim nextSessionTime As Date
            Dim nextSessionTimeStr As String = String.Empty
            ' The time is parsed from the column's string form. If the column is DBNull or does
            ' not parse, времяЗаседания stays empty, while датаЗаседания below formats the date on
            ' its own.
            If Not IsDBNull(manProcRow("next_session_date")) AndAlso DateTime.TryParse(manProcRow("next_session_date").ToString(), nextSessionTime) Then
                nextSessionTimeStr = Common.Util.GetTime(nextSessionTime)
            End If

            ' Each date field is empty for DBNull and otherwise is formatted by
            ' DBCommon.StringDBValue with TypeDate. датаОкончанияПроцедуры takes
            ' procedure_continue when present and falls back to procedure_finish. The two
            ' резолютивной части fields are converted with CStr from the raw value rather than
            ' date-formatted. номерОпределения receives the raw column object.
            Return New Domain.ManagerProcedure.ManagerProcedureInfo With {
                .номерОпределения = If(IsDBNull(manProcRow("verdict_def_id")), String.Empty, manProcRow("verdict_def_id")),
                .датаВведенияПроцедуры = If(IsDBNull(manProcRow("procedure_start")), String.Empty, DBCommon.StringDBValue(manProcRow, "procedure_start", DBCommon.DBTypeEnum.TypeDate)),
                .датаЗаседания = If(IsDBNull(manProcRow("next_session_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "next_session_date", DBCommon.DBTypeEnum.TypeDate)),
                .датаПриемаЗаявления = If(IsDBNull(manProcRow("declaration_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "declaration_date", DBCommon.DBTypeEnum.TypeDate)),
                .датаУтвержденияАУ = If(IsDBNull(manProcRow("assigned_manager_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "assigned_manager_date", DBCommon.DBTypeEnum.TypeDate)),
                .датаЗакрытияРеестра = If(IsDBNull(manProcRow("registryclose_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "registryclose_date", DBCommon.DBTypeEnum.TypeDate)),
                .датаОкончанияПроцедуры = If(IsDBNull(manProcRow("procedure_continue")), If(IsDBNull(manProcRow("procedure_finish")), String.Empty, DBCommon.StringDBValue(manProcRow, "procedure_finish", DBCommon.DBTypeEnum.TypeDate)), DBCommon.StringDBValue(manProcRow, "procedure_continue", DBCommon.DBTypeEnum.TypeDate)),
                .времяЗаседания = nextSessionTimeStr,
                .видПроцедуры = procedureType,
                .видПроцедурыРодПадеж = GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(procedureType, GALRIRIX.AMA.Domain.Declension.Padezh.РодительныйПадеж),
                .наименованиеСуда = arbitrInfo,
                .наименованиеСудРодитПадеж = GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(arbitrInfo, GALRIRIX.AMA.Domain.Declension.Padezh.РодительныйПадеж),
                .наименованиеСудТворПадеж = GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(arbitrInfo, GALRIRIX.AMA.Domain.Declension.Padezh.ТворительныйПадеж),
                .адресСуд = arbitrAddress,
                .managerTitle = managerTitle,
                .managerTitles = New Domain.ManagerProcedure.ManagerTitles With {
                    .ИменПадежКрат = ManagerTitleController.GetTitle(manProcRow, , True, True, True),
                    .ВинитПадежКрат = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ВинительныйПадеж, True, True, True),
                    .ДателПадежКрат = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ДательныйПадеж, True, True, True),
                    .РодитПадежКрат = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.РодительныйПадеж, True, True, True),
                    .ТворПадежКрат = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ТворительныйПадеж, True, True, True),
                    .ИменПадеж = ManagerTitleController.GetTitle(manProcRow, , True, , True),
                    .ВинитПадеж = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ВинительныйПадеж, True, , True),
                    .ДателПадеж = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ДательныйПадеж, True, , True),
                    .РодитПадеж = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.РодительныйПадеж, True, , True),
                    .ТворПадеж = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ТворительныйПадеж, True, , True),
                    .ИменПадежБезИО = ManagerTitleController.GetTitle(manProcRow, , True, , False),
                    .ВинитПадежБезИО = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ВинительныйПадеж, True, , False),
                    .ДателПадежБезИО = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ДательныйПадеж, True, , False),
                    .РодитПадежБезИО = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.РодительныйПадеж, True, , False),
                    .ТворПадежБезИО = ManagerTitleController.GetTitle(manProcRow, Domain.Declension.Padezh.ТворительныйПадеж, True, , False)
                },
                .isIOManager = manProcRow.is_iomanager,
                .managerTitleRodPad = GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(managerTitle, GALRIRIX.AMA.Domain.Declension.Padezh.РодительныйПадеж),
                .managerTitleTvorPad = GALRIRIX.AMA.Common.StringUtils.GetTextToPadezh(managerTitle, GALRIRIX.AMA.Domain.Declension.Padezh.ТворительныйПадеж),
                .датаРезолютивнойЧасти = CStr(If(IsDBNull(manProcRow("proc_start_resolute")), String.Empty, manProcRow("proc_start_resolute"))),
                .датаРезолютивнойЧастиАУ = CStr(If(IsDBNull(manProcRow("assigned_manager_resolute")), String.Empty, manProcRow("assigned_manager_resolute"))),
                .типДокументаОснованияОВведенииПроцедуры = manProcRow.GetBeginFoundationInfo(),
                .типДокументаОснованияУтвержденияАУ = manProcRow.GetAppointFoundationInfo(),
                .росреестр = New Domain.ManagerProcedure.ДанныеОРосреестре With {.FullName = rosreestrInfo, .ShortName = rosreestrShortName, .Address = rosreestrAddress},
                .данныеОСмерти = New Domain.ManagerProcedure.ДанныеОСмерти With {
                    .ТипДокументаОПримененииПравил = manProcRow.GetDeceasedFoundationInfo(),
                    .ДатаОснования = If(IsDBNull(manProcRow("deceased_foundation_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "deceased_foundation_date", DBCommon.DBTypeEnum.TypeDate)),
                    .ДатаРезолютивнойЧасти = If(IsDBNull(manProcRow("deceased_resolution_date")), String.Empty, DBCommon.StringDBValue(manProcRow, "deceased_resolution_date", DBCommon.DBTypeEnum.TypeDate))
                }
            }
        End Function
    End Class
End Namespace
