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
        Return 0
    End Function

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
