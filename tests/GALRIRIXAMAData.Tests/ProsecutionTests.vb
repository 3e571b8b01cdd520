Imports System.Data
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

' Violations and prosecutions of a procedure, on the local PostgreSQL loaded by setup-db.sh.
Public Class ProsecutionTests

    <Fact>
    Public Sub ViolationAndProsecutionAreKeptAndReadBack()
        Pd4Db.Conn()
        Dim manprocId = Guid.NewGuid()
        Dim personId = ProsecutionBO.GetLastId() + 1000
        Dim contacts As New ContactDS
        Dim person = ContactBO.NewContactRow(contacts)
        person.lastname = "Петров" : person.firstname = "Пётр" : person.middlename = "Петрович" : person.sex = True
        person.type_id = DBCommon.GetGuid(DBCommon.ContactType.Person)
        contacts.Contact.AddContactRow(person)
        Dim contactId = ContactBO.Create(contacts)
        ' The controlling person of the case (its card is kept by the procedure's screens).
        Exec("INSERT INTO ControlPerson (control_person_id, contact_id, manproc_id, snils) VALUES (@p0, @p1, @p2, @p3)", personId, contactId, manprocId, "112-233-445 95")

        Dim violationId = ViolationBO.GetLastId() + 1
        Dim vds As New ViolationDS
        vds.Tables("Violation").Rows.Add(violationId, 2, New Date(2024, 1, 10), New Date(2024, 3, 1), 150000D, "вывод активов", manprocId, 1)
        ViolationBO.AddViolation(vds)

        Dim prosecutionId = ProsecutionBO.GetLastId() + 1
        Dim pds As New ProsecutionDS
        pds.Tables("Prosecution").Rows.Add(prosecutionId, personId, New Date(2024, 5, 20), 150000D, "удовлетворено")
        ProsecutionBO.AddProsecution(pds)
        Dim pvds As New ProsecutionViolationDS
        pvds.Tables("ProsecutionViolation").Rows.Add(prosecutionId, violationId)
        ProsecutionBO.AddProsecutionViolation(pvds)

        Dim violations = ViolationBO.GetAllByManprocId(manprocId).Tables("Violation")
        Assert.Equal(1, violations.Rows.Count)
        Assert.Equal(150000D, CDec(violations.Rows(0)("damage_sum")))
        Dim prosecutions = ProsecutionBO.GetAllProsecutions(manprocId).Tables("Prosecution")
        Assert.Equal(1, prosecutions.Rows.Count)
        Assert.Equal("Петров", prosecutions.Rows(0)("lastname"))
        Assert.Equal(contactId, prosecutions.Rows(0)("contact_id"))
        Dim links = ProsecutionBO.GetViolationsByProsecutionId(prosecutionId).Tables("ProsecutionViolation")
        Assert.Equal(violationId, CInt(links.Rows(0)("violation_id")))
        Assert.Equal(prosecutionId, ProsecutionBO.GetLastId())
        Assert.Equal(1, CType(ControlPersonBO.GetControlPersonInfo(manprocId), ArrayList).Count)
    End Sub

    <Fact>
    Public Sub FailedInsertKeepsNoRowOfTheSet()
        Pd4Db.Conn()
        Dim manprocId = Guid.NewGuid()
        Dim vds As New ViolationDS
        Dim first = ViolationBO.GetLastId() + 1
        vds.Tables("Violation").Rows.Add(first, 1, Date.Today, Date.Today, 1D, "a", manprocId, 1)
        vds.Tables("Violation").Rows.Add(first + 1, 1, Date.Today, Date.Today, Decimal.MaxValue, "b", manprocId, 2)
        Assert.ThrowsAny(Of Exception)(Sub() ViolationBO.AddViolation(vds))
        Assert.Equal(0, ViolationBO.GetAllByManprocId(manprocId).Tables("Violation").Rows.Count)
    End Sub
End Class
