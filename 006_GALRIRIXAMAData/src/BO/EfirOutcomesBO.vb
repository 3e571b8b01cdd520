' Turns EFRSB messages published for a procedure's debtor into expense records. For each message
' not yet costed, it writes a negative account transaction priced by debtor type, flags the
' message as costed, and books a matching current creditor claim under the manager's contact, plus
' a fully paid repayment record when the debtor pays. AddOutcomesOnEfirMessages is the only public
' entry: it checks the accounts, resolves the manager contact, then opens one ReadCommitted
' transaction on DB.g_Connection and passes it to every helper, so all rows for all messages
' commit or roll back together. Messages whose number already sits on a stored transaction are
' skipped and reported through SkippedDublicateOutcome. The private helpers are either builders
' that fill one-row DataSets in memory or DAO wrappers that select, insert or update them inside
' the transaction.
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Data.BO.BOException
Imports System.Collections.Generic
Imports log4net
Imports AMA.Domain

Namespace BO
  ''' <summary>
  ''' Holds no per-call state besides the logger, so one instance can run AddOutcomesOnEfirMessages
  ''' repeatedly; subscribers attach to the two events before the call.
  ''' </summary>
  Public Class EfirOutcomesBO
    Private _log As ILog = LogManager.GetLogger(GetType(EfirOutcomesBO))
    ''' <summary>
    ''' Payer INN written into every generated outcome row by FillEfirOutcomeRow, next to the fixed
    ''' payer name.
    ''' </summary>
    Private Const INTERFAX_INN As String = "7710137066"
    ''' <summary>
    ''' Raised once per outcome actually written, inside the open transaction and before Commit, so
    ''' a later failure in the same run rolls back outcomes that listeners have already been told
    ''' about.
    ''' </summary>
    Public Event AddedOutcome(sender As Object, e As OutcomeAddedEventArgs)
    ''' <summary>
    ''' Carries the already stored transaction whose message number matched, so the caller can show
    ''' which earlier expense blocked the new one.
    ''' </summary>
    Public Event SkippedDublicateOutcome(e As FedresursMsgNumberAccountTransactionInfo)

    ''' <summary>
    ''' isDeptorPayer picks the funding side: true books against the debtor's own-funds group and
    ''' main account and also records a repayment, false books against the manager's own-funds
    ''' group. isConfirmedOutcomes overrides the unconfirmed default set while the row is built.
    ''' userId becomes the author of each claim.
    ''' </summary>
    Public Sub AddOutcomesOnEfirMessages(ByVal manprocId As Guid, ByVal isDeptorPayer As Boolean, ByVal userId As Guid,
                                         ByVal isConfirmedOutcomes As Boolean)
      ' Each lookup reads row 0 directly, so the procedure, its debtor and its manager are
      ' expected to exist, one row each.
      Dim mpDS As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manprocId)
      Dim dId As Guid = mpDS.ManagerProcedure(0).deptor_id
      Dim mp As Guid = mpDS.ManagerProcedure(0).manager_id
      Dim dDS As DeptorDS = DataExchangeDeptorBO.GetById(dId)
      Dim mDS As ManagerDS = ManagerBO.GetById(mp)

      ' Fixed cutoff passed to the message query (time part dropped there), limiting which
      ' published messages are considered at all.
      Dim addOutcomesStartDate As Date = New Date(2019, 9, 16)

      ' The procedure's accounts are searched below for the accounting group that matches the
      ' paying side.
      Dim accDS = AccountBO.GetAll(manprocId, Nothing, Nothing)
      Dim deptorAccountGroup As AccountDS.AccountRow = Nothing
      Dim deptorMainAccount As DeptorAccountDS = Nothing
      Dim managerContantAccount As AccountDS.AccountRow = Nothing
      ' All configuration checks run before the transaction opens, so a missing group or main
      ' account fails with nothing written.
      If isDeptorPayer Then
        deptorAccountGroup = GetAccountByAccountType(accDS, AccountingGroupsEnum.SelfMeans)
        If deptorAccountGroup Is Nothing Then
          Throw New Exception("Отсутствует учётная группа собственных средств должника")
        End If
        deptorMainAccount = DeptorAccountBO.GetByDeptorIdAndAccountType(dId, DeptorAccountTypeEnum.Main)
        If deptorMainAccount.DeptorAccount.Count = 0 Then
          If isDeptorPayer Then Throw New Exception("Основной счёт должника не был задан")
        End If
      Else
        managerContantAccount = GetAccountByAccountType(accDS, AccountingGroupsEnum.SelfMeansAu)
        If managerContantAccount Is Nothing Then
          Throw New Exception("Отсутствует учётная группа собственных средств АУ")
        End If
      End If
      ' Runs outside the transaction: if the manager has no contact yet, one is created here and
      ' stays even when the later work rolls back.
      Dim managerContactDS As ContactDS = GetManagerContact(mDS)
      Dim tr As IDbTransaction
      Dim efirMessagesDS As EfirMessagesDS = Nothing
      Dim efirMessageRow As EfirMessagesDS.EfirMessagesRow = Nothing
      ' Every later DAO command is bound to this transaction, so the message flags, transactions,
      ' registry entry, claims and histories of one run are committed or discarded as a unit.
      tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
      Try
        ' Reads inside the transaction, so the message rows come back with the same isolation as
        ' the writes that flag them.
        efirMessagesDS = GetEfirMessagesWithNoAddedOutcomes(dId, addOutcomesStartDate, tr)
        ' Finds or creates the single registry entry under which every claim of this run is filed;
        ' if it is created here, it rolls back with the rest on failure.
        Dim manprocCreditorRegistryId As Guid = GetCreditorRegistryByContactAndManprocId(managerContactDS.Contact(0).
                                                                                           contact_id,
                                                                                         manprocId,
                                                                                         tr)
        ' The dictionary below is keyed by message number; grouping first and keeping one
        ' transaction per number stops ToDictionary throwing on the repeated numbers the comment
        ' mentions.
        Dim allAccountTransactions = AccountTransactionBO.GetAccountTransactionsWithFedresursNumberAndDebtors(tr)
        ' FEDRESURS_MESSAGE_NUM значение может повторяться в случае даблклика юзера по обьявлению для доб. расхода
        Dim transactionsWithMessageNums = allAccountTransactions.GroupBy(Function(a) a.FedresursMessageNum).
                                                                 Select(Function(ag) ag.First).
                                                                 ToDictionary(Function(a) a.FedresursMessageNum, Function(a) a)
        ' efirMessageRow is declared outside the Try, so after a failure the catch block still
        ' sees the row being processed and can log its message_id.
        For Each efirMessageRow In efirMessagesDS.EfirMessages.Rows
          Dim efirMessageId As Long = 0
          ' Only numeric message numbers are processed; a row whose trimmed number does not parse
          ' as Long is passed over and left unflagged.
          If Long.TryParse(efirMessageRow.message_number.Trim, efirMessageId) Then

            Dim foundTrans As FedresursMsgNumberAccountTransactionInfo = Nothing
            ' TryGetValue leaves foundTrans as Nothing when no stored transaction carries this
            ' number, which selects the insert branch.
            transactionsWithMessageNums.TryGetValue(efirMessageId, foundTrans)
            ' A match means an expense for this message already exists, so nothing is written and
            ' the message is not re-flagged.
            If foundTrans IsNot Nothing Then
              RaiseEvent SkippedDublicateOutcome(foundTrans)
              _log.DebugFormat("Попытка добавить дубликат расхода по объявлению ЕФРСБ №{0}", efirMessageId)
            Else
              ' Both builders return a one-row AccountDS already priced and dated; they differ
              ' only in which account columns they fill.
              Dim accTransDS As AccountDS
              If isDeptorPayer Then
                accTransDS = GetAccountTransactionDSForDebtorOutcome(efirMessageRow,
                                                                     dDS.Deptor(0),
                                                                     deptorMainAccount.DeptorAccount(0).deptor_account_id,
                                                                     deptorAccountGroup.account_id)
              Else
                accTransDS = GetAccountTransactionDSForManagerOutcome(efirMessageRow,
                                                                      dDS.Deptor(0),
                                                                      managerContantAccount.account_id)
              End If
              ' Captured before the insert: Id, payment date and the positive sum feed the claim,
              ' the history row and the event.
              Dim outcomeInfo As AccountTransactionInfo = GetOutcomeInfoFromDS(accTransDS)
              ' Stamping the parsed number is what lets the duplicate lookup of a later run
              ' recognise this expense.
              accTransDS.AccountTransaction(0).fedresurs_message_num = efirMessageId
              accTransDS.AccountTransaction(0).outcome_is_confirmed = isConfirmedOutcomes

              ' The transaction row must exist before the claim, because the claim stores its
              ' transaction_id and the claim id is then written back onto it.
              InsertAccountTransaction(accTransDS, tr)
              Dim isAddedOutcome As Boolean = True
              ' Flagging the message in the same transaction means a rollback also un-flags it, so
              ' a failed message is picked up again next run.
              UpdateEfirMessage(efirMessageRow, isAddedOutcome, tr)

              ' Claim lines are numbered inside the transaction, so each message of the same run
              ' gets the next line after the previous one.
              Dim claimDS As CreditorRegistryDS = GetNewCreditorClaimDS(outcomeInfo.PaymentDate,
                                                                        manprocCreditorRegistryId,
                                                                        outcomeInfo.Sum,
                                                                        outcomeInfo.Id,
                                                                        manprocId,
                                                                        userId, isDeptorPayer,
                                                                        tr)
              ' The returned id is the claim_id generated in GetNewCreditorClaimDS, used to link
              ' back to the transaction and to the history row.
              Dim claimId As Guid = InsertCreditorClaim(claimDS, tr)
              ' Closes the two-way link: the claim already points at the transaction, and this
              ' writes cur_claim_id onto the transaction row.
              AddCurClaimIdToAccountTransaction(outcomeInfo.Id, claimId, tr)
              ' Only debtor-paid outcomes are recorded as repaid; manager-paid ones remain as open
              ' claims with no history row.
              If isDeptorPayer Then
                Dim historyDS As CreditorRegistryDS = GetNewCreditorClaimHistoryDS(claimId,
                                                                                 outcomeInfo.PaymentDate,
                                                                                 outcomeInfo.Sum,
                                                                                 manprocId,
                                                                                 tr)
                InsertCreditorClaimHistory(historyDS, tr)
              End If
              ' Checking the backing delegate skips building event arguments when nobody has
              ' subscribed.
              If AddedOutcomeEvent IsNot Nothing Then
                Dim args As OutcomeAddedEventArgs = New OutcomeAddedEventArgs(outcomeInfo.PaymentDate, outcomeInfo.Sum)

                RaiseEvent AddedOutcome(Me, args)

              End If
            End If
          End If
        Next
        ' Commit happens once after the loop, so any exception in any message discards the work of
        ' all messages in this call.
        tr.Commit()
      Catch ex As Exception
        ' Rollback is attempted only while the connection is still open, since rolling back on a
        ' closed connection would throw and hide the original error.
        If tr IsNot Nothing AndAlso tr.Connection.State <> ConnectionState.Closed Then
          tr.Rollback()
        End If
        ' Nothing is logged when the failure happened before the first message row was taken; the
        ' wrapped exception is thrown in both cases.
        If efirMessageRow IsNot Nothing Then
          _log.Error(String.Format("Ошибка при создании расходов по объявлению ЕФРСБ (Идентификатор сообщения={0})",
                                   efirMessageRow.message_id), ex)
        End If
        ' Callers always receive a BOException with the original error as InnerException.
        Throw New BOException("Ошибка при создании расходов по объявлению ЕФРСБ", ex)
      End Try
    End Sub

    ''' <summary>
    ''' Amounts are stored negative for outcomes, so negating gives the positive sum: amount -1500
    ''' gives Sum 1500.
    ''' </summary>
    Private Function GetOutcomeInfoFromDS(ds As AccountDS) As AccountTransactionInfo
      Dim outcomeInfo As AccountTransactionInfo = New AccountTransactionInfo() With
          {.Id = ds.AccountTransaction(0).transaction_id,
           .PaymentDate = ds.AccountTransaction(0).payment_date,
           .Sum = -1 * ds.AccountTransaction(0).amount}
      Return outcomeInfo
    End Function

    ' Сохраняет удержание средств
    Private Sub InsertAccountTransaction(ByVal ds As AccountDS, ByVal tr As IDbTransaction)
      ' Only the InsertCommand is set, so the adapter's Update writes just the rows in Added
      ' state, here the single new row built by GetOutcomeDS.
      Dim accountTransactionDAO As New DAO.AccountTransactionDAO(DB.g_Connection)
      accountTransactionDAO.oleDBDA.InsertCommand = accountTransactionDAO.InsertCommand
      accountTransactionDAO.oleDBDA.InsertCommand.Transaction = tr
      accountTransactionDAO.oleDBDA.Update(ds)
    End Sub

#Region "Сведения о счете Должника и его основном счете"

    ''' <summary>
    ''' Returns the first account whose account_group equals type, skipping rows with a null group;
    ''' Nothing when none matches, which callers turn into an exception.
    ''' </summary>
    Private Function GetAccountByAccountType(ByVal accountDS As AccountDS, ByVal type As AccountingGroupsEnum) _
      As AccountDS.AccountRow
      For Each row As AccountDS.AccountRow In accountDS.Account.Rows
        If Not row.Isaccount_groupNull AndAlso row.account_group = type Then
          Return row
        End If
      Next
      Return Nothing
    End Function

#End Region

#Region "Сведения об удержании средств"

#Region "Получение DS с данными об удержании средств"

    ''' <summary>
    ''' Order matters: FillEfirOutcomeRow sets transaction_date, and FillOutcomeSum uses that date
    ''' to pick the price in force.
    ''' </summary>
    Private Function GetOutcomeDS(ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow,
                                  ByVal deptorRow As DeptorDS.DeptorRow) As AccountDS
      Dim accountDS As New AccountDS()
      Dim accountTransactionRow As AccountDS.AccountTransactionRow = accountDS.AccountTransaction.NewAccountTransactionRow
      FillEfirOutcomeRow(accountTransactionRow, efirMessageRow)
      FillOutcomeSum(accountTransactionRow, deptorRow)
      accountDS.AccountTransaction.AddAccountTransactionRow(accountTransactionRow)
      Return accountDS
    End Function

    ''' <summary>
    ''' Manager-paid outcomes carry only the manager's own-funds accounting group, with no debtor
    ''' bank account.
    ''' </summary>
    Private Function GetAccountTransactionDSForManagerOutcome(ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow,
                                                              ByVal deptorRow As DeptorDS.DeptorRow,
                                                              ByVal managerAccountGroupId As Guid) As AccountDS
      Dim accountDS As AccountDS = GetOutcomeDS(efirMessageRow, deptorRow)
      accountDS.AccountTransaction(0).account_id = managerAccountGroupId
      Return accountDS
    End Function

    ''' <summary>
    ''' Debtor-paid outcomes carry both the own-funds accounting group and the debtor's main account
    ''' id.
    ''' </summary>
    Private Function GetAccountTransactionDSForDebtorOutcome(ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow,
                                                             ByVal deptorRow As DeptorDS.DeptorRow,
                                                             ByVal deptorAccountId As Guid,
                                                             ByVal deptorAccountGroupId As Guid) _
      As AccountDS
      Dim accountDS As AccountDS = GetOutcomeDS(efirMessageRow, deptorRow)
      accountDS.AccountTransaction(0).account_id = deptorAccountGroupId
      accountDS.AccountTransaction(0).deptor_account_id = deptorAccountId
      Return accountDS
    End Function

    Private Function GetAccountTransactionById(ByVal accountTransactionId As Guid, ByVal tr As IDbTransaction) _
      As AccountDS
      Dim accountDS As New AccountDS
      Dim trDAO As DAO.AccountTransactionDAO
      Try
        trDAO = New DAO.AccountTransactionDAO(DB.g_Connection)
        trDAO.oleDBDA.SelectCommand = trDAO.SelectCommand
        trDAO.oleDBDA.SelectCommand.Transaction = tr
        trDAO.oleDBDA.SelectCommand.AddWithValue("@transaction_id", accountTransactionId)
        trDAO.oleDBDA.Fill(accountDS)
        Return accountDS
      Catch ex As Exception
        Throw New BOException("Ошибка при получении движения средств по идентификатору движения средств", ex)
      End Try
    End Function

    ''' <summary>
    ''' Reloads the just-inserted transaction, sets cur_claim_id and saves it through the
    ''' UpdateCommand; if the reload finds no row, nothing is updated and no error is raised.
    ''' </summary>
    Private Sub AddCurClaimIdToAccountTransaction(ByVal accountTransactionId As Guid, ByVal curClaimId As Guid,
                                                  ByVal tr As IDbTransaction)
      Dim accDS As AccountDS = GetAccountTransactionById(accountTransactionId, tr)
      ' Changing the loaded row puts it in Modified state, which is what makes the adapter's
      ' Update send the UpdateCommand for it.
      If accDS.AccountTransaction.Count > 0 Then
        accDS.AccountTransaction(0).cur_claim_id = curClaimId
        Try
          Dim trDAO As New DAO.AccountTransactionDAO(DB.g_Connection)
          trDAO.oleDBDA.UpdateCommand = trDAO.UpdateCommand
          trDAO.oleDBDA.UpdateCommand.Transaction = tr
          trDAO.oleDBDA.Update(accDS)
        Catch ex As Exception
          Throw New BOException("Ошибка при добавлении идентификатора требования в движение средств", ex)
        End Try
      End If
    End Sub

#End Region

#Region "Заполнение данных об удержании средств"

    ''' <summary>
    ''' Sets every column that does not depend on the debtor; the amount comes from FillOutcomeSum
    ''' and the account columns from the caller.
    ''' </summary>
    Private Sub FillEfirOutcomeRow(ByVal accountTransactionRow As AccountDS.AccountTransactionRow,
                                   ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow)
      accountTransactionRow.is_outcome_on_procedure = True
      accountTransactionRow.outcome_is_confirmed = False
      accountTransactionRow.payer = "АО «ИНТЕРФАКС»"
      accountTransactionRow.payer_inn = INTERFAX_INN
      ' Creation time is the wall-clock time of the run, while payment and transaction dates
      ' follow the publication.
      accountTransactionRow.date_created = Date.Now
      ' Truncates publish_date to local midnight, so a message published at any hour of a day is
      ' dated to that day.
      Dim paymentDate As New Date(efirMessageRow.publish_date.Year, efirMessageRow.publish_date.Month,
                                  efirMessageRow.publish_date.Day, 0, 0, 0, DateTimeKind.Local)
      accountTransactionRow.payment_date = paymentDate
      accountTransactionRow.transaction_date = paymentDate
      ' The generated id is what later links the claim and the cur_claim_id update back to this
      ' row.
      accountTransactionRow.transaction_id = Guid.NewGuid
      accountTransactionRow.transaction_type = CInt(TransactionOrOutcomeTypeEnum.Outcome)
      Dim outcomeNotesText As String = GetOutcomeNotesText(efirMessageRow)
      accountTransactionRow.notes = outcomeNotesText
      accountTransactionRow.category = "Расходы на опубликование сообщений в ЕФРСБ"
      accountTransactionRow.subcategory = "Опубликование сведений"
    End Sub

#Region "Получение примечания для удержания средств"

    ''' <summary>
    ''' Builds a note such as сообщ. "о собрании кредиторов" 5 мар №12345: type Meeting maps to its
    ''' full name, the leading word "Сведения" is cut, the rest is lowercased, then day, short month
    ''' and number follow.
    ''' </summary>
    Private Function GetOutcomeNotesText(ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow) As String
      Dim messageType As String
      ' A null type is treated as the catch-all "Прочее", which passes through the editing step
      ' unchanged.
      If Not efirMessageRow.Ismessage_typeNull Then
        messageType = GetEfirMessageTypeName(efirMessageRow.message_type)
      Else
        messageType = "Прочее"
      End If
      ' Maps the catch-all name to "Прочее" or cuts a generic leading word, keeping notes short.
      messageType = GetEditedEfirMessageTypeName(messageType)
      messageType = messageType.ToLower
      ' Indexed by month minus one: month 1 gives index 0, "янв", and month 12 gives index 11,
      ' "дек".
      Dim russianShortMonthNames() As String =
              {"янв", "фев", "мар", "апр",
               "май", "июн", "июл", "авг",
               "сен", "окт", "ноя", "дек"}
      Dim publishDay As Integer = efirMessageRow.publish_date.Day
      Dim publishMonth As String = russianShortMonthNames(efirMessageRow.publish_date.Month - 1)
      Dim messageNumber As String = String.Empty
      ' A null number leaves an empty string, so the note ends with a bare "№".
      If Not efirMessageRow.Ismessage_numberNull Then
        messageNumber = efirMessageRow.message_number
      End If
      Return String.Format("сообщ. ""{0}"" {1} {2} №{3}", messageType, publishDay, publishMonth, messageNumber)
    End Function

