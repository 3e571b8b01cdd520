' Builds the data commands that read and write the Deptor table through the base adapter. The
' constructor hands the connection to the base class, then InitializeComponent creates every
' command once. It maps the adapter's default "Table" to "Deptor". Insert and update share the
' parameter list from MapBaseFields, and their "?" placeholders are positional, so parameter order
' must follow column order. The public factory functions build one-off commands with values
' already bound, and the caller executes them.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Domain

Namespace DAO
''' <summary>
''' Inherits the adapter, the command properties and CreateDbCommand from BaseDAO, and adds the
''' debtor-specific query fields declared further down.
''' </summary>
Public Class DeptorDAO
    Inherits BaseDAO
#Region "Component Designer generated code "
    Public Sub New(ByRef connection As IDbConnection)
        ' The base constructor has to receive the connection before InitializeComponent calls
        ' CreateDbCommand.
        MyBase.New(connection)
        InitializeComponent()
    End Sub
    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "Deptor")
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM Deptor WHERE deptor_id = @deptor_id")
        Me.SelectAllCommand = Me.CreateDbCommand(
                "SELECT D.* FROM Deptor D")
        If Common.Common.g_IsProPlus Then
            Me.selectButProcedureByCategoryCommand = Me.CreateDbCommand(
                "SELECT * FROM Deptor D WHERE D.deptor_id not in      (SELECT deptor_id FROM ManagerProcedure as MP INNER JOIN ProcedureList As P                              ON MP.procedure_id = P.procedure_id       WHERE MP.procedure_id = @procedure_id OR P.parent_id = @procedure_id) AND NOT D.closed AND D.category = @category")
            Me.selectButProcedureNotIncludeCategoryCommand = Me.CreateDbCommand(
                "SELECT * FROM Deptor D WHERE D.deptor_id not in      (SELECT deptor_id FROM ManagerProcedure as MP INNER JOIN ProcedureList As P                              ON MP.procedure_id = P.procedure_id       WHERE MP.procedure_id = @procedure_id OR P.parent_id = @procedure_id) AND NOT D.closed AND (D.category IS NULL OR D.category <> @category)")
        Else
            Me.selectButProcedureByCategoryCommand = Me.CreateDbCommand(
                "SELECT * FROM Deptor D WHERE (D.deptor_id not in            (SELECT deptor_id FROM ManagerProcedure as MP INNER JOIN ProcedureList As P                              ON MP.procedure_id = P.procedure_id             WHERE MP.manager_id = @manager_id AND (MP.procedure_id = @procedure_id OR P.parent_id = @procedure_id ))       ) AND NOT D.closed AND D.category = @category")
            Me.selectButProcedureNotIncludeCategoryCommand = Me.CreateDbCommand(
                "SELECT * FROM Deptor D WHERE (D.deptor_id not in            (SELECT deptor_id FROM ManagerProcedure as MP INNER JOIN ProcedureList As P                              ON MP.procedure_id = P.procedure_id             WHERE MP.manager_id = @manager_id AND (MP.procedure_id = @procedure_id OR P.parent_id = @procedure_id ))       ) AND NOT D.closed AND (D.category IS NULL OR D.category <> @category)")
        End If
        Me.selectByManagerIDCommand = Me.CreateDbCommand(
            "SELECT D.*, MD.manager_id FROM Deptor D INNER JOIN ManagerDeptor MD ON MD.deptor_id = D.deptor_id WHERE MD.manager_id = @manager_id")
        Me.selectByContactCommand = Me.CreateDbCommand(
            "SELECT * FROM Deptor WHERE account_contact_id = @contact_id")
        Me.selectByContactIDCommand = Me.CreateDbCommand(
            "SELECT * FROM Deptor WHERE ifns_id = @ifns_id")
        Me.selectByNameINNCommand = Me.CreateDbCommand(
            "SELECT * FROM Deptor WHERE (name=@name OR fullname=@name) AND inn=@inn")
        Me.selectByNameINNManagerCommand = Me.CreateDbCommand(
            "SELECT D.* FROM Deptor D INNER JOIN ManagerDeptor MD ON MD.deptor_id = D.deptor_id WHERE MD.manager_id=@manager_id AND (D.name=@name OR D.fullname=@name) AND D.inn=@inn")
        Me.selectForOpenedProcedures = Me.CreateDbCommand(
            "SELECT DISTINCT D.* FROM Deptor D INNER JOIN ManagerProcedure MP ON D.deptor_id = MP.deptor_id WHERE MP.closed = FALSE;")
        Me.selectAllDebtorInn = Me.CreateDbCommand(
            "SELECT deptor_id, inn FROM Deptor")
        Me.selectByManprocId = Me.CreateDbCommand(
            "SELECT D.* FROM ManagerProcedure MP INNER JOIN Deptor D ON D.deptor_id = MP.deptor_id WHERE MP.manproc_id = @manproc_id")
        Me.InsertCommand = Me.CreateDbCommand(
            "INSERT INTO Deptor " &
            "(deptor_id, fullname, name, category, inn, kpp, a_address, ogrn, account, okved, okpo, ifns_id, " &
            "account_contact_id, manager_firstname, manager_lastname, manager_middlename, manager_type, " &
            "post_index, employer, activity, region1, city, phone_code, phone, fax, celphone, " &
            "post_index2, region2, city2, a_address2, closed, egrulexclusionnumber, egrulexclusiondate, " &
            "securitylevel, territoryfactor, fss_reg, pfr_reg, first_name, last_name, " &
            "middle_name, sex, snils, passport_series, passport_number, passport_given, date_birth, " &
            "place_birth, email, json, date_dismissal_workers, " &
            "previous_fio_list, previous_passport_info, is_employable, is_pensioner, use_fact_region_for_living_wage, " &
            "id_region, id_region_fact, passport_code, passport_date, date_death, " &
            "deceased_info_series, deceased_info_number, deceased_info_given_date, deregistred, " &
            "is_receive_living_wage, transfer_living_wage_kind, living_wage_account_group, living_wage_contact_id, " &
            "is_confirmed_living_wage, living_wage_requisites, declension_id, personal_documents) " &
            "VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?" &
            ",?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")

        Me.InsertCommand.AddParameterWithoutValue("deptor_id", DbType.Guid, 0, "deptor_id")
        MapBaseFields(Me.InsertCommand)

        Me.UpdateCommand = Me.CreateDbCommand(
            "UPDATE Deptor " &
            "SET fullname=?, name=?, category=?, inn=?, kpp=?, a_address=?, ogrn=?, account=?, okved=?, okpo=?, ifns_id=?, " &
            "account_contact_id=?, manager_firstname=?, manager_lastname=?, manager_middlename=?, manager_type=?, " &
            "post_index=?, employer=?, activity=?, region1=?, city=?, phone_code=?, phone=?, fax=?, celphone=?, " &
            "post_index2=?, region2=?, city2=?, a_address2=? , closed=?, egrulexclusionnumber=?, egrulexclusiondate=?, " &
            "securitylevel=?, territoryfactor=?, fss_reg=?, pfr_reg=?, first_name=?, last_name=?, " &
            "middle_name=?, sex=?, snils=?, passport_series=?, passport_number=?, passport_given=?, date_birth=?, " &
            "place_birth=?, email=?, json=?, date_dismissal_workers=?, " &
            "previous_fio_list=?, previous_passport_info=?, is_employable=?, is_pensioner=?, use_fact_region_for_living_wage=?, " &
            "id_region=?, id_region_fact=?, passport_code=?,passport_date=?, date_death=?, " &
            "deceased_info_series=?, deceased_info_number=?, deceased_info_given_date=?, deregistred=?, " &
            "is_receive_living_wage=?, transfer_living_wage_kind=?, living_wage_account_group=?, living_wage_contact_id=?, " &
            "is_confirmed_living_wage=?, living_wage_requisites=?, declension_id=?, personal_documents=? " &
            "WHERE (deptor_id=?)")
        MapBaseFields(Me.UpdateCommand)
        Me.UpdateCommand.AddParameterWithoutValue("deptor_id", DbType.Guid, 0, "deptor_id")

        Me.DeleteCommand = Me.CreateDbCommand(
            "DELETE FROM Deptor " &
            "WHERE deptor_id = @deptor_id")

        Me.DeleteAllCommand = Me.CreateDbCommand(
            "DELETE * " &
            "FROM Deptor")

        Me.updateCloseDeptorCommand = Me.CreateDbCommand(
         "UPDATE Deptor " &
         "SET closed=@closed " &
         "WHERE deptor_id=@deptor_id"
        )

        Me.updateCategoryDeptorCommand = Me.CreateDbCommand(
         "UPDATE Deptor " &
         "SET category=@category " &
         "WHERE deptor_id=@deptor_id"
        )

    End Sub
