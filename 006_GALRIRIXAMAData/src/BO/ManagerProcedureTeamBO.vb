' Builds the Russian display text for a procedure team member's contract (basis document and term,
' payment amount, early termination, contractor name, payment source) from ManagerProcedureTeamDS
' rows, and loads and saves those rows through ManagerProcedureTeamDAO. The text builders are pure
' string functions. The Safe* wrappers read row columns: they prefer stored text such as the
' contract column and fall back to GenerateContract, or they switch to
' GenerateContractWithAdditionalContract when additional agreements are stored as JSON.
' Data-access methods open a DAO on DB.g_Connection unless given a connection or transaction, and
' rethrow failures inside their Try blocks as BOException. Rows made by NewManagerProcedureTeamRow
' must be added to the table before Create, which inserts only Added rows.
Imports Newtonsoft.Json
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.CS
Imports GALRIRIX.AMA.Common.CS.DataMap
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.ManagerProcedureTeam
Imports GALRIRIX.AMA.Domain.Procedures
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
    Public Class ManagerProcedureTeamBO

        ''' <summary>
        ''' Shared log4net logger taken from Common.OptimizationLog; in this class only GetById
        ''' writes to it.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

        ''' <summary>
        ''' Appends txt followed by dt to res only when dt is non-empty, inserting one space first
        ''' if res already has text. For example, ("K № 5", "от ", "D") gives "K № 5 от D" and ("",
        ''' "от ", "D") gives "от D". An empty dt, or a Nothing one under VB string comparison,
        ''' returns res unchanged.
        ''' </summary>
        Private Shared Function FmtEvent(ByVal res As String, ByVal txt As String, ByVal dt As String) As String
            If dt <> String.Empty Then
                If res <> String.Empty Then
                    res = res & " "
                End If
                res = res & txt & dt
            End If
            Return res
        End Function

        ''' <summary>
        '''  Генерация строки договора
        ''' </summary>
        ''' <param name="docKind">Наименование документа основания</param>
        ''' <param name="docNumber">Номер документа основания</param>
        ''' <param name="docDate">Дата документа основания</param>
        ''' <param name="starting">Начало периода действия договора</param>
        ''' <param name="isEventStrict">Конец периода действия договора точная дата</param>
        ''' <param name="expirationDate">Дата окончания периода действия договора</param>
        ''' <param name="expirationDesc">Описание периода действия договора</param>
        ''' <returns>Строка договора</returns>
        Public Shared Function GenerateContract(ByVal docKind As String, ByVal docNumber As String, ByVal docDate As String,
                                                ByVal starting As String, ByVal isEventStrict As Boolean, ByVal expirationDate As String, ByVal expirationDesc As String) As String

            ' The text is assembled left to right: kind, number, date, an opening "(срок действия
            ' c" with the start date, and a closing "по …)" clause. Trace for kind K, number 5,
            ' date D, start S, strict, expiration E: "K ", then "K № 5", then "K № 5 от D", then
            ' "K № 5 от D (срок действия c S", then a space, then "по E)". The result is "K № 5 от
            ' D (срок действия c S по E)".
            Dim res As String = String.Empty
            If docKind <> String.Empty Then
                res = res & docKind & " "
            End If

            If docNumber <> String.Empty Then
                res = res & "№ " & docNumber
            End If

            res = FmtEvent(res, "от ", docDate)
            res = FmtEvent(res, "(срок действия c ", starting)

            ' Separates what has been built from the term clause that follows; it is skipped when
            ' nothing has been built, so the result does not start with a space.
            If res <> String.Empty Then
                res = res + " "
            End If

            ' Without a start date FmtEvent opened no parenthesis, so it is opened here, but only
            ' when there is an end date or description to put in it. With an empty start and date
            ' E, the tail reads "(срок действия по E)".
            If String.IsNullOrEmpty(starting) Then
                If Not String.IsNullOrEmpty(expirationDesc) OrElse Not String.IsNullOrEmpty(expirationDate) Then
                    res = res + "(срок действия "
                End If
            End If

            ' A strict term prints expirationDate and closes the parenthesis only when a date
            ' exists. A non-strict term always prints expirationDesc after "по ", even when the
            ' description is empty.
            If isEventStrict Then
                If expirationDate <> String.Empty Then
                    res = res + "по " & expirationDate & ")"
                End If
            Else
                res = res + "по " & expirationDesc & ")"
            End If

            ' Closes the parenthesis opened by the start date when a strict term has neither a
            ' date nor a description. For example, the result is "K № 5 от D (срок действия c S
            ' )", with the separator space kept before the bracket.
            If isEventStrict AndAlso String.IsNullOrEmpty(expirationDate) AndAlso String.IsNullOrEmpty(expirationDesc) AndAlso Not String.IsNullOrEmpty(starting) Then
                res = res + ")"
            End If

            Return res

        End Function

        ''' <summary>
        ''' Builds the head the same way as GenerateContract, but always appends the "по …)" clause
        ''' with expirationDate and then adds additionalContractInfo verbatim. For K, 5, D, S, E and
        ''' " в редакции доп. соглашения " the result is "K № 5 от D (срок действия c S по E) в
        ''' редакции доп. соглашения ".
        ''' </summary>
        Public Shared Function GenerateContractWithAdditionalContract(ByVal docKind As String, ByVal docNumber As String, ByVal docDate As String,
                                                ByVal starting As String, ByVal expirationDate As String, ByVal additionalContractInfo As String) As String

            Dim res As String = String.Empty
            If docKind <> String.Empty Then
                res = res & docKind & " "
            End If

            If docNumber <> String.Empty Then
                res = res & "№ " & docNumber
            End If

            res = FmtEvent(res, "от ", docDate)
            res = FmtEvent(res, "(срок действия c ", starting)

            If res <> String.Empty Then
                res = res + " "
            End If

            ' Only expirationDate decides whether the parenthesis is opened here, since this
            ' variant takes no description.
            If String.IsNullOrEmpty(starting) Then
                If Not String.IsNullOrEmpty(expirationDate) Then
                    res = res + "(срок действия "
                End If
            End If

            res = res + "по " & expirationDate & ")"

            res = res + additionalContractInfo

            Return res

        End Function

        ''' <summary>
        ''' Безопасное получение строки договора из строки привлеченного специалиста
        ''' </summary>
        ''' <param name="row">Строка привлеченного специалиста</param>
        ''' <returns>Строка договора</returns>
        Public Shared Function SafeGetContractLine(ByVal row As ManagerProcedureTeamDS.ManagerProcedureTeamRow) As String
            ' Stored contract text takes precedence; the line is generated only when that column
            ' yields an empty string.
            Dim res = DBCommon.StringDBValue(row, "contract", DBCommon.DBTypeEnum.TypeString)
            If res = String.Empty Then
                ' The term counts as a strict date when expiration_type is 0; any other value
                ' makes GenerateContract use expiration_desc instead of expiration_date.
                res = BO.ManagerProcedureTeamBO.GenerateContract(
                                        DBCommon.StringDBValue(row, "doc_kind", DBCommon.DBTypeEnum.TypeString),
                                        DBCommon.StringDBValue(row, "doc_number", DBCommon.DBTypeEnum.TypeString),
                                        DBCommon.StringDBValue(row, "doc_date", DBCommon.DBTypeEnum.TypeString),
                                        DBCommon.StringDBValue(row, "starting_date", DBCommon.DBTypeEnum.TypeString),
                                        CInt(row.expiration_type) = 0,
                                        DBCommon.StringDBValue(row, "expiration_date", DBCommon.DBTypeEnum.TypeString),
                                        DBCommon.StringDBValue(row, "expiration_desc", DBCommon.DBTypeEnum.TypeString))
            End If

            Return res
        End Function


        Public Shared Function SafeGetContractWithAdditionalContractLine(ByVal row As ManagerProcedureTeamDS.ManagerProcedureTeamRow) As String
            ' Starts from the plain contract line, which is returned unchanged when
            ' additional_contract is null or empty. Otherwise it is fully replaced by the
            ' agreement-based text, so a stored contract column and expiration_desc no longer
            ' appear.
            Dim res = BO.ManagerProcedureTeamBO.SafeGetContractLine(row)
            Dim toRedaction As String = String.Empty

            If Not row.Isadditional_contractNull AndAlso Not String.IsNullOrEmpty(row.additional_contract) Then
                ' The column holds a JSON array of AdditionalContractInfo; only each item's
                ' DateFinish is used, as the end of the term.
                Dim additionalContract As List(Of AdditionalContractInfo) = JsonConvert.DeserializeObject(Of List(Of AdditionalContractInfo))(row.additional_contract)

                Dim dateFinish As String = String.Empty
                ' With exactly one agreement, its finish date is used directly and the singular
                ' suffix is appended.
                If additionalContract.Count = 1 Then
                    toRedaction = " в редакции доп. соглашения "
                    res = BO.ManagerProcedureTeamBO.GenerateContractWithAdditionalContract(
                                            DBCommon.StringDBValue(row, "doc_kind", DBCommon.DBTypeEnum.TypeString),
                                            DBCommon.StringDBValue(row, "doc_number", DBCommon.DBTypeEnum.TypeString),
                                            DBCommon.StringDBValue(row, "doc_date", DBCommon.DBTypeEnum.TypeString),
                                            DBCommon.StringDBValue(row, "starting_date", DBCommon.DBTypeEnum.TypeString),
                                            additionalContract(0).DateFinish,
                                            toRedaction)
                Else
                    ' For any other count, the plural suffix ends with a colon and the end date is
                    ' the latest DateFinish among the items.
                    toRedaction = " в редакции доп. соглашений:"

                    ' найдем последнюю по дате окончания действия
                    For Each item As AdditionalContractInfo In additionalContract
                        If String.IsNullOrEmpty(dateFinish) Then
                            dateFinish = item.DateFinish
                        Else
                            ' Dates are compared after Convert.ToDateTime, which parses with the
                            ' current culture, but the stored string rather than the parsed value
                            ' is kept. For example, items A then B, with B later, leave dateFinish
                            ' as B, and the order within the array does not matter.
                            If Convert.ToDateTime(dateFinish) < Convert.ToDateTime(item.DateFinish) Then
                                dateFinish = item.DateFinish
                            End If
                        End If
                    Next

                    res = BO.ManagerProcedureTeamBO.GenerateContractWithAdditionalContract(
                            DBCommon.StringDBValue(row, "doc_kind", DBCommon.DBTypeEnum.TypeString),
                            DBCommon.StringDBValue(row, "doc_number", DBCommon.DBTypeEnum.TypeString),
                            DBCommon.StringDBValue(row, "doc_date", DBCommon.DBTypeEnum.TypeString),
                            DBCommon.StringDBValue(row, "starting_date", DBCommon.DBTypeEnum.TypeString),
                            dateFinish,
                            toRedaction)
                End If

            End If

            Return res
        End Function

        ''' <summary>
        ''' Формирование информации о периоде расторжения договора
        ''' </summary>
        ''' <param name="row">Строка набора данных привлеченного специалиста</param>
        ''' <returns>Строка периода расторжения договора</returns>
        Public Shared Function GetInfoOnTerminationOfContract(ByVal row As ManagerProcedureTeamDS.ManagerProcedureTeamRow) As String
            ' Rows that are not terminated yield an empty string, so callers can append the result
            ' without checking is_terminated.
            If (Not row.is_terminated) Then
                Return String.Empty
            End If

            Dim result As String = String.Empty

            result += "Досрочно расторгнут "

            ' The date uses ToShortDateString, the current culture's short date pattern; with no
            ' date the text keeps its trailing space.
            If Not row.Isterminated_dateNull() Then
                result += row.terminated_date.ToShortDateString()
            End If

            ' Agreement details are stored as a JSON object. Its Name is always written inside the
            ' parentheses, while Number and AgreementDate are added only when present, e.g.
            ' "Досрочно расторгнут T (N №7 от A)".
            If Not row.Istermination_agreementNull AndAlso Not String.IsNullOrEmpty(row.termination_agreement) Then
                Dim agreementInfo As TerminationAgreementInfo =
                    JsonConvert.DeserializeObject(Of TerminationAgreementInfo)(row.termination_agreement)

                result += " (" + agreementInfo.Name

                If Not String.IsNullOrEmpty(agreementInfo.Number) Then
                    result += " №" + agreementInfo.Number
                End If

                If agreementInfo.AgreementDate.HasValue Then
                    result += " от " + agreementInfo.AgreementDate.Value.ToShortDateString()
                End If

                result += ")"
            End If

            Return result
        End Function

        ''' <summary>
        '''  Безопасное получение строки суммы договора из строки привлеченного специалиста
        ''' </summary>
        ''' <param name="row">Строка привлеченного специалиста</param>
        ''' <returns>Строка суммы договора</returns>
        Public Shared Function SafeGetContractAmount(ByVal row As ManagerProcedureTeamDS.ManagerProcedureTeamRow) As String
            Dim res As String = String.Empty
            ' договор
            If row.Ispayment_typeNull() OrElse (Not row.Ispayment_typeNull() AndAlso row.payment_type = DBCommon.PaymentType.FixedSum) Then
                If row.amount > 0 Then
                    ' The "." in the custom pattern is replaced by the ru-RU decimal separator and
                    ' ".00" forces two fractional digits; the spaces are literal characters of the
                    ' pattern.
                    res = CDbl(row.amount).ToString("# ### ### ### ###.00", System.Globalization.CultureInfo.CreateSpecificCulture("ru-RU"))
                    ' LUMPSUM is labelled as a one-off amount and QUARTERLY as per quarter; every
                    ' other regularity is labelled per month.
                    If row.regularity = DBCommon.ContractRegularity.LUMPSUM Then
                        res = res + " руб."
                    ElseIf row.regularity = DBCommon.ContractRegularity.QUARTERLY Then
                        res = res + " руб./квартал"
                    Else
                        res = res + " руб./мес."
                    End If

                End If

                Return res
            ElseIf (Not row.Ispayment_typeNull() AndAlso row.payment_type = DBCommon.PaymentType.HourlyPay) Then
                If row.amount > 0 Then
                    res = CDbl(row.amount).ToString("# ### ### ### ###.00", System.Globalization.CultureInfo.CreateSpecificCulture("ru-RU"))
                    res = res + " руб./час"
                End If
                Return res
            ElseIf (Not row.Ispayment_typeNull() AndAlso row.payment_type = DBCommon.PaymentType.FromCompletedWork) Then
                Return "В зависимости от выполненных работ, согласно актам"
            ElseIf (Not row.Ispayment_typeNull() AndAlso row.payment_type = DBCommon.PaymentType.FreeOfCharge) Then
                ' Free-of-charge text comes from the description attribute on the enum value
                ' rather than from a literal.
                Return CodeAndDescriptionAttribute.GetDescription(DBCommon.PaymentType.FreeOfCharge)
            Else
                ' Any payment type other than the four handled above gets this fixed text about
                ' services rendered.
                Return "В зависимости от оказанных услуг, согласно актам"
            End If
        End Function

        ''' <summary>
        '''  Безопасное получение строки доп.соглашения к суммы договора
        ''' </summary>
        ''' <param name="amounStirng">значение доп.соглашения </param>
        ''' <param name="typePayment">вид оплаты доп.соглашения </param>
        ''' <returns>Строка суммы договора</returns>
        Public Shared Function SafeGetAdditionalContractAmount(amounStirng As String, typePayment As String, regularity As String) As String
            ' String-based counterpart of SafeGetContractAmount for values stored in additional
            ' agreements. Payment type and regularity arrive as display names and are compared
            ' with DBCommon.PaymentTypeName and ContractRegularityName.
            Dim resultStr As String = String.Empty
            Dim resultValue As Double = 0
            ' An empty amount becomes 0. A non-empty one is parsed by CDbl with the current
            ' culture, so text that does not parse throws.
            If Not String.IsNullOrEmpty(amounStirng) Then
                resultValue = CDbl(amounStirng)
            End If

            ' An empty typePayment counts as a fixed sum. Unlike the row version, a zero amount is
            ' still formatted, giving the zero value with two decimals and the unit.
            If String.IsNullOrEmpty(typePayment) OrElse (Not String.IsNullOrEmpty(typePayment) AndAlso typePayment = DBCommon.PaymentTypeName(DBCommon.PaymentType.FixedSum)) Then

                resultStr = CDbl(resultValue).ToString("# ### ### ### ###.00", System.Globalization.CultureInfo.CreateSpecificCulture("ru-RU"))
                ' A regularity name that matches neither lump sum nor quarterly, including an
                ' empty one, is labelled per month.
                If regularity = DBCommon.ContractRegularityName(DBCommon.ContractRegularity.LUMPSUM) Then
                    resultStr = resultStr & " руб."
                ElseIf regularity = DBCommon.ContractRegularityName(DBCommon.ContractRegularity.QUARTERLY) Then
                    resultStr = resultStr & " руб./квартал"
                Else
                    resultStr = resultStr & " руб./мес."
                End If

            ElseIf Not String.IsNullOrEmpty(typePayment) AndAlso typePayment = DBCommon.PaymentTypeName(DBCommon.PaymentType.HourlyPay) Then
                resultStr = CDbl(resultValue).ToString("# ### ### ### ###.00", System.Globalization.CultureInfo.CreateSpecificCulture("ru-RU"))
                resultStr = resultStr + " руб./час"
            ElseIf Not String.IsNullOrEmpty(typePayment) AndAlso typePayment = DBCommon.PaymentTypeName(DBCommon.PaymentType.FromCompletedWork) Then
                resultStr = "В зависимости от выполненных работ, согласно актам"
            ElseIf Not String.IsNullOrEmpty(typePayment) AndAlso typePayment = DBCommon.PaymentTypeName(DBCommon.PaymentType.FreeOfCharge) Then
                resultStr = CodeAndDescriptionAttribute.GetDescription(DBCommon.PaymentType.FreeOfCharge)
            Else
                resultStr = "В зависимости от оказанных услуг, согласно актам"
            End If

            Return resultStr
        End Function

        ''' <summary>
        '''  Безопасное получение наименование привлеченного специалиста
        ''' </summary>
        ''' <param name="contract">Конкурсный управляющий</param>
        ''' <returns>Наименование конкурсного управляющего привлеченного специалиста</returns>
        Public Shared Function SafeGetContractor(contract As ManagerProcedureTeamDS.ManagerProcedureTeamRow, Optional WithINN As Boolean = True) As String
            ' Organizations show lastname alone. For a person, the first and middle names are
            ' appended only when both are non-null, so a person with only a first name shows just
            ' the last name.
            Dim res As String = String.Empty
            If contract.is_organization Then
                res = contract.lastname

            Else
                res = contract.lastname
                If Not contract.IsfirstnameNull() AndAlso Not contract.IsmiddlenameNull() Then
                    res = res + " " + contract.firstname + " " + contract.middlename
                End If
            End If

            ' The INN is added in parentheses unless WithINN is False or the column is null, e.g.
            ' "L F M (ИНН X)".
            If WithINN AndAlso Not contract.IsinnNull() Then
                res = res + " (ИНН " + contract.inn + ")"
            End If
            Return res

        End Function


        Public Shared Function SafeGetPaymentSource(row As ManagerProcedureTeamDS.ManagerProcedureTeamRow) As String
            Dim res As String = String.Empty

            ' The creditors' name follows the funding source after one space when it is non-null
            ' and non-empty.
            res = row.founding_source
            If Not row.Ispayment_creditors_nameNull AndAlso Not String.IsNullOrEmpty(row.payment_creditors_name) Then
                res = res + " " + row.payment_creditors_name
            End If

            Return res

        End Function

        ''' <summary>
        '''  Создание новой строки типового документа об извещении
        ''' </summary>
        ''' <param name="ds">Набор данных</param>
        ''' <returns>Строка привлеченного специалиста</returns>
        '''
        Public Shared Function NewManagerProcedureTeamRow(ByVal ds As ManagerProcedureTeamDS) As ManagerProcedureTeamDS.ManagerProcedureTeamRow
            Dim dr As ManagerProcedureTeamDS.ManagerProcedureTeamRow
            ' The typed NewRow creates a detached row with a fresh team_id. It is not in the table
            ' until the caller adds it, and only then does Create see it as an Added row.
            dr = ds.ManagerProcedureTeam.NewManagerProcedureTeamRow()
            dr.team_id = Guid.NewGuid()

            Return dr
        End Function


        ''' <summary>
        ''' With a caller's transaction the insert joins it, and commit or rollback is left to the
        ''' caller. Without one, a ReadCommitted transaction is opened and finished here.
        ''' </summary>
        Public Shared Function Create(ByVal ds As ManagerProcedureTeamDS, Optional ByVal tr As IDbTransaction = Nothing) As System.Guid
            Dim teamDao As New DAO.ManagerProcedureTeamDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then
                    teamDao.trans = teamDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    teamDao.trans = tr
                End If

                teamDao.oleDBDA.InsertCommand.Transaction = teamDao.trans

                ' Only Added rows are sent. Update runs on the copy returned by GetChanges, so the
                ' original table still holds its Added rows for the lookup below. With no Added
                ' rows, GetChanges returns Nothing and the call fails into the BOException.
                teamDao.oleDBDA.Update(ds.ManagerProcedureTeam.GetChanges(DataRowState.Added))

                ' When several rows were added, all are inserted but only the first one's team_id
                ' is returned.
                Dim dr As ManagerProcedureTeamDS.ManagerProcedureTeamRow =
                        ds.ManagerProcedureTeam.GetChanges(DataRowState.Added).Rows(0)
                If tr Is Nothing Then teamDao.trans.Commit()

                Return dr.team_id
            Catch ex As Exception
                If tr Is Nothing Then
                    ' The null-conditional covers the case where BeginTransaction itself failed
                    ' and no transaction was assigned.
                    teamDao.trans?.Rollback()
                End If

                Throw New BOException("Ошибка при создании записи о привлеченном специалисте", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает список привлеченных к процедуре специалистов
        ''' </summary>
        ''' <param name="manproc_id"></param>
        ''' <returns>Список привлеченных специалистов</returns>
        Public Shared Function GetAll(ByVal manproc_id As Guid,
                                      Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureTeamDS
            Dim teamDao As ManagerProcedureTeamDAO = Nothing
            Try

                ' Falls back to the shared connection when none is given, so a caller can read
                ' over its own connection.
                If conn Is Nothing Then
                    conn = DB.g_Connection
                End If

                teamDao = New DAO.ManagerProcedureTeamDAO(conn)

                Dim ds As New ManagerProcedureTeamDS()
                teamDao.oleDBDA.SelectCommand = teamDao.SelectAllCommand
                ' Selects every team row of the procedure; an unknown id gives a data set with an
                ' empty table.
                teamDao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manproc_id))
                teamDao.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка привлеченных специалистов", ex)
            End Try
        End Function

        Public Shared Function GetById(ByVal team_id As Guid) As ManagerProcedureTeamDS
            Dim teamDao As New ManagerProcedureTeamDAO(DB.g_Connection)
            ' Writes a warning entry to the optimization log on each call, before the query runs.
            _opLog.WarnFormat("{0} GetById", GetType(ManagerProcedureTeamBO).Name)
            Try
                Dim ds As New ManagerProcedureTeamDS()
                teamDao.oleDBDA.SelectCommand = teamDao.SelectCommand
                ' Looks up a single member by team_id; Fill leaves the table empty when no row
                ' matches.
                teamDao.oleDBDA.SelectCommand.AddWithValue("@team_id", DBCommon.DBValue(team_id))
                teamDao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении данных о привлеченном специалисте", ex)
            End Try
        End Function

        ''' <summary>
        ''' Обновление привлеченного специалиста
        ''' </summary>
        ''' <param name="ds">Набор с изменениеями</param>
        Public Shared Sub Update(ByVal ds As ManagerProcedureTeamDS)
            Dim teamDao As New ManagerProcedureTeamDAO(DB.g_Connection)
            Try
                ' Unlike Create, this always opens its own ReadCommitted transaction and cannot
                ' join a caller's one.
                teamDao.trans = teamDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                teamDao.oleDBDA.UpdateCommand.Transaction = teamDao.trans
                ' Only Modified rows of the whole data set are sent, so added or deleted rows are
                ' ignored. With no modified rows, GetChanges returns Nothing and the call fails
                ' into the BOException.
                teamDao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
                teamDao.trans.Commit()
            Catch ex As Exception
                teamDao.trans?.Rollback()
                Throw New BOException("Ошибка при обновлении данных о привлеченном специалисте", ex)
            End Try
        End Sub

        Public Shared Sub UpdateAdditionalContract(id As Guid, additionalContract As String)
            Dim teamDao As New ManagerProcedureTeamDAO(DB.g_Connection)
            Try
                teamDao.trans = teamDao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                ' Swaps in a dedicated command that writes only the additional_contract column and
                ' runs it directly instead of through adapter Update. The stored text is what
                ' SafeGetContractWithAdditionalContractLine later parses as a JSON list.
                teamDao.oleDBDA.UpdateCommand = teamDao.updateAdditionalContractByTeamId
                teamDao.oleDBDA.UpdateCommand.Transaction = teamDao.trans
                teamDao.oleDBDA.UpdateCommand.AddWithValue("@additional_contract", DBCommon.DBValue(additionalContract))
                teamDao.oleDBDA.UpdateCommand.AddWithValue("@team_id", DBCommon.DBValue(id))
                teamDao.oleDBDA.UpdateCommand.ExecuteNonQuery()

                If teamDao.trans IsNot Nothing Then teamDao.trans.Commit()
            Catch ex As Exception
                If teamDao.trans IsNot Nothing Then teamDao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении доп соглашений к договору по привлеченному специалисту", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Удалить привлеченного специалиста
        ''' </summary>
        ''' <param name="teamId">Идентификатор привлеченного специалиста</param>
        ''' <returns>Результат</returns>
        Public Shared Function Delete(ByVal teamId As Guid) As Boolean
            ' An empty id is rejected without touching the database.
            If teamId = Guid.Empty Then
                Return False
            End If

            Dim teamDao As New ManagerProcedureTeamDAO(DB.g_Connection)
            Try
                ' Runs without an explicit transaction. True means at least one row was deleted;
                ' False means no row had this id.
                teamDao.DeleteCommand.AddParameterWithValue("@team_id", teamId, DbType.Guid)
                Return teamDao.DeleteCommand.ExecuteNonQuery() > 0
            Catch ex As Exception
                Throw New BOException("Ошибка при удалении данных о привлеченном специалисте", ex)
            End Try

        End Function

        ''' <summary>
        ''' Скопировать конкурсного управляющего
        ''' </summary>
        ''' <DATE_MODIFY>23.05.2023</DATE_MODIFY>
        ''' <param name="rowFrom">строка с данными КУ</param>
        ''' <param name="rowTo">строка куда копируем данные</param>
        ''' <returns>Строка с скопированными данными</returns>
        Public Shared Function CloneManProcTeam(rowFrom As ManagerProcedureTeamDS.ManagerProcedureTeamRow,
                                                rowTo As ManagerProcedureTeamDS.ManagerProcedureTeamRow) _
                                          As ManagerProcedureTeamDS.ManagerProcedureTeamRow

            'загрузка идентификатора договора
            rowTo.team_id = Guid.NewGuid

            'наименование организации
            rowTo.lastname = rowFrom.lastname
            ' Nullable columns are copied only when set in the source, so a value already present
            ' in rowTo survives when the source column is null.
            If Not rowFrom.IsfirstnameNull Then
                rowTo.firstname = rowFrom.firstname
            End If
            If Not rowFrom.IsmiddlenameNull Then
                rowTo.middlename = rowFrom.middlename
            End If

            'признак юр лица
            rowTo.is_organization = rowFrom.is_organization

            'заполняем идентификатор управляющего заявителя
            rowTo.manproc_id = rowFrom.manproc_id

            ' если нужно скопировать лицензию
            If Not rowFrom.IsaccreditationNull Then
                rowTo.accreditation = rowFrom.accreditation
            End If

            ' для УКА - номер лицензии
            If Not rowFrom.IsdescriptionNull Then
                rowTo.description = rowFrom.description
            End If

            'ИНН
            If Not rowFrom.IsinnNull Then
                rowTo.inn = rowFrom.inn
            End If

            'заполняем срок действия договора
            rowTo.expiration_type = rowFrom.expiration_type

            'с периодичность
            rowTo.regularity = rowFrom.regularity

            ' Contract document, dates, amounts, payment type and termination columns are not
            ' copied. The same rowTo instance is returned, detached or attached as the caller left
            ' it.
            Return rowTo
        End Function

        ''' <summary>
        ''' Возвращает список привлеченных к процедуре специалистов до даты заключения договора
        ''' </summary>
        ''' <param name="manprocId">Идентификатор процедуры</param>
        ''' <param name="docDate">Дата начала конкурсного производства</param>
        ''' <returns>Список привлеченных специалистов</returns>
        Public Shared Function GetAllByManagerProcedureAndLowerThanDocDate(manprocId As Guid,
                                                                           docDate As Date) As ManagerProcedureTeamDS
            Try
                ' The DAO builds the filtered command from both arguments, so no parameters are
                ' added here before Fill loads the matching rows into a new data set.
                Dim teamDao As New ManagerProcedureTeamDAO(DB.g_Connection)
                Dim command As IDbCommand = teamDao.SelectAllByManagerProcedureAndLowerThanDocDate(manprocId, docDate)
                teamDao.oleDBDA.SelectCommand = command

                Dim ds As New ManagerProcedureTeamDS()
                teamDao.oleDBDA.Fill(ds)

                Return ds
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при загрузке привлечённых специалистов по процедуре и до даты заключения договора", ex)
            End Try
        End Function

    End Class

End Namespace