#End Region

    ''' <summary>
    ''' Picks the price in force on transaction_date: the person cost for a physical-person debtor,
    ''' otherwise the company cost.
    ''' </summary>
    Private Sub FillOutcomeSum(ByVal accountTransactionRow As AccountDS.AccountTransactionRow,
                               ByVal deptorRow As DeptorDS.DeptorRow)
      Dim outcomeSum As Decimal = 0
      ' The settings object is cast to IAMAPSettings to reach the date-dependent price pair;
      ' Nothing means no price is defined for that date.
      Dim pairCost = CType(Global.AMA.Settings.CommonSettings.AMASettings, Global.AMA.Settings.Interfaces.IAMAPSettings).EfirOutcomesCost(accountTransactionRow.transaction_date)
      If pairCost IsNot Nothing Then
        ' DeptorBO.IsPhysical decides which member of the pair applies to this debtor.
        outcomeSum = If(DeptorBO.IsPhysical(deptorRow), pairCost.PersonCost, pairCost.CompanyCost)
      End If
      ' Stored negative to mark an outcome; with no price found the amount stays 0.
      accountTransactionRow.amount = -1 * outcomeSum
    End Sub

    ''' <summary>
    ''' Maps a message type code to its Russian display name; codes not listed fall to Case Else
    ''' and, like several listed ones, yield "Иные сведения".
    ''' </summary>
    Private Function GetEfirMessageTypeName(ByVal messageType As String) As String

      ' Matching is exact and case-sensitive, so a code differing only in letter case lands in
      ' Case Else.
      Select Case messageType
        Case "CourtDecision"       : Return "Сведения о судебном акте"
        Case "Auction"             : Return "Объявление о проведении торгов"
        Case "Meeting"             : Return "Сведения о собрании кредиторов"
        Case "MeetingResult"       : Return "Сведения о результатах проведения собрания кредиторов"
        Case "TradeResult"         : Return "Сведения о результатах торгов"
        Case "AppointAdministration"          : Return "Сведения о решении о назначении временной администрации"
        Case "ChangeAdministration"           : Return "Сведения об изменении состава временной администрации"
        Case "TerminationAdministration"     : Return "Сведения о прекращении деятельности временной администрации"
        Case "BeginExecutoryProcess" : Return "Сведения о начале исполнительного производства"
        Case "TransferAssertsForImplementation" : Return "Сведения о передаче имущества на реализацию"
        Case "Annul"               : Return "Сведения об аннулировании ранее опубликованных сообщений"
        Case "PropertyInventoryResult"        : Return "Сведения о результатах инвентаризации имущества должника"
        Case "PropertyEvaluationReport"       : Return "Сведения об отчете оценщика, об оценке имущества должника"
        Case "SaleContractResult"             : Return "Иные сведения"
        Case "SaleContractResult2"           : Return "Сведения о заключении договора купли-продажи"
        Case "Committee"             : Return "Сведения о проведении комитета кредиторов"
        Case "CommitteeResult"       : Return "Сообщение о результатах проведения комитета кредиторов"
        Case "SaleOrderPledgedProperty"       : Return "Об определении начальной продажной(цены, утверждении) порядка и условий проведения торгов по реализации предмета залога, порядка и условий обеспечения сохранности предмета залога"
        Case "ReceivingCreditorDemand"          : Return "Сведения о получении требования кредитора"
        Case "DemandAnnouncement"               : Return "Извещение о возможности предъявления требования"
        Case "CourtAssertAcceptance"            : Return "Объявление о принятии арбитражным судом заявления"
        Case "FinancialStateInformation"        : Return "Информация о финансовом состоянии"
        Case "BankPayment"                      : Return "Объявление о выплатах Банка России"
        Case "DeliberateBankruptcy"             : Return "Сообщение о наличии или об отсутствии признаков преднамеренного или фиктивного банкротства"
        Case "IntentionCreditOrg"               : Return "Сообщение о намерении исполнить обязательства кредитной организации"
        Case "LiabilitiesCreditOrg"             : Return "Сообщение о признании исполнения заявителем обязательств кредитной организации несостоявшимся"
        Case "PerformanceCreditOrg"             : Return "Сообщение об исполнении обязательств кредитной организации"
        Case "BuyingProperty"                   : Return "Сообщение о преимущественном праве выкупа имущества"
        Case "DeclarationPersonDamages"         : Return "Заявление о привлечении контролирующих должника лиц, а также иных лиц, к ответственности в виде возмещения убытков"
        Case "ActPersonDamages"                 : Return "Судебный акт по результатам рассмотрения заявления о привлечении контролирующих должника лиц, а также иных лиц, к ответственности в виде возмещения убытков"
        Case "ActReviewPersonDamages"           : Return "Судебный акт по результатам пересмотра рассмотрения заявления о привлечении контролирующих должника лиц, а также иных лиц, к ответственности в виде возмещения убытков"
        Case "DealInvalid"                      : Return "Заявление о признании сделки должника недействительной"
        Case "ActDealInvalid"                   : Return "Иные сведения"
        Case "ActDealInvalid2"                  : Return "Судебный акт по результатам рассмотрения заявления об оспаривании сделки должника"
        Case "ActReviewDealInvalid"             : Return "Иные сведения"
        Case "ActReviewDealInvalid2"            : Return "Судебный акт по результатам пересмотра рассмотрения заявления об оспаривании сделки должника"
        Case "DeclarationPersonSubsidiary"      : Return "Заявление о привлечении контролирующих должника лиц к субсидиарной ответственности"
        Case "ActPersonSubsidiary"              : Return "Судебный акт по результатам рассмотрения заявления о привлечении контролирующих должника лиц к субсидиарной ответственности"
        Case "ActReviewPersonSubsidiary"        : Return "Судебный акт по результатам пересмотра рассмотрения заявления о привлечении контролирующих должника лиц к субсидиарной ответственности"
        Case "MeetingWorker"                    : Return "Уведомление о проведении собрания(работников, бывших) работников должника"
        Case "MeetingWorkerResult"              : Return "Сведения о решениях, принятых собранием(работников, бывших) работников должника"
        Case "ViewDraftRestructuringPlan"       : Return "Сведения о порядке и месте ознакомления с проектом плана реструктуризации"
        Case "ViewExecRestructuringPlan"        : Return "Сведения о порядке и месте ознакомления с отчетом о результатах исполнения плана реструктуризации"
        Case "TransferOwnershipRealEstate"      : Return "Сообщение о переходе права собственности на объект незавершенного строительства и прав на земельный участок"
        Case "CancelAuctionTradeResult"         : Return "Сообщение об отмене сообщения об объявлении торгов или сообщения о результатах торгов"
        Case "CancelDeliberateBankruptcy"       : Return "Сообщение об отмене сообщения о наличии или об отсутствии признаков преднамеренного или фиктивного банкротства"
        Case "ChangeAuction"                    : Return "Сообщение об изменении объявления о проведении торгов"
        Case "ChangeDeliberateBankruptcy"       : Return "Сообщение об изменении сообщения о наличии или об отсутствии признаков преднамеренного или фиктивного банкротства"
        Case "ReducingSizeShareCapital"         : Return "Сообщение об уменьшении размера уставного капитала банка"
        Case "SelectionPurchaserAssets"         : Return "Сведения о проведении отбора приобретателей имущества (активов) и обязательств кредитной организации"
        Case "EstimatesCurrentExpenses"         : Return "Сведения о смете текущих расходов кредитной организации"
        Case "OrderAndTimingCalculations"       : Return "Сведения о порядке и сроках расчетов с кредиторами"
        Case "InformationAboutBankruptcy"       : Return "Информация о ходе конкурсного производства"
        Case "EstimatesAndUnsoldAssets"         : Return "Сведения об исполнении сметы текущих расходов и стоимости нереализованного имущества кредитной организации"
        Case "RemainingAssetsAndRight"          : Return "Объявление о наличии у кредитной организации оставшегося имущества и праве ее учредителей (участников) получить указанное имущество"
        Case "ImpendingTransferAssets"          : Return "Сообщение о предстоящей передаче приобретателю имущества(активов) и обязательств кредитной организации или их части"
        Case "TransferAssets"                   : Return "Сообщение о передаче приобретателю имущества и обязательств кредитной организации"
        Case "TransferInsurancePortfolio"       : Return "Уведомление о передаче страхового портфеля страховой организации"
        Case "BankOpenAccountDebtor"            : Return "Сведения о кредитной организации, в которой открыт специальный банковский счет должника"
        Case "ProcedureGrantingIndemnity"       : Return "Предложение о погашении требований кредиторов путем предоставления отступного"
        Case "RightUnsoldAsset"                 : Return "Объявление о наличии непроданного имущества и праве собственника имущества должника – унитарного предприятия, учредителей (участников) должника получить такое имущество"
        Case "TransferResponsibilitiesFund"     : Return "Решение о передаче обязанности по выплате пожизненных негосударственных пенсий и средств пенсионных резервов другому негосударственному пенсионному фонду"
        Case "ExtensionAdministration"          : Return "Продление срока деятельности временной администрации"
        Case "MeetingParticipantsBuilding"      : Return "Уведомление о проведении собрания участников строительства"
        Case "MeetingPartBuildResult"           : Return "Сообщение о результатах проведения собрания участников строительства"
        Case "PartBuildMonetaryClaim"           : Return "Извещение участникам строительства о возможности предъявления денежного требования"
        Case "StartSettlement"                  : Return "Сообщения о начале расчетов"
        Case "ProcessInventoryDebtor"           : Return "Сведения о ходе инвентаризации имущества должника"
        Case "Rebuttal"                         : Return "Опровержение по решению суда опубликованных ранее сведений"
        Case "CreditorChoiceRightSubsidiary"    : Return "Сообщение о праве кредитора выбрать способ распоряжения правом требования о привлечении к субсидиарной ответственности"
        Case "AccessionDeclarationSubsidiary"   : Return "Предложение о присоединении к заявлению о привлечении контролирующих лиц должника к субсидиарной ответственности"
        Case "DisqualificationArbitrationManager": Return "Иные сведения"
        Case "DisqualificationArbitrationManager2": Return "Сообщение о дисквалификации арбитражного управляющего"
        Case "ChangeEstimatesCurrentExpenses"   : Return "Сведения о скорректированной смете текущих расходов кредитной организации или иной финансовой организации"
        Case "Other"                            : Return "Иные сведения"
        ' Every unknown or empty code ends here, so the note later reads "прочее" for it.
        Case Else
          Return "Иные сведения"
      End Select
    End Function

    ''' <summary>
    ''' "Иные сведения" becomes "Прочее"; any other name loses at most one leading generic word and
    ''' is trimmed, e.g. "Объявление о проведении торгов" becomes "о проведении торгов".
    ''' </summary>
    Private Function GetEditedEfirMessageTypeName(ByVal typeName As String) As String
      Dim result As String
      ' The comparison is exact, so a name with extra spaces around "Иные сведения" goes through
      ' the prefix branch instead.
      Select Case typeName
        Case "Иные сведения" : result = "Прочее"
        Case Else
          ' Trimmed before testing, so leading spaces do not hide a prefix and the cut starts at
          ' the right position.
          typeName = typeName.Trim
          Dim loweredTypeName As String = typeName.ToLower
          Dim prefixes() As String = {"сведения", "сообщение", "уведомление", "объявление", "извещение", "информация",
                                      "судебный акт", "отчет оценщика", "решение"}
          ' The test runs on the lowercased copy while the cut is made on typeName, so the
          ' original case of the remaining text is kept; Exit For ensures only one prefix is
          ' removed.
          For Each prefix As String In prefixes
            If loweredTypeName.StartsWith(prefix) Then
              typeName = RemoveEfirMessageTypePrefix(typeName, prefix)
              Exit For
            End If
          Next
          ' The second trim drops the space left between the removed prefix and the rest of the
          ' name.
          result = typeName.Trim
      End Select
      Return result
    End Function

    ''' <summary>
    ''' Cuts by length from position 0, so it relies on the caller having already checked that
    ''' typeName starts with prefix.
    ''' </summary>
    Private Function RemoveEfirMessageTypePrefix(ByVal typeName As String, ByVal prefix As String) As String
      Return typeName.Remove(0, prefix.Length)
    End Function

