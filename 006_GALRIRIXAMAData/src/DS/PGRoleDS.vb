' Holds role rows of an Integer oid and a Boolean rolsuper in a table named Role, which the Role
' property looks up by that name inside the PGRoleDS DataSet. Both columns have typed properties.
' There is no helper to create or add rows, so they are made with NewRow, typed through
' NewRowFromBuilder, and added with Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the PGRole table.</summary>
Public Class PGRoleDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("PGRoleDS")
        Me.Tables.Add(New RoleDataTable())
    End Sub

    Public ReadOnly Property Role() As RoleDataTable
        Get
            Return CType(Me.Tables("Role"), RoleDataTable)
        End Get
    End Property

    Public Class RoleDataTable
        Inherits TypedDataTable(Of RoleRow)

        Public Sub New()
            MyBase.New("Role")
            AddColumns(GetType(Integer), "oid")
            AddColumns(GetType(Boolean), "rolsuper")
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow calls this, so each row of Role is a RoleRow.
            Return New RoleRow(builder)
        End Function
    End Class

    Public Class RoleRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property oid() As Integer
            Get
                Return GetValue(Of Integer)("oid")
            End Get
            Set(ByVal value As Integer)
                Me("oid") = value
            End Set
        End Property

        Public Property rolsuper() As Boolean
            Get
                ' rolsuper is a Boolean with no null helper, so test IsNull on the column first
                ' when a row may lack the value.
                Return GetValue(Of Boolean)("rolsuper")
            End Get
            Set(ByVal value As Boolean)
                Me("rolsuper") = value
            End Set
        End Property
    End Class
End Class
