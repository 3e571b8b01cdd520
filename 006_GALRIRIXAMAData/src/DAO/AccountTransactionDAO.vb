' Provides the database commands for reading, inserting, updating and deleting rows of the
' AccountTransaction table. The constructor builds most commands once through InitializeComponent.
' Other commands are built on demand, either lazily through a property or freshly on each call.
' Some SQL text depends on the connection type: ZeroAmount and GetHasAccountTransactionsCommand
' emit PostgreSQL forms, and the summary query chooses between TOP and LIMIT. The insert and
' update commands bind their parameters to DataTable columns through sourceColumn, so row values
' fill them when the command runs. The account summary query builds its WHERE fragment from a
' filter object and adds the matching parameters to the command it returns.
Imports DTO = AMA.Domain
Imports ExceptionDAO = AMA.Domain.DataAccessException
Imports AMA.Domain
Imports System.Text

Namespace DAO
Public Class AccountTransactionDAO
    Inherits BaseDAO

    Friend WithEvents selectByDocInfo As System.Data.IDbCommand
    Friend WithEvents selectByMergeIdCommand As System.Data.IDbCommand
    Friend WithEvents selectAccountOpeningTransactionCommand As System.Data.IDbCommand
    Friend WithEvents selectListByAccountCommand As System.Data.IDbCommand
    Friend WithEvents selectListByAccountAndTypeCommand As System.Data.IDbCommand
    Friend WithEvents selectListOrderByDateCommand As System.Data.IDbCommand
    Friend WithEvents selectListByTypeCommand As System.Data.IDbCommand
    Friend WithEvents selectListByTypeCommand2 As System.Data.IDbCommand
    Friend WithEvents selectIncomeByAccountAndManprocIdCommand As System.Data.IDbCommand
    Friend WithEvents selectIncomeByAccountAndManprocIdIsConfirmedCommand As System.Data.IDbCommand
    Friend WithEvents selectListByAccountNameAndTypeCommand As System.Data.IDbCommand
    Friend WithEvents deleteMergedCommand As System.Data.IDbCommand
    Friend WithEvents deleteWithNoPairCommand As System.Data.IDbCommand
    Friend WithEvents deleteByCurrentClaimId As System.Data.IDbCommand
    Friend WithEvents selectByTypeAccountIDCommand As System.Data.IDbCommand
    Public WithEvents selectAllTransactionForSearchCommand As System.Data.IDbCommand
    Public WithEvents selectAccountSummaryTransactionsByManProcId As System.Data.IDbCommand
    Public WithEvents selectByAccountID As System.Data.IDbCommand
    Public WithEvents selectByCurrentClaimId As System.Data.IDbCommand
    Public WithEvents selectByDebtorAccountId As System.Data.IDbCommand
    Public WithEvents selectBalanceGridDataCommand As System.Data.IDbCommand
    Public WithEvents selectAccountTransactionsFedresursNumberAndDebtors As System.Data.IDbCommand
    Public WithEvents selectIncomePrimaryAccountTransactionsCommand As System.Data.IDbCommand
    Public WithEvents selectByDebtorDebtID As System.Data.IDbCommand
    Public WithEvents selectIncomeByManProcId As System.Data.IDbCommand
    Public WithEvents selectOutcomeByManProcIdLivingWage As System.Data.IDbCommand
    Public WithEvents selectIncomeByManProcIdAndDebtorDebtId As System.Data.IDbCommand
    Public WithEvents selectTransactionIdAndOutcomeIsConfirmedByManprocId As System.Data.IDbCommand
    Public WithEvents selectByManProcIdForPeriodCommand As System.Data.IDbCommand
    Public WithEvents selectBySaleItemIdComand As System.Data.IDbCommand
    Public WithEvents selectBySaleDebtorDebtIdComand As System.Data.IDbCommand
    Public WithEvents updateTransactionByCurrentClaimCommand As System.Data.IDbCommand
    Public WithEvents updateTransactionByCurrentClaimHistCommand As System.Data.IDbCommand
    Public WithEvents updateHasPinnedFileCommand As System.Data.IDbCommand
    Public WithEvents updateHasPinnedFileAllToFalseCommand As System.Data.IDbCommand
    Public WithEvents hasAccountTransactionsCommand As System.Data.IDbCommand
    Public WithEvents selectAccountTransactionsCommand As System.Data.IDbCommand

    ''' <summary>
    ''' Backing field for SelectSystemAmountsByManprocId. It stays Nothing until the property is
    ''' first read.
    ''' </summary>
    Private WithEvents _selectAmountsByManprocId As System.Data.IDbCommand

    Public ReadOnly Property SelectSystemAmountsByManprocId() As IDbCommand
        Get
            ' The command is created on the first read and reused afterwards. Sorting by
            ' transaction_date and then date_created breaks ties between transactions on the same
            ' day by their creation time.
            If _selectAmountsByManprocId Is Nothing Then
                _selectAmountsByManprocId = CreateDbCommand("SELECT T.account_id, T.transaction_id, T.amount, " _
                    & "T.transaction_date, T.outcome_is_confirmed, T.income_is_confirmed, T.transaction_type, T.show_in_report" _
                    & " FROM AccountTransaction T INNER JOIN Account A ON A.account_id = T.account_id WHERE " _
                    & "A.manproc_id = @manproc_id ORDER BY T.transaction_date, T.date_created"
                )
            End If

            Return _selectAmountsByManprocId
        End Get
    End Property

    Public Sub New(ByRef connection As System.data.IDbConnection)
        ' InitializeComponent calls DB.GetConnectionType(conn) when it builds query text, so it
        ' runs only after the base constructor has received the connection.
        MyBase.New(connection)
        'This call is required by the Data Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Supplies the zero literal spliced into the income and outcome IIf expressions. On PostgreSQL
    ''' the literal is cast to numeric. For other connections a plain 0 is used.
    ''' </summary>
    Private Function ZeroAmount() As String

        Dim result As String

        If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
            result = "(0)::numeric"
        Else
            result = "0"
        End If

        Return result

    End Function

    ''' <summary>
    ''' Builds an existence check over one account's transactions that ignores transaction type 5.
    ''' PostgreSQL uses EXISTS. Other connections use IIF over COUNT(*). Both forms return a single
    ''' is_exist column.
    ''' </summary>
    Private Function GetHasAccountTransactionsCommand() As String
        Dim result As String

        If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
            result = "SELECT EXISTS(SELECT * FROM AccountTransaction " _
                + "WHERE account_id = @account_id " _
                + "AND transaction_type <> 5) AS is_exist"
        Else
            result = "SELECT IIF(COUNT(*) > 0, True, False) AS is_exist " _
                + "FROM AccountTransaction WHERE account_id = @account_id " _
                + "AND transaction_type <> 5"
        End If

        Return result
    End Function

    ' Update 20180518
    ' добавить поля: - дата платежного поручения, - база платежа, - категория, - подкатегория (выпадает в списке из поля - категория)

    'This method creates all of the DBCommand objects that are used to perform
    'database operations.
    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "AccountTransaction")

        SelectCommand = CreateDbCommand( _
          "SELECT * FROM AccountTransaction WHERE transaction_id=?")

        selectAllTransactionForSearchCommand = CreateDbCommand( _
          "SELECT * FROM AccountTransaction")

        selectByDocInfo = CreateDbCommand( _
          "SELECT * FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE T.docnum = ? AND T.docdate = ? AND T.doctype = ? AND A.manproc_id = ?")

        selectByMergeIdCommand = CreateDbCommand( _
          "SELECT * FROM AccountTransaction WHERE merge_id=? AND transaction_id<>?")

        selectAccountOpeningTransactionCommand = CreateDbCommand( _
          "SELECT * FROM AccountTransaction WHERE account_id=? AND transaction_type=" _
          & DTO.AccountTransactionType.OpeningBalance)

        ' + 20180601
        ' + добавил в запросы поля: - дата платежного поручения, - база платежа, - категория, - подкатегория

        ' Запрос на отчет 'Ведомость по спецсчету'
        selectListOrderByDateCommand = CreateDbCommand( _
          "SELECT " _
          & "A.inreport," _
          & "T.category, T.docnum, T.docdate , T.doctype, " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.merge_id, T.date_created, T.amount, IIf(T.amount> " + ZeroAmount() + ", T.amount, " + ZeroAmount() + ") AS income, IIf(T.amount< " + ZeroAmount() + ", -1*(T.amount), " + ZeroAmount() + ") As outcome, iif(T.transaction_type=5, A.notes, T.notes) as notes, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.author, T.is_outcome_on_procedure, T.outcome_is_confirmed, " _
          & "T.subcategory As _subcategory, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.cur_claim_id, T.is_debt_exact, T.income_is_confirmed, T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE A.manproc_id=? " _
          & "ORDER BY T.transaction_date, T.date_created, T.transaction_id"
          )

        selectListByAccountCommand = CreateDbCommand( _
          "SELECT " _
          & "A.inreport, " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, T.date_created, T.amount, IIf(T.amount> " + ZeroAmount() + ", T.amount, " + ZeroAmount() + ") AS income, IIf(T.amount< " + ZeroAmount() + ", -1*(T.amount), " + ZeroAmount() + ") As outcome, iif(T.transaction_type=5, A.notes, T.notes) as notes, " _
            & "A.account_name, " _
            & "T.deptor_account_id, T.payer, T.payment_date, " _
            & "T.payment_basing, T.author, T.is_outcome_on_procedure, T.outcome_is_confirmed, " _
            & "T.subcategory As _subcategory, " _
            & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.cur_claim_id, T.income_is_confirmed, T.show_in_report, T.payer_inn " _
            & "FROM AccountTransaction T INNER JOIN Account A " _
            & "ON T.account_id=A.account_id " _
            & "WHERE T.account_id=? " _
            & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        ' + 20180605
        ' Добавлены категория и подкатегория

        selectListByAccountAndTypeCommand = CreateDbCommand( _
          "SELECT " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.payment_date, T.date_created, T.amount, T.category, T.subcategory, iif(T.transaction_type=5, A.notes, T.notes) as notes, T.merge_id, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.doctype, T.docnum, T.is_outcome_on_procedure, T.outcome_is_confirmed, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.cur_claim_id, T.income_is_confirmed, T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE T.account_id=? " _
          & "AND T.transaction_type=? " _
          & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        ' + 20180505
        ' Добавлены поля: статья, категория, платеж.поручение, база платежа

        selectListByTypeCommand = CreateDbCommand( _
          "SELECT " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.payment_date, T.date_created, T.amount, T.category, T.subcategory, iif(T.transaction_type=5, A.notes, T.notes) as notes, T.merge_id, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.doctype, T.docnum, T.is_outcome_on_procedure, T.outcome_is_confirmed, T.cur_claim_id, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.income_is_confirmed, T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE A.manproc_id=? " _
          & "AND T.transaction_type=? " _
          & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        Me.selectListByTypeCommand2 = CreateDbCommand( _
            "SELECT AcT.* " _
            & "FROM AccountTransaction AS AcT LEFT JOIN Account AS Acc ON Acc.account_id = AcT.account_id" _
            & " WHERE Acc.manproc_id = @manproc_id AND AcT.transaction_type = @transaction_type")

        ' пополнение спецсчета по аренде - 1 и перевод - 3
        ' 20210706
        Me.selectIncomeByAccountAndManprocIdCommand = CreateDbCommand( _
          "SELECT " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.payment_date, T.date_created, T.amount, T.category, T.subcategory, iif(T.transaction_type=5, A.notes, T.notes) as notes, T.merge_id, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.doctype, T.docnum, T.is_outcome_on_procedure, T.outcome_is_confirmed, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.income_is_confirmed,T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE T.account_id=? " _
          & "AND A.manproc_id=? AND (T.transaction_type=1 OR (T.transaction_type=3 AND T.amount>0)) " _
          & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        ' только подтвержденные
        Me.selectIncomeByAccountAndManprocIdIsConfirmedCommand = CreateDbCommand( _
          "SELECT " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.payment_date, T.date_created, T.amount, T.category, T.subcategory, iif(T.transaction_type=5, A.notes, T.notes) as notes, T.merge_id, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.doctype, T.docnum, T.is_outcome_on_procedure, T.outcome_is_confirmed, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.income_is_confirmed,T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE T.account_id=? " _
          & "AND A.manproc_id=? AND ((T.transaction_type=1 AND T.income_is_confirmed) OR (T.transaction_type=3 AND T.amount>0 AND T.outcome_is_confirmed)) " _
          & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        selectListByAccountNameAndTypeCommand = CreateDbCommand( _
          "SELECT " _
          & "T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, " _
          & "T.payment_date, T.date_created, T.amount, T.category, T.subcategory, iif(T.transaction_type=5, A.notes, T.notes) as notes, T.merge_id, " _
          & "A.account_name, " _
          & "T.deptor_account_id, T.payer, T.payment_date, " _
          & "T.payment_basing, T.doctype, T.docnum, T.is_outcome_on_procedure, T.outcome_is_confirmed, T.cur_claim_id, " _
          & "T.fedresurs_message_num, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.income_is_confirmed, T.show_in_report, T.payer_inn " _
          & "FROM AccountTransaction T INNER JOIN Account A " _
          & "ON T.account_id=A.account_id " _
          & "WHERE A.manproc_id=? " _
          & "AND T.transaction_type=? " _
          & "AND A.account_name=? " _
          & "ORDER BY T.account_id, T.transaction_date, T.date_created, T.transaction_id")

        selectIncomePrimaryAccountTransactionsCommand = CreateDbCommand(
            "SELECT T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, T.payment_date," _
            & " T.date_created, T.amount, t.category, t.subcategory, " _
            & "IIf(t.transaction_type = 5, a.notes, t.notes) As notes, t.merge_id, a.account_name, t.deptor_account_id," _
            & " t.payer, t.payment_date, t.payment_basing, t.doctype, t.docnum, t.is_outcome_on_procedure," _
            & " t.outcome_is_confirmed, t.cur_claim_id, t.fedresurs_message_num, a.is_main, t.has_pinned_file," _
            & " t.debtor_debt_id, t.is_debt_exact, t.income_is_confirmed, T.show_in_report, T.payer_inn" _
            & " From AccountTransaction T" _
            & " INNER Join Account A ON T.account_id=A.account_id" _
            & " Where a.manproc_id =@manproc_id" _
            & " And T.transaction_type=1" _
            & " And A.is_main = true" _
            & " Order By t.account_id, t.transaction_date, t.date_created, t.transaction_id")

        ' Запрос на удаление транзакции в Ведомости по спецсчету
        Me.selectByTypeAccountIDCommand = CreateDbCommand( _
            "SELECT * FROM AccountTransaction WHERE account_id=? AND transaction_type=?")

        Me.selectByAccountID = Me.CreateDbCommand(
            "SELECT * FROM AccountTransaction WHERE account_id = @account_id")

        Me.selectByDebtorDebtID = CreateDbCommand( _
        "SELECT * FROM AccountTransaction WHERE debtor_debt_id = @debtor_debt_id AND is_debt_exact = @is_debt_exact")

        Me.selectIncomeByManProcId = CreateDbCommand( _
            "SELECT T.*" _
            & " FROM AccountTransaction T" _
            & " INNER Join Account A ON T.account_id=A.account_id" _
            & " Where a.manproc_id =@manproc_id" _
            & " And T.transaction_type=@transaction_type")

        Me.selectOutcomeByManProcIdLivingWage = CreateDbCommand( _
               "SELECT T.*" _
               & " FROM AccountTransaction T" _
               & " INNER Join Account A ON T.account_id=A.account_id" _
               & " Where a.manproc_id =@manproc_id" _
               & " And T.transaction_type=@transaction_type" _
               & " And category LIKE '%прожит%'")

        Me.selectIncomeByManProcIdAndDebtorDebtId = CreateDbCommand( _
            "SELECT T.*" _
            & " FROM AccountTransaction T" _
            & " INNER Join Account A ON T.account_id=A.account_id" _
            & " Where a.manproc_id =@manproc_id" _
            & " And T.transaction_type=@transaction_type" _
            & " And (T.debtor_debt_id Is Null" _
            & " Or T.debtor_debt_id=@debtor_debt_id)" _
            & " ORDER BY payment_date")

        Me.selectByCurrentClaimId = CreateDbCommand( _
            "SELECT * FROM AccountTransaction WHERE cur_claim_id = @cur_claim_id")

        Me.selectByDebtorAccountId = CreateDbCommand(
            "SELECT * FROM AccountTransaction WHERE deptor_account_id = @deptor_account_id")

        Me.selectBalanceGridDataCommand = CreateDbCommand("SELECT T.transaction_type" _
            & ", T.outcome_is_confirmed" _
            & ", T.income_is_confirmed" _
            & ", A.account_name" _
            & ", A.account_group" _
            & ", T.amount" _
            & " FROM AccountTransaction T" _
            & " INNER JOIN Account A" _
            & " ON A.account_id = T.account_id" _
            & " WHERE A.manproc_id = @manproc_id"
        )

        Me.selectAccountTransactionsFedresursNumberAndDebtors = CreateDbCommand("SELECT T.fedresurs_message_num, D.name" _
                & " FROM (((AccountTransaction T" _
                & " INNER JOIN Account A" _
                & " ON A.account_id = T.account_id)" _
                & " INNER JOIN ManagerProcedure MP" _
                & " ON MP.manproc_id = A.manproc_id)" _
                & " INNER JOIN Deptor D" _
                & " ON D.deptor_id = MP.deptor_id)" _
                & " WHERE T.fedresurs_message_num IS NOT NULL")

        Me.selectTransactionIdAndOutcomeIsConfirmedByManprocId = CreateDbCommand("SELECT T.transaction_id" _
            & ", T.outcome_is_confirmed" _
            & " FROM AccountTransaction T" _
            & " INNER JOIN Account A" _
            & " ON A.account_id = T.account_id" _
            & " WHERE A.manproc_id = @manproc_id" _
            & " AND T.transaction_type <> 5")

        Me.selectByManProcIdForPeriodCommand = CreateDbCommand(
            "SELECT AcT.* " _
            & "FROM AccountTransaction AS AcT LEFT JOIN Account AS A ON A.account_id = AcT.account_id" _
            & " WHERE A.manproc_id = @manproc_id AND AcT.transaction_date >= @start_date AND AcT.transaction_date <= @finish_date")


        Me.selectBySaleItemIdComand = Me.CreateDbCommand("SELECT * FROM AccountTransaction WHERE sale_item_id = @sale_item_id")
        Me.selectBySaleDebtorDebtIdComand = Me.CreateDbCommand("SELECT * FROM AccountTransaction WHERE sale_debtor_debt_id = @sale_debtor_debt_id")
        Me.selectAccountTransactionsCommand = Me.CreateDbCommand("SELECT * FROM AccountTransaction " _
                                                                 + "WHERE sale_item_id IS NULL " _
                                                                 + "AND sale_debtor_debt_id IS NULL " _
                                                                 + "AND cur_claim_id IS NULL " _
                                                                 + "AND account_id=@account_id " _
                                                                 + "AND amount<>0")


        InsertCommand = CreateDbCommand( _
          "INSERT INTO AccountTransaction (" _
          & "transaction_id, " _
          & "account_id, " _
          & "transaction_type, " _
          & "transaction_date, " _
          & "date_created, " _
          & "amount, " _
          & "category, " _
          & "subcategory, " _
          & "notes, " _
          & "deptor_account_id, " _
          & "merge_id, " _
          & "docnum, " _
          & "docdate, " _
          & "doctype, " _
          & "payer, " _
          & "payment_date, " _
          & "payment_basing, " _
          & "author, " _
          & "cur_claim_id, " _
          & "is_outcome_on_procedure, " _
          & "outcome_is_confirmed, " _
          & "fedresurs_message_num, " _
          & "has_pinned_file, " _
          & "debtor_debt_id, " _
          & "is_debt_exact, " _
          & "income_is_confirmed, " _
          & "sale_item_id, " _
          & "sale_debtor_debt_id, " _
          & "show_in_report, " _
          & "payer_inn " _
          & ") VALUES (" _
          & "@transaction_id, " _
          & "@account_id, " _
          & "@transaction_type, " _
          & "@transaction_date, " _
          & "@date_created, " _
          & "@amount, " _
          & "@category, " _
          & "@subcategory, " _
          & "@notes, " _
          & "@deptor_account_id, " _
          & "@merge_id, " _
          & "@docnum, " _
          & "@docdate, " _
          & "@doctype, " _
          & "@payer, " _
          & "@payment_date, " _
          & "@payment_basing, " _
          & "@author, " _
          & "@cur_claim_id, " _
          & "@is_outcome_on_procedure, " _
          & "@outcome_is_confirmed, " _
          & "@fedresurs_message_num, " _
          & "@has_pinned_file, " _
          & "@debtor_debt_id, " _
          & "@is_debt_exact, " _
          & "@income_is_confirmed, " _
          & "@sale_item_id, " _
          & "@sale_debtor_debt_id, " _
          & "@show_in_report, " _
          & "@payer_inn" _
          & ")")

        ' Параметры insert-а
        InsertCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, sourceColumn:="transaction_id")
        InsertCommand.AddParameterWithoutValue("@account_id", DbType.Guid, sourceColumn:="account_id")
        InsertCommand.AddParameterWithoutValue("@transaction_type", DbType.Int32, sourceColumn:="transaction_type")
        InsertCommand.AddParameterWithoutValue("@transaction_date", DbType.Date, sourceColumn:="transaction_date")
        InsertCommand.AddParameterWithoutValue("@date_created", DbType.DateTime, sourceColumn:="date_created")
        InsertCommand.AddParameterWithoutValue("@amount", DbType.Currency, sourceColumn:="amount")
        InsertCommand.AddParameterWithoutValue("@category", DbType.String, 255, sourceColumn:="category")
        InsertCommand.AddParameterWithoutValue("@subcategory", DbType.String, 255, sourceColumn:="subcategory")
        InsertCommand.AddParameterWithoutValue("@notes", DbType.String, sourceColumn:="notes")
        InsertCommand.AddParameterWithoutValue("@deptor_account_id", DbType.Guid, sourceColumn:="deptor_account_id")
        InsertCommand.AddParameterWithoutValue("@merge_id", DbType.Guid, sourceColumn:="merge_id")
        InsertCommand.AddParameterWithoutValue("@docnum", DbType.String, 255, sourceColumn:="docnum")
        InsertCommand.AddParameterWithoutValue("@docdate", DbType.Date, sourceColumn:="docdate")
        InsertCommand.AddParameterWithoutValue("@doctype", DbType.String, 255, sourceColumn:="doctype")
        InsertCommand.AddParameterWithoutValue("@payer", DbType.String, 255, sourceColumn:="payer")
        InsertCommand.AddParameterWithoutValue("@payment_date", DbType.Date, sourceColumn:="payment_date")
        InsertCommand.AddParameterWithoutValue("@payment_basing", DbType.String, 255, sourceColumn:="payment_basing")
        InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, sourceColumn:="author")
        InsertCommand.AddParameterWithoutValue("@cur_claim_id", DbType.Guid, sourceColumn:="cur_claim_id")
        InsertCommand.AddParameterWithoutValue("@is_outcome_on_procedure", DbType.Boolean, sourceColumn:="is_outcome_on_procedure")
        InsertCommand.AddParameterWithoutValue("@outcome_is_confirmed", DbType.Boolean, sourceColumn:="outcome_is_confirmed")
        InsertCommand.AddParameterWithoutValue("@fedresurs_message_num", DbType.Int64, sourceColumn:="fedresurs_message_num")
        InsertCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, sourceColumn:="has_pinned_file")
        InsertCommand.AddParameterWithoutValue("@debtor_debt_id", DbType.Guid, sourceColumn:="debtor_debt_id")
        InsertCommand.AddParameterWithoutValue("@is_debt_exact", DbType.Boolean, sourceColumn:="is_debt_exact")
        InsertCommand.AddParameterWithoutValue("@income_is_confirmed", DbType.Boolean, sourceColumn:="income_is_confirmed")
        InsertCommand.AddParameterWithoutValue("@sale_item_id", DbType.Guid, sourceColumn:="sale_item_id")
        InsertCommand.AddParameterWithoutValue("@sale_debtor_debt_id", DbType.Guid, sourceColumn:="sale_debtor_debt_id")
        InsertCommand.AddParameterWithoutValue("@show_in_report", DbType.Boolean, sourceColumn:="show_in_report")
        InsertCommand.AddParameterWithoutValue("@payer_inn", DbType.String, 12, "payer_inn")

        UpdateCommand = CreateDbCommand( _
          "UPDATE AccountTransaction SET " _
          & "account_id=?, " _
          & "transaction_type=?, " _
          & "transaction_date=?, " _
          & "date_created=?, " _
          & "amount=?, " _
          & "category=?, " _
          & "subcategory=?, " _
          & "notes=?, " _
          & "deptor_account_id=?, " _
          & "merge_id=? , " _
          & "docnum = ?, " _
          & "docdate = ?, " _
          & "doctype = ?, " _
          & "payer = ?, " _
          & "payment_date = ?, " _
          & "payment_basing = ?, " _
          & "author=?, " _
          & "cur_claim_id=?, " _
          & "is_outcome_on_procedure=?, " _
          & "outcome_is_confirmed=?, " _
          & "fedresurs_message_num=?, " _
          & "has_pinned_file=?, " _
          & "debtor_debt_id = ?, " _
          & "is_debt_exact = ?, " _
          & "income_is_confirmed = ?, " _
          & "sale_item_id = ?, " _
          & "sale_debtor_debt_id = ?, " _
          & "show_in_report = ?, " _
          & "payer_inn = ? " _
          & "WHERE transaction_id=?")

        ' Параметры update-а
        UpdateCommand.AddParameterWithoutValue("@account_id", DbType.Guid, sourceColumn:="account_id")
        UpdateCommand.AddParameterWithoutValue("@transaction_type", DbType.Int32, sourceColumn:="transaction_type")
        UpdateCommand.AddParameterWithoutValue("@transaction_date", DbType.Date, sourceColumn:="transaction_date")
        UpdateCommand.AddParameterWithoutValue("@date_created", DbType.DateTime, sourceColumn:="date_created")
        UpdateCommand.AddParameterWithoutValue("@amount", DbType.Currency, sourceColumn:="amount")
        UpdateCommand.AddParameterWithoutValue("@category", DbType.String, 255, sourceColumn:="category")
        UpdateCommand.AddParameterWithoutValue("@subcategory", DbType.String, 255, sourceColumn:="subcategory")
        UpdateCommand.AddParameterWithoutValue("@notes", DbType.String, sourceColumn:="notes")
        UpdateCommand.AddParameterWithoutValue("@deptor_account_id", DbType.Guid, sourceColumn:="deptor_account_id")
        UpdateCommand.AddParameterWithoutValue("@merge_id", DbType.Guid, sourceColumn:="merge_id")
        UpdateCommand.AddParameterWithoutValue("@docnum", DbType.String, 255, sourceColumn:="docnum")
        UpdateCommand.AddParameterWithoutValue("@docdate", DbType.Date, sourceColumn:="docdate")
        UpdateCommand.AddParameterWithoutValue("@doctype", DbType.String, 255, sourceColumn:="doctype")
        UpdateCommand.AddParameterWithoutValue("@payer", DbType.String, 255, sourceColumn:="payer")
        UpdateCommand.AddParameterWithoutValue("@payment_date", DbType.Date, sourceColumn:="payment_date")
        UpdateCommand.AddParameterWithoutValue("@payment_basing", DbType.String, 255, sourceColumn:="payment_basing")
        UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, sourceColumn:="author")
        UpdateCommand.AddParameterWithoutValue("@cur_claim_id", DbType.Guid, sourceColumn:="cur_claim_id")
        UpdateCommand.AddParameterWithoutValue("@is_outcome_on_procedure", DbType.Boolean, sourceColumn:="is_outcome_on_procedure")
        UpdateCommand.AddParameterWithoutValue("@outcome_is_confirmed", DbType.Boolean, sourceColumn:="outcome_is_confirmed")
        UpdateCommand.AddParameterWithoutValue("@fedresurs_message_num", DbType.Int64, sourceColumn:="fedresurs_message_num")
        UpdateCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, sourceColumn:="has_pinned_file")
        UpdateCommand.AddParameterWithoutValue("@debtor_debt_id", DbType.Guid, sourceColumn:="debtor_debt_id")
        UpdateCommand.AddParameterWithoutValue("@is_debt_exact", DbType.Boolean, sourceColumn:="is_debt_exact")
        UpdateCommand.AddParameterWithoutValue("@income_is_confirmed", DbType.Boolean, sourceColumn:="income_is_confirmed")
        UpdateCommand.AddParameterWithoutValue("@sale_item_id", DbType.Guid, sourceColumn:="sale_item_id")
        UpdateCommand.AddParameterWithoutValue("@sale_debtor_debt_id", DbType.Guid, sourceColumn:="sale_debtor_debt_id")
        UpdateCommand.AddParameterWithoutValue("@show_in_report", DbType.Boolean, sourceColumn:="show_in_report")
        UpdateCommand.AddParameterWithoutValue("@payer_inn", DbType.String, 12, "payer_inn")

        UpdateCommand.AddParameterWithoutValue("Original_transaction_id", DbType.Guid, sourceColumn:="transaction_id")

        ' изменения в комманде удаления - 20180525
        DeleteCommand = CreateDbCommand( _
          "DELETE FROM AccountTransaction WHERE transaction_id=@transaction_id")

        deleteMergedCommand = CreateDbCommand( _
          "DELETE FROM AccountTransaction T1 WHERE T1.merge_id IN (SELECT T2.merge_id " _
          & "FROM AccountTransaction T2 WHERE T2.transaction_id=@transaction_id)")

        ' 20180521
        ' Добавление запроса на удаление не-парных транзакций
        deleteWithNoPairCommand = CreateDbCommand(
              "DELETE FROM AccountTransaction T1" _
              & " WHERE T1.merge_id IS NOT NULL AND NOT EXISTS(SELECT * FROM AccountTransaction T2" _
              & " WHERE T2.transaction_id<>T1.transaction_id" _
              & " AND T2.merge_id=T1.merge_id)")

        Me.updateTransactionByCurrentClaimCommand = CreateDbCommand( _
            "UPDATE AccountTransaction SET payment_date=@payment_date" _
            & ", transaction_date=@payment_date, amount=@amount" _
            & ", category=@category" _
            & " WHERE transaction_id=@transaction_id")

        Me.updateTransactionByCurrentClaimHistCommand = CreateDbCommand( _
            "UPDATE AccountTransaction SET payment_date=@payment_date" _
            & ", transaction_date=@payment_date, amount=@amount" _
            & " WHERE transaction_id=@transaction_id")

        Me.updateHasPinnedFileCommand = CreateDbCommand("UPDATE AccountTransaction SET has_pinned_file=@has_pinned_file WHERE transaction_id=@transaction_id")
        Me.updateHasPinnedFileAllToFalseCommand = CreateDbCommand("UPDATE AccountTransaction SET has_pinned_file=@has_pinned_file")
        Me.hasAccountTransactionsCommand = CreateDbCommand(GetHasAccountTransactionsCommand())
    End Sub

    Public Function GetAccountSummaryTransactionsCommand(manprocId As Guid, visibleAccountIds As IEnumerable(Of Guid), Optional filter As AccountSummarySettings = Nothing)
        Dim sql As New StringBuilder
        Dim cmd = conn.CreateCommand
        Dim whereString As String = AddAccountSummaryFilterToCommand(cmd, filter, manprocId, visibleAccountIds)
        Dim isAccess As Boolean = (DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess)

        sql.Append("SELECT ")

        ' When ShowFirst50Rows is set, MS Access caps the result with TOP 100 directly after
        ' SELECT.
        If filter IsNot Nothing AndAlso filter.ShowFirst50Rows Then
            If isAccess Then sql.Append("TOP 100 ")
        End If

        sql.Append("T.category, T.docnum, T.docdate , T.doctype, ")
        sql.Append("T.transaction_id, T.account_id, T.transaction_type, T.transaction_date, ")
        sql.Append("T.merge_id, T.date_created, T.amount, T.notes, ")
        sql.Append("A.account_group, T.deptor_account_id, T.payer, T.payment_date, ")
        sql.Append("T.payment_basing, T.author, T.is_outcome_on_procedure, T.outcome_is_confirmed, ")
        sql.Append("T.subcategory As _subcategory, T.cur_claim_id, T.has_pinned_file, T.debtor_debt_id, T.is_debt_exact, T.income_is_confirmed, ")
        sql.Append("SUB.queue as _additional_info ")
        sql.Append("FROM (AccountTransaction T INNER JOIN Account A ON T.account_id=A.account_id) ")
        sql.Append("LEFT JOIN ( ")
        sql.Append("   SELECT CC.claim_id, CR.queue FROM CreditorClaim CC ")
        sql.Append("   INNER JOIN CreditorRegistry CR ")
        sql.Append("   ON CR.registry_id = CC.registry_id ")
        sql.Append("   WHERE CR.manproc_id = @manproc_id AND CR.queue >= 11 AND CR.queue <= 15) ")
        sql.Append("SUB ON SUB.claim_id = T.cur_claim_id ")
        sql.AppendFormat("WHERE {0} ", whereString)
        sql.Append("ORDER BY T.transaction_date DESC, T.date_created DESC ")

        ' Other connections apply the same 100-row cap with LIMIT, which must come after ORDER BY.
        If filter IsNot Nothing AndAlso filter.ShowFirst50Rows AndAlso (Not isAccess) Then
            sql.Append("LIMIT 100")
        End If

        cmd.CommandText = sql.ToString()

        Return cmd
    End Function

    ''' <summary>
    ''' Always restricts rows to the procedure and excludes type 5. A Nothing filter adds only the
    ''' visible-account restriction. Transfers are split by sign: an amount of zero or more counts
    ''' on the income side, and a negative amount counts on the outcome side.
    ''' </summary>
    Private Function AddAccountSummaryFilterToCommand(cmd As IDbCommand, filter As Global.AMA.Domain.AccountSummarySettings, manprocId As Guid, visibleAccountIds As IEnumerable(Of Guid)) As String
        Dim whereSql As New StringBuilder
        cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        whereSql.Append("A.manproc_id=@manproc_id AND T.transaction_type <> 5")

        ' Hiding incomes removes plain Income rows and also non-negative Transfer rows.
        If filter IsNot Nothing AndAlso Not filter.ShowIncomes Then
            whereSql.Append(" AND T.transaction_type <> @t_income")
            cmd.AddParameterWithValue("@t_income", Global.AMA.Domain.AccountTransactionType.Income, DbType.Int32)

            whereSql.Append(" AND NOT (T.transaction_type = @t_transfer AND T.amount >= 0)")
            cmd.AddParameterWithValue("@t_transfer", Global.AMA.Domain.AccountTransactionType.Transfer, DbType.Int32)
        End If

        ' Outcomes are shown when there is no filter or when ShowOutcomes is set. In that case
        ' only unconfirmed outcomes can be hidden: Outcome rows and negative Transfer rows whose
        ' outcome_is_confirmed is false.
        If filter Is Nothing OrElse filter.ShowOutcomes Then
            If filter IsNot Nothing AndAlso Not filter.ShowUnacceptedOutcomes Then
                whereSql.Append(" AND NOT (T.transaction_type = @t_outcome AND T.outcome_is_confirmed = false)")
                cmd.AddParameterWithValue("@t_outcome", Global.AMA.Domain.AccountTransactionType.Outcome, DbType.Int32)

                whereSql.Append(" AND NOT (T.transaction_type = @t_transfer AND T.amount < 0 AND T.outcome_is_confirmed = false)")
                ' The income branch may already have added @t_transfer, so the IndexOf check keeps
                ' the parameter from being added twice.
                If cmd.Parameters.IndexOf("@t_transfer") = -1 Then
                    cmd.AddParameterWithValue("@t_transfer", Global.AMA.Domain.AccountTransactionType.Transfer, DbType.Int32)
                End If
            End If
        Else
            ' With outcomes hidden, every Outcome row and every negative Transfer row is excluded,
            ' confirmed or not.
            whereSql.Append(" AND T.transaction_type <> @t_outcome")
            cmd.AddParameterWithValue("@t_outcome", Global.AMA.Domain.AccountTransactionType.Outcome, DbType.Int32)

            whereSql.Append(" AND NOT (T.transaction_type = @t_transfer AND T.amount < 0)")
            If cmd.Parameters.IndexOf("@t_transfer") = -1 Then
                cmd.AddParameterWithValue("@t_transfer", Global.AMA.Domain.AccountTransactionType.Transfer, DbType.Int32)
            End If
        End If

        ' With a DateBegin, BETWEEN gives an inclusive range on both ends. Without one, only the
        ' upper bound DateEnd applies, so all earlier transactions are included.
        If filter IsNot Nothing AndAlso Not filter.ShowForAllTime Then
            If filter.DateBegin IsNot Nothing Then
                whereSql.Append(" AND (T.transaction_date BETWEEN @begin_date AND @end_date)")
                cmd.AddWithValue("@begin_date", filter.DateBegin)
                cmd.AddWithValue("@end_date", filter.DateEnd)
            Else
                whereSql.Append(" AND T.transaction_date <= @end_date")
                cmd.AddWithValue("@end_date", filter.DateEnd)
            End If
        End If

        Dim accountSql As New StringBuilder
        ' Each visible account adds one OR term and one parameter. The parameter name is the GUID
        ' with hyphens removed, for example 1a2b3c4d-0000-0000-0000-000000000001 becomes
        ' @1a2b3c4d000000000000000000000001.
        For Each acId As Guid In visibleAccountIds
            If accountSql.Length > 0 Then
                accountSql.Append(" OR ")
            End If
            Dim prm As String = String.Format("@{0}", acId.ToString).Replace("-", "")
            accountSql.AppendFormat("T.account_id = {0}", prm)
            cmd.AddParameterWithValue(prm, acId, DbType.Guid)
        Next

        ' An empty visibleAccountIds adds no account restriction, so every account of the
        ' procedure is included.
        If accountSql.Length > 0 Then
            whereSql.AppendFormat(" AND ({0})", accountSql)
        End If

        Return whereSql.ToString()
    End Function

    ''' <summary>
    ''' Detaches every transaction linked to the given debtor debt and resets is_debt_exact to
    ''' false. If no rows reference the debt, the command updates nothing.
    ''' </summary>
    Public Function GetCleanDebtorDebtCommand(debtorDebtId As Guid) As IDbCommand
        Dim sql As New StringBuilder
        sql.Append("UPDATE AccountTransaction SET debtor_debt_id = NULL, is_debt_exact = false ")
        sql.Append("WHERE debtor_debt_id = @debtor_debt_id")

        Dim cmd = CreateDbCommand(sql.ToString())
        cmd.AddParameterWithValue("@debtor_debt_id", debtorDebtId, DbType.Guid)

        Return cmd
    End Function

    ''' <summary>
    ''' Parameters are created without values and bound to columns, so the values come from the row
    ''' the command runs against. Only the debt link fields of the transaction identified by
    ''' transaction_id change.
    ''' </summary>
    Public Function GetUpdateDebtorDebtInfoCommand() As IDbCommand
        Dim sql As New StringBuilder
        sql.Append("UPDATE AccountTransaction SET ")
        sql.Append("debtor_debt_id = @debtor_debt_id, ")
        sql.Append("is_debt_exact = @is_debt_exact ")
        sql.Append("WHERE transaction_id = @transaction_id")

        Dim cmd = CreateDbCommand(sql.ToString())
        cmd.AddParameterWithoutValue("@debtor_debt_id", DbType.Guid, sourceColumn:="debtor_debt_id")
        cmd.AddParameterWithoutValue("@is_debt_exact", DbType.Boolean, sourceColumn:="is_debt_exact")
        cmd.AddParameterWithoutValue("@transaction_id", DbType.Guid, sourceColumn:="transaction_id")

        Return cmd
    End Function

    ''' <summary>
    ''' Selects transactions that creditor claim history rows reference through outcome_id, limited
    ''' to the procedure's accounts. Because the joins are inner joins, a transaction without
    ''' history is omitted, and one referenced by several history rows appears once per row. The
    ''' columns argument is inserted into the SQL as given.
    ''' </summary>
    Public Function GetAccountTransactionsByManprocIdAndClaimHistoriesCommand(manprocId As Guid, Optional columns As String = "T.*") As IDbCommand
        Dim sql As New StringBuilder
        sql.AppendFormat("SELECT {0} FROM (CreditorClaimHistory CCH ", columns)
        sql.Append("INNER JOIN AccountTransaction T ")
        sql.Append("ON T.transaction_id = CCH.outcome_id) ")
        sql.Append("INNER JOIN Account A ")
        sql.Append("ON A.account_id = T.account_id ")
        sql.Append("WHERE A.manproc_id = @manproc_id")

        Dim cmd = CreateDbCommand(sql.ToString())
        cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return cmd
    End Function
End Class
End Namespace