#End Region

#Region "Сохранение удержания средств в базе данных"

#Region "Сохранение расхода по сообщению ЕФРСБ, №4668 (Дебиторка, долги и текущие расходы о/с+ручной ввод)"

#Region "Снятие сообщения ЕФРСБ с обработки"

    ''' <summary>
    ''' Selects the debtor's messages through the DAO's dedicated query, bound to the open
    ''' transaction, with the debtor id and the cutoff date as parameters.
    ''' </summary>
    Private Function GetEfirMessagesWithNoAddedOutcomes(ByVal debtorId As Guid, ByVal startDate As Date,
                                                        ByVal tr As IDbTransaction) _
      As EfirMessagesDS
      Dim efirMessagesDAO = New DAO.EfirMessagesDAO(DB.g_Connection)
      Try
        Dim efirMessagesDS As New EfirMessagesDS
        ' The query text lives in the DAO; this method only supplies its @debtor_id and @date
        ' parameters.
        efirMessagesDAO.oleDBDA.SelectCommand = efirMessagesDAO.selectEfirMessageWithNoAddedOutcomesAfterDate
        efirMessagesDAO.oleDBDA.SelectCommand _
          .AddWithValue("@debtor_id", DBCommon.DBValue(debtorId))
        ' startDate.Date strips any time of day, so the cutoff always falls at midnight.
        efirMessagesDAO.oleDBDA.SelectCommand _
          .AddParameterWithValue("@date", startDate.Date, DbType.DateTime)
        efirMessagesDAO.oleDBDA.SelectCommand.Transaction = tr
        efirMessagesDAO.oleDBDA.Fill(efirMessagesDS)
        Return efirMessagesDS
      Catch ex As Exception
        Throw New Exception("Произошла ошибка при получении списка объявлений ЕФРСБ с не добавленными расходами")
      End Try
    End Function

    ''' <summary>
    ''' Sets the flag on the in-memory row and writes it straight to the database with the DAO's
    ''' dedicated update command, keyed by message_id and bound to the transaction.
    ''' </summary>
    Private Sub UpdateEfirMessage(ByVal efirMessageRow As EfirMessagesDS.EfirMessagesRow,
                                  ByVal isAddedOutcome As Boolean, ByVal tr As IDbTransaction)
      ' Keeping the in-memory row in step means the loaded DataSet reflects the flag the command
      ' stores.
      efirMessageRow.is_added_outcome = isAddedOutcome
      Try
        Dim efirMessagesDAO As New DAO.EfirMessagesDAO(DB.g_Connection)
        ' The command is run directly with ExecuteNonQuery rather than through the adapter, so the
        ' row's DataRowState is not involved.
        efirMessagesDAO.oleDBDA.UpdateCommand = efirMessagesDAO.updateIsAddedOutcomeCommand
        efirMessagesDAO.updateIsAddedOutcomeCommand.Transaction = tr
        efirMessagesDAO.updateIsAddedOutcomeCommand.AddWithValue("@is_added_outcome", isAddedOutcome)
        efirMessagesDAO.updateIsAddedOutcomeCommand.AddWithValue("@message_id", efirMessageRow.message_id)
        efirMessagesDAO.updateIsAddedOutcomeCommand.ExecuteNonQuery()
      Catch ex As Exception
        Throw New BOException("Ошибка при изменении признака создананного расхода на сообщение ЕФРСБ", ex)
      End Try
    End Sub

