Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>Manager, debtor, contact and procedure rows made through their BO classes, for the tests.</summary>
Friend Module DebtorJobsDb
    ''' <summary>A manager card and its login, made the way a licensed manager's card is made.</summary>
    Friend Function NewManager(lastName As String) As Guid
        Dim user = ManagerBO.CreateManagerRecord("Иван", "Петрович", lastName, Guid.NewGuid().ToString("N").Substring(0, 8), False)
        Return CType(user("manager_id"), Guid)
    End Function

    Friend Function NewDebtor(managerId As Guid, name As String) As Guid
        Dim ds As New DeptorDS
        Dim row = DeptorBO.NewDeptorRow(ds)
        row.manager_id = managerId
        row.name = name
        row.fullname = "Общество с ограниченной ответственностью " & name
        row.inn = "7701234567"
        row.manager_type = 1
        ds.Deptor.AddDeptorRow(row)
        Return DeptorBO.Create(ds)
    End Function

    Friend Function NewContact(name As String, type As DBCommon.ContactType) As Guid
        Dim ds As New ContactDS
        Dim row = ContactBO.NewContactRow(ds)
        row.lastname = name
        row.type_id = DBCommon.GetGuid(type)
        ds.Contact.AddContactRow(row)
        Return ContactBO.Create(ds)
    End Function

    Friend Function NewProcedure(managerId As Guid, debtorId As Guid, type As DBCommon.ManagerProcedureType) As Guid
        Dim ds As New ManagerProcedureDS
        Dim row = ManagerProcedureBO.NewManagerProcedureRow(ds)
        row.manager_id = managerId
        row.deptor_id = debtorId
        row.procedure_id = DBCommon.GetGuid(type)
        row.contact_id = DebtorJobsDb.NewContact("Арбитражный суд города Москвы", DBCommon.ContactType.Company)
        ds.ManagerProcedure.AddManagerProcedureRow(row)
        Return ManagerProcedureBO.Create(ds, New Global.AMA.Domain.User With {.Id = Guid.NewGuid(), .Login = "test"})
    End Function
End Module

Public Class DebtorCardTests

    <Fact>
    Public Sub DebtorCardIsCreatedRenamedClosedAndDeleted()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Карточкин")
        Dim id = DebtorJobsDb.NewDebtor(managerId, "Ромашка")

        Dim ds = DeptorBO.GetById(id)
        Assert.Equal("Ромашка", ds.Deptor(0).name)
        Assert.Contains(ds.Deptor(0).deptor_id, DeptorBO.GetByManagerId(managerId, False).Deptor.Select(Function(r) r.deptor_id))

        ds.Deptor(0).name = "Василёк"
        DeptorBO.Update(ds)
        Assert.Equal("Василёк", DeptorBO.GetById(id).Deptor(0).name)

        ' The manager's sealed debtor list follows the rename.
        Dim manager = ManagerBO.GetById(managerId).Manager(0)
        Dim list = DeptorBO.UnPackDeptorList(manager.deptor_info)
        Assert.Equal("Василёк", list.List.Cast(Of DeptorInfo)().Single().Name)

        DeptorBO.Close(id)
        Assert.Empty(DeptorBO.GetByManagerId(managerId, False).Deptor)
        Assert.Single(DeptorBO.GetByManagerId(managerId, True).Deptor)

        DeptorBO.Delete(id)
        Assert.Empty(DeptorBO.GetById(id).Deptor)
    End Sub

    <Fact>
    Public Sub RestoreUndoesChangesMadeOutsideTheSealedDebtorList()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Сверкин")
        Dim renamed = DebtorJobsDb.NewDebtor(managerId, "Пион")
        Dim added = DebtorJobsDb.NewDebtor(managerId, "Тюльпан")
        DebtorJobsDb.NewProcedure(managerId, added, DBCommon.ManagerProcedureType.N)
        Dim lostId = Guid.NewGuid()

        Dim ci As New CorrectionInfo With {
            .Added = New ArrayList From {New DeptorInfo("Тюльпан", "ООО Тюльпан", added)},
            .Changed = New ArrayList From {New DeptorInfo("Пион старый", "ООО Пион старый", renamed)},
            .Deleted = New ArrayList From {New DeptorInfo("Астра", "ООО Астра", lostId)}}
        DeptorBO.RestoreDeptors(managerId, ci)

        Assert.Empty(DeptorBO.GetById(added).Deptor)
        Assert.Empty(ManagerProcedureBO.GetByDeptorId(added, True).ManagerProcedure)
        Assert.Equal("Пион старый", DeptorBO.GetById(renamed).Deptor(0).name)
        Dim back = DeptorBO.GetById(lostId).Deptor.Single()
        Assert.Equal("0000000000", back.inn)
        Assert.Equal(managerId, ManagerDeptorBO.GetManagersByDeptorId(lostId, DB.g_Connection).Single())

        ' The sealed list matches the restored debtors.
        Dim sealed = DeptorBO.UnPackDeptorList(ManagerBO.GetById(managerId).Manager(0).deptor_info)
        Assert.Equal({"Астра", "Пион старый"}, sealed.List.Cast(Of DeptorInfo)().Select(Function(d) d.Name).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub RestoreRemovesEveryAddedDebtor()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Удалов")
        Dim first = DebtorJobsDb.NewDebtor(managerId, "Лилия")
        Dim second = DebtorJobsDb.NewDebtor(managerId, "Ирис")
        DeptorBO.RestoreDeptors(managerId, New CorrectionInfo With {
            .Added = New ArrayList From {New DeptorInfo("Лилия", "ООО Лилия", first), New DeptorInfo("Ирис", "ООО Ирис", second)},
            .Changed = New ArrayList, .Deleted = New ArrayList})
        Assert.Empty(DeptorBO.GetById(first).Deptor)
        Assert.Empty(DeptorBO.GetById(second).Deptor)
    End Sub

    <Fact>
    Public Sub DebtorWithoutManagerTypeIsHeadedByADirector()
        Pd4Db.Conn()
        Dim id = DebtorJobsDb.NewDebtor(DebtorJobsDb.NewManager("Типов"), "Гвоздика")
        Dim ds = DeptorBO.GetById(id)
        ds.Deptor(0).Setmanager_typeNull()
        ds.Deptor(0).manager_lastname = "Сидоров" : ds.Deptor(0).manager_firstname = "Сидор"
        DeptorBO.Update(ds)
        Assert.Equal("Сидоров Сидор", DeptorBO.GetDeptorManagerName(id, Nothing, True))
        Assert.Equal("Сидоров Сидор", DeptorBO.GetDebtorInfo(id).DirectorFullName)
    End Sub

    <Fact>
    Public Sub DebtorInfoTakesTheFamilyFromItsTable()
        Pd4Db.Conn()
        Dim managerId = DebtorJobsDb.NewManager("Семейкин")
        Dim id = DebtorJobsDb.NewDebtor(managerId, "Орлов Олег Олегович")
        Dim ds = DeptorBO.GetById(id)
        ds.Deptor(0)("json") = "{""spouses"":[{""Lastname"":""Из карточки""}],""note"":""x""}"
        ds.Deptor(0)("first_name") = "Олег" : ds.Deptor(0)("last_name") = "Орлов"
        DeptorBO.Update(ds)
        Pd4Db.Exec("INSERT INTO debtorfamily (family_member_id, deptor_id, member_type, json) VALUES (@p0, @p1, 1, @p2)", Guid.NewGuid(), id, "{""Lastname"":""Орлова"",""Firstname"":""Ольга""}")

        Dim info = DeptorBO.GetDebtorInfo(id)
        Dim spouse = info.Spouses.spouses.Single()
        Assert.Equal("Орлова", spouse.Lastname)
        Assert.Equal(id, spouse.DebtorId)
        Assert.Empty(info.Spouses.heirs)
        Assert.Equal("x", info.Spouses.OtherData("note").ToString())
        Assert.Equal("О. Орлов", info.ShortName)   ' no middle name
    End Sub

    <Fact>
    Public Sub NewUpdatePathRepacksOnlyTheManagersOfTheRenamedDebtor()
        Pd4Db.Conn()
        Dim mine = DebtorJobsDb.NewManager("Первов")
        Dim other = DebtorJobsDb.NewManager("Второв")
        Dim id = DebtorJobsDb.NewDebtor(mine, "Мак")
        DebtorJobsDb.NewDebtor(other, "Мята")
        ' A mark on the other manager's seal shows whether it is written again.
        Pd4Db.Exec("UPDATE manager SET deptor_check_sum = 'untouched' WHERE manager_id = @p0", other)

        Dim ds = DeptorBO.GetById(id)
        ds.Deptor(0).name = "Мак красный"
        DeptorBO.Update(ds, useNewMethod:=True)

        Assert.Equal("Мак красный", DeptorBO.UnPackDeptorList(ManagerBO.GetById(mine).Manager(0).deptor_info).List.Cast(Of DeptorInfo)().Single().Name)
        Assert.Equal("untouched", ManagerBO.GetById(other).Manager(0).deptor_check_sum)

        ' The first path seals every manager's list again.
        ds = DeptorBO.GetById(id)
        ds.Deptor(0).name = "Мак"
        DeptorBO.Update(ds)
        Assert.NotEqual("untouched", ManagerBO.GetById(other).Manager(0).deptor_check_sum)
    End Sub

End Class
