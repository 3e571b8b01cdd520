Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>The test database of 006 (setup-db.sh), opened from the settings as the program does.</summary>
Friend Module Pd4Db
    Function Conn() As IDbConnection
        Assert.True(DB.OpenDatabaseConnectionBySettingsConfig(False))
        Return DB.g_Connection
    End Function

    ''' <summary>Runs SQL whose values are @p0, @p1 …; returns the first column of the first row.</summary>
    Function Exec(sql As String, ParamArray values() As Object) As Object
        Using cmd = Conn().CreateCommand()
            cmd.CommandText = sql
            For i = 0 To values.Length - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = If(values(i), DBNull.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>A manager row (Пётр Петрович) for the reads that join it.</summary>
    Function NewManager(Optional lastname As String = "Петров") As Guid
        Dim id = Guid.NewGuid()
        Exec("INSERT INTO manager (manager_id, lastname, firstname, middlename) VALUES (@p0, @p1, 'Пётр', 'Петрович')", id, lastname)
        Return id
    End Function
End Module

Public Class DocumentTests

    Private Shared ReadOnly Builders As New Guid("{0000000E-0000-0000-0000-000000000000}")
    Private Shared ReadOnly Committee As New Guid("{00000011-0000-0000-0000-000000000000}")

    <Fact>
    Public Sub UserTemplateIsSavedInItsGroupAndMovedToAnother()
        Pd4Db.Conn()
        Dim name = DocumentBO.GenerateNewTemplateName("Уведомление " & Guid.NewGuid().ToString("N"))
        Dim id = DocumentBO.CreateTemplate(name, "{\rtf1 [[Должник]]}", "Уведомление кредиторов", Builders, False, Guid.Empty)
        Dim doc = DocumentBO.GetRowById(id)
        Assert.Equal("{\rtf1 [[Должник]]}", doc.template)
        Assert.True(doc.custom)
        Assert.Equal(id, DocumentBO.GetIdByName(name))
        Assert.Equal(AssemblyType.Builders, DocumentBO.GetAssemblyTypeByDocumentGroup(id))
        Assert.EndsWith(" 1", name)
        Assert.Equal(name.Substring(0, name.Length - 2) & " 2", DocumentBO.GenerateNewTemplateName(name.Substring(0, name.Length - 2)))

        DocumentBO.UpdateTemplate(id, name, "Для комитета", Committee, False, Guid.Empty)
        Assert.Equal(AssemblyType.Committee, DocumentBO.GetAssemblyTypeByDocumentGroup(id))
        Assert.Equal("{\rtf1 [[Должник]]}", DocumentBO.GetRowById(id).template)
    End Sub

    <Fact>
    Public Sub TemplateUsedAsALetterheadCannotBeRemoved()
        Pd4Db.Conn()
        Dim blank = DocumentBO.CreateTemplate("Бланк " & Guid.NewGuid().ToString("N"), "{\rtf1 бланк}", "", Builders, False, Guid.Empty)
        Dim letter = DocumentBO.CreateTemplate("Письмо " & Guid.NewGuid().ToString("N"), "{\rtf1 письмо}", "", Builders, True, blank)
        Dim report = IO.Path.GetTempFileName()
        Assert.False(DocumentBO.RemoveUserDocument(blank, report))
        Assert.Contains(DocumentBO.GetNameById(letter), IO.File.ReadAllText(report))
        Assert.True(DocumentBO.RemoveUserDocument(letter, report))
        Assert.Equal("", IO.File.ReadAllText(report))
        Assert.False(DocumentBO.RemoveUserDocument(Guid.NewGuid(), report))
        Assert.Equal(AssemblyType.Creditors, DocumentBO.GetAssemblyTypeByDocumentGroup(Guid.NewGuid()))
    End Sub
    <Fact>
    Public Sub ProcedureFoldersAreMadeUnderTheManagersFolderAndClosedOnesInTheArchive()
        Pd4Db.Conn()
        Dim manager = Guid.NewGuid()
        Dim lastname = "Хранилов" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Pd4Db.Exec("INSERT INTO manager (manager_id, lastname, firstname, middlename) VALUES (@p0, @p1, 'пётр', 'Петрович')", manager, lastname)
        Dim manproc = DataExchangeTests.NewProcedure(manager)
        Dim debtor = CType(Pd4Db.Exec("SELECT deptor_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        Dim procType = CType(Pd4Db.Exec("SELECT procedure_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)

        Assert.True(FileStorageBO.CreateFileStorageFolders(manager, debtor, procType))
        Dim managerFolder = IO.Path.Combine(Global.GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot, "Документы " & lastname & " ПП")
        Dim folder = IO.Path.Combine(managerFolder, "Иванов Иван Иванович, Н")
        Assert.True(IO.Directory.Exists(IO.Path.Combine(folder, "Торги")))
        Assert.Equal(folder, FileStorageBO.GetFolderByManProcId(manproc))
        Dim money = FileStorageBO.CreateMoneyOperationFolder(manproc)
        Assert.True(IO.Directory.Exists(IO.Path.Combine(money, "Переносы")))

        Pd4Db.Exec("UPDATE managerprocedure SET closed = true WHERE manproc_id = @p0", manproc)
        Assert.Equal(IO.Path.Combine(managerFolder, "Архив", "Иванов Иван Иванович, Н"), FileStorageBO.GetFolderByManProcId(manproc))
        Assert.Equal(FileStorageBO.GetFolderByManProcId(manproc), FileStorageBO.GetProcedureFolderPath(manproc))
    End Sub
    <Fact>
    Public Sub LetterheadGivesTheProceduresEmailBeforeTheManagersOwn()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager()
        Dim manproc = DataExchangeTests.NewProcedure(manager)
        Dim data As New HeaderBO.GetManagerData With {.DeptorName = "Иванова И. И.", .ManagerName = "Петров П. П.", .ManagerAdress = "Москва",
                                                      .ManagerPhone = "123-45-67", .DeptorFax = "", .ManagerEmail = "au@example.ru"}
        Dim contacts = Function()
                           data.ManagerProcedure = ManagerProcedureBO.GetByManProcId(manproc).ManagerProcedure(0)
                           Dim table = HeaderBO.GetTableByDocumentId(DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId1), data, data.ManagerProcedure)
                           Assert.Equal(1, table.Columns)
                           Return table.Rows(1)(0).Text
                       End Function
        Assert.Equal("Москва тел: 123-45-67 эл. почта: au@example.ru", contacts())
        Pd4Db.Exec("UPDATE managerprocedure SET manager_email = 'case@example.ru' WHERE manproc_id = @p0", manproc)
        Assert.Equal("Москва тел: 123-45-67 эл. почта: case@example.ru", contacts())
        Assert.Null(HeaderBO.GetTableByDocumentId(DBCommon.GetGuid(DBCommon.HeaderDocumentId.WithoutHeader), data, data.ManagerProcedure))
    End Sub
    <Fact>
    Public Sub CourtRulingsAreKeptPerProcedureAndFoundInTheFileStore()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager("Судов" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim manproc = DataExchangeTests.NewProcedure(manager)
        Dim ruling As New Global.GARTARO.Domain.CourtDocInfo With {.ManprocId = manproc, .Name = "Определение о введении наблюдения", .Type = 1,
            .PublishDate = #3/1/2024 2:30:00 PM#, .FilePath = IO.Path.Combine("Определения суда", "опр.pdf"), .CaseNumber = "А40-1/2024", .InFileStorage = True}
        Dim id = CourtDocumentsBO.Create(ruling)
        Dim fromCaseBook = CourtDocumentsBO.Create(New Global.GARTARO.Domain.CourtDocInfo With {.ManprocId = manproc, .Name = "Решение", .PublishDate = #4/1/2024#,
            .FilePath = "/tmp/решение.pdf", .CaseNumber = "А40-1/2024", .CaseBookDocId = Guid.NewGuid()})

        Assert.Equal(2, CourtDocumentsBO.GetCountByManprocId(manproc))
        Assert.Equal(fromCaseBook, CourtDocumentsBO.GetCourtDocList(manproc, True).Single().ID)
        Dim stored = CourtDocumentsBO.GetCourtDocByDateAndManProcId(#3/1/2024#, manproc)
        Assert.Equal(id, stored.ID)
        Assert.Equal(IO.Path.Combine(FileStorageBO.GetFolderByManProcId(manproc), "Определения суда", "опр.pdf"), CourtDocumentsBO.GetCourtDocFullPath(stored))
        Assert.Equal("/tmp/решение.pdf", CourtDocumentsBO.GetCourtDocFullPath(CourtDocumentsBO.GetCourtDocumentsInfoById(fromCaseBook)))

        stored.Name = "Определение (исправленное)"
        CourtDocumentsBO.UpdateCourtDocById(stored)
        Assert.Equal("Определение (исправленное)", CourtDocumentsBO.GetCourtDocumentsInfoById(id).Name)
        CourtDocumentsBO.DeleteById(id)
        Assert.Equal(1, CourtDocumentsBO.GetCountByManprocId(manproc))
    End Sub
    <Fact>
    Public Sub RenamedDebtorTakesItsProcedureFolderAndFilesAlong()
        Pd4Db.Conn()
        Dim lastname = "Переименов" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim manager = Pd4Db.NewManager(lastname)
        Dim manproc = DataExchangeTests.NewProcedure(manager)
        Dim debtor = CType(Pd4Db.Exec("SELECT deptor_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        Dim procType = CType(Pd4Db.Exec("SELECT procedure_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        FileStorageBO.CreateFileStorageFolders(manager, debtor, procType)
        Dim managerFolder = IO.Path.Combine(Global.GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot, "Документы " & lastname & " ПП")
        IO.File.WriteAllText(IO.Path.Combine(managerFolder, "Иванов Иван Иванович, Н", "Торги", "лот.txt"), "лот 1")

        FileStorageBO.RenameDebtorFolders(debtor, "Иванов Иван Иванович", "Петрова Анна Ивановна")
        Assert.False(IO.Directory.Exists(IO.Path.Combine(managerFolder, "Иванов Иван Иванович, Н")))
        Assert.Equal("лот 1", IO.File.ReadAllText(IO.Path.Combine(managerFolder, "Петрова Анна Ивановна, Н", "Торги", "лот.txt")))
    End Sub
    <Fact>
    Public Sub ArchivedDocumentIsRenamedAndItsRemovalUnlinksTheMailAttachments()
        Pd4Db.Conn()
        Dim manproc = Guid.NewGuid(), action = Guid.NewGuid()
        Dim template = DocumentBO.CreateTemplate("Запрос " & Guid.NewGuid().ToString("N"), "{\rtf1 запрос}", "", Builders, False, Guid.Empty)
        Dim row = DocumentArchiveBO.Insert(manproc, action, template, #3/1/2024#, #3/2/2024#, "Запрос в банк", 1, {1, 2, 3}, Nothing, False)
        DocumentArchiveBO.Rename(row, "Запрос в банк (повторный)")
        Dim stored = DocumentArchiveBO.GetListByKeys(manproc, action).Tables(0).Rows.Cast(Of DataRow)().Single()
        Assert.Equal("Запрос в банк (повторный)", stored("document_name"))

        Dim letter = Guid.NewGuid(), other = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO mailout (mail_id, original_document_id) VALUES (@p0, @p1)", letter, row)
        Pd4Db.Exec("INSERT INTO mailother (mail_id, original_document_id) VALUES (@p0, @p1)", other, row)
        Try
            DocumentArchiveBO.Delete(row)
            Assert.Equal(0, DocumentArchiveBO.GetList(manproc).Tables(0).Rows.Count)
            Assert.IsType(Of DBNull)(Pd4Db.Exec("SELECT original_document_id FROM mailout WHERE mail_id = @p0", letter))
            Assert.IsType(Of DBNull)(Pd4Db.Exec("SELECT original_document_id FROM mailother WHERE mail_id = @p0", other))
        Finally
            ' The bare letters would trouble the mail registry's own tests.
            Pd4Db.Exec("DELETE FROM mailout WHERE mail_id = @p0", letter)
            Pd4Db.Exec("DELETE FROM mailother WHERE mail_id = @p0", other)
        End Try
    End Sub
    <Fact>
    Public Sub TemplateParametersAndTheirValuesPerActionAreKept()
        Pd4Db.Conn()
        Dim doc = DocumentBO.CreateTemplate("Уведомление " & Guid.NewGuid().ToString("N"), "{\rtf1 [[Суд]]}", "", Builders, False, Guid.Empty)
        Dim court = Guid.NewGuid(), judge = Guid.NewGuid()
        For Each p In {court, judge}
            Pd4Db.Exec("INSERT INTO params (param_id, name, type, datasource, dataname, visible) VALUES (@p0, 'Суд', 1, 'Contact', 'name', true)", p)
            Pd4Db.Exec("INSERT INTO documentparams (document_id, param_id) VALUES (@p0, @p1)", doc, p)
        Next
        Assert.Equal(2, ParamBO.GetCountById(doc))
        Assert.Equal({court, judge}.OrderBy(Function(g) g), ParamBO.GetById(doc).Tables(0).Rows.Cast(Of DataRow)().Select(Function(r) CType(r("param_id"), Guid)).OrderBy(Function(g) g))

        Dim manproc = Guid.NewGuid(), action = Guid.NewGuid()
        Dim ds As New DocumentParamValuesDS
        Dim row = ds.DocumentParamValues.NewRow()
        row("manproc_id") = manproc : row("action_id") = action : row("document_id") = doc : row("param_id") = court
        row("param_value") = "Арбитражный суд города Москвы" : row("generation_date") = #3/1/2024#
        ds.DocumentParamValues.Rows.Add(row)
        DocumentParamValuesBO.Create(ds)

        Dim stored = DocumentParamValuesBO.GetByDocument(manproc, action, doc)
        stored.DocumentParamValues.Rows(0)("param_value") = "Арбитражный суд Московской области"
        DocumentParamValuesBO.Update(stored)
        Dim withSource As New DocumentParamValuesDS
        DocumentParamValuesBO.GetByParam(manproc, action, doc, court, withSource)
        Dim value = withSource.DocumentParamValues.Rows.Cast(Of DataRow)().Single()
        Assert.Equal("Арбитражный суд Московской области", value("param_value"))
        Assert.Equal("Contact", value("_datasource"))
    End Sub
    <Fact>
    Public Sub DocumentsOfThePlanAreListedPerActionAndEmptyActionsOfferATemplate()
        Pd4Db.Conn()
        Dim manager = Pd4Db.NewManager()
        Dim manproc = DataExchangeTests.NewProcedure(manager, type:="КП")
        Dim procType = CType(Pd4Db.Exec("SELECT procedure_id FROM procedurelist WHERE shortname = 'КП'"), Guid)
        Dim debtor = CType(Pd4Db.Exec("SELECT deptor_id FROM managerprocedure WHERE manproc_id = @p0", manproc), Guid)
        Dim withDocument = Guid.NewGuid(), withoutDocument = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO actionlist (action_id, procedure_id, name, priority, deadline) VALUES (@p0, @p1, 'Уведомить кредиторов', 2, 0)", withDocument, procType)
        Pd4Db.Exec("INSERT INTO actionlist (action_id, procedure_id, name, priority, deadline) VALUES (@p0, @p1, 'Провести инвентаризацию', 1, 0)", withoutDocument, procType)
        Dim doc = DocumentBO.CreateTemplate("Уведомление " & Guid.NewGuid().ToString("N"), "{\rtf1 уведомление}", "", New Guid("{00000001-0000-0000-0000-000000000000}"), False, Guid.Empty)
        ' A template of the builders' groups is not offered for a debtor who is no builder.
        Dim forBuilders = DocumentBO.CreateTemplate("Участникам строительства " & Guid.NewGuid().ToString("N"), "{\rtf1 уведомление}", "", Builders, False, Guid.Empty)
        For Each d In {doc, forBuilders}
            Pd4Db.Exec("INSERT INTO actiondocument (action_id, document_id, procedure_id) VALUES (@p0, @p1, @p2)", withDocument, d, procType)
        Next
        ActionStatusBO.InsertActionStatuses(Nothing, ActionBO.GetByProcedureId(procType), manproc)

        Dim rows = ViewDocumentsBO.GetByAction(manager, procType, debtor).ViewDocuments.Cast(Of ViewDocumentsDS.ViewDocumentsRow)().ToList()
        Assert.Equal({"01. Провести инвентаризацию", "02. Уведомить кредиторов"}, rows.Select(Function(r) r.a_name).ToArray())
        Assert.Equal(ViewDocumentsBO.TEXT_NEWDOC, rows(0).dd_document_name)
        Assert.Equal(Guid.Empty, rows(0).dd_document_id)
        Assert.Equal(doc, rows(1).dd_document_id)
        Assert.Equal(2, rows.Count)
    End Sub

    <Fact>
    Public Sub TemplateSearchFindsATemplateByPartOfItsName()
        Pd4Db.Conn()
        Dim part = Guid.NewGuid().ToString("N")
        Dim name = "Извещение " & part
        DocumentBO.CreateTemplate(name, "{\rtf1 извещение}", "", Builders, False, Guid.Empty)
        Assert.Contains(name, DocumentGroupValuesBO.GetTemplates(part.ToUpper()).DocumentGroupValues.Select(Function(r) r.documentname))
    End Sub

    <Fact>
    Public Sub ManagerWithoutMiddleNameGetsTheFullFirstNameWhenTheShortFolderIsTaken()
        Pd4Db.Conn()
        Dim lastname = "Папкин" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Pd4Db.Exec("INSERT INTO manager (manager_id, lastname, firstname, filestorage) VALUES (@p0, @p1, 'Иван', @p2)", Guid.NewGuid(), lastname, "Документы " & lastname & " И")
        Dim manager = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO manager (manager_id, lastname, firstname) VALUES (@p0, @p1, 'Иван')", manager, lastname)
        Assert.Equal("Документы " & lastname & " Иван", FileStorageBO.GenerateManagerRootFolderName(ManagerBO.GetById(manager).Manager(0)))
    End Sub
End Class