#End Region

    ''' <summary>
    ''' Returns a new command on each call with the INN already bound. It is not executed here, and
    ''' it yields a single COUNT value, so a caller can check for duplicate INNs before inserting.
    ''' </summary>
    Public Function GetCountDebtorsByInnCommand(inn As String) As System.Data.IDbCommand
        Const CMD_SQL_TEXT = "SELECT COUNT(*) FROM Deptor WHERE inn = @inn"
        Dim cmd As System.Data.IDbCommand = conn.CreateCommand()
        cmd.CommandText = CMD_SQL_TEXT

        ' The value is bound when the command is built, unlike the adapter commands, which take
        ' their values from DataRow columns at update time.
        cmd.AddParameterWithValue("@inn", inn, DbType.String)
        Return cmd
    End Function


#Region " Methods "

    ''' <summary>
    ''' Adds 71 value-less parameters, each tied to the DataRow column of the same name, so the
    ''' adapter fills them per row when it saves. Because the SQL uses positional "?" placeholders,
    ''' this order must match the column order in both the INSERT and UPDATE text. For INSERT,
    ''' deptor_id is added first, making 1 + 71 = 72 values for 72 columns. For UPDATE, deptor_id is
    ''' added last, for the WHERE clause. A new column must go into all three lists at the same
    ''' position.
    ''' </summary>
    Private Shared Sub MapBaseFields(cmd As IDbCommand)
        ' Sizes give the declared maximum length for text parameters. Non-text types and several
        ' text fields pass 0.
        cmd.AddParameterWithoutValue("fullname", DbType.String, 255, "fullname")
        cmd.AddParameterWithoutValue("name", DbType.String, 255, "name")
        cmd.AddParameterWithoutValue("category", DbType.String, 100, "category")
        cmd.AddParameterWithoutValue("inn", DbType.String, 50, "inn")
        cmd.AddParameterWithoutValue("kpp", DbType.String, 9, "kpp")
        cmd.AddParameterWithoutValue("a_address", DbType.String, 255, "a_address")
        cmd.AddParameterWithoutValue("ogrn", DbType.String, 50, "ogrn")
        cmd.AddParameterWithoutValue("account", DbType.String, 50, "account")
        cmd.AddParameterWithoutValue("okved", DbType.String, 0, "okved")
        cmd.AddParameterWithoutValue("okpo", DbType.String, 50, "okpo")
        cmd.AddParameterWithoutValue("ifns_id", DbType.Guid, 0, "ifns_id")
        cmd.AddParameterWithoutValue("account_contact_id", DbType.Guid, 0, "account_contact_id")
        cmd.AddParameterWithoutValue("manager_firstname", DbType.String, 150, "manager_firstname")
        cmd.AddParameterWithoutValue("manager_lastname", DbType.String, 50, "manager_lastname")
        cmd.AddParameterWithoutValue("manager_middlename", DbType.String, 50, "manager_middlename")
        cmd.AddParameterWithoutValue("manager_type", DbType.Int32, 0, "manager_type")
        cmd.AddParameterWithoutValue("post_index", DbType.String, 6, "post_index")
        cmd.AddParameterWithoutValue("employer", DbType.Int32, 0, "employer")
        cmd.AddParameterWithoutValue("activity", DbType.String, 255, "activity")
        cmd.AddParameterWithoutValue("region1", DbType.String, 255, "region1")
        cmd.AddParameterWithoutValue("city", DbType.String, 100, "city")
        cmd.AddParameterWithoutValue("phone_code", DbType.String, 10, "phone_code")
        cmd.AddParameterWithoutValue("phone", DbType.String, 25, "phone")
        cmd.AddParameterWithoutValue("fax", DbType.String, 25, "fax")
        cmd.AddParameterWithoutValue("celphone", DbType.String, 25, "celphone")
        cmd.AddParameterWithoutValue("post_index2", DbType.String, 6, "post_index2")
        cmd.AddParameterWithoutValue("region2", DbType.String, 255, "region2")
        cmd.AddParameterWithoutValue("city2", DbType.String, 100, "city2")
        cmd.AddParameterWithoutValue("a_address2", DbType.String, 255, "a_address2")
        cmd.AddParameterWithoutValue("closed", DbType.Boolean, 0, "closed")
        cmd.AddParameterWithoutValue("egrulexclusionnumber", DbType.String, 50, "egrulexclusionnumber")
        cmd.AddParameterWithoutValue("egrulexclusiondate", DbType.Date, 0, "egrulexclusiondate")
        cmd.AddParameterWithoutValue("securitylevel", DbType.Int16, 0, "securitylevel")
        cmd.AddParameterWithoutValue("territoryfactor", DbType.Double, 0, "territoryfactor")
        cmd.AddParameterWithoutValue("fss_reg", DbType.String, 50, "fss_reg")
        cmd.AddParameterWithoutValue("pfr_reg", DbType.String, 50, "pfr_reg")
        cmd.AddParameterWithoutValue("first_name", DbType.String, 50, "first_name")
        cmd.AddParameterWithoutValue("last_name", DbType.String, 50, "last_name")
        cmd.AddParameterWithoutValue("middle_name", DbType.String, 50, "middle_name")
        cmd.AddParameterWithoutValue("sex", DbType.Boolean, 0, "sex")
        cmd.AddParameterWithoutValue("snils", DbType.String, 14, "snils")
        cmd.AddParameterWithoutValue("passport_series", DbType.String, 4, "passport_series")
        cmd.AddParameterWithoutValue("passport_number", DbType.String, 6, "passport_number")
        cmd.AddParameterWithoutValue("passport_given", DbType.String, 255, "passport_given")
        cmd.AddParameterWithoutValue("date_birth", DbType.Date, 0, "date_birth")
        cmd.AddParameterWithoutValue("place_birth", DbType.String, 255, "place_birth")
        cmd.AddParameterWithoutValue("email", DbType.String, 50, "email")
        cmd.AddParameterWithoutValue("json", DbType.String, 0, "json")
        cmd.AddParameterWithoutValue("date_dismissal_workers", DbType.Date, 0, "date_dismissal_workers")
        cmd.AddParameterWithoutValue("previous_fio_list", DbType.String, 0, "previous_fio_list")
        cmd.AddParameterWithoutValue("previous_passport_info", DbType.String, 0, "previous_passport_info")
        cmd.AddParameterWithoutValue("is_employable", DbType.Boolean, 0, "is_employable")
        cmd.AddParameterWithoutValue("is_pensioner", DbType.Boolean, 0, "is_pensioner")
        cmd.AddParameterWithoutValue("use_fact_region_for_living_wage", DbType.Boolean, 0, "use_fact_region_for_living_wage")
        cmd.AddParameterWithoutValue("id_region", DbType.Int32, 0, "id_region")
        cmd.AddParameterWithoutValue("id_region_fact", DbType.Int32, 0, "id_region_fact")
        cmd.AddParameterWithoutValue("passport_code", DbType.String, 0, "passport_code")
        cmd.AddParameterWithoutValue("passport_date", DbType.Date, 0, "passport_date")
        cmd.AddParameterWithoutValue("date_death", DbType.Date, 0, "date_death")
        cmd.AddParameterWithoutValue("deceased_info_series", DbType.String, 0, "deceased_info_series")
        cmd.AddParameterWithoutValue("deceased_info_number", DbType.String, 0, "deceased_info_number")
        cmd.AddParameterWithoutValue("deceased_info_given_date", DbType.Date, 0, "deceased_info_given_date")
        cmd.AddParameterWithoutValue("deregistred", DbType.Boolean, 0, "deregistred")
        cmd.AddParameterWithoutValue("is_receive_living_wage", DbType.Boolean, 0, "is_receive_living_wage")
        cmd.AddParameterWithoutValue("transfer_living_wage_kind", DbType.Byte, 0, "transfer_living_wage_kind")
        cmd.AddParameterWithoutValue("living_wage_account_group", DbType.Byte, 0, "living_wage_account_group")
        cmd.AddParameterWithoutValue("living_wage_contact_id", DbType.Guid, 0, "living_wage_contact_id")
        cmd.AddParameterWithoutValue("is_confirmed_living_wage", DbType.Boolean, 0, "is_confirmed_living_wage")
        cmd.AddParameterWithoutValue("living_wage_requisites", DbType.String, 0, "living_wage_requisites")
        cmd.AddParameterWithoutValue("declension_id", DbType.Guid, 0, "declension_id")
        ' This must stay the last parameter, because in the UPDATE the next placeholder is the
        ' WHERE key that the caller adds after this method returns.
        cmd.AddParameterWithoutValue("personal_documents", DbType.String, 0, "personal_documents")
    End Sub

