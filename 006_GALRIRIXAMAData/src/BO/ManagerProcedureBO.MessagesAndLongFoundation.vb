' Builds the Russian-language text of bankruptcy notices about a manager's procedure: who started
' it, the debtor, the appointed manager and their self-regulatory organisation.
' GetProcedureMessage and GetLongFoundation each load the manager, debtor, procedure and contact
' rows by id through the BO classes, then assemble the text with StringBuilder or string
' concatenation. Missing values become underscore placeholders, mostly through CheckDBNull, a
' reflection-based reader for typed rows. The deceased-debtor, address and SNILS helpers supply
' fragments that GetLongFoundation splices into its sentences. GetTypeByParentId maps a parent
' GUID back to a procedure type.
Imports System.Reflection
Imports System.Text
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.Util
Imports GALRIRIX.AMA.DBMapping
Imports GALRIRIX.AMA.Domain
Imports AMA.NameDeclension.Core
Imports AMA.NameDeclension.Data.Debtor
Imports GALRIRIX.AMA.Domain.Declension
Imports GALRIRIX.AMA.Data.ManagerProcedure

Namespace BO
Partial Public Class ManagerProcedureBO


#Region " Functions "

#Region "GetProcedureMessage"


    ''' <summary>
    '''  метод для получения сообщения по управляющим
    '''     -ФИО аригинального масива с таблицы Contact управляющего 
    '''     -Изменение Деле от  procedure_start 
    '''     -имя суда : 
    '''         begin_foundation_court
    '''         appoint_foundation_court
    '''         -appview или proview с name Контакта 
    '''         -manim , padezh_name процедуры
    ''' </summary>
    ''' <param name="managerProc"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetProcedureMessage(ByVal managerProc As ManagerProcedureDS.ManagerProcedureRow, Optional ByVal isDetailed As Boolean = False) As String
        Dim result As New StringBuilder
        ' A Nothing row yields an empty string rather than an exception.
        If managerProc Is Nothing Then Return result.ToString

        With managerProc

            ' Each lookup takes row 0, so the manager, procedure and debtor records must exist,
            ' because indexing an empty table raises. mngrDS is kept so GetManagerAddress can
            ' reuse it near the end.
            Dim mngrDS As ManagerDS = ManagerBO.GetById(.manager_id)
            Dim managerRow As ManagerDS.ManagerRow = mngrDS.Manager(0)
            Dim prcRow As ProcedureDS.ProcedureRow = ProcedureBO.GetById(.procedure_id, Nothing, Nothing).Procedure(0)
            Dim debtor As DeptorDS.DeptorRow = DeptorBO.GetById(.deptor_id).Deptor(0)
            Dim contactDS As ContactDS = ContactBO.GetById(.contact_id, Nothing, Nothing)

            ' Without a contact row the whole message is skipped and an empty string is returned.
            ' The contact's lastname supplies the court name in the definition and decision
            ' branches.
            If contactDS.Contact.Count > 0 Then
                ' The opening clause depends on the kind of document that began the procedure.
                ' Definition and decision name the court through the contact lastname, while
                ' resolution uses the begin_foundation_court text. Any other value appends no
                ' opening, so the text starts at the debtor name.
                Select Case .beginFoundation
                    Case DBCommon.DocumentOnInproductionProcedure.Определением
                        result.Append(contactDS.Contact(0).lastname).Append(" ")
                        result.Append("по делу № ").Append(.verdict_def_id).Append(" ")
                        result.Append("от ").Append(GetDate(.procedure_start, Util.DateFormat.enLong)).Append(" ")
                        result.Append("определил ")
                        result.Append("ввести в отношении ")
                    Case DBCommon.DocumentOnInproductionProcedure.Решением
                        result.Append(contactDS.Contact(0).lastname).Append(" ")
                        result.Append("по делу № ").Append(.verdict_def_id).Append(" ")
                        result.Append("от ").Append(GetDate(.procedure_start, Util.DateFormat.enLong)).Append(" ")
                        result.Append("решил признать ")
                    Case DBCommon.DocumentOnInproductionProcedure.Постановлением
                        result.Append(.begin_foundation_court).Append(" ")
                        result.Append("по делу № ").Append(.verdict_def_id).Append(" ")
                        result.Append("от ").Append(GetDate(.procedure_start, Util.DateFormat.enLong)).Append(" ")
                        result.Append("постановил ввести в отношении ")
                End Select
                result.Append(debtor.name).Append(" ")
                result.Append("(ИНН " & debtor.inn & ", ОГРН " & debtor.ogrn).Append(") ")

                ' A zero beginFoundation adds the "bankrupt and open" phrase, so the sentence
                ' continues as "…признать <debtor> банкротом и открыть процедуру …".
                If .beginFoundation = 0 Then
                    result.Append("банкротом и открыть ")
                End If

                result.Append("процедуру ").Append(prcRow.padezh_name)

                ' A sex value of True gives the masculine participle and any other value the
                ' feminine one. IIf returns Object, hence the ToString call.
                Dim Sex As String = IIf(managerRow.sex = True, "утвержден ", "утверждена ").ToString()
                Dim managerName As String = ((managerRow.lastname & " ") & managerRow.firstname)
                If Not managerRow.IsmiddlenameNull Then
                    managerName &= " " & managerRow.middlename
                End If

                ' IIf evaluates both branches, so GetSnilsWithMask runs even when snils is DBNull.
                ' DBNull's ToString is empty, Split yields one piece, and the empty result is
                ' discarded in favour of "____".
                Dim managerPersonalInfo As String = String.Format(" (ИНН {0}, СНИЛС {1})", managerRow.inn,
                                                        IIf(IsDBNull(managerRow("snils")), "____", GetSnilsWithMask(managerRow("snils").ToString())))

                Dim managerSROPersonalInfo As String =
                    String.Format("ИНН {0}, " & "ОГРН {1}, ",
                                  IIf(IsDBNull(managerRow("sro_inn")), "____", managerRow("sro_inn")),
                                  IIf(IsDBNull(managerRow("sro_ogrn")), "____", managerRow("sro_ogrn")))

                ' When the appointment uses the same document kind, date and court as the
                ' beginning, the manager title continues the same sentence after a comma.
                ' Otherwise a new sentence starts with the title's first letter uppercased.
                ' Substring(1) requires padezh_managertitle to be non-empty.
                If (.appointFoundation = .beginFoundation) AndAlso
                   (.procedure_start = .assigned_manager_date) AndAlso
                   (.begin_foundation_court = .appoint_foundation_court) Then

                    result.Append(", ").Append(prcRow.padezh_managertitle).Append(" ")
                Else
                    result.Append(". ")
                    result.Append(prcRow.padezh_managertitle(0).ToString().ToUpper()).Append(prcRow.padezh_managertitle.Substring(1)).Append(" ")
                End If
                result.Append(debtor.name).Append(" ")
                result.Append(Sex)

                result.Append(managerName)
                ' isDetailed adds the manager's INN and SNILS here and the SRO INN and OGRN inside
                ' the parentheses. The SRO block ends in ", " so "адрес:" follows it directly.
                If isDetailed Then
                    result.Append(managerPersonalInfo)
                End If
                result.Append(", член «").Append(ManagerBO.GetSroNameToPadezh(managerRow.memberof, Padezh.именительный)).Append("»")
                result.Append(" (")
                If isDetailed Then
                    result.Append(managerSROPersonalInfo)
                End If
                result.Append("адрес: ").Append(managerRow.sro_address).Append(")")

                ' The appointment document is cited only as its own clause. A definition or
                ' resolution is always cited, but a decision is cited only when beginFoundation
                ' differs from it. Definition and decision name the court through the contact
                ' lastname, and resolution through appoint_foundation_court.
                If .appointFoundation = DBCommon.DocumentOnInproductionProcedure.Определением Then
                    result.Append(", определение от ")
                    result.Append(GetDate(.assigned_manager_date, Util.DateFormat.enLong)).Append(" ")
                    result.Append("по делу № ").Append(.verdict_id).Append(" ")
                    result.Append(contactDS.Contact(0).lastname)

                ElseIf .appointFoundation = DBCommon.DocumentOnInproductionProcedure.Постановлением Then
                    result.Append(", постановление от ")
                    result.Append(GetDate(.assigned_manager_date, Util.DateFormat.enLong)).Append(" ")
                    result.Append("по делу № ").Append(.verdict_id).Append(" ")
                    result.Append(.appoint_foundation_court)
                ElseIf .appointFoundation = DBCommon.DocumentOnInproductionProcedure.Решением AndAlso
                       .beginFoundation <> .appointFoundation Then
                    result.Append(", решение от ")
                    result.Append(GetDate(.assigned_manager_date, Util.DateFormat.enLong)).Append(" ")
                    result.Append("по делу № ").Append(.verdict_id).Append(" ")
                    result.Append(contactDS.Contact(0).lastname)

                End If
                result.Append(".")
                ' The next-session sentence appears only when a session date is stored.
                If Not .Isnext_session_dateNull() Then
                    result.Append(" Дата следующего заседания в Арбитражном суде назначена на ")
                    result.Append(Util.GetDate(.next_session_date, Util.DateFormat.enLong))
                End If

                result.Append(" Адрес для направления корреспонденции управляющему: ")

                result.Append(ManagerBO.GetManagerAddress(managerRow.manager_id, mngrDS)).Append(".")

                ' DefineParentId gives the parent procedure; Guid.Empty means there is none, so
                ' the procedure's own id is used. N adds a 30-day claims deadline, KP and OD a
                ' two-month one, and any other type adds no deadline sentence.
                Dim parentProcedureId As Guid = DefineParentId(.procedure_id)
                If parentProcedureId = Guid.Empty Then parentProcedureId = .procedure_id
                Select Case parentProcedureId
                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.N)
                        result.Append(" Требования кредиторов принимаются в течение 30 дней с даты опубликования настоящего объявления.")

                    Case DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP), DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD)
                        result.Append(" Требования кредиторов принимаются в течение двух месяцев с даты опубликования настоящего объявления.")
                End Select
                result.Append(" Юридический адрес должника: ")
                ' The legal address is composed in full form from the debtor's index, region, city
                ' and street fields.
                result.Append(StringUtils.Address(debtor.post_index, debtor.region1, debtor.city, debtor.a_address, StringUtils.AddressForm.enFull))
                result.Append(".")
            End If
        End With
        Return result.ToString()
    End Function
#End Region

#Region "GetTypeByParentId"

    ''' <summary>
    ''' Scans every member of ManagerProcedureType, compares parent_id with the GUID
    ''' DBCommon.GetGuid gives for it, and returns the first match. When nothing matches, Nothing
    ''' converts to the enum's zero value.
    ''' </summary>
    Public Shared Function GetTypeByParentId(ByVal parent_id As Guid) As DBCommon.ManagerProcedureType
        For Each mpt As Integer In [Enum].GetValues(GetType(DBCommon.ManagerProcedureType))
            Dim cur As DBCommon.ManagerProcedureType = mpt
            If parent_id = DBCommon.GetGuid(cur) Then
                Return cur
            End If
        Next
        Return Nothing
    End Function

