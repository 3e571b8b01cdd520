' Prepares the SQL commands for the DeptorsDebt table: reading all debts, reading those that are
' allowed to be sent but have no analysis revision yet (optionally for one manproc_id), reading
' the highest analysis revision, and writing analysis results back by ID. The constructor builds
' each command once on the connection held by the base class. Callers then set parameters on the
' public command fields and execute them.
Imports System.Text
Imports GALRIRIX.MONITORING.Data
Namespace DAO
    Public Class DebtorDebtAnalyseDAO
        Inherits BaseDAO

#Region "SQL commands"
        'Возврашает максимальную ревизию анализа долга
        Public WithEvents SelectMaxRevisionCommand As IDbCommand

        'Запрос на получение всех долгов
        Public WithEvents SelectAllDebtsCommand As IDbCommand

        'Запрос на получение всех долгов, которые не отправлялись
        Public WithEvents SelectAllUnsendedDebtsCommand As IDbCommand

        'Запрос на получение всех долгов по ид проц-ра, которые не отправлялись
        Public WithEvents SelectAllUnsendedDebtsByManProcIdCommand As IDbCommand

        Public WithEvents UpdateDebtDebtAnalyseCommand As IDbCommand

#End Region

        ''' <summary>
        ''' The base constructor must run first because each Init method creates its command from
        ''' the connection the base class stores.
        ''' </summary>
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
            InitSelectMaxRevisionCommand()
            InitUpdateDebtorDebtAnalyse()
            InitSelectAllDebtsCommand()
            InitSelectAllUnsendedDebtsCommand()
            InitSelectAllUnsendedDebtsByManProcIdCommand()
        End Sub

        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "DeptorsDebt")
        End Sub

        Private Sub InitSelectAllDebtsCommand()
            Me.SelectAllDebtsCommand = Me.CreateDbCommand("SELECT * FROM DeptorsDebt")
        End Sub

        Private Sub InitSelectAllUnsendedDebtsCommand()
            ' A row counts as unsent when sending is allowed and analyse_revision is 0 or NULL;
            ' for example, rows with revisions NULL, 0 and 2 give two results, and the row with 2
            ' is left out.
            Me.SelectAllUnsendedDebtsCommand = Me.CreateDbCommand("SELECT * FROM DeptorsDebt WHERE allow_send_to_probili = True AND (analyse_revision = 0 OR analyse_revision IS NULL)")
        End Sub

        Private Sub InitSelectAllUnsendedDebtsByManProcIdCommand()
            SelectAllUnsendedDebtsByManProcIdCommand = conn.CreateCommand()
            Dim commandText = New StringBuilder()
            commandText.Append("SELECT * ")
            commandText.Append("FROM DeptorsDebt ")
            commandText.Append("WHERE ")
            commandText.Append("allow_send_to_probili = True AND ")
            commandText.Append("(analyse_revision = 0 OR analyse_revision IS NULL) AND ")
            ' No parameter object for @manproc_id is created here, so the caller adds it before
            ' executing.
            commandText.Append("manproc_id = @manproc_id")
            SelectAllUnsendedDebtsByManProcIdCommand.CommandText = commandText.ToString()
        End Sub

        Private Sub InitSelectMaxRevisionCommand()
            SelectMaxRevisionCommand = conn.CreateCommand()
            ' MAX skips NULL revisions and yields NULL on an empty table, so revisions 1, NULL and
            ' 3 give the scalar 3.
            SelectMaxRevisionCommand.CommandText = "SELECT Max(analyse_revision) FROM DeptorsDebt"
        End Sub

        Private Sub InitUpdateDebtorDebtAnalyse()
            Dim commandText = New StringBuilder()
            commandText.Append("UPDATE DeptorsDebt ")
            commandText.Append("SET ")
            commandText.Append("analyse_data = @analyse_data, ")
            commandText.Append("analyse_price = @analyse_price, ")
            commandText.Append("analyse_revision = @analyse_revision, ")
            commandText.Append("analyse_url = @analyse_url ")
            commandText.Append("WHERE ")
            commandText.Append("ID = @ID")
            UpdateDebtDebtAnalyseCommand = conn.CreateCommand()
            UpdateDebtDebtAnalyseCommand.CommandText = commandText.ToString()

            ' Parameters are added in the same order as the placeholders in the SET and WHERE
            ' clauses, which matters for providers that bind by position, so keep both in step
            ' when editing. Each parameter is created without a value and named after the
            ' DeptorsDebt column it carries.
            UpdateDebtDebtAnalyseCommand.AddParameterWithoutValue("@analyse_data", DbType.String, 0, "analyse_data")
            UpdateDebtDebtAnalyseCommand.AddParameterWithoutValue("@analyse_price", DbType.String, 0, "analyse_price")
            UpdateDebtDebtAnalyseCommand.AddParameterWithoutValue("@analyse_revision", DbType.Int32, 0, "analyse_revision")
            UpdateDebtDebtAnalyseCommand.AddParameterWithoutValue("@analyse_url", DbType.String, 0, "analyse_url")
            UpdateDebtDebtAnalyseCommand.AddParameterWithoutValue("@ID", DbType.Guid, 0, "ID")
        End Sub


    End Class
End Namespace
