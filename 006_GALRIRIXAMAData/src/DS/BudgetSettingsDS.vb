' Holds links between categories and budget item types in a one-table DataSet. The table declares
' category_id, category_name and itemtype_id. Its NewRowFromBuilder override makes each row a
' BudgetSettingsRow with typed Guid accessors for the two ids.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the BudgetSettings table.</summary>
Public Class BudgetSettingsDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("BudgetSettingsDS")
        Me.Tables.Add(New BudgetSettingsDataTable())
    End Sub

    Public ReadOnly Property BudgetSettings() As BudgetSettingsDataTable
        Get
            Return CType(Me.Tables("BudgetSettings"), BudgetSettingsDataTable)
        End Get
    End Property

    Public Class BudgetSettingsDataTable
        Inherits TypedDataTable(Of BudgetSettingsRow)

        Public Sub New()
            MyBase.New("BudgetSettings")
            AddColumns(GetType(Guid), "category_id")
            AddColumns(GetType(String), "category_name")
            ' category_name has no typed property on the row, so it is read and written by column
            ' name.
            AddColumns(GetType(Guid), "itemtype_id")
        End Sub

        ''' <summary>
        ''' The table has no New...Row or Add helper. Callers use NewRow, cast the result and then
        ''' call Rows.Add, and this override keeps that cast valid.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BudgetSettingsRow(builder)
        End Function
    End Class

    Public Class BudgetSettingsRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property category_id() As Guid
            Get
                Return GetValue(Of Guid)("category_id")
            End Get
            Set(ByVal value As Guid)
                Me("category_id") = value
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
    End Class
End Class
