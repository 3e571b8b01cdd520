' Sets up the BudgetItemType commands on BaseDAO, including a select filtered by procedure_id.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class BudgetItemTypeDAO
    Inherits BaseDAO

    Public WithEvents SelectByProcedureID As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        'Initialize Select Commands

        Me.oleDBDA.TableMappings.Add("Table", "BudgetItemType")

        '
        'Select budget item type by item type id.
        '
        Me.SelectCommand = CreateDbCommand("SELECT * FROM BudgetItemType WHERE itemtype_id=@itemtype_id")

        '
        'Select all budget item types.
        '
        Me.SelectAllCommand = CreateDbCommand("SELECT * FROM BudgetItemType")

        Me.SelectByProcedureID = CreateDbCommand("SELECT * FROM BudgetItemType WHERE procedure_id = @procedure_id")

        '
        'Initialize Insert Commands
        '
        Me.InsertCommand = CreateDbCommand(
        "INSERT INTO BudgetItemType(itemtype_id, expense_type, custom, name, procedure_id) " & _
        "VALUES (?,?,?,?,?)")

        InsertCommand.AddParameterWithoutValue("itemtype_id", DbType.Guid, 0, "itemtype_id")
        InsertCommand.AddParameterWithoutValue("expense_type", DbType.Int32, 0, "expense_type")
        InsertCommand.AddParameterWithoutValue("custom", DbType.Boolean, 1, "custom")
        InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        InsertCommand.AddParameterWithoutValue("procedure_id", DbType.Guid, 0, "procedure_id")
        '
        'Initialize Update Commands
        '
        Me.UpdateCommand = CreateDbCommand( _
        "UPDATE BudgetItemType " & _
        "SET expense_type=?, custom=?, name=?, procedure_id=? WHERE itemtype_id = ?")
        UpdateCommand.AddParameterWithoutValue("expense_type", DbType.Int32, 0, "expense_type")
        UpdateCommand.AddParameterWithoutValue("custom", DbType.Boolean, 1, "custom")
        UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        UpdateCommand.AddParameterWithoutValue("procedure_id", DbType.Guid, 0, "procedure_id")
        UpdateCommand.AddParameterWithoutValue("itemtype_id", DbType.Guid, 0, "itemtype_id")
        '
        'Initialize Delete Commands
        '
        Me.DeleteCommand = CreateDbCommand(
        "DELETE FROM BudgetItemType " & _
        "WHERE itemtype_id = ?")
        DeleteCommand.AddParameterWithoutValue("itemtype_id", DbType.Guid, 0, "itemtype_id")

    End Sub

End Class
End Namespace
