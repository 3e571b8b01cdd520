' Pairs a claim_id Guid with an item_id Guid in a two-column table, one row per link. The table is
' named ItemListCreditorClaimTable, with the Table suffix, and the DataSet property looks it up by
' that exact name. There are no NewRow or Add helpers: rows come from the inherited NewRow, made
' typed through NewRowFromBuilder, and join the table through Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ItemListCreditorClaim table.</summary>
Public Class ItemListCreditorClaimDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ItemListCreditorClaimDS")
        Me.Tables.Add(New ItemListCreditorClaimTableDataTable())
    End Sub

    Public ReadOnly Property ItemListCreditorClaimTable() As ItemListCreditorClaimTableDataTable
        Get
            Return CType(Me.Tables("ItemListCreditorClaimTable"), ItemListCreditorClaimTableDataTable)
        End Get
    End Property

    Public Class ItemListCreditorClaimTableDataTable
        Inherits TypedDataTable(Of ItemListCreditorClaimTableRow)

        Public Sub New()
            MyBase.New("ItemListCreditorClaimTable")
            ' No key is declared over the two Guids, so the same claim and item pair can be added
            ' more than once.
            AddColumns(GetType(Guid), "claim_id", "item_id")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow calls this, so every row of this table is an
            ' ItemListCreditorClaimTableRow.
            Return New ItemListCreditorClaimTableRow(builder)
        End Function
    End Class

    Public Class ItemListCreditorClaimTableRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property claim_id() As Guid
            Get
                Return GetValue(Of Guid)("claim_id")
            End Get
            Set(ByVal value As Guid)
                Me("claim_id") = value
            End Set
        End Property

        Public Property item_id() As Guid
            Get
                Return GetValue(Of Guid)("item_id")
            End Get
            Set(ByVal value As Guid)
                Me("item_id") = value
            End Set
        End Property
    End Class
End Class
