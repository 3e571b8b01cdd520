' Holds budget headers in a one-table DataSet named BudgetDS. The Budget table declares budget_id,
' three DateTime columns and four further Guid columns. NewBudgetRow creates a detached row and
' AddBudgetRow attaches it. The NewRowFromBuilder override makes each row a BudgetRow with typed
' accessors.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Budget table.</summary>
Public Class BudgetDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("BudgetDS")
        Me.Tables.Add(New BudgetDataTable())
    End Sub

    Public ReadOnly Property Budget() As BudgetDataTable
        Get
            Return CType(Me.Tables("Budget"), BudgetDataTable)
        End Get
    End Property

    Public Class BudgetDataTable
        Inherits TypedDataTable(Of BudgetRow)

        Public Sub New()
            MyBase.New("Budget")
            AddColumns(GetType(Guid), "budget_id")
            AddColumns(GetType(DateTime), "date_composition", "date_modification", "date_planned")
            ' No primary key is set, so duplicate budget_id values are accepted and Rows.Find
            ' throws MissingPrimaryKeyException. deptor_id, manager_id and procedure_id have no
            ' typed row property and are reached by column name.
            AddColumns(GetType(Guid), "manproc_id", "deptor_id", "manager_id", "procedure_id")
        End Sub

        Public Function NewBudgetRow() As BudgetRow
            Return CType(Me.NewRow(), BudgetRow)
        End Function

        Public Sub AddBudgetRow(ByVal row As BudgetRow)
            ' Rows.Add is where the row becomes part of the table and takes the Added state.
            ' Passing a row that already belongs to this or another table throws
            ' ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Every row made by NewRow, Fill or Load passes through here, which is why
            ' NewBudgetRow's cast succeeds.
            Return New BudgetRow(builder)
        End Function
    End Class

    Public Class BudgetRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property budget_id() As Guid
            Get
                Return GetValue(Of Guid)("budget_id")
            End Get
            Set(ByVal value As Guid)
                Me("budget_id") = value
            End Set
        End Property

        Public Property date_composition() As DateTime
            Get
                Return GetValue(Of DateTime)("date_composition")
            End Get
            Set(ByVal value As DateTime)
                ' DateTime is a value type, so this setter cannot clear the date. Writing DBNull
                ' has to go through the row indexer directly.
                Me("date_composition") = value
            End Set
        End Property

        Public Property date_modification() As DateTime
            Get
                Return GetValue(Of DateTime)("date_modification")
            End Get
            Set(ByVal value As DateTime)
                Me("date_modification") = value
            End Set
        End Property

        Public Property date_planned() As DateTime
            Get
                Return GetValue(Of DateTime)("date_planned")
            End Get
            Set(ByVal value As DateTime)
                Me("date_planned") = value
            End Set
        End Property

        Public Property manproc_id() As Guid
            Get
                Return GetValue(Of Guid)("manproc_id")
            End Get
            Set(ByVal value As Guid)
                Me("manproc_id") = value
            End Set
        End Property
    End Class
End Class
