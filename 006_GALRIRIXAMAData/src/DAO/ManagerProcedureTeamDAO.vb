' Maps the ManagerProcedureTeam table to a data adapter. Inserts and updates bind each column from
' the row by its source column name, and the other commands filter by team_id or manproc_id. The
' update's '?' placeholders are positional, so its parameters must stay in SET-clause order with
' team_id last.
Imports System.Text

Namespace DAO

    Public Class ManagerProcedureTeamDAO
        Inherits BaseDAO


        Public WithEvents SelectByProcedure As IDbCommand

        Public WithEvents updateAdditionalContractByTeamId As IDbCommand

        Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()


            Me.oleDBDA.TableMappings.Add("Table", "ManagerProcedureTeam")

            SelectAllCommand = CreateDbCommand("SELECT * FROM ManagerProcedureTeam WHERE manproc_id=@manproc_id ")


            SelectCommand = CreateDbCommand("SELECT * FROM ManagerProcedureTeam WHERE team_id = @team_id ")

            InsertCommand = CreateDbCommand("INSERT INTO ManagerProcedureTeam(team_id, lastname, firstname, middlename, accreditation, contract, amount, regularity, founding_source, description, manproc_id, is_organization, inn, doc_kind, doc_number, doc_date, starting_date, expiration_type, expiration_date, expiration_desc, category_id, contract_payment_date, is_create_cur_claim, queue, payment_day, payment_on_day_off, payment_info, notes, payment_type, payment_creditors_name, additional_contract, court_date, is_terminated, terminated_date, termination_agreement)  VALUES (@team_id, @lastname, @firstname, @middlename, @accreditation, @contract, @amount,@regularity, @founding_source, @description, @manproc_id, @is_organization , @inn, @doc_kind, @doc_number, @doc_date, @starting_date, @expiration_type, @expiration_date, @expiration_desc, @category_id, @contract_payment_date, @is_create_cur_claim, @queue, @payment_day, @payment_on_day_off, @payment_info, @notes, @payment_type, @payment_creditors_name, @additional_contract, @court_date, @is_terminated, @terminated_date, @termination_agreement)")

            InsertCommand.AddParameterWithoutValue("@team_id", DbType.Guid, 0, "team_id")
            InsertCommand.AddParameterWithoutValue("@lastname", DbType.String, 255, "lastname")
            InsertCommand.AddParameterWithoutValue("@firstname", DbType.String, 50, "firstname")
            InsertCommand.AddParameterWithoutValue("@middlename", DbType.String, 50, "middlename")
            InsertCommand.AddParameterWithoutValue("@accreditation", DbType.String, 100, "accreditation")
            InsertCommand.AddParameterWithoutValue("@contract", DbType.String, 100, "contract")

            InsertCommand.AddParameterWithoutValue("@amount", DbType.Currency, 0, "amount")
            InsertCommand.AddParameterWithoutValue("@regularity", DbType.Int64, 0, "regularity")
            InsertCommand.AddParameterWithoutValue("@founding_source", DbType.String, 100, "founding_source")
            InsertCommand.AddParameterWithoutValue("@description", DbType.String, 100, "description")
            InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            InsertCommand.AddParameterWithoutValue("@is_organization", DbType.Boolean, 0, "is_organization")
            InsertCommand.AddParameterWithoutValue("@inn", DbType.String, 12, "inn")
            InsertCommand.AddParameterWithoutValue("@doc_kind", DbType.String, 255, "doc_kind")
            InsertCommand.AddParameterWithoutValue("@doc_number", DbType.String, 50, "doc_number")
            InsertCommand.AddParameterWithoutValue("@doc_date", DbType.DateTime, 0, "doc_date")
            InsertCommand.AddParameterWithoutValue("@starting_date", DbType.DateTime, 0, "starting_date")
            InsertCommand.AddParameterWithoutValue("@expiration_type", DbType.Int64, 0, "expiration_type")
            InsertCommand.AddParameterWithoutValue("@expiration_date", DbType.DateTime, 0, "expiration_date")
            InsertCommand.AddParameterWithoutValue("@expiration_desc", DbType.String, 255, "expiration_desc")
            InsertCommand.AddParameterWithoutValue("@category_id", DbType.Guid, 0, "category_id")
            InsertCommand.AddParameterWithoutValue("@contract_payment_date", DbType.DateTime, 0, "contract_payment_date")
            InsertCommand.AddParameterWithoutValue("@is_create_cur_claim", DbType.Boolean, 0, "is_create_cur_claim")
            InsertCommand.AddParameterWithoutValue("@queue", DbType.Int32, 0, "queue")
            InsertCommand.AddParameterWithoutValue("@payment_day", DbType.Int32, 0, "payment_day")
            InsertCommand.AddParameterWithoutValue("@payment_on_day_off", DbType.Int32, 0, "payment_on_day_off")
            InsertCommand.AddParameterWithoutValue("@payment_info", DbType.Int32, 0, "payment_info")
            InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
            InsertCommand.AddParameterWithoutValue("@payment_type", DbType.Int32, 0, "payment_type")
            InsertCommand.AddParameterWithoutValue("@payment_creditors_name", DbType.String, 0, "payment_creditors_name")
            InsertCommand.AddParameterWithoutValue("@additional_contract", DbType.String, 0, "additional_contract")
            InsertCommand.AddParameterWithoutValue("@court_date", DbType.Date, 0, "court_date")
            InsertCommand.AddParameterWithoutValue("@is_terminated", DbType.Boolean, 0, "is_terminated")
            InsertCommand.AddParameterWithoutValue("@terminated_date", DbType.Date, 0, "terminated_date")
            InsertCommand.AddParameterWithoutValue("@termination_agreement", DbType.String, 0, "termination_agreement")


            UpdateCommand = CreateDbCommand("UPDATE ManagerProcedureTeam SET lastname = ?, firstname = ?, middlename = ?, accreditation=?, contract = ?,  amount = ?, regularity = ?, founding_source = ?, description = ?, manproc_id = ?, is_organization = ? , inn = ?, doc_kind = ?, doc_number = ?, doc_date = ?, starting_date = ?, expiration_type = ?, expiration_date = ?, expiration_desc = ?, category_id = ?, contract_payment_date = ?, is_create_cur_claim = ?, queue = ?, payment_day = ?, payment_on_day_off = ?, payment_info = ?, notes = ?, payment_type = ?, payment_creditors_name = ?, additional_contract = ?, court_date = ?, is_terminated = ?, terminated_date = ?, termination_agreement = ? WHERE team_id = ? ")
            UpdateCommand.AddParameterWithoutValue("@lastname", DbType.String, 255, "lastname")
            UpdateCommand.AddParameterWithoutValue("@firstname", DbType.String, 50, "firstname")
            UpdateCommand.AddParameterWithoutValue("@middlename", DbType.String, 50, "middlename")
            UpdateCommand.AddParameterWithoutValue("@accreditation", DbType.String, 100, "accreditation")
            UpdateCommand.AddParameterWithoutValue("@contract", DbType.String, 100, "contract")

            UpdateCommand.AddParameterWithoutValue("@amount", DbType.Currency, 0, "amount")
            UpdateCommand.AddParameterWithoutValue("@regularity", DbType.Int64, 0, "regularity")
            UpdateCommand.AddParameterWithoutValue("@founding_source", DbType.String, 100, "founding_source")
            UpdateCommand.AddParameterWithoutValue("@description", DbType.String, 100, "description")
            UpdateCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            UpdateCommand.AddParameterWithoutValue("@is_organization", DbType.Boolean, 0, "is_organization")
            UpdateCommand.AddParameterWithoutValue("@inn", DbType.String, 12, "inn")
            UpdateCommand.AddParameterWithoutValue("@doc_kind", DbType.String, 255, "doc_kind")
            UpdateCommand.AddParameterWithoutValue("@doc_number", DbType.String, 50, "doc_number")
            UpdateCommand.AddParameterWithoutValue("@doc_date", DbType.Date, 0, "doc_date")
            UpdateCommand.AddParameterWithoutValue("@starting_date", DbType.Date, 0, "starting_date")
            UpdateCommand.AddParameterWithoutValue("@expiration_type", DbType.Int64, 0, "expiration_type")
            UpdateCommand.AddParameterWithoutValue("@expiration_date", DbType.DateTime, 0, "expiration_date")
            UpdateCommand.AddParameterWithoutValue("@expiration_desc", DbType.String, 255, "expiration_desc")
            UpdateCommand.AddParameterWithoutValue("@category_id", DbType.Guid, 0, "category_id")
            UpdateCommand.AddParameterWithoutValue("@contract_payment_date", DbType.DateTime, 0, "contract_payment_date")
            UpdateCommand.AddParameterWithoutValue("@is_create_cur_claim", DbType.Boolean, 0, "is_create_cur_claim")
            UpdateCommand.AddParameterWithoutValue("@queue", DbType.Int32, 0, "queue")
            UpdateCommand.AddParameterWithoutValue("@payment_day", DbType.Int32, 0, "payment_day")
            UpdateCommand.AddParameterWithoutValue("@payment_on_day_off", DbType.Int32, 0, "payment_on_day_off")
            UpdateCommand.AddParameterWithoutValue("@payment_info", DbType.Int32, 0, "payment_info")
            UpdateCommand.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
            UpdateCommand.AddParameterWithoutValue("payment_type", DbType.Int32, 0, "payment_type")
            UpdateCommand.AddParameterWithoutValue("payment_creditors_name", DbType.String, 0, "payment_creditors_name")
            UpdateCommand.AddParameterWithoutValue("additional_contract", DbType.String, 0, "additional_contract")
            UpdateCommand.AddParameterWithoutValue("@court_date", DbType.Date, 0, "court_date")
            UpdateCommand.AddParameterWithoutValue("@is_terminated", DbType.Boolean, 0, "is_terminated")
            UpdateCommand.AddParameterWithoutValue("@terminated_date", DbType.Date, 0, "terminated_date")
            UpdateCommand.AddParameterWithoutValue("@termination_agreement", DbType.String, 0, "termination_agreement")
            UpdateCommand.AddParameterWithoutValue("@team_id", DbType.Guid, 0, "team_id")

            updateAdditionalContractByTeamId = CreateDbCommand("UPDATE ManagerProcedureTeam SET additional_contract = @additional_contract WHERE team_id = @team_id")


            DeleteCommand = CreateDbCommand("DELETE FROM ManagerProcedureTeam WHERE team_id = @team_id")

            DeleteAllCommand = CreateDbCommand("DELETE FROM ManagerProcedureTeam WHERE manproc_id = @manproc_id")

            SelectByProcedure = CreateDbCommand("SELECT * FROM ManagerProcedureTeam WHERE manproc_id = @manproc_id")

        End Sub

        Public Function SelectAllByManagerProcedureAndLowerThanDocDate(manprocId As Guid, docDate As Date) As IDbCommand
            Dim sql = New StringBuilder()
            sql.Append("SELECT * FROM ManagerProcedureTeam ")
            ' Rows whose doc_date is NULL are returned as well as those on or before the given
            ' date.
            sql.Append("WHERE manproc_id = @manproc_id AND (doc_date <= @doc_date OR doc_date IS NULL)")
            Dim sd As IDbCommand = CreateDbCommand(sql.ToString())
            sd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
            sd.AddParameterWithValue("@doc_date", docDate, DbType.DateTime)
            Return sd
        End Function

    End Class

End Namespace