#End Region

    ''' <summary>
    ''' The public command fields below are assigned once in InitializeComponent, and callers run
    ''' them directly against the shared connection.
    ''' </summary>
    Public WithEvents selectButProcedureByCategoryCommand As System.Data.IDbCommand

    Public WithEvents selectButProcedureNotIncludeCategoryCommand As System.Data.IDbCommand

    Public WithEvents selectByManagerIDCommand As System.Data.IDbCommand

    Public WithEvents selectByContactCommand As System.Data.IDbCommand

    Public WithEvents updateCloseDeptorCommand As System.Data.IDbCommand

    Public WithEvents selectByContactIDCommand As System.Data.IDbCommand

    Public WithEvents selectByNameINNCommand As System.Data.IDbCommand

    Public WithEvents selectByNameINNManagerCommand As System.Data.IDbCommand

    Public WithEvents updateCategoryDeptorCommand As System.Data.IDbCommand

    ''' <summary>
    ''' DISTINCT is needed because a debtor with several open ManagerProcedure rows would otherwise
    ''' appear once for each row.
    ''' </summary>
    Public WithEvents selectForOpenedProcedures As System.Data.IDbCommand

    Public WithEvents selectByManprocId As System.Data.IDbCommand

    ''' <summary>
    ''' Returns only the key and the INN of every debtor, which is enough to look up INNs without
    ''' loading full rows.
    ''' </summary>
    Public WithEvents selectAllDebtorInn As IDbCommand

    ''' <summary>
    ''' Reads only the personal_documents column for one debtor. The command is returned unexecuted.
    ''' </summary>
    Public Function GetPersonalDocumentsByDebtorIdCommand(debtorId As Guid) As IDbCommand
        Const sql As String = "SELECT personal_documents FROM Deptor WHERE deptor_id = @deptor_id"
        Dim cmd As IDbCommand = Me.CreateDbCommand(sql)
        cmd.AddParameterWithValue("@deptor_id", debtorId, DbType.Guid)
        GetPersonalDocumentsByDebtorIdCommand = cmd
    End Function

    ''' <summary>
    ''' Updates only personal_documents and leaves the other columns untouched, unlike
    ''' UpdateCommand, which rewrites all 71 mapped fields.
    ''' </summary>
    Public Function GetUpdatePersonalDocumentsByDebtorIdCommand(personalDocumentsJson As String, debtorId As Guid) As IDbCommand
        Const sql As String = "UPDATE Deptor SET personal_documents = @personal_documents WHERE deptor_id = @deptor_id"
        Dim cmd As IDbCommand = Me.CreateDbCommand(sql)
        ' The JSON goes through DBCommon.DBValue before binding, and the key is bound second to
        ' match the order of the named parameters in the SQL.
        cmd.AddParameterWithValue("@personal_documents", DBCommon.DBValue(personalDocumentsJson), DbType.String)
        cmd.AddParameterWithValue("@deptor_id", debtorId, DbType.Guid)
        GetUpdatePersonalDocumentsByDebtorIdCommand = cmd
    End Function
End Class
End Namespace
