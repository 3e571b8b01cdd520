' Holds commitments in a one-table DataSet, with an id, a name and a non_voting flag per row.
' NewCommitmentRow creates a detached CommitmentRow through the NewRowFromBuilder override.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Commitment table.</summary>
Public Class CommitmentDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("CommitmentDS")
        Me.Tables.Add(New CommitmentDataTable())
    End Sub

    Public ReadOnly Property Commitment() As CommitmentDataTable
        Get
            Return CType(Me.Tables("Commitment"), CommitmentDataTable)
        End Get
    End Property

    Public Class CommitmentDataTable
        Inherits TypedDataTable(Of CommitmentRow)

        Public Sub New()
            MyBase.New("Commitment")
            AddColumns(GetType(Guid), "commitment_id")
            AddColumns(GetType(String), "commitment_name")
            ' Only commitment_id has a typed property on the row. commitment_name and non_voting
            ' are reached by column name, and no primary key guards commitment_id against
            ' duplicates.
            AddColumns(GetType(Boolean), "non_voting")
        End Sub

        Public Function NewCommitmentRow() As CommitmentRow
            ' The cast succeeds because the override below builds CommitmentRow instances.
            ' Attaching the row is left to Rows.Add.
            Return CType(Me.NewRow(), CommitmentRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New CommitmentRow(builder)
        End Function
    End Class

    Public Class CommitmentRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property commitment_id() As Guid
            Get
                Return GetValue(Of Guid)("commitment_id")
            End Get
            Set(ByVal value As Guid)
                Me("commitment_id") = value
            End Set
        End Property
    End Class
End Class
