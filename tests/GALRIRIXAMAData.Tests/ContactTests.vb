Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

Public Class ContactTests

    <Fact>
    Public Sub ContactIsCreatedFoundRenamedAndDeleted()
        Pd4Db.Conn()
        Dim ds As New ContactDS
        Dim row = ContactBO.NewContactRow(ds)
        row.type_id = DBCommon.GetGuid(DBCommon.ContactType.Person)
        row.lastname = "Сидоров"
        row.firstname = "Семён"
        row.middlename = "Ильич"
        row.inn = "500100732259"
        ds.Contact.AddContactRow(row)
        Dim id = ContactBO.Create(ds)

        Dim found = ContactBO.GetById(id, Nothing, Nothing).Contact.Single()
        Assert.Equal("Сидоров Семён Ильич", ContactBO.GetFullName(found))
        Assert.Equal(id, ContactBO.ExistsByINN("500100732259").Contact.Single().contact_id)
        Assert.Empty(ContactBO.ExistsByINN("500100732259", id).Contact)

        Dim edit = ContactBO.GetById(id, Nothing, Nothing)
        edit.Contact(0).lastname = "Петров"
        ContactBO.Update(edit, Nothing)
        Assert.Equal("Петров Семён Ильич", ContactBO.GetContactName(id))

        Assert.False(ContactBO.CantDelete(id, New Model.CantDeleteInfoModel("")))
        ContactBO.Delete(id)
        Assert.Equal(String.Empty, ContactBO.GetContactName(id))
    End Sub

    <Fact>
    Public Sub ContactInUseCannotBeDeleted()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Судов")
        Dim debtorId = DebtorJobsDb.NewDebtor(managerId, "Ландыш")
        Dim manprocId = DebtorJobsDb.NewProcedure(managerId, debtorId, DBCommon.ManagerProcedureType.N)
        Dim courtId = ManagerProcedureBO.GetByDeptorId(debtorId).ManagerProcedure.Single().contact_id

        Dim info As New Model.CantDeleteInfoModel("")
        Assert.True(ContactBO.CantDelete(courtId, info))
        Assert.Single(info.LawCourts)

        ' A contact bound to the debtor's card is in use until the binding is removed.
        Dim bankId = DebtorJobsDb.NewContact("Банк Надёжный", DBCommon.ContactType.Bank)
        DeptorContactsBO.Insert(debtorId, bankId)
        info = New Model.CantDeleteInfoModel("")
        Assert.True(ContactBO.CantDelete(bankId, info))
        Assert.Equal({"Ландыш"}, info.ProcedureLinks)
        DeptorContactsBO.Delete(debtorId, bankId)
        Assert.False(ContactBO.CantDelete(bankId, New Model.CantDeleteInfoModel("")))
    End Sub

    <Fact>
    Public Sub BankIsFoundByANameWithAnUnderscore()
        Pd4Db.Conn()
        Dim name = "Банк_" & Guid.NewGuid().ToString("N")
        Dim bankId = DebtorJobsDb.NewContact(name, DBCommon.ContactType.Bank)
        Assert.Equal(bankId, ContactBO.FindBankByString(name).Contact.Single().contact_id)
    End Sub

End Class
