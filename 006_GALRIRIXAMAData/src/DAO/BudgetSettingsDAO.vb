' Sets up the commands for BudgetSettings rows, which pair an itemtype_id with a category_id. The
' selects split AccountCategory by category_type 'E' or 'I' and by whether the category is bound
' to an item type used in the given budget.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class BudgetSettingsDAO
    Inherits BaseDAO

    Public SelectByItemTypeId As IDbCommand


    Public SelectExpenseSettingsByItemType As IDbCommand


    Public SelectExpenseNotBindingSettings As IDbCommand

    Public SelectIncomeSettingsByItemType As IDbCommand

    Public SelectIncomeNotBindingSettings As IDbCommand
    Public SelectCountCommand As IDbCommand
    Public SelectSettings As IDbCommand
    Public SelectByCategoryID As IDbCommand


    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        'Initialize Select Commands

        Me.oleDBDA.TableMappings.Add("Table", "BudgetSettings")

        '
        'Выбрать настройки параметров для выбранной статьи.
        '
        Me.SelectByItemTypeId = CreateDbCommand("SELECT BS.*, AC.category_name as category_name FROM BudgetSettings BS, AccountCategory AC WHERE itemtype_id = @itemtype_id AND AC.category_id = BS.category_id")

        '
        'Выбрать расходные счета и их привязку к выбранной статьи
        '
        Me.SelectExpenseSettingsByItemType = CreateDbCommand("SELECT AC.category_id as category_id, AC.category_name as category_name, BS.*, IIf(itemtype_id=@itemtype_id,1,0) AS isBinding FROM AccountCategory AS AC LEFT JOIN (SELECT * FROM BudgetSettings WHERE itemtype_id in (SELECT itemtype_id FROM BudgetItem WHERE budget_id = @budget_id))AS BS ON AC.category_id=BS.category_id WHERE itemtype_id=@itemtype_id AND AC.category_type='E';")

        '
        'Выбрать доходные счета и их привязку к выбранной статьи
        '
        Me.SelectIncomeSettingsByItemType = CreateDbCommand("SELECT AC.category_id as category_id, AC.category_name as category_name, BS.*, IIf(itemtype_id=@itemtype_id,1,0) AS isBinding FROM AccountCategory AS AC LEFT JOIN (SELECT * FROM BudgetSettings WHERE itemtype_id in (SELECT itemtype_id FROM BudgetItem WHERE budget_id = @budget_id))AS BS ON AC.category_id=BS.category_id WHERE itemtype_id=@itemtype_id AND AC.category_type='I';")

        '
        'Выбрать расходные счета, что не привязаны к выбранной статье
        '
        Me.SelectExpenseNotBindingSettings = CreateDbCommand("SELECT AC.category_id AS category_id, AC.category_name AS category_name, False AS isBinding FROM AccountCategory AS AC WHERE AC.category_type='E' AND AC.category_id NOT IN (SELECT category_id FROM (SELECT category_id FROM BudgetSettings WHERE itemtype_id in (SELECT itemtype_id FROM BudgetItem WHERE budget_id = @budget_id)) AS BS);")

        '
        'Выбрать доходные счета, что не привязаны к выбранной статье
        '
        Me.SelectIncomeNotBindingSettings = CreateDbCommand("SELECT AC.category_id AS category_id, AC.category_name AS category_name, False AS isBinding FROM AccountCategory AS AC WHERE AC.category_type='I' AND AC.category_id NOT IN (SELECT category_id FROM (SELECT category_id FROM BudgetSettings WHERE itemtype_id in (SELECT itemtype_id FROM BudgetItem WHERE budget_id = @budget_id)) AS BS);")

        '
        'Выбрать настройки параметров для статей выбранного бюджета.
        '
        Me.SelectSettings = CreateDbCommand("SELECT * FROM BudgetSettings WHERE itemtype_id in (SELECT itemtype_id FROM BudgetItem WHERE budget_id = @budget_id);")

        '
        'Выбрать настройки параметров для выбранной статьи и счета.
        '
        Me.SelectCountCommand = CreateDbCommand("SELECT COUNT(*) FROM BudgetSettings WHERE itemtype_id=@itemtype_id AND category_id=@category_id")

        '
        'Выбрать настройки параметров по счету.
        '
        Me.SelectByCategoryID = CreateDbCommand("SELECT * FROM BudgetSettings WHERE category_id = @category_id")

        '
        'Initialize Insert Commands
        '
        Me.InsertCommand = CreateDbCommand(
        "INSERT INTO BudgetSettings(itemtype_id, category_id) " & _
        "VALUES (?, ?)")


        Me.DeleteCommand = CreateDbCommand(
        "DELETE FROM BudgetSettings " & _
        "WHERE itemtype_id=@itemtype_id AND category_id=@category_id")

    End Sub

End Class
End Namespace