#End Region

#Region "Получение контактного лица текущей процедуры"

    ''' <summary>
    ''' Returns the contact whose INN equals the manager's, creating it from the manager record when
    ''' missing; the manager must have an INN, otherwise an exception is thrown before anything is
    ''' created.
    ''' </summary>
    Private Function GetManagerContact(ByVal managerDS As ManagerDS) As ContactDS
      If managerDS.Manager(0).IsinnNull Then
        Throw New Exception("ИНН управляющего не указан")
      End If
      ' Guid.Empty is passed as the id argument in both lookups, so the search is by INN alone.
      Dim managerContactDS As ContactDS = ContactBO.ExistsByINN(managerDS.Manager(0).inn, Guid.Empty)
      If managerContactDS.Contact.Count > 0 Then
        Return managerContactDS
      Else
        ' After creation the lookup is repeated so the caller always gets a ContactDS read back
        ' from the database, the same shape as the found case.
        ContactBO.CreateContactOnBasisManager(managerDS.Manager(0), Nothing)
        managerContactDS = ContactBO.ExistsByINN(managerDS.Manager(0).inn, Guid.Empty)
        Return managerContactDS
      End If
    End Function

#End Region

#Region "Запись кредиторского реестра по контактному лицу"

    ''' <summary>
    ''' Returns the registry_id of the manager contact's entry in this procedure for the queue and
    ''' part selected by the two enum values, creating and inserting a new entry when the lookup
    ''' finds none.
    ''' </summary>
    Private Function GetCreditorRegistryByContactAndManprocId(ByVal managerContactId As Guid, ByVal manprocId As Guid,
                                                              ByVal tr As IDbTransaction) As Guid

      Dim creditorRegistryDS As New CreditorRegistryDS
      ' Fills creditorRegistryDS in place and runs inside the transaction, so an entry created
      ' earlier in the same transaction is found.
      CreditorRegistryBO.GetByCreditor(manprocId, Data.DS.RegistryQueueEnum.ResultCreditor,
                                       Data.DS.RegistryPartEnum.CreditorRegistry,
                                       managerContactId, creditorRegistryDS, False, tr)
      ' When several entries match, the first one returned is used.
      If creditorRegistryDS.CreditorRegistry.Count > 0 Then
        Return creditorRegistryDS.CreditorRegistry(0).registry_id
      Else
        ' The new entry is built and inserted within the same transaction, so it disappears on
        ' rollback together with the claims filed under it.
        creditorRegistryDS = GetNewCreditorRegistryDS(managerContactId, manprocId, tr)
        Return InsertCreditorRegistry(creditorRegistryDS, tr)
      End If
    End Function

    ''' <summary>
    ''' Builds one new registry row for the manager contact in part 0, queue 11, numbered after the
    ''' existing entries.
    ''' </summary>
    Private Function GetNewCreditorRegistryDS(ByVal managerContactId As Guid, ByVal manprocId As Guid,
                                              ByVal tr As IDbTransaction) _
      As CreditorRegistryDS
      Dim creditorRegistryDS As CreditorRegistryDS = New CreditorRegistryDS()
      Dim creditorRegistryRow As CreditorRegistryDS.CreditorRegistryRow = creditorRegistryDS.CreditorRegistry.NewCreditorRegistryRow()
      creditorRegistryRow.registry_id = Guid.NewGuid
      ' A new entry is its own root, so root_id equals registry_id.
      creditorRegistryRow.root_id = creditorRegistryRow.registry_id
      creditorRegistryRow.contact_id = managerContactId
      creditorRegistryRow.manproc_id = manprocId
      creditorRegistryRow.part = 0
      ' The same part 0 and queue 11 are passed to GetCreditorRegistryNumberline, so the line
      ' number is counted within the group this row joins.
      creditorRegistryRow.queue = 11
      ' The DAO query's value plus one; when it returns DBNull the helper gives 0 and the creditor
      ' number becomes 1.
      creditorRegistryRow.creditor_no = GetCreditorNumber(manprocId, managerContactId, tr) + 1
      creditorRegistryRow.number_line = GetCreditorRegistryNumberline(manprocId, tr) + 1
      creditorRegistryDS.CreditorRegistry.AddCreditorRegistryRow(creditorRegistryRow)
      Return creditorRegistryDS
    End Function

    ''' <summary>
    ''' Runs the DAO's creditor-number query for the procedure and contact inside the transaction
    ''' and returns its scalar as Integer, or 0 for DBNull.
    ''' </summary>
    Private Function GetCreditorNumber(ByVal manprocId As Guid, ByVal contactId As Guid, ByVal tr As IDbTransaction) _
      As Integer
      Try
        Dim creditorRegistryDAO As New Data.DAO.CreditorRegistryDAO(DB.g_Connection)
        creditorRegistryDAO.selectCreditorNumberCommand.AddWithValue("@manproc_id", manprocId)
        creditorRegistryDAO.selectCreditorNumberCommand.AddWithValue("@contact_id", contactId)
        creditorRegistryDAO.selectCreditorNumberCommand.Transaction = tr
        ' ExecuteScalar returns the first column of the first row; a result that is not DBNull is
        ' converted with CInt.
        Dim creditorNumber As Object = creditorRegistryDAO.selectCreditorNumberCommand.ExecuteScalar
        ' DBNull maps to 0 so callers can always add one to get the next number.
        If Not IsDBNull(creditorNumber) Then
          Return CInt(creditorNumber)
        Else
          Return 0
        End If
      Catch ex As Exception
        Throw New BOException("Произошла ошибка при получении номера кредитора", ex)
      End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetCreditorNumber, but scoped by procedure, queue 11 and part 0, matching
    ''' the values GetNewCreditorRegistryDS writes.
    ''' </summary>
    Private Function GetCreditorRegistryNumberline(ByVal manprocId As Guid, ByVal tr As IDbTransaction) As Integer
      Try
        Dim creditorRegistryDAO As New Data.DAO.CreditorRegistryDAO(DB.g_Connection)
        creditorRegistryDAO.selectNextNumberLineCommand.AddWithValue("@manproc_id", manprocId)
        creditorRegistryDAO.selectNextNumberLineCommand.AddWithValue("@queue", 11)
        creditorRegistryDAO.selectNextNumberLineCommand.AddWithValue("@part", 0)
        creditorRegistryDAO.selectNextNumberLineCommand.Transaction = tr
        ' Read within the transaction, so entries inserted earlier in it are counted.
        Dim registryNumberLine As Object = creditorRegistryDAO.selectNextNumberLineCommand.ExecuteScalar
        If Not IsDBNull(registryNumberLine) Then
          Return CInt(registryNumberLine)
        Else
          Return 0
        End If
      Catch ex As Exception
        Throw New BOException("Произошла ошибка при получении номера требования", ex)
      End Try
    End Function

    ''' <summary>
    ''' Inserts the single Added registry row through the adapter and returns the id generated in
    ''' GetNewCreditorRegistryDS.
    ''' </summary>
    Private Function InsertCreditorRegistry(ByVal registryDS As CreditorRegistryDS,
                                            ByVal tr As IDbTransaction) As Guid
      Try
        Dim creditorRegistryDAO As New Data.DAO.CreditorRegistryDAO(DB.g_Connection)
        creditorRegistryDAO.oleDBDA.InsertCommand = creditorRegistryDAO.InsertCommand
        creditorRegistryDAO.oleDBDA.InsertCommand.Transaction = tr
        ' Update only sends rows in Added state here, because only InsertCommand is assigned.
        creditorRegistryDAO.oleDBDA.Update(registryDS)
        Return registryDS.CreditorRegistry(0).registry_id
      Catch ex As Exception
        Throw New BOException(
          "Ошибка при добавлении записи о кредиторе для текущего требования по объявлению на ЕФРСБ", ex)
      End Try
    End Function

