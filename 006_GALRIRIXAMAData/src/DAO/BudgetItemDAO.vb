' Sets up the BudgetItem commands. Every select joins BudgetItemType to add its name, expense type
' and custom flag as _name, _expense and _custom.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class BudgetItemDAO
    Inherits BaseDAO

    Public WithEvents SelectByBudgetID As IDbCommand
    Public WithEvents InsertByIDCommand As IDbCommand
    Public WithEvents SelectChildItemByBudgetID As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        'Initialize Select Commands

        Me.oleDBDA.TableMappings.Add("Table", "BudgetItem")

        '
        'Select Budget item by budget item id.
        '
        Me.SelectCommand = CreateDbCommand("SELECT BItem.*, IType.name as _name, IType.expense_type as _expense, IType.custom as _custom FROM BudgetItem BItem, BudgetItemType IType WHERE BItem.budgetitem_id=@budgetitem_id AND BItem.itemtype_id = IType.itemtype_id")

        '
        'Select all budget items.
        '
        Me.SelectAllCommand = CreateDbCommand("SELECT BItem.*, IType.name as _name, IType.expense_type as _expense, IType.custom as _custom FROM BudgetItem BItem, BudgetItemType IType WHERE BItem.itemtype_id = IType.itemtype_id")

        '
        'Select all budget items by budget id.
        '
        Me.SelectByBudgetID = CreateDbCommand("SELECT BItem.*, IType.name as _name, IType.expense_type as _expense, IType.custom as _custom FROM BudgetItem BItem, BudgetItemType IType WHERE BItem.budget_id = @budget_id AND BItem.itemtype_id = IType.itemtype_id")

        '
        'Select child item by budget id.
        '
        Me.SelectChildItemByBudgetID = CreateDbCommand("SELECT BItem.*, IType.name as _name, IType.expense_type as _expense, IType.custom as _custom FROM BudgetItem BItem, BudgetItemType IType WHERE BItem.budget_id = @budget_id AND BItem.itemtype_id = IType.itemtype_id ")

        '
        'Initialize Insert Commands
        '
        Me.InsertCommand = CreateDbCommand(
        "INSERT INTO BudgetItem(budgetitem_id, budget_id, itemtype_id, real_expense, projected_expense, total_expense, description) " & _
        "VALUES (?,?,?,?,?,?,?)")

        InsertCommand.AddParameterWithoutValue("budgetitem_id", DbType.Guid, 0, "budgetitem_id")
        InsertCommand.AddParameterWithoutValue("budget_id", DbType.Guid, 0, "budget_id")
        InsertCommand.AddParameterWithoutValue("itemtype_id", DbType.Guid, 0, "itemtype_id")
        InsertCommand.AddParameterWithoutValue("real_expense", DbType.Currency, 0, "real_expense")
        InsertCommand.AddParameterWithoutValue("projected_expense", DbType.Currency, 0, "projected_expense")
        InsertCommand.AddParameterWithoutValue("total_expense", DbType.Currency, 0, "total_expense")
        InsertCommand.AddParameterWithoutValue("description", DbType.String, 0, "description")

        Me.InsertByIDCommand = CreateDbCommand(
        "INSERT INTO BudgetItem(budgetitem_id, budget_id, itemtype_id, description) " & _
        "VALUES (?,?,?,?)")
        '
        'Initialize Update Commands
        '
        Me.UpdateCommand = CreateDbCommand( _
        "UPDATE BudgetItem " & _
        "SET budget_id=?, itemtype_id=?, real_expense=?, projected_expense=?, total_expense=?, description=? " & _
        "WHERE budgetitem_id = ?")
        UpdateCommand.AddParameterWithoutValue("budget_id", DbType.Guid, 0, "budget_id")
        UpdateCommand.AddParameterWithoutValue("itemtype_id", DbType.Guid, 0, "itemtype_id")
        UpdateCommand.AddParameterWithoutValue("real_expense", DbType.Currency, 0, "real_expense")
        UpdateCommand.AddParameterWithoutValue("projected_expense", DbType.Currency, 0, "projected_expense")
        UpdateCommand.AddParameterWithoutValue("total_expense", DbType.Currency, 0, "total_expense")
        UpdateCommand.AddParameterWithoutValue("description", DbType.String, 0, "description")
        UpdateCommand.AddParameterWithoutValue("budgetitem_id", DbType.Guid, 0, "budgetitem_id")
        '
        'Initialize Delete Commands
        '
        Me.DeleteCommand = CreateDbCommand(
        "DELETE FROM BudgetItem " & _
        "WHERE budgetitem_id = ?")
        DeleteCommand.AddParameterWithoutValue("budgetitem_id", DbType.Guid, 0, "budgetitem_id")

    End Sub

End Class
End Namespace
