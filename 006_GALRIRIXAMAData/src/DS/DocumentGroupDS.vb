' Defines a typed DataSet with a single two-column DocumentGroup table, a Guid key and a name. Its
' rows are created as DocumentGroupRow by the builder override and expose both columns as typed
' properties. With no typed new-row or add helpers, callers use NewRow, cast the result, then call
' Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the DocumentGroup table.</summary>
Public Class DocumentGroupDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("DocumentGroupDS")
        Me.Tables.Add(New DocumentGroupDataTable())
    End Sub

    Public ReadOnly Property DocumentGroup() As DocumentGroupDataTable
        Get
            ' Returns Nothing rather than throwing if no table named DocumentGroup is present,
            ' because the collection lookup by name yields Nothing.
            Return CType(Me.Tables("DocumentGroup"), DocumentGroupDataTable)
        End Get
    End Property

    Public Class DocumentGroupDataTable
        Inherits TypedDataTable(Of DocumentGroupRow)

        Public Sub New()
            MyBase.New("DocumentGroup")
            AddColumns(GetType(Guid), "documentgroup_id")
            AddColumns(GetType(String), "name")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New DocumentGroupRow(builder)
        End Function
    End Class

    Public Class DocumentGroupRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property documentgroup_id() As Guid
            Get
                Return GetValue(Of Guid)("documentgroup_id")
            End Get
            Set(ByVal value As Guid)
                Me("documentgroup_id") = value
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
    End Class
End Class