#End Region

#Region "Сохранение текущего требования"

    ''' <summary>
    ''' Builds one current claim for an outcome: dated on the payment date, summed to the positive
    ''' outcome, linked to the transaction and the registry entry, authored by userId, and always
    ''' included.
    ''' </summary>
    Private Function GetNewCreditorClaimDS(ByVal paymentDate As Date, ByVal registryId As Guid, ByVal outcomeSum As Decimal,
                                           ByVal transactionID As Guid, ByVal manprocId As Guid, ByVal userId As Guid,
                                           ByVal isDeptorPayer As Boolean, ByVal tr As IDbTransaction) _
      As CreditorRegistryDS
      Dim creditorRegistryDS As CreditorRegistryDS = New CreditorRegistryDS
      Dim creditorClaimRow As CreditorRegistryDS.CreditorClaimRow = creditorRegistryDS.CreditorClaim.NewCreditorClaimRow()
      creditorClaimRow.claim_id = Guid.NewGuid
      creditorClaimRow.root_id = creditorClaimRow.claim_id
      creditorClaimRow.claim_date = paymentDate
      creditorClaimRow.date_in = paymentDate
      ' Example: a debtor-paid outcome with payment date 05.03.2020 gives "Акт сдачи - приемки от
      ' 05.03.2020, Опубликование сведений, оплата за счет средств должника"; manager-paid uses
      ' "АУ".
      creditorClaimRow.claim = String.Format("Акт сдачи - приемки от {0}, Опубликование сведений, оплата за счет средств {1}",
                                             paymentDate.ToString("dd.MM.yyyy"), IIf(isDeptorPayer, "должника", "АУ"))
      creditorClaimRow.commitment = "Расходы на опубликование сообщений в ЕФРСБ"
      creditorClaimRow.claim_sum = outcomeSum
      ' Stored as formatted text of the current day, without time, in dd.MM.yyyy form.
      creditorClaimRow.datetime_added = Date.Now.ToString("dd.MM.yyyy")
      creditorClaimRow.transaction_id = transactionID
      creditorClaimRow.include = True
      creditorClaimRow.number_line = GetClaimNumberLine(manprocId, tr) + 1
      creditorClaimRow.registry_id = registryId
      creditorClaimRow.author = userId
      creditorRegistryDS.CreditorClaim.AddCreditorClaimRow(creditorClaimRow)
      Return creditorRegistryDS
    End Function

    ''' <summary>
    ''' Returns the DAO's claim number-line scalar for the procedure, queue 11 and part 0, or 0 for
    ''' DBNull; runs in the transaction so claims from earlier messages of the same run are counted.
    ''' </summary>
    Private Function GetClaimNumberLine(ByVal manprocId As Guid, ByVal tr As IDbTransaction) As Integer
      Try
        Dim creditorClaimDAO As New Data.DAO.CreditorClaimDAO(DB.g_Connection)
        creditorClaimDAO.selectNextNumberLineCommand.AddWithValue("@manproc_id", manprocId)
        creditorClaimDAO.selectNextNumberLineCommand.AddWithValue("@queue", 11)
        creditorClaimDAO.selectNextNumberLineCommand.AddWithValue("@part", 0)
        creditorClaimDAO.selectNextNumberLineCommand.Transaction = tr
        Dim numberLine As Object = creditorClaimDAO.selectNextNumberLineCommand.ExecuteScalar
        If Not IsDBNull(numberLine) Then
          Return CInt(numberLine)
        Else
          Return 0
        End If
      Catch ex As Exception
        Throw New BOException("Ошибка при получении номера записи последнего требования", ex)
      End Try
    End Function

    ''' <summary>
    ''' Inserts the single Added claim row and returns its pre-generated claim_id for the back-link
    ''' and the history row.
    ''' </summary>
    Private Function InsertCreditorClaim(ByVal claimDS As CreditorRegistryDS, ByVal tr As IDbTransaction) As Guid
      Try
        Dim creditorClaimDAO As New Data.DAO.CreditorClaimDAO(DB.g_Connection)
        creditorClaimDAO.oleDBDA.InsertCommand = creditorClaimDAO.InsertCommand
        creditorClaimDAO.oleDBDA.InsertCommand.Transaction = tr
        creditorClaimDAO.oleDBDA.Update(claimDS)
        Return claimDS.CreditorClaim(0).claim_id
      Catch ex As Exception
        Throw New BOException("Ошибка при добавлении текущего требования по объявлению на ЕФРСБ", ex)
      End Try
    End Function

#Region "Сохранение погашения на текущее требование"

    ''' <summary>
    ''' Builds a repayment record that settles the claim in full on the payment date: sum_paid
    ''' equals the outcome sum and sum_rest is 0.
    ''' </summary>
    Private Function GetNewCreditorClaimHistoryDS(ByVal claimId As Guid, ByVal paymentDate As Date,
                                                  ByVal outcomeSum As Decimal, ByVal manprocId As Guid,
                                                  ByVal tr As IDbTransaction) _
      As CreditorRegistryDS
      Dim creditorRegistryDS As New CreditorRegistryDS
      Dim creditorClaimHistoryRow As CreditorRegistryDS.CreditorClaimHistoryRow =
              creditorRegistryDS.CreditorClaimHistory.NewCreditorClaimHistoryRow
      creditorClaimHistoryRow.hist_id = Guid.NewGuid
      creditorClaimHistoryRow.root_id = creditorClaimHistoryRow.hist_id
      creditorClaimHistoryRow.date_in = paymentDate
      creditorClaimHistoryRow.date_paid = paymentDate
      creditorClaimHistoryRow.sum_paid = outcomeSum
      ' Zero remainder marks the claim fully paid by this one record.
      creditorClaimHistoryRow.sum_rest = 0
      creditorClaimHistoryRow.claim_id = claimId
      creditorClaimHistoryRow.number_line = GetCreditorClaimHistoryNumberLine(manprocId, tr) + 1
      creditorRegistryDS.CreditorClaimHistory.AddCreditorClaimHistoryRow(creditorClaimHistoryRow)
      Return creditorRegistryDS
    End Function

    ''' <summary>
    ''' Same number-line pattern as the claim and registry helpers, using the history DAO's query
    ''' under the caller's transaction.
    ''' </summary>
    Private Function GetCreditorClaimHistoryNumberLine(ByVal manprocId As Guid, ByVal tr As IDbTransaction) As Integer
      Try
        Dim creditorClaimHistoryDAO As New Data.DAO.CreditorClaimHistoryDAO(DB.g_Connection)
        creditorClaimHistoryDAO.SelectNextNumberLineCommand.AddWithValue("@manproc_id", manprocId)
        creditorClaimHistoryDAO.SelectNextNumberLineCommand.AddWithValue("@queue", 11)
        creditorClaimHistoryDAO.SelectNextNumberLineCommand.AddWithValue("@part", 0)
        creditorClaimHistoryDAO.SelectNextNumberLineCommand.Transaction = tr
        Dim numberLine As Object = creditorClaimHistoryDAO.SelectNextNumberLineCommand.ExecuteScalar
        If Not IsDBNull(numberLine) Then
          Return CInt(numberLine)
        Else
          Return 0
        End If
      Catch ex As Exception
        Throw New BOException("Ошибка при получении номера записи погашения по текущему требованию", ex)
      End Try
    End Function

    ''' <summary>
    ''' Inserts the single history row inside the transaction; failures are wrapped in a BOException
    ''' with the original error inside.
    ''' </summary>
    Private Sub InsertCreditorClaimHistory(ByVal historyDS As CreditorRegistryDS, ByVal tr As IDbTransaction)
      Try
        Dim creditorClaimHistoryDAO As New Data.DAO.CreditorClaimHistoryDAO(DB.g_Connection)
        creditorClaimHistoryDAO.oleDBDA.InsertCommand = creditorClaimHistoryDAO.InsertCommand
        creditorClaimHistoryDAO.oleDBDA.InsertCommand.Transaction = tr
        creditorClaimHistoryDAO.oleDBDA.Update(historyDS)
      Catch ex As Exception
        Throw New BOException("Ошибка при создании погашения на текущее требованию на расход по объявлению на ЕФРСБ", ex)
      End Try
    End Sub

#End Region

#End Region
#End Region
#End Region

#End Region

#Region "Вспомогательные классы"

    ''' <summary>
    ''' Holds the values read once from a built transaction row; Sum is positive, the negated stored
    ''' amount.
    ''' </summary>
    Private Class AccountTransactionInfo
      Public Id As Guid
      Public Sum As Decimal
      Public PaymentDate As Date
    End Class

#End Region
  End Class

End Namespace
