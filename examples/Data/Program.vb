' The host's part for the data layer (D1): open the database the settings name, enter a manager,
' a debtor and a bankruptcy procedure, two creditors' claims in the 2nd and 3rd queues, pay one
' off and print the register totals.
Module Program
    Function Main() As Integer
        If Not DB.OpenDatabaseConnectionBySettingsConfig(False) Then
            Console.WriteLine("No connection to the database named in the settings (run 006_GALRIRIXAMAData/sql/setup-db.sh).")
            Return 1
        End If
        Dim day As Date = Date.Today

        Dim userRow = ManagerBO.CreateManagerRecord("Иван", "Петрович", "Сидоров", "R" & Date.Now.Ticks, False)
        Dim user As New Global.AMA.Domain.User With {.Id = userRow.user_id, .Login = userRow.login}

        Dim debtors As New DeptorDS
        Dim debtor = DeptorBO.NewDeptorRow(debtors)
        debtor.name = "ООО Ромашка"
        debtor("fullname") = "Общество с ограниченной ответственностью «Ромашка»"
        debtor.inn = "7701234567"
        debtor.manager_id = CType(userRow("manager_id"), Guid)
        debtors.Deptor.AddDeptorRow(debtor)
        Dim debtorId = DeptorBO.Create(debtors)

        Dim procedures As New ManagerProcedureDS
        Dim proc = ManagerProcedureBO.NewManagerProcedureRow(procedures)
        proc.manager_id = debtor.manager_id
        proc.deptor_id = debtorId
        proc.procedure_id = DBCommon.GetGuid(DBCommon.ManagerProcedureType.KP)
        proc.procedure_start = day
        procedures.ManagerProcedure.AddManagerProcedureRow(proc)
        Dim manProcId = ManagerProcedureBO.Create(procedures, user)

        AddClaim(manProcId, "ФНС России", 2, 1, 40000D, day)
        Dim supplier = AddClaim(manProcId, "ООО Поставщик", 3, 2, 120000D, day)

        ' Pay the supplier's whole claim through the distribution rules and the payment history.
        Dim claims As New CreditorRegistryDS
        CreditorClaimBO.GetList(manProcId, 3, 2, claims)
        Dim toPay = CreditorClaimBO.GetClaimInfo(claims).Where(Function(c) c.ClaimID = supplier).ToList()
        CreditorClaimBO.CalculatePaidSumForDemands(toPay, toPay.Sum(Function(c) c.RestSum))
        CreditorClaimHistoryBO.Create(CreditorClaimBO.DistributeClaimCurrent(True, toPay, 0, day, "погашение"))

        Dim totals As New RegistryTotalsCalculator(New RegistryTotalsArgs(manProcId))
        For Each queue As Byte In {2, 3}
            Console.WriteLine("Queue {0}: claims {1:N2}, paid {2:N2}", queue,
                              totals.TotalSumClaimQueue(queue, day, False), totals.TotalSumPaidQueue(queue, day, 0, 0, False))
        Next
        Console.WriteLine("Claims in the register: {0}", totals.CountInClaims(day, False))
        Return 0
    End Function

    ' A creditor (a company contact) entered into a queue and part with one claim.
    Function AddClaim(manProcId As Guid, name As String, queue As Byte, part As Byte, sum As Decimal, day As Date) As Guid
        Dim contacts As New ContactDS
        Dim contact = ContactBO.NewContactRow(contacts)
        contact.lastname = name
        contact.type_id = DBCommon.GetGuid(DBCommon.ContactType.Company)
        contacts.Contact.AddContactRow(contact)
        Dim contactId = ContactBO.Create(contacts)

        Dim ds As New CreditorRegistryDS
        Dim reg = CreditorRegistryBO.NewCreditorRegistryRow(ds)
        reg.manproc_id = manProcId : reg.contact_id = contactId : reg.queue = queue : reg.part = part
        reg.creditor_no = CreditorRegistryBO.GetNextCreditorNumber(manProcId)
        reg.number_line = CreditorRegistryBO.GetNextNumberLine(manProcId, queue, part)
        reg.date_in = day : reg.name = name
        ds.CreditorRegistry.AddCreditorRegistryRow(reg)
        Dim claim = CreditorClaimBO.NewCreditorClaimRow(ds)
        claim.registry_id = reg.registry_id : claim.claim_sum = sum : claim.include = True : claim.canvote = True
        claim.date_in = day : claim.claim_date = day : claim.status = 0 : claim.claim_no = 1
        claim.number_line = CreditorClaimBO.GetNextNumberLine(manProcId, queue, part, Guid.Empty)
        ds.CreditorClaim.AddCreditorClaimRow(claim)
        Return CreditorClaimBO.Create(ds)
    End Function
End Module
