' Defines a typed DataSet for debtor account records with one DeptorAccountDataTable of
' twenty-three columns, registered under "DeptorAccount". Rows are created detached with
' NewDeptorAccountRow, get their type from NewRowFromBuilder, are filled through typed properties
' or the name indexer, and are then attached with AddDeptorAccountRow. Typed properties cover six
' columns, and null checks exist only for account_type and close_date.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DeptorAccount table.</summary>
Public Class DeptorAccountDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DeptorAccountDS")
        Me.Tables.Add(New DeptorAccountDataTable())
    End Sub

    Public ReadOnly Property DeptorAccount() As DeptorAccountDataTable
        Get
            Return CType(Me.Tables("DeptorAccount"), DeptorAccountDataTable)
        End Get
    End Property

    Public Class DeptorAccountDataTable
        Inherits TypedDataTable(Of DeptorAccountRow)

        Public Sub New()
            MyBase.New("DeptorAccount")
            AddColumns(GetType(String), "account")
            AddColumns(GetType(Guid), "account_contact_id")
            AddColumns(GetType(String), "account_form", "account_note")
            AddColumns(GetType(Integer), "account_type")
            AddColumns(GetType(DateTime), "balance_on_date", "blocked_date", "close_date")
            AddColumns(GetType(Integer), "currency_value")
            AddColumns(GetType(Guid), "deptor_account_id", "deptor_id")
            AddColumns(GetType(Boolean), "is_active", "is_blocked", "is_close")
            AddColumns(GetType(DateTime), "open_date")
            AddColumns(GetType(Double), "starting_balance")
            ' The seven bank columns are all String and have no typed properties, so they are read
            ' and written only by name through the row indexer.
            AddColumns(GetType(String), "bank_a_address", "bank_city", "bank_fullname", "bank_inn", "bank_kpp", "bank_post_index", "bank_region1")
        End Sub

        ''' <summary>
        ''' Returns a detached row whose type comes from NewRowFromBuilder. Fill its columns, then
        ''' pass it to AddDeptorAccountRow.
        ''' </summary>
        Public Function NewDeptorAccountRow() As DeptorAccountRow
            Return CType(Me.NewRow(), DeptorAccountRow)
        End Function

        Public Sub AddDeptorAccountRow(ByVal row As DeptorAccountRow)
            ' Rows.Add attaches the row and applies the table's constraints. It throws if the row
            ' already belongs to a table, so a row can be added only once.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DeptorAccountRow(builder)
        End Function
    End Class

    Public Class DeptorAccountRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property account() As String
            Get
                ' String getters go through GetValue(Of String). How a DBNull account comes back
                ' is decided by that base method, not here.
                Return GetValue(Of String)("account")
            End Get
            Set(ByVal value As String)
                Me("account") = value
            End Set
        End Property

        Public Property account_contact_id() As Guid
            Get
                Return GetValue(Of Guid)("account_contact_id")
            End Get
            Set(ByVal value As Guid)
                Me("account_contact_id") = value
            End Set
        End Property

        Public Property account_type() As Integer
            Get
                Return GetValue(Of Integer)("account_type")
            End Get
            Set(ByVal value As Integer)
                Me("account_type") = value
            End Set
        End Property

        Public Property deptor_account_id() As Guid
            Get
                Return GetValue(Of Guid)("deptor_account_id")
            End Get
            Set(ByVal value As Guid)
                Me("deptor_account_id") = value
            End Set
        End Property

        Public Property is_active() As Boolean
            Get
                Return GetValue(Of Boolean)("is_active")
            End Get
            Set(ByVal value As Boolean)
                Me("is_active") = value
            End Set
        End Property

        Public Property is_close() As Boolean
            Get
                Return GetValue(Of Boolean)("is_close")
            End Get
            Set(ByVal value As Boolean)
                Me("is_close") = value
            End Set
        End Property

        ''' <summary>
        ''' Reports whether account_type holds DBNull, a state a plain Integer cannot express. Test
        ''' this before relying on the account_type getter.
        ''' </summary>
        Public Function Isaccount_typeNull() As Boolean
            Return Me.IsNull("account_type")
        End Function

        ''' <summary>
        ''' close_date has no typed getter or setter, so this check is the only typed member for it.
        ''' Its actual value must be read through the indexer.
        ''' </summary>
        Public Function Isclose_dateNull() As Boolean
            Return Me.IsNull("close_date")
        End Function
    End Class
End Class
