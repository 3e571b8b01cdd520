Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' The caller's part of the creditor claims register: open the database named by the settings,
' make a manager, a debtor and a bankruptcy procedure, enter creditors and claims in the second and
' third queues, pay one claim off and print the register totals.
Module Program
    Private ReadOnly DayIn As Date = Date.Today.AddDays(-30)

    Function Main() As Integer
        If Not DB.OpenDatabaseConnectionBySettingsConfig(False) Then
            Console.Error.WriteLine("no database (run 006_GALRIRIXAMAData/sql/setup-db.sh first)")
            Return 1
        End If

        Dim user = ManagerBO.CreateManagerRecord("Иван", "Иванович", "Иванов", "12345", False)
        Dim managerId As Guid = CType(user("manager_id"), Guid)

        Dim deptors As New DeptorDS
        Dim deptor = DeptorBO.NewDeptorRow(deptors)
        deptor.name = "ООО ""Ромашка""" : deptor.inn = "7701234567" : deptor.category = "Юридическое лицо" : deptor.manager_id = managerId
        deptors.Deptor.AddDeptorRow(deptor)
        Dim deptorId = DeptorBO.Create(deptors)

        Dim procs As New ManagerProcedureDS
        Dim proc = ManagerProcedureBO.NewManagerProcedureRow(procs)
        proc.manager_id = managerId : proc.deptor_id = deptorId
        proc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        proc.procedure_start = DayIn : proc.procedure_finish = DayIn.AddMonths(6) : proc.verdict_id = "А40-12345/2026"
        Dim courts As New ContactDS   ' the court, a contact chosen on the procedure card
        Dim court = ContactBO.NewContactRow(courts)
        court.lastname = "Арбитражный суд города Москвы" : court.type_id = DBCommon.GetGuid(DBCommon.ContactType.Company)
        courts.Contact.AddContactRow(court)
        proc.contact_id = ContactBO.Create(courts)
        procs.ManagerProcedure.AddManagerProcedureRow(proc)
        Dim manProcId = ManagerProcedureBO.Create(procs, New Global.AMA.Domain.User With {.Id = user.user_id, .Login = user.login})
        Console.WriteLine("procedure {0}", manProcId)

        AddClaim(manProcId, "ФНС России", 2, 1, 40000D)
        AddClaim(manProcId, "АО ""Банк""", 3, 1, 700000D)
        Dim supplier = AddClaim(manProcId, "ООО ""Поставщик""", 3, 2, 120000D)
        AddClaim(manProcId, "ООО ""Подрядчик""", 3, 2, 80000D)

        ' Pay the supplier's claim off: its rest, shared by the distribution rules, into the payment history.
        Dim ds As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, 3, 2, ds)
        Dim claims = CreditorClaimBO.GetClaimInfo(ds).Where(Function(c) c.ClaimID = supplier).ToList()
        Dim toPay = claims.Sum(Function(c) c.RestSum)
        CreditorClaimBO.CalculatePaidSumForDemands(claims, toPay)
        CreditorClaimHistoryBO.Create(CreditorClaimBO.DistributeClaimCurrent(True, claims, 0, Date.Today, "платёжное поручение №1"))

        ' The register totals table: per queue and part, claimed, paid and the paid share.
        Dim args As New RegistryTotalsArgs(manProcId)
        For Each item In RegistryFacade.GetQueueTable(args, Date.Today, False, deptorId)
            Console.WriteLine("{0,-86}{1,14:N2}{2,14:N2}{3,8:N2}%", item.Name, item.Sum, item.Cancel, item.Percent)
        Next
        Dim calc As New RegistryTotalsCalculator(args)
        Console.WriteLine("creditors {0}, claims {1}", calc.CountCreditors(Date.Today, False), calc.CountInClaims(Date.Today, False))
        OtherJobs(user, managerId, deptorId, manProcId)
        Return 0
    End Function

    ' One call for each of the library's other jobs on this manager, debtor and procedure.
    Sub OtherJobs(user As UserDS.UserRow, managerId As Guid, deptorId As Guid, manProcId As Guid)
        Dim kp = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        Dim regs As New CreditorRegistryDS
        CreditorRegistryBO.GetAllByManProcId(manProcId, regs)
        Dim bankId = regs.CreditorRegistry.First(Function(r) r.queue = 3 AndAlso r.part = 1).contact_id

        Dim asm As New AssemblyDS
        Dim meeting = AssemblyBO.NewAssemblyDatesRow(asm)
        meeting.manproc_id = manProcId : meeting.assembly_date = Date.Today.AddDays(14) : meeting.type = AssemblyType.Creditors : meeting.is_absentee = False
        asm.Assembly.AddAssemblyRow(meeting)
        AssemblyBO.Create(asm)
        Dim procCard = ManagerProcedureBO.GetByManProcId(manProcId)   ' the procedure card names its current meeting
        procCard.ManagerProcedure(0).assembly_id = meeting.assembly_id : ManagerProcedureBO.Update(procCard)
        Dim reprs As New AssemblyRepresentativeDS
        Dim repr = AssemblyRepresentativeBO.NewAssemblyRepresentativeRow(reprs)
        repr.manproc_id = manProcId : repr.name = "Сидоров С.С." : repr.status = CInt(StatusRepr.competitive_creditor)
        reprs.AssemblyRepresentative.Rows.Add(repr)
        AssemblyRepresentativeBO.Create(reprs)
        Using cmd = DB.g_Connection.CreateCommand()   ' the meeting screen ties the representative to the meeting and the bank
            cmd.CommandText = "UPDATE AssemblyRepresentative SET assembly_id=@assembly_id, contact_id=@contact_id WHERE repr_id=@repr_id"
            cmd.AddWithValue("@assembly_id", meeting.assembly_id) : cmd.AddWithValue("@contact_id", bankId) : cmd.AddWithValue("@repr_id", repr.repr_id)
            cmd.ExecuteNonQuery()
        End Using
        Dim votes = AssemblyFacadeBase.Instance(meeting.assembly_id, True).ListCreditorData
        Console.WriteLine("D2 meeting {0:d}: {1} third-queue creditors, the bank votes {2:N2}; vote shares {3}; the bank's representative votes {4} ({5:P0} of the votes present); XML document of {6} creditors",
                          meeting.assembly_date, AssemblyBO.GetCountAssemblyCreditors(manProcId, meeting.assembly_date, False), AssemblyBO.GetReprSumma(manProcId, meeting.assembly_id, bankId),
                          String.Join(", ", votes.Select(Function(c) String.Format("{0} {1:P2}", c.Name, c.VotePercent))),
                          AssemblyFacade.GetIsCanvote(meeting.assembly_id, manProcId, repr.repr_id, repr.status, bankId), votes.First(Function(c) c.Creditor.contact_id = bankId).PresentVotePercent,
                          Text.RegularExpressions.Regex.Matches(AssemblyFacadeBase.GenerateCreditorsXmlDocument(meeting.assembly_id), "<representative>").Count)

        Dim card = DeptorBO.GetById(deptorId).Deptor(0)
        Console.WriteLine("D3 debtor card: {0}, INN {1}; the manager's sealed list holds {2}", card.name, card.inn,
                          DeptorBO.UnPackDeptorList(ManagerBO.GetById(managerId).Manager(0).deptor_info).List.Count)

        Console.WriteLine("D4 procedure: {0}, found by manager, type and debtor: {1}, in the list of procedures: {2}", ProcedureBO.GetProcedureName(kp),
                          ManagerProcedureBO.GetManProcID(managerId, kp, deptorId) = manProcId, ManagerProcedureBO.GetAll().ManagerProcedure.Any(Function(p) p.manproc_id = manProcId))

        Dim use As New Model.CantDeleteInfoModel("")
        Console.WriteLine("D5 contact {0}: may not be deleted {1} (register of {2})", ContactBO.GetContactName(bankId),
                          ContactBO.CantDelete(bankId, use), String.Join(", ", use.CreditorRegistry))

        Dim mail As New MailOtherDS
        Dim letter = MailOtherBO.NewMailOtherRow(mail)
        letter("manproc_id") = manProcId : letter("mail_number") = CStr(MailOtherBO.GetNextMailNumber(manProcId))
        letter("document_name") = "Уведомление о собрании" : letter.document_type = CInt(DBCommon.MailTypeEnum.Other) : letter("send_date") = Date.Today
        mail.MailOther.Rows.Add(letter)
        MailOtherBO.Create(mail)
        Console.WriteLine("D6 mail: document {0} entered, next number {1}", letter("mail_number"), MailOtherBO.GetNextMailNumber(manProcId))

        Dim budgetId = BudgetBO.CreateByManProcID(manProcId)
        BudgetItemBO.PrepareSystemType(BudgetBO.GetByManProcId(manProcId))
        Console.WriteLine("D7 budget: {0} system items", BudgetItemBO.GetByBudgetId(budgetId).BudgetItem.Count)

        Dim items As New ItemListDS
        Dim item = ItemListBO.NewItemListRow(items)
        item.manproc_id = manProcId : item.item_number = 1 : item.name = "Склад" : item.group_id = DBCommon.GetGuid(DBCommon.SystemItemGroups.Buildings)
        item.tag = 0 : item.price_permanent = 1000000 : item.price_estimation = 800000
        item.item_exclude = False : item.item_sold = False : item.is_write_off = False : item.item_deposit = False
        items.ItemList.AddItemListRow(item)
        ItemListBO.Create(items)
        Dim estate = AssetsTotals.ExtrafloatingAssets(AssetsTotals.CalculateGroupKm(manProcId, ItemListBO.GetList(manProcId), False))
        Console.WriteLine("D8 estate: non-current assets {0:N2} on the books, {1:N2} estimated", estate.ItogBalancedInc, estate.ItogEstimatedInc)

        Dim accounts As New DeptorAccountDS
        Dim account = DeptorAccountBO.NewDeptorAccountRow(accounts)
        account("deptor_id") = deptorId : account("account") = "40702810000000000001" : account("account_contact_id") = bankId
        account("account_type") = CInt(DeptorAccountTypeEnum.Main) : account("is_active") = True : account("is_close") = False
        accounts.DeptorAccount.Rows.Add(account)
        DeptorAccountBO.Create(accounts)
        Console.WriteLine("D9 account {0}: the procedure has a main account: {1}", account("account"), DeptorAccountBO.HasMainDeptorAccount(manProcId))

        EfirMessagesBO.AddMessage(deptorId, New Global.GALRIRIX.AMA.Domain.Efrsb.FedresursMessageRecord With {
            .MessageNumber = "1000002", .MessageType = "Meeting", .Revision = 1, .PublishDate = Date.Today,
            .Body = "<MessageData><MessageInfo><Meeting><MeetingSite>г. Москва</MeetingSite><MeetingDate>" & meeting.assembly_date.ToString("yyyy-MM-dd") & "T11:00:00</MeetingDate></Meeting></MessageInfo></MessageData>"})
        Dim met = EfirMessagesBO.GetMeetingInfo(EfirMessagesBO.GetAllEfirMessagesByDebtorIdAndType(deptorId, "Meeting").Single().MessageId)
        Console.WriteLine("D10 EFRSB message: {0} on {1:d} at {2}", met.Type, met.MeetingDate, met.MeetingSite)

        Dim tpl = DocumentBO.CreateTemplate(DocumentBO.GenerateNewTemplateName("Уведомление о собрании"), "{\rtf1 [[Должник]]}", "", DocumentGroupBO.DocumentOnAssembly(0), False, Guid.Empty)
        Dim doc = DocumentArchiveBO.Insert(manProcId, Guid.Empty, tpl, Date.Now, Date.Now, "Уведомление.rtf", 1, Text.Encoding.UTF8.GetBytes("{\rtf1 " & card.name & "}"), New Byte() {}, False)
        Console.WriteLine("D11 template ""{0}""; archived {1}", DocumentBO.GetNameById(tpl), DocumentArchiveBO.GetByID(doc).DocumentArchive(0)("document_name"))

        AppointmentBO.CreateAppointment(New Global.GALRIRIX.AMA.Domain.Appointment With {.ManProcID = manProcId, .DebtorID = deptorId,
            .Type = AppointmentBO.AppointmentType.Task, .Description = "Разослать уведомления о собрании", .AppointmentDate = Date.Today.AddDays(1),
            .AppointmentEndDate = Date.Today.AddDays(1), .AuthorID = user.user_id, .AssigneeId = user.user_id, .TaskStatus = 1})
        Console.WriteLine("D12 tasks of the procedure: {0}", AppointmentBO.GetAppoinmentsByManProcID(manProcId).Appointments.Count)

        MessageBO.CheckNewAssembly(ManagerProcedureBO.GetByManProcId(manProcId), DeptorBO.GetById(deptorId), user.user_id, 3, False, DB.g_Connection)
        Dim notes = MessageBO.GetAll(user.user_id, DB.g_Connection).Messages.Where(Function(n) n.object_id = meeting.assembly_id)
        Console.WriteLine("D13 notifications of the meeting: {0}; a news vote is open: {1}",
                          String.Join(", ", notes.Select(Function(n) CType(n.object_type, DBCommon.MessageObjectType))), NewsBO.ExistActiveVoting())

        Dim analyses As New FinanalizDS
        Dim analysis = FA.FinanalizBO.NewFinanalizRow(analyses)
        analysis.manproc_id = manProcId : analysis("name") = "Финанализ" : analysis("date_created") = Date.Now : analysis("step") = 12
        analysis("active") = True : analysis.author = user.user_id
        analyses.Finanaliz.AddFinanalizRow(analysis)
        FA.FinanalizBO.Create(analyses, New ArrayList({Date.Today.AddYears(-2), Date.Today.AddYears(-1)}))
        Console.WriteLine("D14 financial analysis: latest balance date {0:d}", FA.FinanalizDataBO.GetActive(manProcId).FinanalizDataNb(0).date_pick)

        Dim journal As New LogsController()
        journal.AddLogsToRow("Deptor", "Должник", deptorId, "Открыта карточка должника", "Просмотр", user.user_id, manProcId)
        journal.SaveLogsToDB()
        Console.WriteLine("D15 user {0}: empty password accepted {1}, actions logged {2}", user.login,
                          UserBO.IsValidLoginPassword(user.login, ""), LogsBO.GetLogsByManProcId(manProcId).Logs.Count)

        DataExchangeBO.CreateNew(manProcId)
        Dim exchange = DataExchangeBO.GetByManprocId(manProcId).DataExchange.Single()
        Console.WriteLine("D16 data exchange of case {0}: sent to the data mart {1}", exchange("_case_number"), exchange.is_use_data_mart)

        ' The host's part: the licence server (here refused) and the storage folder.
        LicenceContext.ValidateManagerInfoOnline = Function(l, m, f) False
        LicenceContext.GetLicenceOnlineList = Function(list) list
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(PrivateDataStorage.StorageFileName))
        Dim request = LicenceContext.CreateManagerInfo("Лицензов", "Иванович", "Иван", "00042")
        Try
            Console.Write("D17 licence: customer package of {0} bytes; ", Convert.FromBase64String(DeveloperSink.CreateCustomerPackage(request)).Length)
            LicenceContext.ApplyDeveloperPackage(Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("<d-pkg><v>8</v></d-pkg>")))
            Console.WriteLine("a package not made by the vendor is accepted")
        Catch ex As Exception
            Console.WriteLine("a package not made by the vendor is refused ({0}); valid licence {1}", ex.GetType().Name, LicenceContext.HasValidLicence())
        Finally
            LicenceContext.DeleteManagerInfo(request.RegistrarName)
        End Try

        Dim violations As New ViolationDS
        violations.Tables("Violation").Rows.Add(ViolationBO.GetLastId() + 1, 2, Date.Today.AddYears(-1), Date.Today.AddMonths(-6), 150000D, "вывод активов", manProcId, 1)
        ViolationBO.AddViolation(violations)
        Dim kept = ViolationBO.GetAllByManprocId(manProcId).Tables("Violation").Rows
        Console.WriteLine("D18 violations: {0}, damage {1:N2}", kept.Count, kept(0)("damage_sum"))
    End Sub

    ' A creditor (company) entered into a queue and part with one claim.
    Function AddClaim(manProcId As Guid, name As String, queue As Byte, part As Byte, sum As Decimal) As Guid
        Dim contacts As New ContactDS
        Dim contact = ContactBO.NewContactRow(contacts)
        contact.lastname = name : contact.type_id = DBCommon.GetGuid(DBCommon.ContactType.Company)
        contacts.Contact.AddContactRow(contact)
        Dim contactId = ContactBO.Create(contacts)

        Dim ds As New CreditorRegistryDS
        Dim reg = CreditorRegistryBO.NewCreditorRegistryRow(ds)
        reg.manproc_id = manProcId : reg.contact_id = contactId : reg.queue = queue : reg.part = part : reg.name = name
        reg.creditor_no = CreditorRegistryBO.GetNextCreditorNumber(manProcId)
        reg.number_line = CreditorRegistryBO.GetNextNumberLine(manProcId, queue, part)
        reg.date_in = DayIn
        ds.CreditorRegistry.AddCreditorRegistryRow(reg)
        Dim claim = CreditorClaimBO.NewCreditorClaimRow(ds)
        claim.registry_id = reg.registry_id : claim.claim_sum = sum : claim.include = True : claim.canvote = True
        claim.date_in = DayIn : claim.claim_date = DayIn : claim.claim_no = CreditorClaimBO.GetNextNumber(manProcId, Guid.Empty, queue)
        claim.number_line = CreditorClaimBO.GetNextNumberLine(manProcId, queue, part, Guid.Empty)
        ds.CreditorClaim.AddCreditorClaimRow(claim)
        Return CreditorClaimBO.Create(ds)
    End Function
End Module
