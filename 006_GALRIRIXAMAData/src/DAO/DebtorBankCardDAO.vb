' Defines the SQL commands for DebtorBankCard rows. The selects label card_status 2 and 0 as text
' states and treat every other value as a third state. Insert and update are row-mapped and bound
' by position, alongside smaller lookup, count and delete commands.
Namespace DAO
Public Class DebtorBankCardDAO
    Inherits BaseDAO

#Region "Constructor"

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

#End Region

#Region "Init Methods"

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "DebtorBankCard")

        SelectCommand = CreateDbCommand( _
            "SELECT *, IIf(card_status=2, 'Заблокирована', IIf(card_status=0, 'Активна', 'Закрыта')) AS _card_state" + _
            " FROM DebtorBankCard WHERE card_id=@card_id")

        SelectAllCommand = CreateDbCommand( _
            "SELECT *, IIf(card_status=2, 'Заблокирована', IIf(card_status=0, 'Активна', 'Закрыта')) AS _card_state" + _
            " FROM DebtorBankCard WHERE debtor_id=@debtor_id")

        selectByAccountCommand = CreateDbCommand( _
            "SELECT * FROM DebtorBankCard WHERE account_num=@account_num AND debtor_id=@debtor_id")

        InsertCommand = CreateDbCommand( _
            "INSERT INTO DebtorBankCard (card_id, debtor_id, card_status, is_virtual, transfer_date," + _
            " bank_name, bank_address, account_num, card_exp_date, card_num, comments, status_changed_date)" + _
            " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
        InsertCommand.AddParameterWithoutValue("card_id", DbType.Guid, 0, "card_id")
        InsertCommand.AddParameterWithoutValue("debtor_id", DbType.Guid, 0, "debtor_id")
        InsertCommand.AddParameterWithoutValue("card_status", DbType.Byte, 0, "card_status")
        InsertCommand.AddParameterWithoutValue("is_virtual", DbType.Boolean, 0, "is_virtual")
        InsertCommand.AddParameterWithoutValue("transfer_date", DbType.DateTime, 0, "transfer_date")
        InsertCommand.AddParameterWithoutValue("bank_name", DbType.String, 255, "bank_name")
        InsertCommand.AddParameterWithoutValue("bank_address", DbType.String, 0, "bank_address")
        InsertCommand.AddParameterWithoutValue("account_num", DbType.String, 20, "account_num")
        InsertCommand.AddParameterWithoutValue("card_exp_date", DbType.String, 5, "card_exp_date")
        InsertCommand.AddParameterWithoutValue("card_num", DbType.String, 19, "card_num")
        InsertCommand.AddParameterWithoutValue("comments", DbType.String, 0, "comments")
        InsertCommand.AddParameterWithoutValue("status_changed_date", DbType.DateTime, 0, "status_changed_date")

        UpdateCommand = CreateDbCommand( _
            "UPDATE DebtorBankCard SET debtor_id = ?, card_status = ?, is_virtual = ?, transfer_date = ?," + _
            " bank_name = ?, bank_address = ?, account_num = ?, card_exp_date = ?, card_num = ?, comments = ?," + _
            " status_changed_date = ?" + _
            " WHERE (card_id = ?)")
        UpdateCommand.AddParameterWithoutValue("debtor_id", DbType.Guid, 0, "debtor_id")
        UpdateCommand.AddParameterWithoutValue("card_status", DbType.Byte, 0, "card_status")
        UpdateCommand.AddParameterWithoutValue("is_virtual", DbType.Boolean, 0, "is_virtual")
        UpdateCommand.AddParameterWithoutValue("transfer_date", DbType.DateTime, 0, "transfer_date")
        UpdateCommand.AddParameterWithoutValue("bank_name", DbType.String, 255, "bank_name")
        UpdateCommand.AddParameterWithoutValue("bank_address", DbType.String, 0, "bank_address")
        UpdateCommand.AddParameterWithoutValue("account_num", DbType.String, 20, "account_num")
        UpdateCommand.AddParameterWithoutValue("card_exp_date", DbType.String, 5, "card_exp_date")
        UpdateCommand.AddParameterWithoutValue("card_num", DbType.String, 19, "card_num")
        UpdateCommand.AddParameterWithoutValue("comments", DbType.String, 0, "comments")
        UpdateCommand.AddParameterWithoutValue("status_changed_date", DbType.DateTime, 0, "status_changed_date")
        UpdateCommand.AddParameterWithoutValue("card_id", DbType.Guid, 0, "card_id")

        updateCardStateCommand = CreateDbCommand("UPDATE DebtorBankCard SET card_status=@card_status WHERE card_id=@card_id")

        selectMeasuresCommand = CreateDbCommand("SELECT DISTINCT comments FROM DebtorBankCard")

        selectCardNumsCommand = CreateDbCommand("SELECT DISTINCT card_num FROM DebtorBankCard WHERE debtor_id = @debtor_id")

        countByCardNumCommand = CreateDbCommand("SELECT Count(*) FROM DebtorBankCard WHERE card_num = @card_num")

        DeleteCommand = CreateDbCommand("DELETE FROM DebtorBankCard WHERE card_id = ?")
        DeleteCommand.AddParameterWithoutValue("card_id", DbType.Guid, 0, "card_id")

        DeleteAllCommand = CreateDbCommand("DELETE * FROM DebtorBankCard")
    End Sub

#End Region

#Region "Commands Declarations"

    Public WithEvents updateCardStateCommand As IDbCommand

    Public WithEvents selectMeasuresCommand As IDbCommand

    Public WithEvents selectCardNumsCommand As IDbCommand

    Public WithEvents countByCardNumCommand As IDbCommand

    Public WithEvents selectByAccountCommand As IDbCommand

#End Region

    End Class
End Namespace
