' Defines a typed DataSet for bank card records. The constructor adds one DebtorBankCardDataTable,
' the DebtorBankCard property fetches it back by table name, and the table's builder override
' makes each row a DebtorBankCardRow. Only card_id has a typed property, so the other eleven
' columns are reached through the row's name indexer.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DebtorBankCard table.</summary>
Public Class DebtorBankCardDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DebtorBankCardDS")
        Me.Tables.Add(New DebtorBankCardDataTable())
    End Sub

    Public ReadOnly Property DebtorBankCard() As DebtorBankCardDataTable
        Get
            ' Looks the table up by the name given to its base constructor. If the two strings
            ' drift apart, the lookup finds nothing and the cast yields Nothing.
            Return CType(Me.Tables("DebtorBankCard"), DebtorBankCardDataTable)
        End Get
    End Property

    Public Class DebtorBankCardDataTable
        Inherits TypedDataTable(Of DebtorBankCardRow)

        Public Sub New()
            MyBase.New("DebtorBankCard")
            AddColumns(GetType(String), "account_num", "bank_address", "bank_name", "card_exp_date")
            AddColumns(GetType(Guid), "card_id")
            AddColumns(GetType(String), "card_num")
            AddColumns(GetType(Short), "card_status")
            AddColumns(GetType(String), "comments")
            AddColumns(GetType(Guid), "debtor_id")
            AddColumns(GetType(Boolean), "is_virtual")
            AddColumns(GetType(DateTime), "status_changed_date", "transfer_date")
        End Sub

        Public Function NewDebtorBankCardRow() As DebtorBankCardRow
            ' NewRow calls the NewRowFromBuilder override below, which is why this cast succeeds.
            ' The row stays detached until it is added to Rows.
            Return CType(Me.NewRow(), DebtorBankCardRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DebtorBankCardRow(builder)
        End Function
    End Class

    Public Class DebtorBankCardRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property card_id() As Guid
            Get
                Return GetValue(Of Guid)("card_id")
            End Get
            Set(ByVal value As Guid)
                Me("card_id") = value
            End Set
        End Property
    End Class
End Class
