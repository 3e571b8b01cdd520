' Holds the SQL commands for the Account table. The constructor passes the connection to BaseDAO,
' then InitializeComponent builds lookups by id, procedure and group, a balance sum, and insert,
' update and delete commands whose parameters bind to row columns.
Imports System
Imports System.Data
Namespace DAO
Public Class AccountDAO
    Inherits BaseDAO


    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Component Designer generated code "

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "Account")
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM Account WHERE account_id=?")

        Me.SelectAllCommand = Me.CreateDbCommand("SELECT A.* FROM Account A  WHERE A.manproc_id=? ORDER BY A.account_name")

        Me.SelectAllForSearchCommand = Me.CreateDbCommand("SELECT * FROM Account")

        Me.selectByGroupAndManprocId = Me.CreateDbCommand("SELECT * FROM Account WHERE manproc_id=@manproc_id AND account_group=@account_group")

        Me.SumTotalCommand = Me.CreateDbCommand("SELECT SUM(amount) FROM AccountTransaction WHERE account_id=? AND transaction_date<?")

        Me.setMainAccountByIdCommand = Me.CreateDbCommand("UPDATE Account SET is_main=TRUE, account_group = 1 WHERE account_id=@account_id")
        Me.setOffMainAccountByManprocId = Me.CreateDbCommand("UPDATE Account SET is_main = FALSE WHERE manproc_id = @manproc_id")
        Me.setOffDebtorAccountGroupsByManProcId = Me.CreateDbCommand("UPDATE Account SET account_group = NULL WHERE manproc_id = @manproc_id AND account_group = 1")

        Me.getAccountsByManProcIdAndShowInAccountingSummary = Me.CreateDbCommand("SELECT * FROM Account WHERE is_show_in_accounting_summary = @is_show_in_accounting_summary AND manproc_id = @manproc_id")

        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Account (account_id, manproc_id, account_name, notes, inreport, author, is_main, account_group, is_show_in_accounting_summary) VALUES (?,?,?,?,?,?,?,?,?)")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@account_id", System.Data.DbType.Guid, 0, "account_id")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@manproc_id", System.Data.DbType.Guid, 0, "manproc_id")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@account_name", System.Data.DbType.[String], 100, "account_name")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@notes", System.Data.DbType.[String], 255, "notes")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@inreport", System.Data.DbType.Boolean, 0, "inreport")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@author", System.Data.DbType.Guid, 0, "author")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@is_main", System.Data.DbType.Boolean, 0, "is_main")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@account_group", System.Data.DbType.Int32, 0, "account_group")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@is_show_in_accounting_summary", System.Data.DbType.Boolean, 0, "is_show_in_accounting_summary")

        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Account SET manproc_id=?, account_name=?, notes=? , inreport=?, author=?, is_main=?, account_group=?, is_show_in_accounting_summary=? WHERE account_id=?")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@manproc_id", System.Data.DbType.Guid, 0, "manproc_id")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@account_name", System.Data.DbType.[String], 100, "account_name")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@notes", System.Data.DbType.[String], 255, "notes")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@inreport", System.Data.DbType.Boolean, 0, "inreport")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@author", System.Data.DbType.Guid, 0, "author")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@is_main", System.Data.DbType.Boolean, 0, "is_main")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@account_group", System.Data.DbType.Int32, 0, "account_group")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@is_show_in_accounting_summary", System.Data.DbType.Boolean, 0, "is_show_in_accounting_summary")

        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "Original_account_id", System.Data.DbType.Guid, 0, "account_id")

        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Account WHERE account_id=?")

    End Sub


#End Region

    ''' <summary>
    ''' Sums transactions strictly before the given date, so that date's own transactions are
    ''' excluded from the total.
    ''' </summary>
    Public WithEvents SumTotalCommand As System.Data.IDbCommand

    Public WithEvents SelectAllForSearchCommand As System.Data.IDbCommand

    ''' <summary>
    ''' Sets is_main and account group 1 for one account; the set-off commands below clear these
    ''' across a whole procedure.
    ''' </summary>
    Public WithEvents setMainAccountByIdCommand As System.Data.IDbCommand

    Public WithEvents selectByGroupAndManprocId As System.Data.IDbCommand

    Public WithEvents setOffMainAccountByManprocId As System.Data.IDbCommand

    Public WithEvents setOffDebtorAccountGroupsByManProcId As System.Data.IDbCommand

    Public WithEvents getAccountsByManProcIdAndShowInAccountingSummary As System.Data.IDbCommand


End Class
End Namespace
