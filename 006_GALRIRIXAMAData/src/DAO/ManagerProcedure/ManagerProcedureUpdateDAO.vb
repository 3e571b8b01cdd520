' Prepares two parameterized UPDATE commands that write json_biddings to the ManagerProcedure row
' matched by manager_id, procedure_id and deptor_id. The constructor hands the connection to the
' base class, then maps the "Table" source to ManagerProcedure and builds both commands. Each
' parameter is added with no value, so callers must set all four values before executing.
Option Strict On
Option Explicit On

Imports System.Data
Imports AMA.DBHelpers.CS

Namespace DAO.ManagerProcedure
    Public Class ManagerProcedureUpdateDAO
        Inherits BaseDAO

        Public WithEvents Update394Auction As IDbCommand

        Public WithEvents Update394AuctionEnterpriseCommand As IDbCommand

#Region " Designer-generated code "
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)

            'This call is required by the Data Access Form Wizard.
            InitializeComponent()

            'Add your own initialization code after the InitializeComponent() call
        End Sub

        'Required by the Data Access Form Wizard
        Private Sub InitializeComponent()

            Me.oleDBDA.TableMappings.Add("Table", "ManagerProcedure")

            InitUpdate394AuctionCommand()
            InitUpdate394AuctionEnterpriseCommand()
        End Sub

#End Region


        Private Sub InitUpdate394AuctionEnterpriseCommand()
            Update394AuctionEnterpriseCommand = CreateDbCommand("UPDATE ManagerProcedure SET json_biddings=? WHERE (manager_id=? AND procedure_id=? AND deptor_id=?)")
            ' The "?" placeholders are positional, so parameters must be added in the SQL's order:
            ' json_biddings first, then the three key columns.
            Update394AuctionEnterpriseCommand.AddParameterWithoutValue("json_biddings", DbType.String, 0, "json_biddings")
            ' This one is named "manager_id", while Update394Auction uses "Original_manager_id";
            ' any lookup by name must use the matching name.
            Update394AuctionEnterpriseCommand.AddParameterWithoutValue("manager_id", DbType.Guid, 0, "manager_id")
            Update394AuctionEnterpriseCommand.AddParameterWithoutValue("Original_procedure_id", DbType.Guid, 0, "procedure_id")
            Update394AuctionEnterpriseCommand.AddParameterWithoutValue("Original_deptor_id", DbType.Guid, 0, "deptor_id")
        End Sub

        Private Sub InitUpdate394AuctionCommand()
            Update394Auction = CreateDbCommand("UPDATE ManagerProcedure SET json_biddings=? WHERE (manager_id=? AND procedure_id=? AND deptor_id=?)")
            Update394Auction.AddParameterWithoutValue("json_biddings", DbType.String, 0, "json_biddings")
            Update394Auction.AddParameterWithoutValue("Original_manager_id", DbType.Guid, 0, "manager_id")
            Update394Auction.AddParameterWithoutValue("Original_procedure_id", DbType.Guid, 0, "procedure_id")
            Update394Auction.AddParameterWithoutValue("Original_deptor_id", DbType.Guid, 0, "deptor_id")
        End Sub

    End Class
End Namespace
