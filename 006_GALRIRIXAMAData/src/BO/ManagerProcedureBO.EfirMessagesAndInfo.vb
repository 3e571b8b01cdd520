' Builds Russian-language notice texts and lookup objects from a bankruptcy manager procedure row:
' a sale-at-auction announcement, a procedure announcement, and anonymous objects describing
' linked contacts and the procedure's dates and founding documents. Each builder starts from a
' ManagerProcedureRow and loads the debtor, manager, court contact and procedure rows through the
' BO GetById helpers. It turns each nullable column into either its text or an underscore
' placeholder, then splices those values into fixed templates whose branches depend on the
' procedure type GUID compared against DBCommon.GetGuid. The class keeps no state between calls.
' Two members only throw, and one writes a JSON column through the DAO.
Imports System.Text
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain
Imports log4net
Imports GALRIRIX.AMA.Domain.Declension
Imports AMA.NameDeclension.Core
Imports GALRIRIX.AMA.Data.BO.Deptor
Imports GALRIRIX.AMA.Data.DB
Imports System.Windows.Forms


Namespace BO
Partial Public Class ManagerProcedureBO
    ''' <summary>
    ''' Assembles the trade notice in two sentences, organiser first and then manager, and appends
    ''' lotInfo verbatim. When the procedure has no debtor or no court contact, it returns an empty
    ''' string instead of a partial text. isKommersant only switches the procedure start date from
    ''' long to short date format.
    ''' </summary>
    <Obsolete("This method is deprecated, use GALRIRIX.AMA.Data.ManagerProcedure.Controllers.MagerProcedureController.GetTradeMessageForEfir(...) instead.")>
    Public Shared Function GetTradeMessageForEfir(managerProc As ManagerProcedureDS.ManagerProcedureRow, lotInfo As String, Optional isKommersant As Boolean = False) As String
        ' The result accumulates here. If the early return below fires, nothing has been appended
        ' yet, so the caller gets "".
        Dim sMain As New StringBuilder()

        Dim contact As ContactDS.ContactRow = Nothing
        ' Guid.Empty means no linked contact, so the lookup is skipped and contact stays Nothing.
        ' With a non-empty id, Contact(0) assumes the row exists; an empty table would throw
        ' IndexOutOfRangeException.
        If managerProc.contact_id <> Guid.Empty Then
            contact = ContactBO.GetById(managerProc.contact_id).Contact(0)
        End If

        Dim deptor As DeptorDS.DeptorRow = Nothing
        If managerProc.deptor_id <> Guid.Empty Then
            deptor = DeptorBO.GetById(managerProc.deptor_id).Deptor(0)
        End If
        ' Both rows are required by every later template. Without either one, the empty builder is
        ' returned.
        If deptor Is Nothing OrElse contact Is Nothing Then Return sMain.ToString

        Dim deptorFIO As String = String.Empty
        ' For RI and UD the debtor name is run through DebtorDeclension and GetFullName with
        ' Padezh.Rodit. All other types use the stored name unchanged. In every case a null name
        ' becomes the underscore placeholder.
        If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) Then
            Dim debtorNameDeclension = DebtorDeclension.GetNameDeclension(deptor)
            If Not deptor.IsnameNull Then
                deptorFIO = Global.AMA.NameDeclension.Core.DeclensionUtils.GetFullName(debtorNameDeclension, Padezh.Rodit)
            Else
                deptorFIO = "________________"
            End If
        Else
            If Not deptor.IsnameNull Then
                deptorFIO = deptor.name
            Else
                deptorFIO = "________________"
            End If
        End If

        Dim deptorOgrn As String

        deptorOgrn = String.Empty
        If Not deptor.IsogrnNull Then
            deptorOgrn = deptor.ogrn
        Else
            deptorOgrn = "____________"
        End If

        Dim deptorInn As String

        deptorInn = String.Empty
        If Not deptor.IsinnNull Then
            deptorInn = deptor.inn
        Else
            deptorInn = "____________"
        End If

        Dim deptorPlaceBirth As String
        deptorPlaceBirth = String.Empty
        If Not deptor.Isplace_birthNull Then
            deptorPlaceBirth = deptor.place_birth
        Else
            deptorPlaceBirth = "________________"
        End If

        Dim sDeptorDateBirth As String = String.Empty

        If Not deptor.Isdate_birthNull Then
            ' ToShortDateString follows the current thread culture, so the text format of the date
            ' depends on the machine's regional settings.
            sDeptorDateBirth = deptor.date_birth.ToShortDateString()
        Else
            sDeptorDateBirth = "________________"
        End If

        Dim sDeptorDateDeath As String = String.Empty

        If Not deptor.Isdate_deathNull Then
            sDeptorDateDeath = deptor.date_death.ToShortDateString()
        Else
            sDeptorDateDeath = "________________"
        End If

        Dim sDeptorSnils As String

        sDeptorSnils = String.Empty
        If Not deptor.IssnilsNull Then
            sDeptorSnils = deptor.snils
        Else
            sDeptorSnils = "________________"
        End If

        Dim sDeptorAddress As String

        sDeptorAddress = String.Empty
        ' The address is built whenever at least one of the four parts is non-null. The
        ' placeholder is used only when all four are null.
        If Not (deptor.Ispost_indexNull And deptor.Isregion1Null And deptor.IscityNull And deptor.Isa_addressNull) Then
            sDeptorAddress = StringUtils.Address(deptor.post_index, deptor.region1, deptor.city, deptor.a_address, StringUtils.AddressForm.FULL)
        Else
            sDeptorAddress = "____________"
        End If

        ' For UD with a deregistered debtor, this fixed phrase replaces the address computed
        ' above. The phrase therefore ends up in the "регистрация по месту жительства" slot.
        If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) And deptor.deregistred Then
            sDeptorAddress = "снят с регистрации в связи со смертью"
        End If

        Dim sVerdictDate As String = String.Empty

        If Not managerProc.Isdeclaration_dateNull Then
            sVerdictDate = managerProc.declaration_date.ToShortDateString
        End If

        Dim verdictFIO As String

        verdictFIO = String.Empty
        If Not contact.IslastnameNull Then
            ' The contact's lastname goes through GetRP, so it is changed only when the Morpher
            ' setting is on and the analyser recognises the word.
            verdictFIO = GetRP(contact.lastname)
        Else
            verdictFIO = "____________"
        End If

        Dim verdictID As String

        verdictID = String.Empty
        If Not managerProc.Isverdict_idNull Then
            verdictID = managerProc.verdict_id
        Else
            verdictID = "________________"
        End If

        Dim sProcStart As String

        sProcStart = String.Empty
        If Not managerProc.Isprocedure_startNull Then
            ' Kommersant text uses the short date (for example 05.03.2021 under a Russian
            ' culture). Any other text uses the long date form of the same culture.
            If isKommersant Then
                sProcStart = managerProc.procedure_start.ToShortDateString
            Else
                sProcStart = managerProc.procedure_start.ToLongDateString
            End If
        Else
            ' The placeholder keeps the shape of a written-out date, so a missing start date still
            ' leaves a fillable gap in the notice.
            sProcStart = "«__» _____ 20__ г."
        End If

        Dim sCompanyAndType As String

        sCompanyAndType = String.Empty
        Dim sProcName As String = String.Empty
        ' If the procedure row is missing, both sCompanyAndType and sProcName stay empty, and the
        ' notice opens with "Организатор торгов - " followed directly by the name.
        Dim psc As ProcedureDS = ProcedureBO.GetById(managerProc.procedure_id)
        If psc.Procedure.Count > 0 Then
            sCompanyAndType = psc.Procedure(0).managertitle.ToLower
            ' UD always uses the fixed phrase. Other types take padezh_name from the procedure
            ' row.
            If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) Then
                sProcName = "реализации имущества"
            Else
                sProcName = psc.Procedure(0).padezh_name
            End If
        End If

        ' By this point the early return has guaranteed both deptor and contact, so this block
        ' runs on every path that reaches it.
        If deptor IsNot Nothing AndAlso contact IsNot Nothing AndAlso managerProc IsNot Nothing Then
            Dim sb As StringBuilder = New StringBuilder

            ' определение должника
            ' если ДП, то его надо более полно идентифицировать, берем из справки
            If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) Then
                ' Previous names are appended at the end of the identification block with a
                ' leading ", ". This happens only when GetFullFormulation returns non-empty text,
                ' so an empty column adds nothing.
                Dim previousFioList = String.Empty
                If Not deptor.Isprevious_fio_listNull AndAlso Not String.IsNullOrEmpty(deptor.previous_fio_list) Then
                    previousFioList = PreviousFIOFormulation.GetFullFormulation(deptor, True)
                    If Not String.IsNullOrEmpty(previousFioList) Then
                        previousFioList = ", " & previousFioList
                    End If
                End If

                ' UD inserts the death date between place of birth and СНИЛС. RI uses the same
                ' template without it.
                If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) Then
                    sb.AppendFormat("дата рождения: {0}, место рождения: {1}, дата смерти: {2}, СНИЛС: {3}, ИНН {4}", sDeptorDateBirth, deptorPlaceBirth, sDeptorDateDeath, sDeptorSnils, deptorInn)
                Else
                    sb.AppendFormat("дата рождения: {0}, место рождения: {1}, СНИЛС: {2}, ИНН {3}", sDeptorDateBirth, deptorPlaceBirth, sDeptorSnils, deptorInn)
                End If

                ' ОГРНИП appears only when a real ogrn is stored. The underscore placeholder is
                ' never printed here, unlike the ОГРН slot in the non-RI/UD branch.
                If Not deptor.IsogrnNull AndAlso Not String.IsNullOrEmpty(deptor.ogrn) Then
                    sb.AppendFormat(", ОГРНИП {0}", deptor.ogrn)
                End If

                sb.AppendFormat(", регистрация по месту жительства: {0}{1}", sDeptorAddress, previousFioList)
            Else
                ' Non-RI/UD debtors are identified by ОГРН, ИНН and address. Each value is either
                ' real or the placeholder prepared above.
                sb.AppendFormat("ОГРН {0}, ИНН {1}, адрес {2}", deptorOgrn, deptorInn, sDeptorAddress)
            End If

            ' The debtor identification in sb fills the parentheses. For example, with
            ' sCompanyAndType "x", deptorFIO "N", sb "S", verdictFIO "C", sProcStart "D",
            ' verdictID "K" and sProcName "P", the result is "Организатор торгов - x N (S,
            ' решением C от D по делу № K введена процедура P) – ".
            sMain.Append(String.Format("Организатор торгов - {0} {1} ({2}, решением {3} от {4} по делу № {5} введена процедура {6}) – ", sCompanyAndType, deptorFIO, sb, verdictFIO, sProcStart, verdictID, sProcName))

            ' определение управляющего
            Dim manager As ManagerDS.ManagerRow = ManagerBO.GetById(managerProc.manager_id).Manager(0)

            Dim sManagerFIO As String

            sManagerFIO = String.Empty
            ' The name is built when any of the three parts is set. When all are null it stays
            ' empty, with no placeholder, unlike the other manager fields.
            If Not (manager.IsfirstnameNull And manager.IsmiddlenameNull And manager.IslastnameNull) Then
                sManagerFIO = StringUtils.FullName(manager.firstname, manager.middlename, manager.lastname)
            End If

            Dim sContactAddress As String

            sContactAddress = String.Empty
            ' The presence test looks at the four a_ columns, but the printed value is c_address.
            If Not (manager.Isa_indexNull And manager.Isa_regionNull And manager.Isa_cityNull And manager.Isa_addressNull) Then
                sContactAddress = manager.c_address
            Else
                sContactAddress = "________"
            End If

            Dim sContactINN As String

            sContactINN = String.Empty
            If Not manager.IsinnNull Then
                sContactINN = manager.inn
            Else
                sContactINN = "____________"
            End If

            Dim sContactSnils As String
            sContactSnils = String.Empty
            If Not manager.IssnilsNull Then
                ' The stored СНИЛС is passed through GetSnilsWithMask before printing.
                sContactSnils = GetSnilsWithMask(manager.snils)
            Else
                sContactSnils = "________"
            End If

            Dim sContactIndex As String

            sContactIndex = String.Empty
            If Not manager.Isa_indexNull Then
                sContactIndex = manager.a_index.ToString()
            End If

            Dim sContactPhone As String

            sContactPhone = String.Empty
            If Not manager.IsphoneNull Then
                sContactPhone = manager.phone
            Else
                sContactPhone = "____________"
            End If

            Dim sMemberof As String

            sMemberof = String.Empty
            ' The SRO name is taken from shortsro if present, otherwise from memberof. Either one
            ' is declined with Padezh.Rodit through GetSroNameToPadezh. The placeholder is used
            ' only when both are null.
            If Not manager.IsshortsroNull Then
                sMemberof = ManagerBO.GetSroNameToPadezh(manager.shortsro, Padezh.Rodit)
            ElseIf Not manager.IsmemberofNull Then
                sMemberof = ManagerBO.GetSroNameToPadezh(manager.memberof, Padezh.Rodit)
            Else
                sMemberof = "____________"
            End If

            Dim sSroOgrn As String

            sSroOgrn = String.Empty
            If Not manager.Issro_ogrnNull Then
                sSroOgrn = manager.sro_ogrn
            Else
                sSroOgrn = "____________"
            End If

            Dim sSroINN As String

            sSroINN = String.Empty
            If Not manager.Issro_innNull Then
                sSroINN = manager.sro_inn
            Else
                sSroINN = "____________"
            End If

            Dim sSroAddress As String

            sSroAddress = String.Empty
            If Not manager.Issro_addressNull Then
                sSroAddress = manager.sro_address
            Else
                sSroAddress = "________"
            End If

            Dim sEmail As String

            sEmail = String.Empty
            If Not manager.IsemailNull Then
                sEmail = manager.email
            Else
                sEmail = "____________"
            End If

            ' The second sentence names the manager, their contacts and SRO details, and repeats
            ' deptorFIO as the seller. It ends with ". " so the lot text appended next starts
            ' after a space.
            sMain.Append(String.Format("{0} (ИНН {1}, СНИЛС {2}, почтовый адрес: {3}, адрес электронной почты: {4}, контактный номер {5}) - член {6} (ОГРН {7}, ИНН {8}, адрес: {9}), сообщает о продаже имущества {10} на электронных торгах в форме открытого аукциона с открытой формой представления предложений о цене. ",
                                       sManagerFIO, sContactINN, sContactSnils, sContactAddress, sEmail, sContactPhone, sMemberof, sSroOgrn, sSroINN, sSroAddress, deptorFIO))

            ' lotInfo is appended as given, with no escaping or trimming.
            sMain.Append(lotInfo)
        End If


        Return sMain.ToString
    End Function

    ''' <summary>
    ''' Builds the procedure notice. It starts with the foundation text from GetLongFoundation and
    ''' then adds type-specific paragraphs on new lines: creditor claim terms, the manager's mailing
    ''' address, and the court session time and place. Types not listed in the Select add nothing
    ''' after the foundation text.
    ''' </summary>
    <Obsolete("This method is deprecated, use GALRIRIX.AMA.Data.ManagerProcedure.Controllers.MagerProcedureController.GetProcedureMessageForEfir(...) instead.")>
    Public Shared Function GetProcedureMessageForEfir(managerProc As ManagerProcedureDS.ManagerProcedureRow) As String

        Dim mainText As New StringBuilder

        ' Unlike GetTradeMessageForEfir, there is no Guid.Empty check. The manager and debtor rows
        ' must exist, or indexing the first row throws.
        Dim manager As ManagerDS.ManagerRow = ManagerBO.GetById(managerProc.manager_id).Manager(0)
        Dim deptor As DeptorDS.DeptorRow = DeptorBO.GetById(managerProc.deptor_id).Deptor(0)
        Dim contact As ContactDS = ContactBO.GetById(managerProc.contact_id)

        ' These placeholders survive into the text whenever next_session_date is null, for example
        ' "назначено на __.__.____ г. в __ ч. __ мин.".
        Dim nextSessionDate As String = "__.__.____"
        Dim nextSessionHour As String = "__"
        Dim nextSessionMinute As String = "__"

        If Not managerProc.Isnext_session_dateNull Then
            nextSessionDate = managerProc.next_session_date.ToShortDateString

            ' A stored midnight (00:00) is treated as "time unknown" and keeps the "__"
            ' placeholders. Minutes are zero-padded but hours are not: 09:05 prints as "9 ч. 05
            ' мин.", and 14:30 as "14 ч. 30 мин.".
            If managerProc.next_session_date.Hour > 0 OrElse managerProc.next_session_date.Minute > 0 Then
                nextSessionHour = managerProc.next_session_date.Hour.ToString
                nextSessionMinute = managerProc.next_session_date.Minute.ToString
                If nextSessionMinute.Length = 1 Then
                    nextSessionMinute = "0" & nextSessionMinute
                End If

            End If
        End If

        ' The session place is the court contact's address without the post index. Without a
        ' contact row a placeholder is used.
        Dim sSessionPlace As String = If(contact.Contact.Count > 0, StringUtils.Address(String.Empty, contact.Contact(0).region1, contact.Contact(0).city, contact.Contact(0).a_address, StringUtils.AddressForm.FULL), "________")

        ' sFoundation stays True only for procedure types outside the nine listed (for example VU
        ' or VUN). Its value is passed unchanged as the last argument to GetLongFoundation.
        Dim sFoundation As Boolean = True
        If (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.N))) OrElse
           (managerProc.procedure_id.Equals((DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN)))
           ))))))))) Then
            sFoundation = False
        End If

        'Первый слой//
        mainText.Append(ManagerProcedureBO.GetLongFoundation(managerProc.manproc_id, managerProc.deptor_id, managerProc.manager_id, True, sFoundation))

        Dim registryCloseDate As String = "__.__.____ г."

        ' The date is suffixed with " г." here, so the templates below insert it without adding
        ' the suffix themselves.
        If Not managerProc.Isregistryclose_dateNull Then
            registryCloseDate = managerProc.registryclose_date.ToShortDateString + " г."
        End If

        ' GetProcedureType maps the GUID back to the enum that drives the Select Case below.
        Dim procedureType As DBCommon.ManagerProcedureType = DBCommon.GetProcedureType(managerProc.procedure_id)

        Dim sManagerAdress As String = String.Empty
        ' The stored c_address is preferred. Only when it is null is an address assembled from the
        ' a_ index, region, city and street columns.
        If Not manager.Isc_addressNull Then
            sManagerAdress = manager.c_address
        Else
            sManagerAdress = StringUtils.GetFullAddress(manager.a_index, manager.a_region, manager.a_city, manager.a_address)
        End If

        Select Case procedureType
            ' For N and NN the session line is always printed, with placeholders if no session
            ' date is stored.
            Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN

                'Третий слой (слой два для НП)
                mainText.Append(System.Environment.NewLine + "Для целей участия в первом собрании кредиторов требования принимаются в течение тридцати календарных дней с даты опубликования сообщения о введении в отношении " + deptor.name + " наблюдения в газете «Коммерсантъ».Адрес для заявления кредиторами требований и направления корреспонденции временному управляющему: " + sManagerAdress + ".")

                mainText.Append(System.Environment.NewLine + "Судебное заседание по рассмотрению дела о банкротстве назначено на " + nextSessionDate & " г. в " + nextSessionHour & " ч. " + nextSessionMinute & " мин. в помещении суда по адресу: " + sSessionPlace + ".")

            ' The closing date and the debtor name declined through GetTextToPadezh fill the
            ' registry closing paragraph. No session line is added for these four types.
            Case DBCommon.ManagerProcedureType.ODN, DBCommon.ManagerProcedureType.KP, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KPN
                'Третий слой (слой два для П)
                mainText.Append(System.Environment.NewLine + "Реестр требований кредиторов подлежит закрытию " + registryCloseDate + " (по истечении двух месяцев с даты опубликования сообщения об открытии конкурсного производства в отношении " + StringUtils.GetTextToPadezh(deptor.name, Padezh.Rodit) + " в газете «Коммерсантъ»). Адрес для заявления кредиторами требований и направления корреспонденции конкурсному управляющему: " + sManagerAdress + ".")
            Case DBCommon.ManagerProcedureType.RD
                ' RD declines the debtor name through DebtorDeclension and adds a session line
                ' unconditionally.
                Dim debtorFIO = DebtorDeclension.GetNameDeclension(deptor)
                mainText.Append(System.Environment.NewLine + "Для целей включения в реестр требований кредиторов и участия в первом собрании кредиторов требования принимаются в течение двух месяцев с даты опубликования сообщения о введении в отношении " + Global.AMA.NameDeclension.Core.DeclensionUtils.GetFullName(debtorFIO, Padezh.Rodit) + " реструктуризации долгов в газете «Коммерсантъ». Адрес для заявления кредиторами требований и направления корреспонденции финансовому управляющему: " + sManagerAdress + "." + System.Environment.NewLine + "Судебное заседание по рассмотрению дела о банкротстве назначено на " + nextSessionDate & " г. в " + nextSessionHour & " ч. " + nextSessionMinute & " мин. в помещении суда по адресу: " + sSessionPlace + ".")

            Case DBCommon.ManagerProcedureType.RI, DBCommon.ManagerProcedureType.UD
                Dim debtorFIO = DebtorDeclension.GetNameDeclension(deptor)
                mainText.Append(System.Environment.NewLine + "Реестр требований кредиторов подлежит закрытию " + registryCloseDate + " (по истечении двух месяцев с даты опубликования сообщения о введении реализации имущества " + Global.AMA.NameDeclension.Core.DeclensionUtils.GetFullName(debtorFIO, Padezh.Rodit) + " в газете «Коммерсантъ»). Адрес для заявления кредиторами требований и направления корреспонденции финансовому управляющему: " + sManagerAdress + ".")
                ' For RI and UD the session line is added only when a session date is stored, so
                ' these types never print the time placeholders.
                If Not managerProc.Isnext_session_dateNull Then
                    mainText.Append(System.Environment.NewLine + "Судебное заседание по рассмотрению дела о банкротстве назначено на " + nextSessionDate & " г. в " + nextSessionHour & " ч. " + nextSessionMinute & " мин. в помещении суда по адресу: " + sSessionPlace + ".")
                End If
        End Select

        Return mainText.ToString
    End Function

    ''' <summary>
    ''' Returns data unchanged when the AUseMorpher setting is off or the analyser returns Nothing.
    ''' Otherwise it returns the Родительный property of the analysis result, with an empty feature
    ''' array passed to Проанализировать.
    ''' </summary>
    Private Shared Function GetRP(data As String) As String
        If Common.Settings.Instance.AUseMorpher Then
            Dim morpherNew As Slepov.Russian.Morpher.Склонятель = New Slepov.Russian.Morpher.Склонятель()
            Dim decPN As Slepov.Russian.Morpher.IСклоняемое = morpherNew.Проанализировать(data, New Slepov.Russian.Morpher.Признак() {})
            If Not decPN Is Nothing Then
                data = decPN.Родительный
            End If
        End If
        Return data
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns Object and callers read fullName, shortName, address and
    ''' contact_id late-bound. Without a rosreestr_id or a matching contact row, the strings are
    ''' empty and contact_id is Guid.Empty. GetByManProcId(...)(0) assumes the procedure row exists.
    ''' </summary>
    Public Shared Function GetRosreestInfo(managerProcedureID As Guid)
        Dim managerProc As ManagerProcedureDS.ManagerProcedureRow = GetByManProcId(managerProcedureID).ManagerProcedure(0)
        Dim contactFullname As String = String.Empty
        Dim contactAddress As String = String.Empty
        Dim shortName As String = String.Empty
        Dim idContact As Guid = Guid.Empty

        If Not managerProc.Isrosreestr_idNull Then
            Dim contact As ContactDS = ContactBO.GetById(managerProc.rosreestr_id)
            If contact.Contact.Count > 0 Then
                contactFullname = contact.Contact(0).ContactFullName
                idContact = contact.Contact(0).contact_id
                Dim postIndex As String = String.Empty
                Dim a_address As String = String.Empty
                Dim region As String = String.Empty
                Dim city As String = String.Empty
                If Not contact.Contact(0).Ispost_indexNull And Not String.IsNullOrEmpty(contact.Contact(0).post_index) Then
                    postIndex = contact.Contact(0).post_index
                End If
                If Not contact.Contact(0).Isa_addressNull And Not String.IsNullOrEmpty(contact.Contact(0).a_address) Then
                    a_address = contact.Contact(0).a_address
                End If
                If Not contact.Contact(0).Isregion1Null And Not String.IsNullOrEmpty(contact.Contact(0).region1) Then
                    region = contact.Contact(0).region1
                End If
                If Not contact.Contact(0).IscityNull And Not String.IsNullOrEmpty(contact.Contact(0).city) Then
                    city = contact.Contact(0).city
                End If
                ' Each address part is passed as "" when it is missing or empty, so
                ' StringUtils.Address receives only non-empty pieces or empty strings.
                contactAddress = StringUtils.Address(postIndex, region, city, a_address, StringUtils.AddressForm.FULL)
                ' shortName falls back to the full contact name when no short name is stored, so
                ' it is non-empty whenever fullName is.
                If Not String.IsNullOrEmpty(contact.Contact(0).shortname) Then
                    shortName = contact.Contact(0).shortname
                Else
                    shortName = contact.Contact(0).ContactFullName
                End If
            End If
        End If

        Return New With {.fullName = contactFullname, .shortName = shortName, .address = contactAddress, .contact_id = idContact}
    End Function

    ''' <summary>
    ''' Same shape and fallbacks as GetRosreestInfo, but the contact comes from the debtor's
    ''' ifns_id. The debtor row is reached through the procedure's deptor_id, and both lookups index
    ''' the first row without a count check.
    ''' </summary>
    Public Shared Function GetIFNSInfo(managerProcedureID As Guid)
        Dim deptor As DeptorDS.DeptorRow = DeptorBO.GetById(GetByManProcId(managerProcedureID).ManagerProcedure(0).deptor_id).Deptor(0)
        Dim contactFullname As String = String.Empty
        Dim contactAddress As String = String.Empty
        Dim shortName As String = String.Empty
        Dim idContact As Guid = Guid.Empty
        If Not deptor.Isifns_idNull Then
            Dim contact As ContactDS = ContactBO.GetById(deptor.ifns_id)
            If contact.Contact.Count > 0 Then
                contactFullname = contact.Contact(0).ContactFullName
                idContact = contact.Contact(0).contact_id
                Dim postIndex As String = String.Empty
                Dim a_address As String = String.Empty
                Dim region As String = String.Empty
                Dim city As String = String.Empty
                If Not contact.Contact(0).Ispost_indexNull And Not String.IsNullOrEmpty(contact.Contact(0).post_index) Then
                    postIndex = contact.Contact(0).post_index
                End If
                If Not contact.Contact(0).Isa_addressNull And Not String.IsNullOrEmpty(contact.Contact(0).a_address) Then
                    a_address = contact.Contact(0).a_address
                End If
                If Not contact.Contact(0).Isregion1Null And Not String.IsNullOrEmpty(contact.Contact(0).region1) Then
                    region = contact.Contact(0).region1
                End If
                If Not contact.Contact(0).IscityNull And Not String.IsNullOrEmpty(contact.Contact(0).city) Then
                    city = contact.Contact(0).city
                End If
                contactAddress = StringUtils.Address(postIndex, region, city, a_address, StringUtils.AddressForm.FULL)
                If Not String.IsNullOrEmpty(contact.Contact(0).shortname) Then
                    shortName = contact.Contact(0).shortname
                Else
                    shortName = contact.Contact(0).ContactFullName
                End If
            End If
        End If
        Return New With {.fullName = contactFullname, .shortName = shortName, .address = contactAddress, .contact_id = idContact}
    End Function

    ''' <summary>
    ''' Collects the procedure's display values into one anonymous object: the procedure kind with
    ''' its declined form, the court name in several cases with the court address, the Rosreestr
    ''' contact, date columns as strings, and the founding document wording. Both the procedure row
    ''' and the court contact row are read from their first rows.
    ''' </summary>
    Public Shared Function GetManagerProcedureInfo(managerProcedureID As Guid)
        Dim managerProc As ManagerProcedureDS.ManagerProcedureRow = GetByManProcId(managerProcedureID).ManagerProcedure(0)

        Dim appointmentObject As String = String.Empty
        ' Each pair of GUIDs maps to one kind label. A type outside this chain leaves
        ' appointmentObject empty, and its declined form is then built from "".
        If managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KPN) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP) Then
            appointmentObject = "конкурсное производство"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.N) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.NN) Then
            appointmentObject = "наблюдение"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.OD) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.ODN) Then
            appointmentObject = "отсутствующий должник"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.VU) OrElse managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.VUN) Then
            appointmentObject = "внешнее управление"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD) Then
            appointmentObject = "реструктуризация долгов"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI) Then
            appointmentObject = "реализация имущества"
        ElseIf managerProc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD) Then
            appointmentObject = "умерший должник"

        End If


        Dim rosreestr As String = String.Empty
        Dim contactRosreestrAddress As String = String.Empty
        Dim rosreestrShortName As String = String.Empty
        If Not managerProc.Isrosreestr_idNull Then
            Dim contactRosreestr As ContactDS = ContactBO.GetById(managerProc.rosreestr_id)
            If contactRosreestr.Contact.Count > 0 Then
                rosreestr = contactRosreestr.Contact(0).ContactFullName
                Dim postIndex As String = String.Empty
                Dim a_address As String = String.Empty
                Dim region As String = String.Empty
                Dim city As String = String.Empty
                If Not contactRosreestr.Contact(0).Ispost_indexNull And Not String.IsNullOrEmpty(contactRosreestr.Contact(0).post_index) Then
                    postIndex = contactRosreestr.Contact(0).post_index
                End If
                If Not contactRosreestr.Contact(0).Isa_addressNull And Not String.IsNullOrEmpty(contactRosreestr.Contact(0).a_address) Then
                    a_address = contactRosreestr.Contact(0).a_address
                End If
                If Not contactRosreestr.Contact(0).Isregion1Null And Not String.IsNullOrEmpty(contactRosreestr.Contact(0).region1) Then
                    region = contactRosreestr.Contact(0).region1
                End If
                If Not contactRosreestr.Contact(0).IscityNull And Not String.IsNullOrEmpty(contactRosreestr.Contact(0).city) Then
                    city = contactRosreestr.Contact(0).city
                End If
                contactRosreestrAddress = StringUtils.Address(postIndex, region, city, a_address, StringUtils.AddressForm.FULL)
                If Not String.IsNullOrEmpty(contactRosreestr.Contact(0).shortname) Then
                    rosreestrShortName = contactRosreestr.Contact(0).shortname
                Else
                    rosreestrShortName = contactRosreestr.Contact(0).ContactFullName
                End If
            End If

        End If


        ' Unlike the Rosreestr block, the court contact is always looked up, with no null-id
        ' check. A missing row leaves both name and address empty.
        Dim contact As ContactDS = ContactBO.GetById(managerProc.contact_id)
        Dim acontact As String = String.Empty
        Dim contactAddress As String = String.Empty
        If contact.Contact.Count > 0 Then
            acontact = contact.Contact(0).ContactFullName
            ' The address is joined by hand: ", " is inserted only when both the piece and the
            ' text so far are non-empty. For example, index I, empty region, city C and street A
            ' give "I, C, A", and empty index with region R gives just "R".
            If Not String.IsNullOrEmpty(contact.Contact(0).post_index) Then
                contactAddress = contact.Contact(0).post_index
            End If
            If Not String.IsNullOrEmpty(contact.Contact(0).region1) And Not String.IsNullOrEmpty(contactAddress) Then
                contactAddress = contactAddress & ", " & contact.Contact(0).region1
            Else
                contactAddress = contactAddress & contact.Contact(0).region1
            End If
            If Not String.IsNullOrEmpty(contact.Contact(0).city) And Not String.IsNullOrEmpty(contactAddress) Then
                contactAddress = contactAddress & ", " & contact.Contact(0).city
            Else
                contactAddress = contactAddress & contact.Contact(0).city
            End If
            If Not String.IsNullOrEmpty(contact.Contact(0).a_address) And Not String.IsNullOrEmpty(contactAddress) Then
                contactAddress = contactAddress & ", " & contact.Contact(0).a_address
            Else
                contactAddress = contactAddress & contact.Contact(0).a_address
            End If
        End If

        Dim procedureTitle As String = String.Empty
        Dim objProcedure As ProcedureDS = ProcedureBO.GetById(managerProc.procedure_id)
        If objProcedure.Procedure.Count > 0 Then
            procedureTitle = objProcedure.Procedure(0).managertitle.ToLower

        End If

        Dim nextSessionDate As String = String.Empty
        Dim sessionDate As DateTime
        ' The value is formatted through ToString and parsed back before Util.GetTime. If parsing
        ' fails, the session time stays empty.
        If Not IsDBNull(managerProc("next_session_date")) Then
            If DateTime.TryParse(managerProc("next_session_date").ToString(), sessionDate) Then
                nextSessionDate = Util.GetTime(sessionDate)
            End If
        End If

        ' процедура начата (сохранять только если определение 1)
        Dim startProcedureResolute As String = String.Empty
        ' The Boolean keeps the raw "beginFoundation = 1" flag for callers, while the string holds
        ' the matching declined word. Any value other than 1 selects "решения".
        Dim startProcedureResolute1 As Boolean = managerProc.beginFoundation = 1
        If managerProc.beginFoundation = 1 Then
            startProcedureResolute = "определения"
        Else
            startProcedureResolute = "решения"
        End If

        ' управляющий назначен (сохранять только если определение 1)
        Dim appointmentResolute As String = String.Empty
        Dim appointmentResolute1 As Boolean = managerProc.appointFoundation = 1
        If managerProc.appointFoundation = 1 Then
            appointmentResolute = "определения"
        Else
            ' When appointFoundation is not 1, the appointment wording copies the procedure-start
            ' wording instead of defaulting independently.
            appointmentResolute = startProcedureResolute
        End If

        ' CBool needs a non-null value here. A DBNull in deceased_foundation would throw
        ' InvalidCastException before the object is built.
        Dim deceased_foundation As Boolean = CBool(managerProc("deceased_foundation"))

        Dim deceasedFoundation As String = String.Empty
        If deceased_foundation Then
            deceasedFoundation = "решение"
        Else
            deceasedFoundation = "определение"
        End If

        ' Missing date columns become "" and present ones go through StringDBValue as dates. IIf
        ' evaluates both branches before choosing, so StringDBValue also runs for null columns and
        ' its result is discarded. The end date prefers procedure_continue, then procedure_finish,
        ' then "". The court name and managertitle are also provided in Padezh.Rodit and
        ' Padezh.Instrumental forms.
        Return New With {.номерОпределения = IIf(IsDBNull(managerProc("verdict_def_id")), String.Empty, managerProc("verdict_def_id")),
        .датаВведенияПроцедуры = IIf(IsDBNull(managerProc("procedure_start")), String.Empty, DBCommon.StringDBValue(managerProc, "procedure_start", DBCommon.DBTypeEnum.TypeDate)),
        .датаЗаседания = IIf(IsDBNull(managerProc("next_session_date")), String.Empty, DBCommon.StringDBValue(managerProc, "next_session_date", DBCommon.DBTypeEnum.TypeDate)),
        .датаПриемаЗаявления = IIf(IsDBNull(managerProc("declaration_date")), String.Empty, DBCommon.StringDBValue(managerProc, "declaration_date", DBCommon.DBTypeEnum.TypeDate)),
        .датаУтвержденияАУ = IIf(IsDBNull(managerProc("assigned_manager_date")), String.Empty, DBCommon.StringDBValue(managerProc, "assigned_manager_date", DBCommon.DBTypeEnum.TypeDate)),
        .датаЗакрытияРеестра = IIf(IsDBNull(managerProc("registryclose_date")), String.Empty, DBCommon.StringDBValue(managerProc, "registryclose_date", DBCommon.DBTypeEnum.TypeDate)),
        .датаОкончанияПроцедуры = IIf(IsDBNull(managerProc("procedure_continue")), IIf(IsDBNull(managerProc("procedure_finish")), String.Empty, DBCommon.StringDBValue(managerProc, "procedure_finish", DBCommon.DBTypeEnum.TypeDate)), DBCommon.StringDBValue(managerProc, "procedure_continue", DBCommon.DBTypeEnum.TypeDate)),
        .времяЗаседания = nextSessionDate,
        .видПроцедуры = appointmentObject,
        .видПроцедурыРодПадеж = StringUtils.GetTextToPadezh(appointmentObject, Padezh.Rodit),
        .наименованиеСуда = acontact,
        .наименованиеСудРодитПадеж = StringUtils.GetTextToPadezh(acontact, Padezh.Rodit),
        .наименованиеСудТворПадеж = StringUtils.GetTextToPadezh(acontact, Padezh.Instrumental),
        .адресСуд = contactAddress,
        .managerTitle = procedureTitle,
        .managerTitleRodPad = StringUtils.GetTextToPadezh(procedureTitle, Padezh.Rodit),
        .managerTitleTvorPad = StringUtils.GetTextToPadezh(procedureTitle, Padezh.Instrumental),
        .датаРезолютивнойЧасти = IIf(IsDBNull(managerProc("proc_start_resolute")), String.Empty, managerProc("proc_start_resolute")),
        .датаРезолютивнойЧастиАУ = IIf(IsDBNull(managerProc("assigned_manager_resolute")), String.Empty, managerProc("assigned_manager_resolute")),
        .типДокументаОснованияОВведенииПроцедурыРодПадеж = startProcedureResolute,
        .типДокументаОснованияОВведенииПроцедуры = startProcedureResolute1,
        .типДокументаОснованияУтвержденияАУРодПадеж = appointmentResolute,
        .типДокументаОснованияУтвержденияАУ = appointmentResolute1,
        .росреестр = New With {.fullName = rosreestr, .shortName = rosreestrShortName, .address = contactRosreestrAddress},
        .данныеОСмерти = New With {.типДокументаОПримененииПравил = deceasedFoundation, .датаОснования = IIf(IsDBNull(managerProc("deceased_foundation_date")), String.Empty, DBCommon.StringDBValue(managerProc, "deceased_foundation_date", DBCommon.DBTypeEnum.TypeDate)), .датаРезолютивнойЧасти = IIf(IsDBNull(managerProc("deceased_resolution_date")), String.Empty, DBCommon.StringDBValue(managerProc, "deceased_resolution_date", DBCommon.DBTypeEnum.TypeDate))}}

    End Function

    ''' <summary>
    ''' Throws for any manProcID, so every caller receives this exception and nothing is created.
    ''' </summary>
    Public Shared Sub RecreateActionsForProcedure(manProcID As Guid)
        Throw New Exception("Ошибка при создании мероприятий в ручном режиме")
    End Sub

    ''' <summary>
    ''' Like RecreateActionsForProcedure, this throws unconditionally and performs no work.
    ''' </summary>
    Public Shared Sub RecreateActionForAllProcedures()
        Throw New Exception("Ошибка при создании мероприятий в ручном режиме")
    End Sub

    ''' <summary>
    ''' Сохранение субсидиарной ответственности (JSON-представление) по процедуре
    ''' </summary>
    Public Shared Sub UpdateSubsidiaryByManProcId(subsidiaryJson As String, manprocId As Guid, Optional tr As IDbTransaction = Nothing)
        ' Any failure while binding or executing is rethrown as BOException, with the original
        ' exception kept as the inner exception.
        Try
            ' The DAO is built on the shared DB.g_Connection for each call.
            Dim managerProcedureDao As New ManagerProcedureDAO(DB.g_Connection)
            managerProcedureDao.updateSubsidiaryByManProcId.AddWithValue("@subsidiary", subsidiaryJson)
            managerProcedureDao.updateSubsidiaryByManProcId.AddWithValue("@manproc_id", manprocId)
            ' With a transaction supplied, the update runs inside it and the caller decides commit
            ' or rollback. Without one, the command executes outside any transaction.
            If tr IsNot Nothing Then
                managerProcedureDao.updateSubsidiaryByManProcId.Transaction = tr
            End If
            managerProcedureDao.updateSubsidiaryByManProcId.ExecuteNonQuery()
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при редактировании субсидиарной ответственности по процедуре", ex)
        End Try
    End Sub


End Class

End Namespace
