' Holds budget item types in a one-table DataSet. Each row gives an itemtype_id, a name, a Boolean
' custom flag, an Integer expense_type and a procedure_id. The DataSet constructor builds the
' table. NewBudgetItemTypeRow creates a detached row, typed through the NewRowFromBuilder
' override, and AddBudgetItemTypeRow attaches it.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the BudgetItemType table.</summary>
Public Class BudgetItemTypeDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("BudgetItemTypeDS")
        Me.Tables.Add(New BudgetItemTypeDataTable())
    End Sub

    Public ReadOnly Property BudgetItemType() As BudgetItemTypeDataTable
        Get
            Return CType(Me.Tables("BudgetItemType"), BudgetItemTypeDataTable)
        End Get
    End Property

    Public Class BudgetItemTypeDataTable
        Inherits TypedDataTable(Of BudgetItemTypeRow)

        Public Sub New()
            MyBase.New("BudgetItemType")
            AddColumns(GetType(Boolean), "custom")
            AddColumns(GetType(Integer), "expense_type")
            AddColumns(GetType(Guid), "itemtype_id")
            AddColumns(GetType(String), "name")
            ' No primary key is declared, so itemtype_id values are not checked for uniqueness
            ' when rows are added.
            AddColumns(GetType(Guid), "procedure_id")
        End Sub

        Public Function NewBudgetItemTypeRow() As BudgetItemTypeRow
            Return CType(Me.NewRow(), BudgetItemTypeRow)
        End Function

        Public Sub AddBudgetItemTypeRow(ByVal row As BudgetItemTypeRow)
            ' Rows.Add checks the column types, raises the table's row-change events and moves the
            ' row into the Added state. A row created by another table cannot be passed here.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BudgetItemTypeRow(builder)
        End Function
    End Class

    Public Class BudgetItemTypeRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property custom() As Boolean
            Get
                ' No column in this row has an Is...Null helper. DBNull in custom or expense_type
                ' is found by calling IsNull on the row with the column name.
                Return GetValue(Of Boolean)("custom")
            End Get
            Set(ByVal value As Boolean)
                Me("custom") = value
            End Set
        End Property

        Public Property expense_type() As Integer
            Get
                Return GetValue(Of Integer)("expense_type")
            End Get
            Set(ByVal value As Integer)
                Me("expense_type") = value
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

        Public Property name() As String
            Get
                Return GetValue(Of String)("name")
            End Get
            Set(ByVal value As String)
                Me("name") = value
            End Set
        End Property

        Public Property procedure_id() As Guid
            Get
                Return GetValue(Of Guid)("procedure_id")
            End Get
            Set(ByVal value As Guid)
                Me("procedure_id") = value
            End Set
        End Property
    End Class
End Class
