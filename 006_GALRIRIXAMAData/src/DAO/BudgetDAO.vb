' Sets up the Budget commands; the per-procedure select also pulls manager, procedure and deptor
' ids from ManagerProcedure.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class BudgetDAO
    Inherits BaseDAO

    Public WithEvents SelectByManProcID As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        'Initialize Select Commands

        Me.oleDBDA.TableMappings.Add("Table", "Budget")

        '
        'Select budget by budget id.
        '
        Me.SelectCommand = CreateDbCommand("SELECT * FROM Budget WHERE budget_id=@budget_id")

        '
        'Select all budgets.
        '
        Me.SelectAllCommand = CreateDbCommand("SELECT * FROM Budget")

        '
        'Select all budgets by procedure id.
        '
        Me.SelectByManProcID = CreateDbCommand("SELECT B.*, MP.manager_id, MP.procedure_id, MP.deptor_id FROM Budget B, ManagerProcedure MP WHERE B.manproc_id = @manproc_id AND B.manproc_id = MP.manproc_id")

        '
        'Initialize Insert Commands
        '
        Me.InsertCommand = CreateDbCommand(
        "INSERT INTO Budget(budget_id, date_composition, manproc_id, date_modification, date_planned) " & _
        "VALUES (?,?,?,?,?)")

        InsertCommand.AddParameterWithoutValue("budget_id", DbType.Guid, 0, "budget_id")
        InsertCommand.AddParameterWithoutValue("date_composition", DbType.DateTime, 0, "date_composition")
        InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("date_modification", DbType.DateTime, 0, "date_modification")
        InsertCommand.AddParameterWithoutValue("date_planned", DbType.DateTime, 0, "date_planned")
        '
        'Initialize Update Commands
        '
        Me.UpdateCommand = CreateDbCommand( _
        "UPDATE Budget " & _
        "SET date_composition=?, manproc_id=?, date_modification=?, date_planned=? " & _
        "WHERE budget_id = ?")
        UpdateCommand.AddParameterWithoutValue("date_composition", DbType.DateTime, 0, "date_composition")
        UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        UpdateCommand.AddParameterWithoutValue("date_modification", DbType.DateTime, 0, "date_modification")
        UpdateCommand.AddParameterWithoutValue("date_planned", DbType.DateTime, 0, "date_planned")
        UpdateCommand.AddParameterWithoutValue("budget_id", DbType.Guid, 0, "budget_id")
        '
        'Initialize Delete Commands
        '
        Me.DeleteCommand = CreateDbCommand(
        "DELETE FROM Budget " & _
        "WHERE budget_id = ?")
        DeleteCommand.AddParameterWithoutValue("budget_id", DbType.Guid, 0, "budget_id")

    End Sub

End Class
End Namespace
