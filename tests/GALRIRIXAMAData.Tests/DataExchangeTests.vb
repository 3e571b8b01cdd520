Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Domain.MassReport

Public Class DataExchangeTests

    ''' <summary>A debtor (a person) and an open procedure (of type "Н" unless told) with a case number and a contact; returns the procedure id.</summary>
    Friend Shared Function NewProcedure(manager As Guid, Optional closed As Boolean = False, Optional type As String = "Н") As Guid
        Dim debtor = Guid.NewGuid(), manproc = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO deptor (deptor_id, name, category, first_name, last_name, middle_name, inn, transfer_living_wage_kind, living_wage_account_group) VALUES (@p0, 'Иванов Иван Иванович', 'Физическое лицо', 'Иван', 'Иванов', 'Иванович', '771234567890', 0, 0)", debtor)
        Dim contact = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO contact (contact_id) VALUES (@p0)", contact)
        Pd4Db.Exec("INSERT INTO managerprocedure (manproc_id, manager_id, deptor_id, procedure_id, closed, verdict_id, contact_id) " &
                   "SELECT @p0, @p1, @p2, procedure_id, @p3, 'А40-1/2024', @p5 FROM procedurelist WHERE shortname = @p4", manproc, manager, debtor, closed, type, contact)
        Return manproc
    End Function

    <Fact>
    Public Sub NewProcedureGetsItsExchangeRowAllOffAndKeepsTheDataMartHash()
        Pd4Db.Conn()
        Dim manager = Guid.NewGuid()
        Dim manproc = NewProcedure(manager)
        DataExchangeBO.CreateNew(manproc)
        Dim row = DataExchangeBO.GetByManprocId(manproc).DataExchange.Single()
        Assert.False(row.is_use_data_mart)
        Assert.Equal("А40-1/2024", row("_case_number"))
        Assert.Empty(DataExchangeBO.GetDatamartProceduresGuids(manager))

        DataExchangeBO.UpdateDataMartFileHash("0123456789abcdef0123456789abcdef", manproc)
        Assert.Equal("0123456789abcdef0123456789abcdef", DataExchangeBO.GetByManprocId(manproc).DataExchange.Single().data_mart_xml_hash)
    End Sub

    <Fact>
    Public Sub DataMartListHoldsOpenProceduresWithAPublishingFlagOnly()
        Pd4Db.Conn()
        Dim manager = Guid.NewGuid()
        Dim open = NewProcedure(manager), closed = NewProcedure(manager, True), silent = NewProcedure(manager)
        For Each id In {open, closed, silent}
            DataExchangeBO.CreateNew(id)
        Next
        Pd4Db.Exec("UPDATE dataexchange SET send_km_for_bidding = true WHERE manproc_id IN (@p0, @p1)", open, closed)
        Assert.Equal({open}, DataExchangeBO.GetDatamartProceduresGuids(manager).ToArray())

        ' Consent given on the procedure list is saved and puts the procedure on the list too.
        Dim list = DataExchangeBO.GetByManprocId(silent)
        list.DataExchange(0).is_use_data_mart = True
        DataExchangeBO.UpdateManagerProcedure(list)
        Assert.Equal({open, silent}.OrderBy(Function(g) g), DataExchangeBO.GetDatamartProceduresGuids(manager).OrderBy(Function(g) g))
        Assert.Equal(OutcomeSourceType.UnidefinedInfo, CType(DataExchangeBO.GetOutcomeSourceTypeByManprocID(open), OutcomeSourceType))
    End Sub

    <Fact>
    Public Sub MassReportIsFoundByProcedureAndPeriodEnd()
        Pd4Db.Conn()
        Dim manproc = NewProcedure(Guid.NewGuid())
        Dim user = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO userlist (user_id, login) VALUES (@p0, 'ivanova')", user)
        Pd4Db.Exec("INSERT INTO report (manproc_id, user_id, period_start_date, period_end_date, status, file_name) VALUES (@p0, @p1, @p2, @p3, 'Ready', 'отчет.docx')",
                   manproc, user, #1/1/2024#, #3/31/2024#)
        Dim report = MassReportBO.GetReportByCustomKey(manproc, #3/31/2024#, Pd4Db.Conn())
        Assert.Equal(ReportStatus.Ready, report.Status)
        Assert.Equal(manproc, report.ManProcId)
        Assert.Equal("ivanova", report.Author)
        Assert.Equal("отчет.docx", report.FileName)
        Assert.Equal("Н", report.ProcedureShortName)
        Assert.False(report.IsTooEarly)
        Assert.Null(MassReportBO.GetReportByCustomKey(manproc, #6/30/2024#, Pd4Db.Conn()))
    End Sub
    <Fact>
    Public Sub OfferAcceptanceStoresTheStatusAccessCountingOnlyWithTheDataMart()
        Pd4Db.Conn()
        Dim manager = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO manager (manager_id, lastname) VALUES (@p0, 'Сидоров')", manager)
        Dim status = Function() CInt(Pd4Db.Exec("SELECT is_accept_status FROM manager WHERE manager_id = @p0", manager))
        Dim row = ManagerDataExchangeBO.GetByManagerId(manager).ManagerDataExchange.Single()
        row.is_accept_data_mart = False
        row.is_accept_access = True
        ManagerDataExchangeBO.UpdateAcceptStatusByManagerId(row)
        Assert.Equal(CInt(ManagerDataExchangeBO.IsNotAccept), status())
        row.is_accept_data_mart = True
        ManagerDataExchangeBO.UpdateAcceptStatusByManagerId(row)
        Assert.Equal(CInt(ManagerDataExchangeBO.IsAcceptAllOffers), status())
        ManagerDataExchangeBO.UpdateIsAcceptDatamart(manager, False)
        Assert.False(ManagerDataExchangeBO.GetByManagerId(manager).ManagerDataExchange.Single().is_accept_data_mart)
    End Sub
    <Fact>
    Public Sub ExchangeLogEntryIsWrittenAndReadWithItsUser()
        Pd4Db.Conn()
        Dim user = Guid.NewGuid(), entry = Guid.NewGuid()
        Pd4Db.Exec("INSERT INTO userlist (user_id, login) VALUES (@p0, 'exchange')", user)
        Dim ds As New DataExchangeLogDS
        ds.Tables("DataExchangeLog").Rows.Add(entry, user, #3/1/2024 9:00:00 AM#, #3/1/2024 9:05:00 AM#, True, "/tmp/exchange.log", "Выгрузка на витрину")
        DataExchangeLogBO.Insert(ds)
        Dim read = DataExchangeLogBO.GetById(entry).Tables("DataExchangeLog").Rows.Cast(Of DataRow)().Single()
        Assert.Equal("exchange", read("_username"))
        Assert.Equal("Выгрузка на витрину", read("description"))
        read("description") = "Выгрузка завершена"
        DataExchangeLogBO.Update(read.Table.DataSet)
        Assert.Equal("Выгрузка завершена", DataExchangeLogBO.GetById(entry).Tables("DataExchangeLog").Rows(0)("description"))
    End Sub
    <Fact>
    Public Sub PledgesForTheCaseFileComeFromIncludedRootClaimsOfTheRegisterQueues()
        Pd4Db.Conn()
        Dim manproc = Guid.NewGuid()
        Dim claim = Function(queue As Integer, include As Boolean) As Guid
                        Dim registry = Guid.NewGuid(), id = Guid.NewGuid(), pawn = Guid.NewGuid()
                        Pd4Db.Exec("INSERT INTO creditorregistry (registry_id, root_id, manproc_id, name, queue, part) VALUES (@p0, @p0, @p1, 'Банк', @p2, 1)", registry, manproc, queue)
                        Pd4Db.Exec("INSERT INTO creditorclaim (claim_id, root_id, registry_id, include, claim_sum) VALUES (@p0, @p0, @p1, @p2, 1000)", id, registry, include)
                        Pd4Db.Exec("INSERT INTO creditorclaimpawn (pawn_id, root_id, claim_id, pawn_sum, contract, note) VALUES (@p0, @p0, @p1, 500, 'Договор залога 1', 'квартира')", pawn, id)
                        Return id
                    End Function
        Dim third = claim(3, True)
        claim(3, False)
        claim(12, True)
        Dim fourth = claim(41, True)
        Dim rows = CreditorClaimToXmlBO.GetClaimsAndPawnsForXml(manproc).Tables("ClaimPawnInfo").Rows.Cast(Of DataRow)()
        Assert.Equal({third, fourth}.OrderBy(Function(g) g), rows.Select(Function(r) CType(r("claim_id"), Guid)).OrderBy(Function(g) g))
        Assert.All(rows, Sub(r) Assert.Equal("Договор залога 1", r("pawn_contract")))
    End Sub
End Class