#End Region

#Region "CheckDBNull"

    ''' <summary>
    ''' Reads a column of a typed DataRow by reflection and returns it as text, or IfNullReturn when
    ''' the column is null. The column type is taken from the last property, in reflection order,
    ''' whose name contains columnName. Because this is a substring test, a short name can also
    ''' match a longer property containing it. If no property name contains columnName, the
    ''' placeholder is returned at once.
    ''' </summary>
    Public Shared Function CheckDBNull(ByVal dtRow As DataRow, columnName As String, Optional ByVal IfNullReturn As String = "______") As String
        Dim dtType As Type = dtRow.GetType

        Dim checkType As Type = Nothing

        Dim dtProp As PropertyInfo() = dtType.GetProperties()

        For Each propRowType As PropertyInfo In dtProp
            If propRowType.Name.Contains(columnName) Then checkType = propRowType.PropertyType
        Next

        If checkType Is Nothing Then Return IfNullReturn

        ' Looks for a method whose lowercased name contains "is<column>null" and invokes it on the
        ' row. True returns the placeholder. False returns the value of the property named exactly
        ' columnName.
        Dim dtMet As MethodInfo() = dtType.GetMethods()
        For Each metRow As MethodInfo In dtMet

            If metRow.Name.ToLower().Contains(("Is" & columnName & "Null").ToLower()) Then
                If Not CType(metRow.Invoke(dtRow, Nothing), Boolean) Then


                    For Each propRow As PropertyInfo In dtProp

                        If propRow.Name = columnName Then

                            ' A DateTime is rendered with ToShortDateString, so its format follows
                            ' the current culture. For example, CheckDBNull(manprocRow,
                            ' "procedure_start", "___") with a stored start date returns that date
                            ' in short form.
                            If checkType.Name = "DateTime" Then
                                Return Convert.ToDateTime(propRow.GetValue(dtRow, Nothing)).ToShortDateString()
                            Else
                                Return propRow.GetValue(dtRow, Nothing).ToString()
                            End If

                        End If
                    Next
                Else
                    Return IfNullReturn
                End If
            End If
        Next

        ' Reached when no Is…Null method matched or no property has exactly columnName; the result
        ' is then an empty string, not the placeholder.
        Return String.Empty


    End Function

#End Region

#Region "GetLongFoundation"
    ''' <summary>
    ''' Обновленный метод для новой версии отчета московского АС
    ''' </summary>
    ''' <param name="manproc_id"></param>
    ''' <param name="deptor_id"></param>
    ''' <param name="manager_id"></param>
    ''' <returns></returns>
    ''' <remarks>Метод лучше разбить на подметоды, чтобы он был вообще читабелен</remarks>
    <Obsolete("This method is deprecated, use GALRIRIX.AMA.Data.ManagerProcedure.Controllers.MagerProcedureController.GetLongFoundation(...) instead.")>
    Public Shared Function GetLongFoundation(ByVal manproc_id As Guid, ByVal deptor_id As Guid, ByVal manager_id As Guid, _
                                             Optional ByVal isProcedureMessage As Boolean = False, _
                                             Optional ByVal isAddressShowInMessage As Boolean = True) As String

        Dim result As New StringBuilder

        ' Each row comes from its own lookup and is taken at index 0. The contact comes from the
        ' procedure's contact_id, and its lastname names the court in both foundation texts.
        Dim deptorRow As DeptorDS.DeptorRow = DeptorBO.GetById(deptor_id).Deptor(0)
        Dim managerRow As ManagerDS.ManagerRow = ManagerBO.GetById(manager_id).Manager(0)
        Dim manprocRow As ManagerProcedureDS.ManagerProcedureRow = GetByManProcId(manproc_id).ManagerProcedure(0)
        Dim contactRow As ContactDS.ContactRow = ContactBO.GetById(manprocRow.contact_id, Nothing, Nothing).Contact(0)

        ' The opening words come from the procedure's begin foundation. The same helper builds the
        ' appointment clause below, where False is passed in the last argument instead of True.
        Dim beginFoundationText As String = ManagerProcedureExtension.GetFoundationTextForEFRSB(manprocRow.beginFoundation, CheckDBNull(contactRow, "lastname", "____________"), manprocRow.begin_foundation_court, True)
        Dim procedureTypeStr = String.Empty
        Dim appointedManagerStr = String.Empty
        Dim applyForAssignmentManagerStr = String.Empty
        ' By default a single space joins the case number straight to the debtor. isEFRSBMessage
        ' is set only for the legal-entity procedure types.
        Dim forManagerIsForStr = " "
        Dim isEFRSBMessage = String.Empty
        Dim procedureType = DBCommon.GetProcedureType(manprocRow.procedure_id, Nothing)

        ' Select Case True runs the first case whose condition holds, and each pair (KP/KPN,
        ' OD/ODN, N/NN, VU/VUN) shares its wording. appointedManagerStr is lowercase with a
        ' leading space when the appointment has its own clause and follows the case number. It is
        ' capitalised when it opens managerInfo as a new sentence. Unlisted types leave all
        ' strings at their defaults.
        Select Case True
            Case procedureType = DBCommon.ManagerProcedureType.KP OrElse
                 procedureType = DBCommon.ManagerProcedureType.KPN
                procedureTypeStr = "открыто конкурсное производство"
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " конкурсным управляющим утвержден"
                Else
                    appointedManagerStr = "Конкурсным управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "конкурсному управляющему"
                isEFRSBMessage = "признано несостоятельным (банкротом), "
            Case procedureType = DBCommon.ManagerProcedureType.OD OrElse
                 procedureType = DBCommon.ManagerProcedureType.ODN
                procedureTypeStr = "открыто конкурсное производство"
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " конкурсным управляющим утвержден"
                Else
                    appointedManagerStr = "Конкурсным управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "конкурсному управляющему"
                isEFRSBMessage = "признано несостоятельным (банкротом) по упрощенной процедуре отсутствующего должника, "
            Case procedureType = DBCommon.ManagerProcedureType.N OrElse
                 procedureType = DBCommon.ManagerProcedureType.NN
                procedureTypeStr = "введена процедура наблюдения"
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " временным управляющим утвержден"
                Else
                    appointedManagerStr = "Временным управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "временному управляющему"
                forManagerIsForStr = " в отношении "
            Case procedureType = DBCommon.ManagerProcedureType.VU OrElse
                 procedureType = DBCommon.ManagerProcedureType.VUN
                procedureTypeStr = "введена процедура внешнего управления"
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " внешним управляющим утвержден"
                Else
                    appointedManagerStr = "Внешним управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "внешнему управляющему"
                forManagerIsForStr = " в отношении "
            Case procedureType = DBCommon.ManagerProcedureType.RD
                procedureTypeStr = "введена процедура реструктуризации долгов"
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " финансовым управляющим утвержден"
                Else
                    appointedManagerStr = "Финансовым управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "финансовому управляющему"
                forManagerIsForStr = " в отношении "
                ' For RD procedure messages the sentence is rephrased to "…по делу № X заявление о
                ' признании банкротом гражданина <debtor> (…) признано обоснованным и введена
                ' реструктуризация его долгов".
                If isProcedureMessage Then
                    procedureTypeStr = "признано обоснованным и введена реструктуризация его долгов"
                    forManagerIsForStr = " заявление о признании банкротом гражданина "
                End If
            Case procedureType = DBCommon.ManagerProcedureType.RI
                ' A debtor sex of False selects the feminine wording.
                If CBool(deptorRow.sex) = False Then
                    procedureTypeStr = "признана несостоятельной (банкротом) и введена процедура реализации имущества гражданина"
                Else
                    procedureTypeStr = "признан несостоятельным (банкротом) и введена процедура реализации имущества гражданина"
                End If
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " финансовым управляющим утвержден"
                Else
                    appointedManagerStr = "Финансовым управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "финансовому управляющему"

            Case procedureType = DBCommon.ManagerProcedureType.UD
                ' UD takes its phrase from GetDeceasedFoundation, which may also append a separate
                ' sentence about the deceased-debtor document.
                procedureTypeStr = GetDeceasedFoundation(manprocRow, deptorRow)
                If Not manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
                    appointedManagerStr = " финансовым управляющим утвержден"
                Else
                    appointedManagerStr = "Финансовым управляющим утвержден"
                End If
                applyForAssignmentManagerStr = "финансовому управляющему"

        End Select

        ' For a female manager the participle gains "а", so "утвержден" becomes "утверждена".
        If managerRow.sex = False Then appointedManagerStr &= "а"

        Dim forManager As String = String.Empty
        ' The SRO name is converted to the nominative case only when memberof is set. Otherwise
        ' forManager stays empty and the text reads "член  (ОГРН …".
        If (Not managerRow.IsmemberofNull() AndAlso Not String.IsNullOrEmpty(managerRow.memberof)) Then
            forManager = StringUtils.GetTextToPadezh(managerRow.memberof, Padezh.именительный)
        End If
        Dim memberOfText As String = " - член " & forManager & " (ОГРН " & CheckDBNull(managerRow, "sro_ogrn", "________________") & ", " &
                                     "ИНН " & CheckDBNull(managerRow, "sro_inn", "____________") & ", " &
                                     "адрес: " & CheckDBNull(managerRow, "sro_address", "____________") & ")."

        Dim deptorAddressText As String
        ' When all four registration address parts are empty strings, region2 is used as the
        ' actual place of residence. A deregistered UD debtor then overrides either form with the
        ' deregistration wording.
        If deptorRow.post_index = String.Empty AndAlso deptorRow.region1 = String.Empty AndAlso deptorRow.city = String.Empty AndAlso deptorRow.a_address = String.Empty Then
            deptorAddressText = ", фактическое место жительства: " & deptorRow.region2
        Else
            deptorAddressText = ", адрес регистрации по месту жительства: " & StringUtils.Address(deptorRow.post_index, deptorRow.region1, deptorRow.city, deptorRow.a_address, StringUtils.AddressForm.enFull)
        End If

        If procedureType = DBCommon.ManagerProcedureType.UD AndAlso deptorRow.deregistred Then
            deptorAddressText = ", адрес регистрации по месту жительства: снят с регистрации в связи со смертью"
        End If

        ' The correspondence address falls back in order: c_address, then the composed a_* fields,
        ' then a placeholder.
        Dim managerAddress As String = CheckDBNull(managerRow, "c_address", String.Empty)

        If String.IsNullOrEmpty(managerAddress) Then
            managerAddress = StringUtils.Address(managerRow.a_index, managerRow.a_region, managerRow.a_city, managerRow.a_address, StringUtils.AddressForm.enFull)
        End If

        If String.IsNullOrEmpty(managerAddress) Then
            managerAddress = "____________"
        End If

        Dim showAddressStr As String = String.Empty
        ' With isAddressShowInMessage False the manager address is never added. Individual-debtor
        ' procedure messages also clear it further down.
        If isAddressShowInMessage Then
            showAddressStr &= ", адрес для направления корреспонденции " & applyForAssignmentManagerStr & ": " & managerAddress
        End If

        ' StringUtils.FullName takes first, middle and last name in that order. An empty result
        ' becomes a placeholder.
        Dim manFio As String = StringUtils.FullName(CheckDBNull(managerRow, "firstname", String.Empty), CheckDBNull(managerRow, "middlename", String.Empty), CheckDBNull(managerRow, "lastname", String.Empty))

        If String.IsNullOrEmpty(manFio) Then
            manFio = "____________"
        End If

        ' Det holds the opening: foundation text, the start date as a short date, an optional
        ' resolution date, the case number and the connector chosen above.
        Dim Det As String = beginFoundationText & " от " & CheckDBNull(manprocRow, "procedure_start", "____________") & " г. "
        If Not manprocRow.Isproc_start_resoluteNull() Then
            Det &= "(резолютивная часть объявлена " & manprocRow.proc_start_resolute.ToShortDateString() & " г.) "
        End If
        Det &= "по делу № " & CheckDBNull(manprocRow, "verdict_def_id", "____________") & forManagerIsForStr

        'Здесь собираем информацию о фио должнике, ОГРН, ИНН, 
        If procedureType = DBCommon.ManagerProcedureType.RD OrElse
            procedureType = DBCommon.ManagerProcedureType.RI OrElse
            procedureType = DBCommon.ManagerProcedureType.UD Then

            ' Individual debtors (RD, RI, UD) are described by name and personal data. RI and UD
            ' use the raw full name. RD uses the declined name in the nominative case, or a
            ' placeholder when all name parts are empty.
            Dim fullDeptorName As String = StringUtils.FullName(CheckDBNull(deptorRow, "first_name", String.Empty),
                                                                CheckDBNull(deptorRow, "middle_name", String.Empty),
                                                                CheckDBNull(deptorRow, "last_name", String.Empty))
            Dim debtorName As String = String.Empty
            If procedureType = DBCommon.ManagerProcedureType.RI OrElse
                procedureType = DBCommon.ManagerProcedureType.UD Then
                debtorName = IIf(fullDeptorName = String.Empty, "____________", fullDeptorName)
            End If

            If procedureType = DBCommon.ManagerProcedureType.RD Then
                If fullDeptorName = String.Empty Then
                    debtorName = "____________"
                Else
                    debtorName = DeclensionUtils.GetFullName(DebtorDeclension.GetNameDeclension(deptorRow, Nothing, Nothing), Padezh.именительный)
                End If
            End If

            If isProcedureMessage Then
                showAddressStr = String.Empty
            End If

            ' The debtor block is one parenthesised group: birth date, birthplace, death date for
            ' UD, masked SNILS, INN, OGRNIP when present, address and former names. The procedure
            ' phrase then closes the sentence with ". ".
            Dim debtorInfo As New StringBuilder()
            Dim snils As String = "________________"
            If Not deptorRow.IssnilsNull() AndAlso Not String.IsNullOrEmpty(deptorRow.snils) Then
                snils = GetSnilsWithMask(deptorRow.snils)
            End If

            debtorInfo.Append(debtorName)
            debtorInfo.AppendFormat(" (дата рождения: {0} г.", CheckDBNull(deptorRow, "date_birth", "____________"))
            debtorInfo.AppendFormat(", место рождения: {0}", CheckDBNull(deptorRow, "place_birth", "____________"))
            If procedureType = DBCommon.ManagerProcedureType.UD Then
                debtorInfo.AppendFormat(", дата смерти: {0} г.", CheckDBNull(deptorRow, "date_death", "____________"))
            End If
            debtorInfo.AppendFormat(", СНИЛС {0}", snils)
            debtorInfo.AppendFormat(", ИНН {0}", CheckDBNull(deptorRow, "inn", "____________"))
            If Not deptorRow.IsogrnNull() AndAlso Not String.IsNullOrEmpty(deptorRow.ogrn) Then
                debtorInfo.AppendFormat(", ОГРНИП {0}", deptorRow.ogrn)
            End If
            debtorInfo.Append(deptorAddressText)
            If Not deptorRow.Isprevious_fio_listNull() AndAlso Not String.IsNullOrEmpty(deptorRow.previous_fio_list) Then
                Dim form = Deptor.PreviousFIOFormulation.GetFullFormulation(deptorRow, True)
                If Not String.IsNullOrEmpty(form) Then
                    debtorInfo.AppendFormat(", {0}", form)
                End If
            End If
            debtorInfo.Append(")")
            debtorInfo.AppendFormat(" {0}. ", procedureTypeStr)

            Det = Det & debtorInfo.ToString()
        Else
            ' Legal-entity debtors get name, OGRN, INN and an address from GetFullAddress,
            ' followed by the bankruptcy phrase and the procedure phrase.
            Det = Det &
                  deptorRow.name & " (ОГРН " & CheckDBNull(deptorRow, "ogrn", "________________") & ", " &
                  "ИНН " & CheckDBNull(deptorRow, "inn", "____________") & ", " &
                  "адрес: " & GetFullAddress(deptorRow) & ") " &
                  isEFRSBMessage &
                  procedureTypeStr & ". "
            If isProcedureMessage AndAlso isAddressShowInMessage = False Then
                showAddressStr = String.Empty
            End If
        End If

        ' Здесь собираем информацию об управляющем, ФИО.. ОГРН, ИНН..
        Dim snilsManager As String = "________________"
        ' The manager's SNILS is masked when present, otherwise a placeholder is used.
        If Not managerRow.IssnilsNull() AndAlso Not String.IsNullOrEmpty(managerRow.snils) Then
            snilsManager = GetSnilsWithMask(managerRow.snils)
        End If
        Dim managerInfo As New StringBuilder()
        ' When the appointment matches the beginning, managerInfo opens with the capitalised
        ' appointment wording as a new sentence after Det's ". ". Otherwise it cites the
        ' appointment document with its date, optional resolution date and the verdict_def_id case
        ' number. The lowercase appointment wording then follows after a leading space.
        If manprocRow.IsAppointFondationMatchWithBeginFoundation(procedureType) Then
            managerInfo.Append(appointedManagerStr)
        Else
            Dim assignManagerDate = manprocRow.assigned_manager_date.ToShortDateString()
            Dim appointFoundationText As String = ManagerProcedureExtension.GetFoundationTextForEFRSB(manprocRow.appointFoundation, CheckDBNull(contactRow, "lastname", "____________"), manprocRow.appoint_foundation_court, False)
            managerInfo.AppendFormat("{0} от {1} г.", appointFoundationText, manprocRow.assigned_manager_date.ToShortDateString())
            If Not manprocRow.Isassigned_manager_resoluteNull() Then
                managerInfo.Append(" (резолютивная часть объявлена " + manprocRow.assigned_manager_resolute.ToShortDateString() + " г.)")
            End If
            managerInfo.Append(" по делу № " + manprocRow.verdict_def_id + appointedManagerStr)
        End If

        'Здесь соединяем результирующий текст
        Dim managerText As String = managerInfo.ToString() & " " & manFio &
              " (ИНН " & CheckDBNull(managerRow, "inn", "____________") & ", " &
              "СНИЛС " & snilsManager & showAddressStr & ")" &
              memberOfText

        result.Append(Det)
        result.Append(managerText)

        Return result.ToString()
    End Function
#End Region

    ''' <summary>
    ''' Returns the gendered "recognised bankrupt, property sale introduced" phrase plus a clause
    ''' stating that the deceased-citizen rules of the bankruptcy law apply. A debtor sex of False
    ''' selects the feminine form.
    ''' </summary>
    Public Shared Function GetDeceasedFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow, debtorRow As DeptorDS.DeptorRow) As String
        Dim procedureTypeStr As String = Nothing

        If debtorRow.sex = False Then
            procedureTypeStr = "признана несостоятельной (банкротом) и введена процедура реализации имущества гражданина"
        Else
            procedureTypeStr = "признан несостоятельным (банкротом) и введена процедура реализации имущества гражданина"
        End If

        ' When the deceased foundation matches the beginning, the law clause is appended to the
        ' same sentence and ends with a period. Otherwise a separate sentence cites the
        ' deceased-debtor document.
        If manProcRow.IsDeceasedFondationMatchWithBeginFoundation() Then
            procedureTypeStr &= ", при банкротстве должника применены правила параграфа 4 «Особенности рассмотрения дела о банкротстве гражданина в случае его смерти» главы X Федерального закона от 26.10.2002 N 127-ФЗ «О несостоятельности (банкротстве)»."
        Else
            ' A placeholder date is used when no deceased foundation date is stored.
            Dim assignManagerDate = "__.__.____ г."
            If Not manProcRow.Isdeceased_foundation_dateNull() Then
                assignManagerDate = manProcRow.deceased_foundation_date.ToShortDateString()
            End If


            ' The contact is loaded again here because only the procedure row is passed in; its
            ' row 0 must exist.
            Dim contactRow As ContactDS.ContactRow = ContactBO.GetById(manProcRow.contact_id, Nothing, Nothing).Contact(0)
            Dim deceasedFoundationText As String = ManagerProcedureExtension.GetFoundationTextForEFRSB(manProcRow.deceased_foundation, CheckDBNull(contactRow, "lastname", "____________"), manProcRow.deceased_foundation_court, True)
            Dim resoliuteText As String = String.Empty

            If Not manProcRow.Isdeceased_resolution_dateNull() Then
                resoliuteText = " (резолютивная часть объявлена " + manProcRow.deceased_resolution_date.ToShortDateString() + ")"
            End If
            procedureTypeStr &= ". " & deceasedFoundationText & " от " & assignManagerDate & resoliuteText & " по делу № " & manProcRow.verdict_def_id & " при банкротстве должника применены правила параграфа 4 «Особенности рассмотрения дела о банкротстве гражданина в случае его смерти» главы X Федерального закона от 26.10.2002 N 127-ФЗ «О несостоятельности (банкротстве)»"

        End If

        Return procedureTypeStr
    End Function

    Private Shared Function GetFullAddress(ByVal deptorRow As DeptorDS.DeptorRow) As String
        ' Missing index, region and street become placeholders, while a missing city starts out
        ' empty.
        Dim post_index As String = CheckDBNull(deptorRow, "post_index", "____________")
        Dim region1 As String = CheckDBNull(deptorRow, "region1", "____________")
        Dim city As String = CheckDBNull(deptorRow, "city", String.Empty)
        Dim a_address As String = CheckDBNull(deptorRow, "a_address", "____________")
        ' An empty city stays empty only when RegionAddressHelper finds the debtor's region and
        ' reports it as a federal city. Otherwise, including when no region info is found, the
        ' city becomes a placeholder.
        If String.IsNullOrEmpty(city) Then
            Dim regionInfo As RegionInfo = RegionAddressHelper.GetRegionInfo(deptorRow, True)
            If regionInfo Is Nothing OrElse (Not RegionAddressHelper.IsFederalCity(regionInfo.Name)) Then city = "____________"

        End If
        Return StringUtils.GetFullAddress(post_index, region1, city, a_address)
    End Function

    ''' <summary>
    ''' Splits on spaces and hyphens and, when exactly four groups result, rejoins them as "a-b-c
    ''' d". For example, "123 456 789 01" gives "123-456-789 01". Other shapes are returned
    ''' unchanged, and a Nothing argument cannot be split.
    ''' </summary>
    Public Shared Function GetSnilsWithMask(ByVal snils As String) As String
        Dim resultSnils As String = snils
        Dim snilsArray = snils.Split(" "c, "-"c)
        If snilsArray.Count() = 4 Then
            resultSnils = String.Format("{0}-{1}-{2} {3}", snilsArray(0), snilsArray(1), snilsArray(2), snilsArray(3))
        End If
        Return resultSnils
    End Function

    ''' <summary>
    ''' Returns a fragment meant to follow a clause without a final period. It is either a short ",
    ''' при банкротстве…" clause or a new sentence starting with ". ". judgeGenitive names the court
    ''' for definition and decision documents.
    ''' </summary>
    Public Shared Function GetTextForDeceasedFoundation(manProcRow As ManagerProcedureDS.ManagerProcedureRow, judgeGenitive As String) As String

        Dim deceasedfoundation_text As String = String.Empty
        Dim isStartDateEqualsToResolutionDate As Boolean = False


        ' The resolution dates count as equal when both are null, or when both are set and
        ' identical.
        If (manProcRow.Isproc_start_resoluteNull() AndAlso manProcRow.Isdeceased_resolution_dateNull()) OrElse
           (Not manProcRow.Isproc_start_resoluteNull() AndAlso Not manProcRow.Isdeceased_resolution_dateNull() AndAlso manProcRow.proc_start_resolute = manProcRow.deceased_resolution_date) Then
            isStartDateEqualsToResolutionDate = True
        End If

        ' Only when document kind, date, court and resolution date all match the beginning is the
        ' short same-sentence clause returned.
        If manProcRow.deceased_foundation = manProcRow.beginFoundation AndAlso
           manProcRow.procedure_start = manProcRow.deceased_foundation_date AndAlso
           manProcRow.begin_foundation_court = manProcRow.deceased_foundation_court AndAlso isStartDateEqualsToResolutionDate Then
            deceasedfoundation_text &= ", при банкротстве должника применены правила параграфа 4 «Особенности рассмотрения дела о банкротстве гражданина в случае его смерти» главы X Федерального закона от 26.10.2002 N 127-ФЗ «О несостоятельности (банкротстве)». "

            Return deceasedfoundation_text
        End If

        ' A deceased_foundation of 2 opens with a resolution naming the court in the nominative
        ' case, 1 with a definition, and 0 with a decision naming judgeGenitive. Any other value
        ' adds no opening words.
        Select Case manProcRow.deceased_foundation
            Case Is = 2
                deceasedfoundation_text &= ". Постановлением " & StringUtils.GetTextToPadezh(manProcRow.deceased_foundation_court, Padezh.именительный)
            Case Is = 1
                deceasedfoundation_text &= ". Определением " & judgeGenitive
            Case Is = 0
                deceasedfoundation_text &= ". Решением " & judgeGenitive
        End Select

        ' The document date and the resolution date are each appended only when stored.
        If (Not manProcRow.Isdeceased_foundation_dateNull()) Then deceasedfoundation_text &= " от " & manProcRow.deceased_foundation_date.ToShortDateString() & " г."

        If (Not manProcRow.Isdeceased_resolution_dateNull()) Then
            deceasedfoundation_text &= " (резолютивная часть объявлена "
            deceasedfoundation_text &= manProcRow.deceased_resolution_date.ToShortDateString() & " г.)"
        End If

        deceasedfoundation_text &= " по делу № " & manProcRow.verdict_def_id
        deceasedfoundation_text &= " при банкротстве должника применены правила параграфа 4 «Особенности рассмотрения дела о банкротстве гражданина в случае его смерти» главы X Федерального закона от 26.10.2002 N 127-ФЗ «О несостоятельности (банкротстве)». "

        Return deceasedfoundation_text

    End Function

    ''' <summary>
    ''' Возвращает текст с правилами направления заявки на участие в торгах необходимый для заполнения поля формы заявки
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTradeRuleMessage() As String
        ' Returns the same fixed text on every call: the rules for submitting an auction
        ' application, used to fill a form field.
        Return "Заявка на участие в торгах направляется с помощью программно-аппаратных средств сайта электронной площадки, в форме электронного сообщения, подписанного квалифицированной электронной подписью заявителя. Заявка на участие в торгах составляется в произвольной форме на русском языке и должна содержать следующие сведения: 1) наименование, организационно-правовую форму, место нахождения, почтовый адрес заявителя (для юридического лица), фамилию, имя, отчество, паспортные данные, сведения о месте жительства заявителя (для физического лица); 2) номер контактного телефона, адрес электронной почты заявителя; 3) сведения о наличии или об отсутствии заинтересованности заявителя по отношению к должнику, кредиторам, арбитражному управляющему и о характере этой заинтересованности, сведения об участии в капитале заявителя арбитражного управляющего, а также саморегулируемой организации арбитражных управляющих, членом или руководителем которой является арбитражный управляющий."
    End Function
#End Region


End Class
End Namespace
