' Wraps a one-column result, owner as a String, in a table named ObjectsOwner inside a DataSet
' named PGObjectsOwnerDS. The table name differs from the DataSet name, so the ObjectsOwner
' property must use the table's own name. Rows are made only through the inherited NewRow and
' Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the PGObjectsOwner table.</summary>
Public Class PGObjectsOwnerDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("PGObjectsOwnerDS")
        Me.Tables.Add(New ObjectsOwnerDataTable())
    End Sub

    Public ReadOnly Property ObjectsOwner() As ObjectsOwnerDataTable
        Get
            Return CType(Me.Tables("ObjectsOwner"), ObjectsOwnerDataTable)
        End Get
    End Property

    Public Class ObjectsOwnerDataTable
        Inherits TypedDataTable(Of ObjectsOwnerRow)

        Public Sub New()
            MyBase.New("ObjectsOwner")
            AddColumns(GetType(String), "owner")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow goes through this override, so every row is an ObjectsOwnerRow.
            Return New ObjectsOwnerRow(builder)
        End Function
    End Class

    Public Class ObjectsOwnerRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property owner() As String
            Get
                ' No key is declared, so the same owner string may appear in several rows.
                Return GetValue(Of String)("owner")
            End Get
            Set(ByVal value As String)
                Me("owner") = value
            End Set
        End Property
    End Class
End Class
