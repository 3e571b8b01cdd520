' Builds and holds the SQL commands for reading and writing ManagerProcedure rows, each identified
' either by manproc_id or by the triple manager_id, procedure_id and deptor_id. The constructor
' prepares almost every command once from shared SQL fragments, and picks identifier quoting and
' the assembly copy statement by connection type. Reads join each row to Manager, Deptor and
' ProcedureList, and often to Contact, under prefixed alias names. Writes use a full insert, two
' full updates whose positional parameters follow one shared column list, and several narrow
' single-column updates. A family of INSERT ... SELECT commands copies one dependent record at a
' time under new ids into another procedure, and a few factory methods return ready-filled
' parameterized commands.
Imports System.Text
Imports AMA.DBHelpers

Namespace DAO
''' <summary>
''' Relies on BaseDAO for conn, oleDBDA and CreateDbCommand, and fills SelectCommand, InsertCommand,
''' UpdateCommand, DeleteCommand and DeleteAllCommand from InitializeComponent.
''' </summary>
Public Class ManagerProcedureDAO
    Inherits BaseDAO

    ''' <summary>
    ''' Quotes the column name for the current dialect: brackets on Access, double quotes on any
    ''' other connection type. It reads conn, so it only works after the base constructor has stored
    ''' the connection.
    ''' </summary>
    Private Function NameFieldName() As String
        NameFieldName = IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess,
                                "[name]",
                                """name""")
    End Function

    ''' <summary>
    ''' Same dialect rule as NameFieldName, applied to the number column of Building.
    ''' </summary>
    Private Function NumberFieldName() As String
        NumberFieldName = IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess,
                                "[number]",
                                """number""")
    End Function


    ''' <summary>
    ''' Aliased columns shared by the main selects. procedure_stop takes procedure_continue when it
    ''' is set, and otherwise procedure_finish; if both are null it is null. The trailing space lets
    ''' FROM follow directly.
    ''' </summary>
    Private FieldMap As String = "MP.*, " _
        & "iif(procedure_continue is null, procedure_finish, procedure_continue) as procedure_stop, " _
        & "M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, " _
        & "P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, " _
        & "D.name as d_name, " _
        & "C.firstname as c_firstname, C.lastname as c_lastname, C.middlename as c_middlename "

    ''' <summary>
    ''' Lists the tables separated by commas, so every query built on it must add the join
    ''' conditions to its WHERE clause. Rows whose contact_id has no Contact row are dropped by
    ''' those conditions.
    ''' </summary>
    Private BaseSelect As String = "SELECT " & FieldMap & "FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P, Contact as C "

    ''' <summary>
    ''' Uses positional ? placeholders, so the order of these assignments must match the order in
    ''' which AddUpdateCommandParameters and the manual list for updateWithProcedureByManprocId add
    ''' parameters. Columns that only the insert sets, such as finanaliz_conducting_info,
    ''' suggestion_report and efrsb_message_settings_json, are left as they are by these updates.
    ''' </summary>
    Private UpdateFields As String = "declaration_date=?, verdict_def_id=?, verdict_id=?, " _
            & "beginFoundation=?, appointFoundation=?, procedure_start=?, " _
            & "procedure_finish=?, procedure_status=?, " _
            & "assigned_manager_date=?, publication_date=?, " _
            & "assembly_date=?, contact_id=?, closed=?, last_registry_dates=?, " _
            & "owner_contact_id=?, next_session_date=?, newspaper_contact_id=?, newspaper_no=?, poster_no=?, ensurence_dop_number=?, ensurence_dop_name=?, " _
            & "managerfee=?, managerfee_date=?, mask_mail_in=?, mask_mail_out=?, " _
            & "judge_name=?, procedure_continue=?, registryclose_date=?, " _
            & "declarant_id=?, declarant_name=?, description=?, " _
            & "assembly_builder_date = ?, " _
            & "fedresurs_date=?, fedresurs_number=?, inventory_data=?, estimate_data=?, " _
            & "appeals=?, json_biddings=?, measure=?, " _
            & "proc_start_resolute=?, assigned_manager_resolute=?, " _
            & "rosreestr_id=?, assembly_id=?, comm_assembly_id=?, " _
            & "worker_assembly_id=?, builder_assembly_id=?, " _
            & "subsidiary=?, project_group_id=?, " _
            & "deal_json=?, " _
            & "fedresurs_message_json=?, " _
            & "notes=?, " _
            & "registry_report_data=?, " _
            & "procedure_continue_history_json=?, " _
            & "attached_report_docs=?, " _
            & "deceased_foundation=?, deceased_resolution_date=?, deceased_foundation_date=?, " _
            & "owner_info=?, is_iomanager = ?, " _
            & "manager_report_settings=?, manager_report_personal_settings=?, manager_email=?, " _
            & "begin_foundation_court=?, appoint_foundation_court=?, deceased_foundation_court=?, " _
            & "info_about_deposit=?, " _
            & "submit_message=?, submit_date=?, restructuring_plan_json=?, is_deposit_actions_finished=?"

    ''' <summary>
    ''' The connection type seen here decides the quoting and statement forms for the whole life of
    ''' the object, because all commands are built once in InitializeComponent.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()

    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "ManagerProcedure")

        Me.SelectCommand = Me.CreateDbCommand(BaseSelect & "WHERE MP.manager_id=@manager_id AND M.manager_id = MP.manager_id AND MP.procedure_id=@procedure_id AND P.procedure_id = MP.procedure_id AND MP.deptor_id=@deptor_id AND D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id")
        selectCountClosed = Me.CreateDbCommand("SELECT COUNT(*) FROM ManagerProcedure MP WHERE MP.closed=true")
        selectByDeptorCommand = Me.CreateDbCommand(BaseSelect & "WHERE M.manager_id = MP.manager_id AND P.procedure_id = MP.procedure_id AND MP.deptor_id=@deptor_id AND D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id")
        selectByDeptorProcCommand = Me.CreateDbCommand(BaseSelect & "WHERE M.manager_id = MP.manager_id AND MP.procedure_id=@procedure_id AND P.procedure_id = MP.procedure_id AND MP.deptor_id=@deptor_id AND D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id")
        selectByProcedureCommand = Me.CreateDbCommand("SELECT MP.*, M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, D.name as d_name FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P WHERE M.manager_id = MP.manager_id AND MP.procedure_id=@procedure_id AND P.procedure_id = MP.procedure_id AND D.deptor_id = MP.deptor_id AND MP.procedure_id = @procedure_id")
        selectByContactCommand = Me.CreateDbCommand("SELECT MP.* FROM ManagerProcedure as MP WHERE MP.contact_id = @contact_id")
        selectByContactDeclarantCommand = Me.CreateDbCommand("SELECT MP.* FROM ManagerProcedure as MP WHERE MP.declarant_id = @contact_id")
        selectByManagerDeptorCommand = Me.CreateDbCommand("SELECT MP.*, M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, D.name as d_name, C.firstname as c_firstname, C.lastname as c_lastname, C.middlename as c_middlename FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P, Contact as C WHERE MP.manager_id=@manager_id AND M.manager_id = MP.manager_id AND P.procedure_id = MP.procedure_id AND MP.deptor_id=@deptor_id AND D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id")
        selectCountByRegistryOwnerCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM ManagerProcedure MP WHERE MP.owner_contact_id=?")

        Dim tmpBaseSelect As String = "SELECT MP.*, iif(procedure_continue is null, procedure_finish, procedure_continue) as procedure_stop, " _
                       & "   M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, " _
                       & "   P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, " _
                       & "   D.name as d_name, " _
                       & "   C.firstname as c_firstname, C.lastname as c_lastname, C.middlename as c_middlename " _
                       & "FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P, Contact as C " _
                       & " WHERE M.manager_id = MP.manager_id AND P.procedure_id = MP.procedure_id AND " _
                       & "   D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id"

        SelectAllCommand = Me.CreateDbCommand(tmpBaseSelect)
        SelectAllWithFilterClosedFilterCommand = Me.CreateDbCommand(String.Concat(
            tmpBaseSelect, " AND MP.closed=false"))

        Dim tmpSelectManagerProcedureSelect As String = "SELECT MP.*, iif(procedure_continue is null, procedure_finish, procedure_continue) as procedure_stop, " _
                       & "M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, " _
                       & "P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, " _
                       & "D.name as d_name, " _
                       & "C.firstname as c_firstname, C.lastname as c_lastname, C.middlename as c_middlename " _
                       & "FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P, Contact as C  " _
                       & "WHERE MP.manager_id=@manager_id AND M.manager_id = MP.manager_id AND P.procedure_id = MP.procedure_id AND " _
                       & "D.deptor_id = MP.deptor_id AND C.contact_id = MP.contact_id"
        selectByManagerCommand = Me.CreateDbCommand(tmpSelectManagerProcedureSelect)
        selectByManagerWithOpenOnlyCommand = Me.CreateDbCommand(String.Concat(tmpSelectManagerProcedureSelect,
            " AND MP.closed=false"))

        InsertCommand = Me.CreateDbCommand("INSERT INTO ManagerProcedure   (manproc_id, manager_id, deptor_id, procedure_id,    declaration_date, verdict_def_id, verdict_id, beginFoundation,   appointFoundation, procedure_start, procedure_finish, procedure_status, assigned_manager_date,   publication_date, assembly_date, contact_id, closed,    last_registry_dates, owner_contact_id, next_session_date, newspaper_contact_id,   newspaper_no, poster_no, ensurence_dop_number, ensurence_dop_name,   managerfee, managerfee_date, mask_mail_in, mask_mail_out,   judge_name, procedure_continue, registryclose_date,   declarant_id, declarant_name, description, assembly_builder_date,    fedresurs_date, fedresurs_number, inventory_data, estimate_data,    appeals, json_biddings, measure, proc_start_resolute,    assigned_manager_resolute, rosreestr_id, assembly_id, comm_assembly_id,    worker_assembly_id, builder_assembly_id, subsidiary,    project_group_id, deal_json, fedresurs_message_json, notes,    registry_report_data, procedure_continue_history_json, attached_report_docs, deceased_foundation,    deceased_resolution_date, deceased_foundation_date, owner_info, finanaliz_conducting_info, is_iomanager,    manager_report_settings, manager_report_personal_settings, manager_email,    begin_foundation_court, appoint_foundation_court, deceased_foundation_court, suggestion_report, info_about_deposit,    accounts_report_au_period_start, accounts_report_au_period_end, submit_message, submit_date, efrsb_message_settings_json,    restructuring_plan_json, is_deposit_actions_finished)" _
           & " VALUES   (@manproc_id, @manager_id, @deptor_id, @procedure_id,    @declaration_date, @verdict_def_id, @verdict_id, @beginFoundation,   @appointFoundation, @procedure_start, @procedure_finish, @procedure_status, @assigned_manager_date,   @publication_date, @assembly_date, @contact_id, @closed,    @last_registry_dates, @owner_contact_id, @next_session_date, @newspaper_contact_id,   @newspaper_no, @poster_no, @ensurence_dop_number, @ensurence_dop_name,   @managerfee, @managerfee_date, @mask_mail_in, @mask_mail_out,   @judge_name, @procedure_continue, @registryclose_date,   @declarant_id, @declarant_name, @description, @assembly_builder_date,    @fedresurs_date, @fedresurs_number, @inventory_data, @estimate_data,    @appeals, @json_biddings, @measure, @proc_start_resolute,    @assigned_manager_resolute, @rosreestr_id, @assembly_id, @comm_assembly_id,    @worker_assembly_id, @builder_assembly_id, @subsidiary,    @project_group_id, @deal_json, @fedresurs_message_json, @notes,    @registry_report_data, @procedure_continue_history_json, @attached_report_docs, @deceased_foundation,    @deceased_resolution_date, @deceased_foundation_date, @owner_info, @finanaliz_conducting_info, @is_iomanager,    @manager_report_settings, @manager_report_personal_settings, @manager_email,    @begin_foundation_court, @appoint_foundation_court, @deceased_foundation_court, @suggestion_report, @info_about_deposit,    @accounts_report_au_period_start, @accounts_report_au_period_end, @submit_message, @submit_date, @efrsb_message_settings_json,    @restructuring_plan_json, @is_deposit_actions_finished)")
        InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("@manager_id", DbType.Guid, 0, "manager_id")
        InsertCommand.AddParameterWithoutValue("@deptor_id", DbType.Guid, 0, "deptor_id")
        InsertCommand.AddParameterWithoutValue("@procedure_id", DbType.Guid, 0, "procedure_id")
        InsertCommand.AddParameterWithoutValue("@declaration_date", DbType.DateTime, 0, "declaration_date")
        InsertCommand.AddParameterWithoutValue("@verdict_def_id", DbType.String, 50, "verdict_def_id")
        InsertCommand.AddParameterWithoutValue("@verdict_id", DbType.String, 50, "verdict_id")
        InsertCommand.AddParameterWithoutValue("@beginFoundation", DbType.Int16, 0, "beginFoundation")
        InsertCommand.AddParameterWithoutValue("@appointFoundation", DbType.Int16, 0, "appointFoundation")
        InsertCommand.AddParameterWithoutValue("@procedure_start", DbType.DateTime, 0, "procedure_start")
        InsertCommand.AddParameterWithoutValue("@procedure_finish", DbType.DateTime, 0, "procedure_finish")
        InsertCommand.AddParameterWithoutValue("@procedure_status", DbType.Int16, 0, "procedure_status")
        InsertCommand.AddParameterWithoutValue("@assigned_manager_date", DbType.DateTime, 0, "assigned_manager_date")
        InsertCommand.AddParameterWithoutValue("@publication_date", DbType.DateTime, 0, "publication_date")
        InsertCommand.AddParameterWithoutValue("@assembly_date", DbType.DateTime, 0, "assembly_date")
        InsertCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
        InsertCommand.AddParameterWithoutValue("@closed", DbType.Boolean, 2, "closed")
        InsertCommand.AddParameterWithoutValue("@last_registry_dates", DbType.String, 0, "last_registry_dates")
        InsertCommand.AddParameterWithoutValue("@owner_contact_id", DbType.Guid, 0, "owner_contact_id")
        InsertCommand.AddParameterWithoutValue("@next_session_date", DbType.DateTime, 0, "next_session_date")
        InsertCommand.AddParameterWithoutValue("@newspaper_contact_id", DbType.Guid, 0, "newspaper_contact_id")
        InsertCommand.AddParameterWithoutValue("@newspaper_no", DbType.String, 28, "newspaper_no")
        InsertCommand.AddParameterWithoutValue("@poster_no", DbType.String, 28, "poster_no")
        InsertCommand.AddParameterWithoutValue("@ensurence_dop_number", DbType.String, 0, "ensurence_dop_number")
        InsertCommand.AddParameterWithoutValue("@ensurence_dop_name", DbType.String, 255, "ensurence_dop_name")
        InsertCommand.AddParameterWithoutValue("@managerfee", DbType.Currency, 4, "managerfee")
        InsertCommand.AddParameterWithoutValue("@managerfee_date", DbType.DateTime, 0, "managerfee_date")
        InsertCommand.AddParameterWithoutValue("@mask_mail_in", DbType.String, 50, "mask_mail_in")
        InsertCommand.AddParameterWithoutValue("@mask_mail_out", DbType.String, 50, "mask_mail_out")
        InsertCommand.AddParameterWithoutValue("@judge_name", DbType.String, 0, "judge_name")
        InsertCommand.AddParameterWithoutValue("@procedure_continue", DbType.DateTime, 0, "procedure_continue")
        InsertCommand.AddParameterWithoutValue("@registryclose_date", DbType.DateTime, 0, "registryclose_date")
        InsertCommand.AddParameterWithoutValue("@declarant_id", DbType.Guid, 0, "declarant_id")
        InsertCommand.AddParameterWithoutValue("@declarant_name", DbType.String, 0, "declarant_name")
        InsertCommand.AddParameterWithoutValue("@description", DbType.String, 0, "description")
        InsertCommand.AddParameterWithoutValue("@assembly_builder_date", DbType.DateTime, 0, "assembly_builder_date")
        InsertCommand.AddParameterWithoutValue("@fedresurs_date", DbType.DateTime, 0, "fedresurs_date")
        InsertCommand.AddParameterWithoutValue("@fedresurs_number", DbType.String, 6, "fedresurs_number")
        InsertCommand.AddParameterWithoutValue("@inventory_data", DbType.String, 0, "inventory_data")
        InsertCommand.AddParameterWithoutValue("@estimate_data", DbType.String, 255, "estimate_data")
        InsertCommand.AddParameterWithoutValue("@appeals", DbType.String, 0, "appeals")
        InsertCommand.AddParameterWithoutValue("@json_biddings", DbType.String, 0, "json_biddings")
        InsertCommand.AddParameterWithoutValue("@measure", DbType.String, 0, "measure")
        InsertCommand.AddParameterWithoutValue("@proc_start_resolute", DbType.DateTime, 0, "proc_start_resolute")
        InsertCommand.AddParameterWithoutValue("@assigned_manager_resolute", DbType.DateTime, 0, "assigned_manager_resolute")
        InsertCommand.AddParameterWithoutValue("@rosreestr_id", DbType.Guid, 0, "rosreestr_id")
        InsertCommand.AddParameterWithoutValue("@assembly_id", DbType.Guid, 0, "assembly_id")
        InsertCommand.AddParameterWithoutValue("@comm_assembly_id", DbType.Guid, 0, "comm_assembly_id")
        InsertCommand.AddParameterWithoutValue("@worker_assembly_id", DbType.Guid, 0, "worker_assembly_id")
        InsertCommand.AddParameterWithoutValue("@builder_assembly_id", DbType.Guid, 0, "builder_assembly_id")
        InsertCommand.AddParameterWithoutValue("@subsidiary", DbType.String, 0, "subsidiary")
        InsertCommand.AddParameterWithoutValue("@project_group_id", DbType.Int32, 0, "project_group_id")
        InsertCommand.AddParameterWithoutValue("@deal_json", DbType.String, 0, "deal_json")
        InsertCommand.AddParameterWithoutValue("@fedresurs_message_json", DbType.String, 0, "fedresurs_message_json")
        InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
        InsertCommand.AddParameterWithoutValue("@registry_report_data", DbType.String, 0, "registry_report_data")
        InsertCommand.AddParameterWithoutValue("@procedure_continue_history_json", DbType.String, 0, "procedure_continue_history_json")
        InsertCommand.AddParameterWithoutValue("@attached_report_docs", DbType.String, 0, "attached_report_docs")
        InsertCommand.AddParameterWithoutValue("@deceased_foundation", DbType.Int16, 0, "deceased_foundation")
        InsertCommand.AddParameterWithoutValue("@deceased_resolution_date", DbType.DateTime, 0, "deceased_resolution_date")
        InsertCommand.AddParameterWithoutValue("@deceased_foundation_date", DbType.DateTime, 0, "deceased_foundation_date")
        InsertCommand.AddParameterWithoutValue("@owner_info", DbType.String, 0, "owner_info")
        InsertCommand.AddParameterWithoutValue("@finanaliz_conducting_info", DbType.String, 0, "finanaliz_conducting_info")
        InsertCommand.AddParameterWithoutValue("@is_iomanager", DbType.Boolean, 0, "is_iomanager")
        InsertCommand.AddParameterWithoutValue("@manager_report_settings", DbType.String, 0, "manager_report_settings")
        InsertCommand.AddParameterWithoutValue("@manager_report_personal_settings", DbType.String, 0, "manager_report_personal_settings")
        InsertCommand.AddParameterWithoutValue("@manager_email", DbType.String, 50, "manager_email")
        InsertCommand.AddParameterWithoutValue("@begin_foundation_court", DbType.String, 0, "begin_foundation_court")
        InsertCommand.AddParameterWithoutValue("@appoint_foundation_court", DbType.String, 0, "appoint_foundation_court")
        InsertCommand.AddParameterWithoutValue("@deceased_foundation_court", DbType.String, 0, "deceased_foundation_court")
        InsertCommand.AddParameterWithoutValue("@suggestion_report", DbType.String, 0, "suggestion_report")
        InsertCommand.AddParameterWithoutValue("@info_about_deposit", DbType.String, 0, "info_about_deposit")
        InsertCommand.AddParameterWithoutValue("@accounts_report_au_period_start", DbType.DateTime, 0, "accounts_report_au_period_start")
        InsertCommand.AddParameterWithoutValue("@accounts_report_au_period_end", DbType.DateTime, 0, "accounts_report_au_period_end")
        InsertCommand.AddParameterWithoutValue("@submit_message", DbType.String, 0, "submit_message")
        InsertCommand.AddParameterWithoutValue("@submit_date", DbType.DateTime, 0, "submit_date")
        InsertCommand.AddParameterWithoutValue("@efrsb_message_settings_json", DbType.String, 0, "efrsb_message_settings_json")
        InsertCommand.AddParameterWithoutValue("@restructuring_plan_json", DbType.String, 0, "restructuring_plan_json")
        InsertCommand.AddParameterWithoutValue("@is_deposit_actions_finished", DbType.Boolean, 0, "is_deposit_actions_finished")

        UpdateCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
            & UpdateFields _
            & " WHERE (manager_id=? AND procedure_id=? AND deptor_id=?)")
        AddUpdateCommandParameters(UpdateCommand)

        updateCommandEnterprise = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
            & UpdateFields _
            & ", manager_id=? WHERE (procedure_id=? AND deptor_id=?)")
        AddUpdateCommandParameters(updateCommandEnterprise)

        updateMassMediaCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
            & "newspaper_no = @newspaper, poster_no = @poster, publication_date = @date, " _
            & "newspaper_contact_id = @newspaper_id " _
            & "WHERE manproc_id = @id")

        updateCloseProcedureCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET closed=@closed, " _
            & "ama_procedure_close_date = @ama_procedure_close_date " _
            & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        updateLastRegistryDatesCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET last_registry_dates = ? WHERE (manager_id = ? AND procedure_id = ? AND deptor_id = ?)")
        updateLastRegistryDatesCommand.AddParameterWithoutValue("last_registry_dates", DbType.String, 0, "last_registry_dates")
        updateLastRegistryDatesCommand.AddParameterWithoutValue("Original_manager_id", DbType.Guid, 0, "manager_id")
        updateLastRegistryDatesCommand.AddParameterWithoutValue("Original_procedure_id", DbType.Guid, 0, "procedure_id")
        updateLastRegistryDatesCommand.AddParameterWithoutValue("Original_deptor_id", DbType.Guid, 0, "deptor_id")

        updateSubsidiaryByManProcId = Me.CreateDbCommand("UPDATE ManagerProcedure SET subsidiary = @subsidiary WHERE manproc_id = @manproc_id")
        updateWithProcedureByManprocId = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
            & UpdateFields _
            & ", procedure_id=? WHERE manproc_id = @manproc_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("declaration_date", DbType.DateTime, 0, "declaration_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("verdict_def_id", DbType.String, 50, "verdict_def_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("verdict_id", DbType.String, 50, "verdict_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("beginFoundation", DbType.Int16, 0, "beginFoundation")
        updateWithProcedureByManprocId.AddParameterWithoutValue("appointFoundation", DbType.Int16, 0, "appointFoundation")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_start", DbType.DateTime, 0, "procedure_start")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_finish", DbType.DateTime, 0, "procedure_finish")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_status", DbType.Int16, 0, "procedure_status")
        updateWithProcedureByManprocId.AddParameterWithoutValue("assigned_manager_date", DbType.DateTime, 0, "assigned_manager_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("publication_date", DbType.DateTime, 0, "publication_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("assembly_date", DbType.DateTime, 0, "assembly_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("closed", DbType.Boolean, 2, "closed")
        updateWithProcedureByManprocId.AddParameterWithoutValue("last_registry_dates", DbType.String, 0, "last_registry_dates")
        updateWithProcedureByManprocId.AddParameterWithoutValue("owner_contact_id", DbType.Guid, 0, "owner_contact_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("next_session_date", DbType.DateTime, 0, "next_session_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("newspaper_contact_id", DbType.Guid, 0, "newspaper_contact_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("newspaper_no", DbType.String, 255, "newspaper_no")
        updateWithProcedureByManprocId.AddParameterWithoutValue("poster_no", DbType.String, 255, "poster_no")
        updateWithProcedureByManprocId.AddParameterWithoutValue("ensurence_dop_number", DbType.String, 0, "ensurence_dop_number")
        updateWithProcedureByManprocId.AddParameterWithoutValue("ensurence_dop_name", DbType.String, 255, "ensurence_dop_name")
        updateWithProcedureByManprocId.AddParameterWithoutValue("managerfee", DbType.Double, 4, "managerfee")
        updateWithProcedureByManprocId.AddParameterWithoutValue("managerfee_date", DbType.DateTime, 0, "managerfee_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("mask_mail_in", DbType.String, 50, "mask_mail_in")
        updateWithProcedureByManprocId.AddParameterWithoutValue("mask_mail_out", DbType.String, 50, "mask_mail_out")
        updateWithProcedureByManprocId.AddParameterWithoutValue("judge_name", DbType.String, 0, "judge_name")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_continue", DbType.DateTime, 0, "procedure_continue")
        updateWithProcedureByManprocId.AddParameterWithoutValue("registryclose_date", DbType.DateTime, 0, "registryclose_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("declarant_id", DbType.Guid, 0, "declarant_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("declarant_name", DbType.String, 0, "declarant_name")
        updateWithProcedureByManprocId.AddParameterWithoutValue("description", DbType.String, 0, "description")
        updateWithProcedureByManprocId.AddParameterWithoutValue("assembly_builder_date", DbType.DateTime, 0, "assembly_builder_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("fedresurs_date", DbType.DateTime, 0, "fedresurs_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("fedresurs_number", DbType.String, 255, "fedresurs_number")
        updateWithProcedureByManprocId.AddParameterWithoutValue("inventory_data", DbType.String, 0, "inventory_data")
        updateWithProcedureByManprocId.AddParameterWithoutValue("estimate_data", DbType.String, 255, "estimate_data")
        updateWithProcedureByManprocId.AddParameterWithoutValue("appeals", DbType.String, 0, "appeals")
        updateWithProcedureByManprocId.AddParameterWithoutValue("json_biddings", DbType.String, 0, "json_biddings")
        updateWithProcedureByManprocId.AddParameterWithoutValue("measure", DbType.String, 0, "measure")
        updateWithProcedureByManprocId.AddParameterWithoutValue("proc_start_resolute", DbType.DateTime, 0, "proc_start_resolute")
        updateWithProcedureByManprocId.AddParameterWithoutValue("assigned_manager_resolute", DbType.DateTime, 0, "assigned_manager_resolute")
        updateWithProcedureByManprocId.AddParameterWithoutValue("rosreestr_id", DbType.Guid, 0, "rosreestr_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("assembly_id", DbType.Guid, 0, "assembly_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("comm_assembly_id", DbType.Guid, 0, "comm_assembly_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("worker_assembly_id", DbType.Guid, 0, "worker_assembly_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("builder_assembly_id", DbType.Guid, 0, "builder_assembly_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("subsidiary", DbType.String, 0, "subsidiary")
        updateWithProcedureByManprocId.AddParameterWithoutValue("project_group_id", DbType.Int32, 0, "project_group_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("deal_json", DbType.String, 0, "deal_json")
        updateWithProcedureByManprocId.AddParameterWithoutValue("fedresurs_message_json", DbType.String, 0, "fedresurs_message_json")
        updateWithProcedureByManprocId.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
        updateWithProcedureByManprocId.AddParameterWithoutValue("registry_report_data", DbType.String, 0, "registry_report_data")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_continue_history_json", DbType.String, 0, "procedure_continue_history_json")
        updateWithProcedureByManprocId.AddParameterWithoutValue("attached_report_docs", DbType.String, 0, "attached_report_docs")
        updateWithProcedureByManprocId.AddParameterWithoutValue("deceased_foundation", DbType.Int16, 0, "deceased_foundation")
        updateWithProcedureByManprocId.AddParameterWithoutValue("deceased_resolution_date", DbType.DateTime, 0, "deceased_resolution_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("deceased_foundation_date", DbType.DateTime, 0, "deceased_foundation_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("owner_info", DbType.String, 0, "owner_info")
        updateWithProcedureByManprocId.AddParameterWithoutValue("is_iomanager", DbType.Boolean, 0, "is_iomanager")
        updateWithProcedureByManprocId.AddParameterWithoutValue("manager_report_settings", DbType.String, 0, "manager_report_settings")
        updateWithProcedureByManprocId.AddParameterWithoutValue("manager_report_personal_settings", DbType.String, 0, "manager_report_personal_settings")
        updateWithProcedureByManprocId.AddParameterWithoutValue("manager_email", DbType.String, 50, "manager_email")
        updateWithProcedureByManprocId.AddParameterWithoutValue("begin_foundation_court", DbType.String, 0, "begin_foundation_court")
        updateWithProcedureByManprocId.AddParameterWithoutValue("appoint_foundation_court", DbType.String, 0, "appoint_foundation_court")
        updateWithProcedureByManprocId.AddParameterWithoutValue("deceased_foundation_court", DbType.String, 0, "deceased_foundation_court")
        updateWithProcedureByManprocId.AddParameterWithoutValue("info_about_deposit", DbType.String, 0, "info_about_deposit")
        updateWithProcedureByManprocId.AddParameterWithoutValue("submit_message", DbType.String, 0, "submit_message")
        updateWithProcedureByManprocId.AddParameterWithoutValue("submit_date", DbType.DateTime, 0, "submit_date")
        updateWithProcedureByManprocId.AddParameterWithoutValue("restructuring_plan_json", DbType.String, 0, "restructuring_plan_json")
        updateWithProcedureByManprocId.AddParameterWithoutValue("is_deposit_actions_finished", DbType.Boolean, 0, "is_deposit_actions_finished")
        updateWithProcedureByManprocId.AddParameterWithoutValue("procedure_id", DbType.Guid, 0, "procedure_id")
        updateWithProcedureByManprocId.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")

        DeleteCommand = Me.CreateDbCommand("DELETE FROM ManagerProcedure WHERE manager_id = @manager_id AND procedure_id = @procedure_id AND deptor_id = @deptor_id")


        DeleteAllCommand = Me.CreateDbCommand("DELETE FROM ManagerProcedure")

        deleteCustomItemGroupsCommand = Me.CreateDbCommand("DELETE FROM ItemGroup WHERE manproc_id = @manproc_id")

        movePropertyCommand = Me.CreateDbCommand("INSERT INTO DeptorsProperty (ID, manproc_id, propNumber, propname, proppricebalance, proppricepermanent,PropPriceEstimation,PropOwner,PropNote) SELECT @new_ID as ID, @new_manproc_id as manproc_id, propNumber, propname, proppricebalance, proppricepermanent,PropPriceEstimation,PropOwner,PropNote FROM DeptorsProperty WHERE ID = @old_ID")

        moveDebtsCommand = Me.CreateDbCommand("INSERT INTO DeptorsDebt (ID, manproc_id, DebtNumber, DebitorName, DebitorAddress, Summ, DebtDate, DebtValue, ExactSumm, ExactDate, WriteBase, WriteDate, DebtStatus, inn, comment, price_sold, author, item_sold, date_sold,sold_contract_number, item_exclude, has_request, debitor_ogrn, in_report, analyse_request_hash, analyse_data, analyse_price, analyse_url, analyse_revision, allow_send_to_probili, debt_document_reason, debt_date_reason, debt_number_reason, debitor_contact_id, debt_pretenzion, debt_court, debt_executive_documents, debtor_bankruptcy, debt_sale, sum_debited, sum_exacted, sum_repaid_debtor, has_pinned_file, deduct_json, reason_for_exclusion, not_included) SELECT @new_ID as ID, @new_manproc_id as manproc_id, DebtNumber, DebitorName, DebitorAddress, Summ, DebtDate, DebtValue, ExactSumm, ExactDate, WriteBase, WriteDate, DebtStatus, inn, comment, price_sold, author, item_sold, date_sold, sold_contract_number, item_exclude, has_request, debitor_ogrn, in_report, analyse_request_hash, analyse_data, analyse_price, analyse_url, analyse_revision, allow_send_to_probili, debt_document_reason, debt_date_reason, debt_number_reason, debitor_contact_id, debt_pretenzion, debt_court, debt_executive_documents, debtor_bankruptcy, debt_sale, sum_debited, sum_exacted, sum_repaid_debtor, has_pinned_file, deduct_json, reason_for_exclusion, not_included FROM DeptorsDebt WHERE ID = @old_ID")

        moveCustomGroupCommand = Me.CreateDbCommand("INSERT INTO ItemGroup (group_id, name, showall, iscustom, group_type, manproc_id, author, kind, parent_group_id, is_personal_property_group) SELECT @new_group_id as group_id, name, showall, iscustom, group_type, @new_manproc_id as manproc_id, author, kind, parent_group_id, is_personal_property_group FROM ItemGroup WHERE group_id = @old_group_id")
        moveItemsCommand = Me.CreateDbCommand("INSERT INTO ItemList (item_id, manproc_id, group_id, item_number, name, inventory_number,  made_year, quantity, price_balance, price_permanent, price_estimation,  price_sold, item_exclude, item_deposit, item_sold, comment, claim_id,  date_sold, is_canceled, sold_contract_number, item_sum, valuta,  bank, type6, is_write_off, write_off_reason, write_off_date, is_available,  at_balance, author, tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager,   owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion) SELECT @new_item_id as item_id, @new_manproc_id as manproc_id, group_id, item_number, name, inventory_number, made_year, quantity, price_balance, price_permanent, price_estimation, price_sold, item_exclude, item_deposit, item_sold, comment, claim_id, date_sold, is_canceled, sold_contract_number, item_sum, valuta, bank, type6, is_write_off, write_off_reason, write_off_date, is_available, at_balance, author, tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion FROM ItemList WHERE item_id = @old_item_id")
        moveIGItemsCommand = Me.CreateDbCommand("INSERT INTO ItemList (item_id, manproc_id, group_id, item_number, name, inventory_number,  made_year, quantity, price_balance, price_permanent, price_estimation,  price_sold, item_exclude, item_deposit, item_sold, comment, claim_id,  date_sold, is_canceled, sold_contract_number, item_sum, valuta,  bank, type6, is_write_off, write_off_reason, write_off_date, is_available,  at_balance, author, tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager,   owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion) SELECT @new_item_id as item_id, @new_manproc_id as manproc_id, group_id, item_number, name, inventory_number, made_year, quantity, price_balance, price_permanent, price_estimation, price_sold, item_exclude, item_deposit, item_sold, comment, @claim_id as claim_id, date_sold, is_canceled, sold_contract_number, item_sum, valuta, bank, type6, is_write_off, write_off_reason, write_off_date, is_available, at_balance, author, tag, @new_json as json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion FROM ItemList WHERE item_id = @old_item_id")
        moveCustomItemsCommand = Me.CreateDbCommand("INSERT INTO ItemList (item_id,manproc_id,group_id,item_number,name,inventory_number,made_year,quantity,price_balance,price_permanent,price_estimation,price_sold,item_exclude,item_deposit,item_sold,comment,claim_id,date_sold,is_canceled,sold_contract_number,item_sum,valuta,bank,type6,is_write_off,write_off_reason,write_off_date,is_available,at_balance,author,tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion) SELECT @new_item_id as item_id,@new_manproc_id as manproc_id,@new_group_id as group_id,item_number,name,inventory_number,made_year,quantity,price_balance,price_permanent,price_estimation,price_sold,item_exclude,item_deposit,item_sold,comment,claim_id,date_sold,is_canceled,sold_contract_number,item_sum,valuta,bank,type6,is_write_off,write_off_reason,write_off_date,is_available,at_balance,author,tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, owned_by_mortgagee, owned_by_price, owned_by_reason, reason_for_exclusion FROM ItemList WHERE item_id = @old_item_id AND group_id = @old_group_id")

        moveTeamCommand = Me.CreateDbCommand("INSERT INTO ManagerProcedureTeam  " _
            & " (team_id, lastname, firstname, middlename, is_organization, inn, accreditation, " _
            & "   doc_kind, doc_number, doc_date, starting_date, expiration_type, expiration_date, expiration_desc, " _
            & "   contract, amount, regularity, founding_source, description, category_id, contract_payment_date, " _
            & "   is_create_cur_claim, queue, payment_day, payment_on_day_off, payment_info, notes, payment_type, payment_creditors_name, " _
            & "   additional_contract, court_date, is_terminated, terminated_date, termination_agreement, " _
            & "   manproc_id) SELECT @new_team_id as team_id, lastname, firstname, middlename, is_organization, inn, accreditation, " _
            & "  doc_kind, doc_number, doc_date, starting_date, expiration_type, expiration_date, expiration_desc, " _
            & "  contract, amount, regularity, founding_source, description, category_id, contract_payment_date, " _
            & "   is_create_cur_claim, queue, payment_day, payment_on_day_off, payment_info, notes, payment_type, payment_creditors_name, " _
            & "   additional_contract, court_date, is_terminated, terminated_date, termination_agreement, " _
            & "  @new_manproc_id as manproc_id FROM ManagerProcedureTeam WHERE team_id = @old_team_id")

        moveRepresentativeCommand = Me.CreateDbCommand("INSERT INTO AssemblyRepresentative   " _
            & "(repr_id, manproc_id, " & NameFieldName() & ", document,    " _
            & "status, custom_status, passport, party_name, is_default,    " _
            & "address) SELECT @repr_id, @new_manproc_id, name, document,    " _
            & "status, custom_status, passport, party_name, is_default,    " _
            & "address FROM AssemblyRepresentative WHERE repr_id = @old_repr_id")

        moveBuildingCommand = Me.CreateDbCommand("INSERT INTO Building (building_id, manproc_id, " & NumberFieldName() & ", " & NameFieldName() & ", post_index, province, " _
            & "city, address, author) SELECT @new_building_id as building_id, @new_manproc_id as manproc_id, " & NumberFieldName() & ", " & NameFieldName() & ", post_index, province, " _
            & "city, address, author FROM Building WHERE building_id= @old_building_id")

        moveMailInCommand = Me.CreateDbCommand("INSERT INTO MailIn (mail_id, " _
            & "manproc_id, reply_id, mail_number, sender, document_info, " _
            & "document_name, send_date, receipt_date, receive_date, author, " _
            & "notes, include_report, number_reply, report_string, type_reply, " _
            & "has_pinned_file, claim_id) SELECT @new_mail_id as mail_id, @new_manproc_id as manproc_id, reply_id, " _
            & "mail_number, sender, document_info, document_name, " _
            & "send_date, receipt_date, receive_date, author, notes, include_report, " _
            & "number_reply, report_string, type_reply, has_pinned_file, @new_claim_id as claim_id " _
            & "FROM MailIn WHERE mail_id = @old_mail_id")

        moveMailOutCommand = Me.CreateDbCommand("INSERT INTO MailOut (mail_id, manproc_id, reply_id, mail_number, sender, document_name, document_info, send_date, receipt_date, sender_address, original_document_id, parent_id, author, notes, is_return, type_request, delivery_date, reply_date, remember_date, mail_registry_id, post_track_number, include_report, report_string, declared_amount, has_pinned_file, rpss_id, rpss_status, rpss_last_update, rpss_created, rpss_api_sended) SELECT @new_mail_id as mail_id, @new_manproc_id as manproc_id, reply_id, mail_number, sender, document_name, document_info, send_date, receipt_date, sender_address, original_document_id, parent_id, author, notes, is_return, type_request, delivery_date, reply_date, remember_date, mail_registry_id, post_track_number, include_report, report_string, declared_amount, has_pinned_file, rpss_id, rpss_status, rpss_last_update, rpss_created, rpss_api_sended FROM MailOut WHERE mail_id = @old_mail_id")

        moveMailRegistryCommand = Me.CreateDbCommand("INSERT INTO MailRegistry (registry_id, manproc_id, registry_name, registry_number, notes, transaction_id, mail_count, author, send_date, no_return, russian_post_id, russian_post_batch_amount, russian_post_batch_name, type_notification, type_payment, type_envelope, postoffice_code, postoffice_address) SELECT @new_registry_id as registry_id, @new_manproc_id as manproc_id, registry_name, registry_number, notes, transaction_id, mail_count, author, send_date, no_return, russian_post_id, russian_post_batch_amount, russian_post_batch_name, type_notification, type_payment, type_envelope, postoffice_code, postoffice_address FROM MailRegistry WHERE registry_id = @old_registry_id")

        movePersonalItemCommand = Me.CreateDbCommand("INSERT INTO PersonalItem (item_id,manproc_id,json,author,sync_id) SELECT @new_item_id as item_id, @new_manproc_id as manproc_id, json,author,sync_id FROM PersonalItem WHERE item_id = @old_item_id")

        moveAccountTransactionforSaleDebtorDebtCommand = Me.CreateDbCommand("INSERT INTO AccountTransaction (transaction_id, account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, payer_inn, sale_debtor_debt_id) SELECT @new_transaction_id as transaction_id, @new_account_id as account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, payer_inn, @new_sale_debtor_debt_id as sale_debtor_debt_id FROM AccountTransaction WHERE transaction_id = @old_transaction_id")
        moveAccountTransactionforSaleitemListCommand = Me.CreateDbCommand("INSERT INTO AccountTransaction (transaction_id, account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, payer_inn, sale_item_id, sale_debtor_debt_id) SELECT @new_transaction_id as transaction_id, @new_account_id as account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, payer_inn, @new_sale_item_id as sale_item_id, sale_debtor_debt_id FROM AccountTransaction WHERE transaction_id = @old_transaction_id")

        moveAccountTransactionForClaimIdCommand = Me.CreateDbCommand("INSERT INTO AccountTransaction (transaction_id, account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, sale_debtor_debt_id, payer_inn) SELECT @new_transaction_id as transaction_id, @new_account_id as account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, @new_cur_claim_id as cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, sale_debtor_debt_id, payer_inn FROM AccountTransaction WHERE transaction_id = @old_transaction_id")

        moveAccountTransactionCommand = Me.CreateDbCommand("INSERT INTO AccountTransaction (transaction_id, account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, sale_debtor_debt_id, payer_inn) SELECT @new_transaction_id as transaction_id, @new_account_id as account_id, transaction_type, transaction_date, date_created, amount, category, subcategory, notes, deptor_account_id, merge_id, docnum, docdate, doctype, payer, payment_date, payment_basing, author, cur_claim_id, is_outcome_on_procedure, outcome_is_confirmed, fedresurs_message_num, has_pinned_file, debtor_debt_id, is_debt_exact, income_is_confirmed, sale_item_id, sale_debtor_debt_id, payer_inn FROM AccountTransaction WHERE transaction_id = @old_transaction_id")

        setNewMailParentId = Me.CreateDbCommand("UPDATE MailOut SET parent_id = @new_parent_id WHERE mail_id = @mail_id AND manproc_id = @manproc_id")

        setNewMailRegistryId = Me.CreateDbCommand("UPDATE MailOut SET mail_registry_id = @new_mail_registry_id WHERE mail_id = @mail_id AND manproc_id = @manproc_id")

        moveMailOtherCommand = Me.CreateDbCommand("INSERT INTO MailOther (mail_id, manproc_id, mail_number, document_name, send_date, document_type, summ, original_document_id, contact_name, author, notes, has_pinned_file) SELECT @new_mail_id as mail_id, @new_manproc_id as manproc_id, mail_number, document_name, send_date, document_type, summ, original_document_id, contact_name, author, notes, has_pinned_file FROM MailOther WHERE mail_id = @old_mail_id")

        If DB.GetConnectionType(Me.conn) = DB.DBConnectionType.MsAccess Then
            moveAssemblyCommand = Me.CreateDbCommand("INSERT INTO Assembly (assembly_id, [type], manproc_id, assembly_date, done, incomplete, msgInFedresursDate, msgInFedresursNumber, assembly_address, assembly_note, assembly_doc_begin, assembly_doc_end, assembly_reg_begin, assembly_reg_end, inspection_address, author, json, is_absentee, absent_params, initiators_info) SELECT @new_assembly_id as assembly_id, [type], @new_manproc_id as manproc_id, assembly_date, done, incomplete, msgInFedresursDate, msgInFedresursNumber, assembly_address, assembly_note, assembly_doc_begin, assembly_doc_end, assembly_reg_begin, assembly_reg_end, inspection_address, author, json, is_absentee, absent_params, initiators_info FROM Assembly WHERE assembly_id = @old_assembly_id")
        ElseIf DB.GetConnectionType(Me.conn) = DB.DBConnectionType.PostgreSQL Then
            moveAssemblyCommand = Me.CreateDbCommand("INSERT INTO Assembly (assembly_id, type, manproc_id, assembly_date, done, incomplete, msgInFedresursDate, msgInFedresursNumber, assembly_address, assembly_note, assembly_doc_begin, assembly_doc_end, assembly_reg_begin, assembly_reg_end, inspection_address, author, json, is_absentee, absent_params, initiators_info) SELECT @new_assembly_id as assembly_id, type, @new_manproc_id as manproc_id, assembly_date, done, incomplete, msgInFedresursDate, msgInFedresursNumber, assembly_address, assembly_note, assembly_doc_begin, assembly_doc_end, assembly_reg_begin, assembly_reg_end, inspection_address, author, json, is_absentee, absent_params, initiators_info FROM Assembly WHERE assembly_id = @old_assembly_id")

        End If

        moveAssemblyRepresentativeCommand = Me.CreateDbCommand("INSERT INTO AssemblyRepresentative (repr_id, manproc_id, " & NameFieldName() & ", document, status, custom_status, contact_id, assembly_id, passport, party_name, is_default, address) SELECT @new_repr_id, @new_manproc_id, name, document, status, custom_status, contact_id, @new_assembly_id, passport, party_name, is_default, address FROM AssemblyRepresentative WHERE repr_id = @old_repr_id")

        setCurrentAssemblyIdCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "assembly_id=@assembly_id " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setCurrentCommAssemblyIdCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "comm_assembly_id=@comm_assembly_id " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setCurrentWorkerAssemblyIdCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "worker_assembly_id=@worker_assembly_id " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setCurrentBuilderAssemblyIdCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "builder_assembly_id=@builder_assembly_id " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setCurrentAssemblyDateCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "assembly_date=@assembly_date " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setCurrentAssemblyBuilderDateCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "assembly_builder_date=@assembly_date " _
                                                  & "WHERE manager_id=@manager_id AND procedure_id=@procedure_id AND deptor_id=@deptor_id")

        setOpenProcCourtDocIdCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET " _
                                                  & "open_proc_court_doc_id=@open_proc_court_doc_id " _
                                                  & "WHERE manproc_id=@manproc_id")

        selectByManProcCommand = Me.CreateDbCommand("SELECT MP.*, M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, D.name as d_name FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P WHERE MP.manproc_id=? AND M.manager_id = MP.manager_id AND P.procedure_id = MP.procedure_id AND D.deptor_id = MP.deptor_id")

        setDeclarationDateCommand = Me.CreateDbCommand("UPDATE ManagerProcedure SET declaration_date = @declaration_date WHERE manproc_id = @manproc_id")

        selectManProcIDCommand = Me.CreateDbCommand("SELECT manproc_id FROM ManagerProcedure WHERE manager_id=? AND procedure_id=? AND deptor_id=?")

        selectManagerDeptorCountCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM ManagerProcedure WHERE manager_id=@manager_id AND deptor_id=@deptor_id")

        selectByDepProcParID = Me.CreateDbCommand("SELECT MP.*, M.firstname as m_firstname, M.lastname as m_lastname, M.middlename as m_middlename, " _
                                    & "P.name as p_name, P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, " _
                                    & "D.name as d_name " _
                                    & "FROM ManagerProcedure as MP, Manager as M, Deptor as D, ProcedureList as P " _
                                    & "WHERE P.procedure_id = MP.procedure_id AND D.deptor_id = MP.deptor_id AND M.manager_id = MP.manager_id " _
                                    & "AND MP.deptor_id=@deptor_id AND (P.parent_id = @procedure_id OR P.procedure_id = @procedure_id)")

        selectOpenedCommand = Me.CreateDbCommand("SELECT MP.*, M.firstname as m_firstname, M.lastname as " _
                      & "m_lastname, M.middlename as m_middlename, P.name as p_name, " _
                      & "P.readablename as p_readablename, P.shortname as p_shortname, P.parent_id as p_parent_id, " _
                      & "D.name as d_name " _
                      & "FROM ((ManagerProcedure as MP INNER JOIN Deptor D ON D.deptor_id " _
                      & "= MP.deptor_id) INNER JOIN Manager M ON M.manager_id = MP.manager_id) " _
                      & "INNER JOIN ProcedureList P ON P.procedure_id = MP.procedure_id " _
                      & "WHERE P.procedure_id = MP.procedure_id AND " _
                      & "D.deptor_id = MP.deptor_id AND M.manager_id = MP.manager_id AND MP.closed=FALSE")
    End Sub


    ''' <summary>
    ''' Adds the value parameters in exactly the order of UpdateFields, then three key parameters
    ''' for the trailing placeholders. Both UpdateCommand (WHERE manager_id, procedure_id,
    ''' deptor_id) and updateCommandEnterprise (SET manager_id, WHERE procedure_id, deptor_id) end
    ''' in three ? slots in manager, procedure, deptor order, so one tail fits both. Each parameter
    ''' names its source column so a data adapter can fill it from a row. A new column must be added
    ''' here, in UpdateFields and in the manual list for updateWithProcedureByManprocId, at matching
    ''' positions.
    ''' </summary>
    Private Sub AddUpdateCommandParameters(ByVal command As IDbCommand)
        command.AddParameterWithoutValue("declaration_date", DbType.DateTime, 0, "declaration_date")
        command.AddParameterWithoutValue("verdict_def_id", DbType.String, 50, "verdict_def_id")
        command.AddParameterWithoutValue("verdict_id", DbType.String, 50, "verdict_id")
        command.AddParameterWithoutValue("beginFoundation", DbType.Int16, 0, "beginFoundation")
        command.AddParameterWithoutValue("appointFoundation", DbType.Int16, 0, "appointFoundation")
        command.AddParameterWithoutValue("procedure_start", DbType.DateTime, 0, "procedure_start")
        command.AddParameterWithoutValue("procedure_finish", DbType.DateTime, 0, "procedure_finish")
        command.AddParameterWithoutValue("procedure_status", DbType.Int16, 0, "procedure_status")
        command.AddParameterWithoutValue("assigned_manager_date", DbType.DateTime, 0, "assigned_manager_date")
        command.AddParameterWithoutValue("publication_date", DbType.DateTime, 0, "publication_date")
        command.AddParameterWithoutValue("assembly_date", DbType.DateTime, 0, "assembly_date")
        command.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
        command.AddParameterWithoutValue("closed", DbType.Boolean, 2, "closed")
        command.AddParameterWithoutValue("last_registry_dates", DbType.String, 0, "last_registry_dates")
        command.AddParameterWithoutValue("owner_contact_id", DbType.Guid, 0, "owner_contact_id")
        command.AddParameterWithoutValue("next_session_date", DbType.DateTime, 0, "next_session_date")
        command.AddParameterWithoutValue("newspaper_contact_id", DbType.Guid, 0, "newspaper_contact_id")
        command.AddParameterWithoutValue("newspaper_no", DbType.String, 255, "newspaper_no")
        command.AddParameterWithoutValue("poster_no", DbType.String, 255, "poster_no")
        command.AddParameterWithoutValue("ensurence_dop_number", DbType.String, 0, "ensurence_dop_number")
        command.AddParameterWithoutValue("ensurence_dop_name", DbType.String, 255, "ensurence_dop_name")
        command.AddParameterWithoutValue("managerfee", DbType.Double, 4, "managerfee")
        command.AddParameterWithoutValue("managerfee_date", DbType.DateTime, 0, "managerfee_date")
        command.AddParameterWithoutValue("mask_mail_in", DbType.String, 50, "mask_mail_in")
        command.AddParameterWithoutValue("mask_mail_out", DbType.String, 50, "mask_mail_out")
        command.AddParameterWithoutValue("judge_name", DbType.String, 0, "judge_name")
        command.AddParameterWithoutValue("procedure_continue", DbType.DateTime, 0, "procedure_continue")
        command.AddParameterWithoutValue("registryclose_date", DbType.DateTime, 0, "registryclose_date")
        command.AddParameterWithoutValue("declarant_id", DbType.Guid, 0, "declarant_id")
        command.AddParameterWithoutValue("declarant_name", DbType.String, 0, "declarant_name")
        command.AddParameterWithoutValue("description", DbType.String, 0, "description")
        command.AddParameterWithoutValue("assembly_builder_date", DbType.DateTime, 0, "assembly_builder_date")
        command.AddParameterWithoutValue("fedresurs_date", DbType.DateTime, 0, "fedresurs_date")
        command.AddParameterWithoutValue("fedresurs_number", DbType.String, 255, "fedresurs_number")
        command.AddParameterWithoutValue("inventory_data", DbType.String, 0, "inventory_data")
        command.AddParameterWithoutValue("estimate_data", DbType.String, 255, "estimate_data")
        command.AddParameterWithoutValue("appeals", DbType.String, 0, "appeals")
        command.AddParameterWithoutValue("json_biddings", DbType.String, 0, "json_biddings")
        command.AddParameterWithoutValue("measure", DbType.String, 0, "measure")
        command.AddParameterWithoutValue("proc_start_resolute", DbType.DateTime, 0, "proc_start_resolute")
        command.AddParameterWithoutValue("assigned_manager_resolute", DbType.DateTime, 0, "assigned_manager_resolute")
        command.AddParameterWithoutValue("rosreestr_id", DbType.Guid, 0, "rosreestr_id")
        command.AddParameterWithoutValue("assembly_id", DbType.Guid, 0, "assembly_id")
        command.AddParameterWithoutValue("comm_assembly_id", DbType.Guid, 0, "comm_assembly_id")
        command.AddParameterWithoutValue("worker_assembly_id", DbType.Guid, 0, "worker_assembly_id")
        command.AddParameterWithoutValue("builder_assembly_id", DbType.Guid, 0, "builder_assembly_id")
        command.AddParameterWithoutValue("subsidiary", DbType.String, 0, "subsidiary")
        command.AddParameterWithoutValue("project_group_id", DbType.Int32, 0, "project_group_id")
        command.AddParameterWithoutValue("deal_json", DbType.String, 0, "deal_json")
        command.AddParameterWithoutValue("fedresurs_message_json", DbType.String, 0, "fedresurs_message_json")
        command.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
        command.AddParameterWithoutValue("registry_report_data", DbType.String, 0, "registry_report_data")
        command.AddParameterWithoutValue("procedure_continue_history_json", DbType.String, 0, "procedure_continue_history_json")
        command.AddParameterWithoutValue("attached_report_docs", DbType.String, 0, "attached_report_docs")
        command.AddParameterWithoutValue("deceased_foundation", DbType.Int16, 0, "deceased_foundation")
        command.AddParameterWithoutValue("deceased_resolution_date", DbType.DateTime, 0, "deceased_resolution_date")
        command.AddParameterWithoutValue("deceased_foundation_date", DbType.DateTime, 0, "deceased_foundation_date")
        command.AddParameterWithoutValue("owner_info", DbType.String, 0, "owner_info")
        command.AddParameterWithoutValue("is_iomanager", DbType.Boolean, 0, "is_iomanager")
        command.AddParameterWithoutValue("manager_report_settings", DbType.String, 0, "manager_report_settings")
        command.AddParameterWithoutValue("manager_report_personal_settings", DbType.String, 0, "manager_report_personal_settings")
        command.AddParameterWithoutValue("manager_email", DbType.String, 50, "manager_email")
        command.AddParameterWithoutValue("begin_foundation_court", DbType.String, 0, "begin_foundation_court")
        command.AddParameterWithoutValue("appoint_foundation_court", DbType.String, 0, "appoint_foundation_court")
        command.AddParameterWithoutValue("deceased_foundation_court", DbType.String, 0, "deceased_foundation_court")
        command.AddParameterWithoutValue("info_about_deposit", DbType.String, 0, "info_about_deposit")
        command.AddParameterWithoutValue("submit_message", DbType.String, 0, "submit_message")
        command.AddParameterWithoutValue("submit_date", DbType.DateTime, 0, "submit_date")
        command.AddParameterWithoutValue("restructuring_plan_json", DbType.String, 0, "restructuring_plan_json")
        command.AddParameterWithoutValue("is_deposit_actions_finished", DbType.Boolean, 0, "is_deposit_actions_finished")

        ' Only the parameter name of the manager key depends on this flag. Its position, type and
        ' source column stay the same, so positional binding gives the same slot either way.
        If Common.Common.g_IsProPlus Then
            command.AddParameterWithoutValue("manager_id", DbType.Guid, 0, "manager_id")
        Else
            command.AddParameterWithoutValue("Original_manager_id", DbType.Guid, 0, "manager_id")
        End If
        ' These last two must stay last. They fill the procedure_id and deptor_id placeholders
        ' that follow all SET values.
        command.AddParameterWithoutValue("Original_procedure_id", DbType.Guid, 0, "procedure_id")
        command.AddParameterWithoutValue("Original_deptor_id", DbType.Guid, 0, "deptor_id")
    End Sub

    ''' <summary>
    ''' Builds a new command on every call, with both values already bound. Nothing here executes or
    ''' disposes it.
    ''' </summary>
    Public Function GetUpdateAMAProcedureSwitchDateCommand(ByVal manprocId As System.Guid, ByVal amaProcedureSwitchDate As System.DateTime) As IDbCommand
        Dim queryText As New StringBuilder
        queryText.Append("UPDATE ManagerProcedure ")
        queryText.Append("SET ama_procedure_switch_date = @ama_procedure_switch_date ")
        queryText.Append("WHERE manproc_id = @manproc_id")

        Dim command As IDbCommand = CreateDbCommand(queryText.ToString())
        command.AddParameterWithValue("@ama_procedure_switch_date", amaProcedureSwitchDate, DbType.DateTime)
        command.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return command
    End Function

    ''' <summary>
    ''' Returns the open procedures of one manager, with the debtor's identifying columns. The inner
    ''' join drops procedures whose deptor_id has no Deptor row.
    ''' </summary>
    Public Function GetManagerProcedureForLicenseCommand(ByVal managerId As System.Guid) As IDbCommand
        Dim queryText As New StringBuilder
        queryText.Append("SELECT MP.manproc_id, MP.deptor_id, MP.procedure_id, MP.verdict_id, ")
        queryText.Append("D.fullname, D.inn, D.ogrn, D.snils ")
        queryText.Append("FROM ManagerProcedure MP ")
        queryText.Append("INNER JOIN Deptor D ")
        queryText.Append("ON D.deptor_id = MP.deptor_id ")
        queryText.Append("WHERE MP.closed = @closed AND MP.manager_id = @manager_id")

        Dim command As IDbCommand = Me.CreateDbCommand(queryText.ToString())
        ' Closed is passed as a typed Boolean parameter rather than a literal, so the provider
        ' supplies the dialect's boolean form.
        command.AddParameterWithValue("@closed", False, DbType.Boolean)
        command.AddParameterWithValue("@manager_id", managerId, DbType.Guid)
        Return command
    End Function

    ''' <summary>
    ''' Most of these commands get only SQL text in InitializeComponent. Apart from the insert, the
    ''' two full updates, updateWithProcedureByManprocId and updateLastRegistryDatesCommand, no
    ''' parameters are attached there, so callers add them before executing.
    ''' </summary>
    Public WithEvents SelectAllWithFilterClosedFilterCommand As IDbCommand
    Public WithEvents selectByManagerCommand As IDbCommand
    Public WithEvents selectByManagerWithOpenOnlyCommand As IDbCommand
    Public WithEvents selectByDeptorCommand As IDbCommand
    Public WithEvents selectByDeptorProcCommand As IDbCommand
    Public WithEvents selectByContactCommand As IDbCommand
    Public WithEvents selectByManagerDeptorCommand As IDbCommand
    ''' <summary>
    ''' Takes one positional parameter, the owner_contact_id to count.
    ''' </summary>
    Public WithEvents selectCountByRegistryOwnerCommand As IDbCommand
    ''' <summary>
    ''' Sets closed and ama_procedure_close_date together for the row found by the manager,
    ''' procedure and debtor triple.
    ''' </summary>
    Public WithEvents updateCloseProcedureCommand As IDbCommand
    ''' <summary>
    ''' Its four parameters are bound in placeholder order: the new text first, then manager,
    ''' procedure and debtor.
    ''' </summary>
    Public WithEvents updateLastRegistryDatesCommand As IDbCommand
    ''' <summary>
    ''' Each move command copies one source row, found by its old id, into a new row with a
    ''' caller-supplied new id and new manproc_id. The source row is not removed.
    ''' </summary>
    Public WithEvents movePropertyCommand As IDbCommand
    Public WithEvents moveDebtsCommand As IDbCommand
    Public WithEvents moveCustomGroupCommand As IDbCommand
    Public WithEvents moveItemsCommand As IDbCommand
    ''' <summary>
    ''' Differs from moveItemsCommand only in replacing claim_id and json on the copy with
    ''' caller-supplied values.
    ''' </summary>
    Public WithEvents moveIGItemsCommand As IDbCommand
    ''' <summary>
    ''' Also moves the copy into a new group, and matches the source on both item_id and group_id.
    ''' </summary>
    Public WithEvents moveCustomItemsCommand As IDbCommand
    Public WithEvents moveTeamCommand As IDbCommand
    ''' <summary>
    ''' Copies a representative without contact_id or assembly_id. moveAssemblyRepresentativeCommand
    ''' keeps contact_id and links the copy to a new assembly.
    ''' </summary>
    Public WithEvents moveRepresentativeCommand As IDbCommand
    Public WithEvents moveAssemblyRepresentativeCommand As IDbCommand
    Public WithEvents moveBuildingCommand As IDbCommand
    ''' <summary>
    ''' Replaces claim_id on the copy; reply_id and the other references are copied unchanged.
    ''' </summary>
    Public WithEvents moveMailInCommand As IDbCommand
    ''' <summary>
    ''' Keeps the source's parent_id and mail_registry_id. setNewMailParentId and
    ''' setNewMailRegistryId can afterwards point the copy at the copied parent or registry, scoped
    ''' by mail_id and manproc_id.
    ''' </summary>
    Public WithEvents moveMailOutCommand As IDbCommand
    Public WithEvents moveMailRegistryCommand As IDbCommand
    Public WithEvents movePersonalItemCommand As IDbCommand
    ''' <summary>
    ''' The four transaction copies all move the row to a new account. They differ only in which
    ''' extra reference they replace: sale debtor debt, sale item, current claim, or none.
    ''' </summary>
    Public WithEvents moveAccountTransactionforSaleDebtorDebtCommand As IDbCommand
    Public WithEvents moveAccountTransactionforSaleitemListCommand As IDbCommand
    Public WithEvents moveAccountTransactionForClaimIdCommand As IDbCommand
    Public WithEvents moveAccountTransactionCommand As IDbCommand
    Public WithEvents setNewMailParentId As IDbCommand
    Public WithEvents setNewMailRegistryId As IDbCommand
    Public WithEvents moveMailOtherCommand As IDbCommand
    ''' <summary>
    ''' Assigned only for Access (with a bracketed type column) and PostgreSQL. On any other
    ''' connection type it stays Nothing.
    ''' </summary>
    Public WithEvents moveAssemblyCommand As IDbCommand
    ''' <summary>
    ''' Deletes every ItemGroup row of the given manproc_id, not only custom ones, since the SQL has
    ''' no other filter.
    ''' </summary>
    Public WithEvents deleteCustomItemGroupsCommand As IDbCommand
    Public WithEvents setCurrentAssemblyDateCommand As IDbCommand
    Public WithEvents setCurrentAssemblyBuilderDateCommand As IDbCommand
    Public WithEvents setDeclarationDateCommand As IDbCommand
    ''' <summary>
    ''' Takes manproc_id as its single positional parameter. It does not join Contact, so rows with
    ''' an unmatched contact_id are still returned.
    ''' </summary>
    Public WithEvents selectByManProcCommand As IDbCommand
    ''' <summary>
    ''' Three positional parameters in manager, procedure, deptor order.
    ''' </summary>
    Public WithEvents selectManProcIDCommand As IDbCommand
    Public WithEvents selectByContactJudgeCommand As IDbCommand
    ''' <summary>
    ''' Has no Contact join or contact name columns, unlike the BaseSelect queries.
    ''' </summary>
    Public WithEvents selectByProcedureCommand As IDbCommand
    Public WithEvents selectManagerDeptorCountCommand As IDbCommand
    Public WithEvents updateCommandEnterprise As IDbCommand
    Public WithEvents updateMassMediaCommand As IDbCommand
    Public WithEvents updateCommandByManProcId As IDbCommand
    Public WithEvents updateSubsidiaryByManProcId As IDbCommand
    Public WithEvents updateWithProcedureByManprocId As IDbCommand
    Public WithEvents selectByContactDeclarantCommand As IDbCommand

    ''' <summary>
    ''' Selects procedures whose type, or whose parent type for custom procedures, is one of three
    ''' known types, and whose effective end date is on or before finishDate.
    ''' </summary>
    Public Function GetSelectDepositesCommand(ByVal finishDate As Date) As IDbCommand
        ' Each id is placed twice in the WHERE text under the same parameter name, once for the
        ' standard case and once for the custom case.
        Dim rdId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
        Dim riId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
        Dim udId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD)

        Dim strBuilder As New Text.StringBuilder()
        strBuilder.AppendLine("SELECT MP.*, D.name as d_name, P.shortname as p_shortname ")
        strBuilder.AppendLine("FROM (ManagerProcedure MP ")
        strBuilder.AppendLine("INNER JOIN ProcedureList P ON P.procedure_id = MP.procedure_id) ")
        strBuilder.AppendLine("INNER JOIN Deptor D ON D.deptor_id = MP.deptor_id ")
        strBuilder.AppendLine("WHERE ( " _
                 & "(  P.custom = false AND P.procedure_id IN (@rd_id, @ri_id, @ud_id)  ) " _
                 & "OR (  p.custom = true AND P.parent_id IN (@rd_id, @ri_id, @ud_id) )  ) ")
        ' procedure_continue wins when it is set. With finishDate D, a row with finish before D
        ' but continue after D is excluded. A row with no continue and finish on D is included. A
        ' row with neither date is excluded.
        strBuilder.AppendLine("AND " _
                 & "(  (MP.procedure_continue IS NOT NULL AND MP.procedure_continue <= @finish_date) " _
                 & "OR (MP.procedure_continue IS NULL AND MP.procedure_finish IS NOT NULL AND MP.procedure_finish <= @finish_date) " _
                 & " ) ")

        Dim command As IDbCommand
        command = conn.CreateCommand()
        command.CommandText = strBuilder.ToString()
        command.AddParameterWithValue("@rd_id", rdId, DbType.Guid)
        command.AddParameterWithValue("@ri_id", riId, DbType.Guid)
        command.AddParameterWithValue("@ud_id", udId, DbType.Guid)
        command.AddParameterWithValue("@finish_date", finishDate, DbType.DateTime)

        Return command
    End Function

    ''' <summary>
    ''' Same filter as GetSelectDepositesCommand, narrowed to one manager.
    ''' </summary>
    Public Function GetSelectDepositesForLiteAndProCommand(ByVal finishDate As Date, managerId As System.Guid) As IDbCommand
        Dim rdId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RD)
        Dim riId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.RI)
        Dim udId As Guid = DBCommon.GetGuid(DBCommon.ManagerProcedureType.UD)

        Dim strBuilder As New Text.StringBuilder()
        strBuilder.AppendLine("SELECT MP.*, D.name as d_name, P.shortname as p_shortname ")
        strBuilder.AppendLine("FROM (ManagerProcedure MP ")
        strBuilder.AppendLine("INNER JOIN ProcedureList P ON P.procedure_id = MP.procedure_id) ")
        strBuilder.AppendLine("INNER JOIN Deptor D ON D.deptor_id = MP.deptor_id ")
        strBuilder.AppendLine("WHERE ( " _
                 & "(  P.custom = false AND P.procedure_id IN (@rd_id, @ri_id, @ud_id)  ) " _
                 & "OR (  p.custom = true AND P.parent_id IN (@rd_id, @ri_id, @ud_id) )  ) ")
        strBuilder.AppendLine("AND " _
                 & "(  (MP.procedure_continue IS NOT NULL AND MP.procedure_continue <= @finish_date) " _
                 & "OR (MP.procedure_continue IS NULL AND MP.procedure_finish IS NOT NULL AND MP.procedure_finish <= @finish_date) " _
                 & " ) ")
        ' Appended after the date block so that AND joins onto it. Its parameter is added last,
        ' matching its place in the text.
        strBuilder.AppendLine("AND MP.manager_id = @manager_id ")

        Dim command As IDbCommand
        command = conn.CreateCommand()
        command.CommandText = strBuilder.ToString()
        command.AddParameterWithValue("@rd_id", rdId, DbType.Guid)
        command.AddParameterWithValue("@ri_id", riId, DbType.Guid)
        command.AddParameterWithValue("@ud_id", udId, DbType.Guid)
        command.AddParameterWithValue("@finish_date", finishDate, DbType.DateTime)
        command.AddParameterWithValue("@manager_id", managerId, DbType.Guid)

        Return command
    End Function

    ''' <summary>
    ''' selectByDepProcParID matches the given procedure id either as the procedure itself or as its
    ''' parent, for one debtor.
    ''' </summary>
    Public WithEvents selectByDepProcParID As IDbCommand
    Public WithEvents selectCountClosed As IDbCommand
    ''' <summary>
    ''' Uses nested, parenthesised INNER JOINs, the form Access needs when joining more than two
    ''' tables, and returns only rows with closed set to false.
    ''' </summary>
    Public WithEvents selectOpenedCommand As IDbCommand
    Public WithEvents setCurrentAssemblyIdCommand As IDbCommand
    Public WithEvents setCurrentCommAssemblyIdCommand As IDbCommand
    Public WithEvents setCurrentWorkerAssemblyIdCommand As IDbCommand
    Public WithEvents setCurrentBuilderAssemblyIdCommand As IDbCommand
    Public WithEvents setOpenProcCourtDocIdCommand As IDbCommand
    Public WithEvents InsertManProcTempRecord As IDbCommand

End Class
End Namespace
