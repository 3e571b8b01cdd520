' Holds budget line items in a one-table DataSet. Each row is linked to its budget by budget_id
' and to its type by itemtype_id. Besides those, the table declares three Decimal amounts and four
' underscore-prefixed columns. NewBudgetItemRow creates a detached BudgetItemRow and
' AddBudgetItemRow attaches it. Properties read via GetValue(Of T) and write through the DataRow
' indexer, and five Is...Null helpers expose DBNull before a typed getter is used.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the BudgetItem table.</summary>
Public Class BudgetItemDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("BudgetItemDS")
        Me.Tables.Add(New BudgetItemDataTable())
    End Sub

    Public ReadOnly Property BudgetItem() As BudgetItemDataTable
        Get
            Return CType(Me.Tables("BudgetItem"), BudgetItemDataTable)
        End Get
    End Property

    Public Class BudgetItemDataTable
        Inherits TypedDataTable(Of BudgetItemRow)

        Public Sub New()
            MyBase.New("BudgetItem")
            ' Both ids are plain Guid columns. No key or relation to the Budget or BudgetItemType
            ' tables is declared, so nothing here checks that budget_id or itemtype_id points at
            ' an existing row.
            AddColumns(GetType(Guid), "budget_id", "budgetitem_id")
            AddColumns(GetType(String), "description")
            AddColumns(GetType(Guid), "itemtype_id")
            ' Decimal keeps the amounts exact. Each of the three can be DBNull independently,
            ' which the Is...Null helpers below report.
            AddColumns(GetType(Decimal), "projected_expense", "real_expense", "total_expense")
            AddColumns(GetType(Boolean), "_custom")
            AddColumns(GetType(Integer), "_expense")
            AddColumns(GetType(String), "_name")
            ' No primary key is set, so budgetitem_id is not checked for uniqueness and Rows.Find
            ' cannot be used on this table.
            AddColumns(GetType(Boolean), "_is_total")
        End Sub

        Public Function NewBudgetItemRow() As BudgetItemRow
            Return CType(Me.NewRow(), BudgetItemRow)
        End Function

        Public Sub AddBudgetItemRow(ByVal row As BudgetItemRow)
            ' The row is validated against column types here and enters the Added state. A row
            ' already belonging to a table makes Rows.Add throw ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row created by NewRow, Fill or Load comes through this override, so the cast
            ' in NewBudgetItemRow always succeeds.
            Return New BudgetItemRow(builder)
        End Function
    End Class

    Public Class BudgetItemRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property _custom() As Boolean
            Get
                Return GetValue(Of Boolean)("_custom")
            End Get
            Set(ByVal value As Boolean)
                Me("_custom") = value
            End Set
        End Property

        Public Property _expense() As Integer
            Get
                Return GetValue(Of Integer)("_expense")
            End Get
            Set(ByVal value As Integer)
                Me("_expense") = value
            End Set
        End Property

        Public Property _is_total() As Boolean
            Get
                Return GetValue(Of Boolean)("_is_total")
            End Get
            Set(ByVal value As Boolean)
                Me("_is_total") = value
            End Set
        End Property

        Public Property _name() As String
            Get
                Return GetValue(Of String)("_name")
            End Get
            Set(ByVal value As String)
                Me("_name") = value
            End Set
        End Property

        Public Property budget_id() As Guid
            Get
                Return GetValue(Of Guid)("budget_id")
            End Get
            Set(ByVal value As Guid)
                Me("budget_id") = value
            End Set
        End Property

        Public Property budgetitem_id() As Guid
            Get
                Return GetValue(Of Guid)("budgetitem_id")
            End Get
            Set(ByVal value As Guid)
                Me("budgetitem_id") = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return GetValue(Of String)("description")
            End Get
            Set(ByVal value As String)
                Me("description") = value
            End Set
        End Property

        Public Property itemtype_id() As Guid
            Get
                Return GetValue(Of Guid)("itemtype_id")
            End Get
            Set(ByVal value As Guid)
                Me("itemtype_id") = value
            End Set
        End Property

        Public Property projected_expense() As Decimal
            Get
                Return GetValue(Of Decimal)("projected_expense")
            End Get
            Set(ByVal value As Decimal)
                Me("projected_expense") = value
            End Set
        End Property

        Public Property real_expense() As Decimal
            Get
                Return GetValue(Of Decimal)("real_expense")
            End Get
            Set(ByVal value As Decimal)
                Me("real_expense") = value
            End Set
        End Property

        Public Property total_expense() As Decimal
            Get
                Return GetValue(Of Decimal)("total_expense")
            End Get
            Set(ByVal value As Decimal)
                Me("total_expense") = value
            End Set
        End Property

        Public Function Is_customNull() As Boolean
            ' Boolean is a value type, so the typed _custom property cannot represent a missing
            ' flag. This test separates DBNull from False.
            Return Me.IsNull("_custom")
        End Function

        Public Function Is_is_totalNull() As Boolean
            ' Like _custom, _is_total can only be written as True or False through its setter.
            ' DBNull here comes from a load or from an indexer write.
            Return Me.IsNull("_is_total")
        End Function

        Public Function Isprojected_expenseNull() As Boolean
            ' The Decimal setter always stores a number, so DBNull in projected_expense comes from
            ' a load or from writing through the indexer.
            Return Me.IsNull("projected_expense")
        End Function

        Public Function Isreal_expenseNull() As Boolean
            ' Works the same way as the projected_expense check, for real_expense.
            Return Me.IsNull("real_expense")
        End Function

        Public Function Istotal_expenseNull() As Boolean
            ' Works the same way, for total_expense. Each amount must be checked on its own, since
            ' one being set says nothing about the others.
            Return Me.IsNull("total_expense")
        End Function
    End Class
End Class
