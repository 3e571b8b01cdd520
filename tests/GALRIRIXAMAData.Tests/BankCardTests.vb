Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>The debtor's bank cards (accounts and payments ride on the same tables).</summary>
Public Class BankCardTests

    Private Shared Function AddCard(debtor As Guid, num As String, measure As String) As Guid
        Dim ds As New DebtorBankCardDS
        Dim row = DebtorBankCardBO.NewDebtorBankCardRow(ds)
        row("debtor_id") = debtor
        row("card_num") = num
        row("card_status") = CShort(CardStatus.Active)
        row("account_num") = "40817810000000000001"
        row("comments") = measure
        ds.DebtorBankCard.Rows.Add(row)
        Return DebtorBankCardBO.Create(ds)
    End Function

    <Fact>
    Public Sub CardIsStoredBlockedAndDeleted()
        Pd4Db.Conn()
        Dim debtor = Guid.NewGuid()
        Dim num = "4276" & Guid.NewGuid().ToString("N").Substring(0, 12)
        Dim id = AddCard(debtor, num, "Заблокирована по заявлению")
        AddCard(debtor, "", Nothing)

        Assert.True(DebtorBankCardBO.HasCard(num))
        Assert.Equal({num}, DebtorBankCardBO.GetCardNums(debtor).ToArray())
        Assert.Contains("Заблокирована по заявлению", DebtorBankCardBO.GetMeasures().ToList())
        Assert.Equal("Активна", DebtorBankCardBO.GetById(id).DebtorBankCard(0)("_card_state"))

        DebtorBankCardBO.UpdateBankCardState(id, CardStatus.Blocked)
        Assert.Equal("Заблокирована", DebtorBankCardBO.GetById(id).DebtorBankCard(0)("_card_state"))
        Assert.Equal(2, DebtorBankCardBO.GetByAccountNumber("40817810000000000001", debtor).DebtorBankCard.Count)

        DebtorBankCardBO.Delete(id)
        Assert.False(DebtorBankCardBO.HasCard(num))
        Assert.Equal(1, DebtorBankCardBO.GetByDebtorId(debtor).DebtorBankCard.Count)
    End Sub

    <Fact>
    Public Sub SavingCardsWithoutEditsIsNoError()
        Pd4Db.Conn()
        Dim debtor = Guid.NewGuid()
        AddCard(debtor, "4276" & Guid.NewGuid().ToString("N").Substring(0, 12), Nothing)
        DebtorBankCardBO.Update(DebtorBankCardBO.GetByDebtorId(debtor))
        Assert.Single(DebtorBankCardBO.GetByDebtorId(debtor).DebtorBankCard)
    End Sub

    <Fact>
    Public Sub EfrsbMessagesBecomeOutcomesAndCurrentClaimsOnce()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        ' The manager's own-means accounting group (setup).
        Pd4Db.Exec("INSERT INTO account (account_id, manproc_id, account_name, account_group) VALUES (@p0, @p1, 'Средства АУ', @p2)", Guid.NewGuid(), mp, CInt(AccountingGroupsEnum.SelfMeansAu))
        Dim n = CStr(900000000 + (mp.GetHashCode() And &HFFFFFF))
        Dim msg = Function(number As String, published As Date) New GALRIRIX.AMA.Domain.Efrsb.FedresursMessageRecord With {
            .MessageNumber = number, .MessageType = "Auction", .Revision = 1, .PublishDate = published, .Body = "<MessageData/>"}
        EfirMessagesBO.AddMessages(mp, {msg(n, New Date(2024, 3, 1)), msg(n & "1", New Date(2024, 3, 2)),
                                        msg("б/н", New Date(2024, 3, 3)), msg(n & "2", New Date(2019, 9, 15))})

        Dim bo As New EfirOutcomesBO
        ' The claim's "added" stamp is written as a Russian date text (the program runs in ru-RU).
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
        Try
            Dim added As New List(Of Date), skipped As New List(Of Long)
            AddHandler bo.AddedOutcome, Sub(sender, e) added.Add(e.PaymentDate)
            AddHandler bo.SkippedDublicateOutcome, Sub(e) skipped.Add(e.FedresursMessageNum)
            bo.AddOutcomesOnEfirMessages(mp, False, Guid.Empty, True)
            ' Only numbered messages from the cutoff date on are booked.
            Assert.Equal({New Date(2024, 3, 1), New Date(2024, 3, 2)}, added.OrderBy(Function(d) d).ToArray())
            Dim booked = AccountTransactionBO.GetAccountTransactionsWithFedresursNumberAndDebtors(Nothing).Select(Function(t) t.FedresursMessageNum).ToList()
            Assert.Contains(CLng(n), booked)
            Assert.Contains(CLng(n & "1"), booked)

            ' A booked message is not booked again; a new message with a booked number is skipped.
            EfirMessagesBO.AddMessage(mp, msg(n, New Date(2024, 4, 1)))
            added.Clear()
            bo.AddOutcomesOnEfirMessages(mp, False, Guid.Empty, True)
            Assert.Empty(added)
            Assert.Equal({CLng(n)}, skipped.ToArray())
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

    Private Shared Function AddAccount(debtor As Guid, bank As Guid, number As String, type As Integer, active As Boolean) As Guid
        Dim ds As New DeptorAccountDS
        Dim row = DeptorAccountBO.NewDeptorAccountRow(ds)
        row("deptor_id") = debtor
        row("account") = number
        row("account_contact_id") = bank
        row("account_type") = type
        row("is_active") = active
        row("is_close") = False
        row("open_date") = New Date(2020, 1, 1)
        ds.DeptorAccount.Rows.Add(row)
        Return DeptorAccountBO.Create(ds)
    End Function

    <Fact>
    Public Sub DebtorAccountsKnowTheirMainAccount()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Dim bank = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO contact (contact_id, lastname, inn) VALUES (@p0, 'ПАО Банк', '7707083893')", bank)    ' the bank (setup)
        AddAccount(mp, bank, "40702810000000000002", 0, True)
        Assert.False(DeptorAccountBO.HasMainDeptorAccount(mp))
        Dim main = AddAccount(mp, bank, "40702810000000000001", CInt(DeptorAccountTypeEnum.Main), True)
        Assert.True(DeptorAccountBO.HasMainDeptorAccount(mp))
        Assert.Equal(main, DeptorAccountBO.GetByDeptorIdAndAccountType(mp, CInt(DeptorAccountTypeEnum.Main)).DeptorAccount.Single().deptor_account_id)
        Assert.Equal(2, DeptorAccountBO.GetByManprocId(mp).DeptorAccount.Count)
        Assert.Equal(main, DeptorAccountBO.GetByAccount("40702810000000000001", mp).DeptorAccount.Single().deptor_account_id)
        Assert.Equal("40702810000000000001", DeptorAccountBO.GetById(main).DeptorAccount(0)("account"))
    End Sub

    <Fact>
    Public Sub BankOfADeletedDebtorsAccountIsStillInUse()
        Pd4Db.Conn()
        Dim debtor = DebtorJobsDb.NewDebtor(DebtorJobsDb.NewManager("Счетов"), "Фиалка")
        Dim bank = DebtorJobsDb.NewContact("ПАО Банк", DBCommon.ContactType.Company)
        AddAccount(debtor, bank, "40702810000000000003", 0, True)
        Assert.Equal({"Фиалка"}, DeptorAccountBO.GetProcedureNames(bank).ToArray())
        DeptorBO.Delete(debtor)                   ' the debtor's accounts stay
        Assert.Single(DeptorAccountBO.GetProcedureNames(bank))
        Assert.Single(DeptorAccountBO.GetByDeptorId(debtor).DeptorAccount)
    End Sub

    Private Shared Function AddCommitment(name As String, nonVoting As Boolean) As Guid
        Dim ds As New CommitmentDS
        Dim row = CommitmentBO.NewCommitmentRow(ds)
        row("commitment_name") = name
        row("non_voting") = nonVoting
        ds.Commitment.Rows.Add(row)
        Return CommitmentBO.Create(ds)
    End Function

    <Fact>
    Public Sub ObligationKindsTellWhetherTheyVote()
        Pd4Db.Conn()
        Dim loan = AddCommitment("Заём", False)
        Dim fine = AddCommitment("Штраф", True)
        Assert.False(CommitmentBO.IsNonVoting(loan))
        Assert.True(CommitmentBO.IsNonVoting(fine))
        Assert.False(CommitmentBO.IsNonVoting(Guid.NewGuid()))     ' an unknown kind counts as voting

        Dim ds = CommitmentBO.GetById(loan)
        ds.Commitment(0)("non_voting") = True
        CommitmentBO.Update(ds)
        Assert.True(CommitmentBO.IsNonVoting(loan))
        CommitmentBO.Delete(fine)
        Assert.Equal(0, CommitmentBO.GetById(fine).Commitment.Count)
    End Sub

    <Fact>
    Public Sub OutcomePaidByTheDebtorRepaysItsClaimFromTheMainAccount()
        Pd4Db.Conn()
        Dim mp = PD3Db.NewProcedure(DBCommon.ManagerProcedureType.KP)
        Dim bank = Guid.NewGuid(), group = Guid.NewGuid()
        ' The bank and the debtor's own-means group (setup).
        Pd4Db.Exec("INSERT INTO contact (contact_id, lastname) VALUES (@p0, 'ПАО Банк'); " &
            "INSERT INTO account (account_id, manproc_id, account_name, account_group) VALUES (@p1, @p2, 'Средства должника', @p3)", bank, group, mp, CInt(AccountingGroupsEnum.SelfMeans))
        Dim bo As New EfirOutcomesBO
        ' Without a main account of the debtor nothing is booked.
        Assert.Throws(Of Exception)(Sub() bo.AddOutcomesOnEfirMessages(mp, True, Guid.Empty, False))
        Dim main = AddAccount(mp, bank, "40702810000000000009", CInt(DeptorAccountTypeEnum.Main), True)

        Dim n = CStr(800000000 + (mp.GetHashCode() And &HFFFFFF))
        EfirMessagesBO.AddMessage(mp, New GALRIRIX.AMA.Domain.Efrsb.FedresursMessageRecord With {
            .MessageNumber = n, .MessageType = "Meeting", .Revision = 1, .PublishDate = New Date(2024, 5, 2), .Body = "<MessageData/>"})
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("ru-RU")
        Try
            bo.AddOutcomesOnEfirMessages(mp, True, Guid.Empty, False)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' The outcome is paid from the debtor's main account, and its current claim is repaid in full.
        Using cmd = DB.g_Connection.CreateCommand()
            cmd.CommandText = "SELECT t.account_id, t.deptor_account_id, t.outcome_is_confirmed, h.sum_rest, h.sum_paid = -t.amount, -t.amount " &
                "FROM accounttransaction t JOIN creditorclaimhistory h ON h.claim_id = t.cur_claim_id WHERE t.fedresurs_message_num = @n"
            cmd.AddWithValue("@n", CLng(n))
            Using r = cmd.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal(group, r.GetGuid(0))
                Assert.Equal(main, r.GetGuid(1))
                Assert.False(r.GetBoolean(2))
                Assert.Equal(0D, r.GetDecimal(3))
                Assert.True(r.GetBoolean(4))
                ' A company debtor pays the company tariff in force on the publish date.
                Assert.Equal(CDec(GALRIRIX.AMA.Common.Settings.EfirOutcome2024), r.GetDecimal(5))
                Assert.False(r.Read())
            End Using
        End Using
    End Sub

End Class
