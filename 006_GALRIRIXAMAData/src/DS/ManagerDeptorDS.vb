' Links managers to deptors in a two-column table of Guids, one row per pair. No key is declared,
' so duplicate pairs are accepted. Rows are made with NewManagerDeptorRow, filled through
' deptor_id and manager_id, and then placed with AddManagerDeptorRow. Until that last call the row
' is detached and not counted in Rows.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ManagerDeptor table.</summary>
Public Class ManagerDeptorDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ManagerDeptorDS")
        Me.Tables.Add(New ManagerDeptorDataTable())
    End Sub

    Public ReadOnly Property ManagerDeptor() As ManagerDeptorDataTable
        Get
            Return CType(Me.Tables("ManagerDeptor"), ManagerDeptorDataTable)
        End Get
    End Property

    Public Class ManagerDeptorDataTable
        Inherits TypedDataTable(Of ManagerDeptorRow)

        Public Sub New()
            MyBase.New("ManagerDeptor")
            AddColumns(GetType(Guid), "deptor_id", "manager_id")
        End Sub

        Public Function NewManagerDeptorRow() As ManagerDeptorRow
            Return CType(Me.NewRow(), ManagerDeptorRow)
        End Function

        Public Sub AddManagerDeptorRow(ByVal row As ManagerDeptorRow)
            ' Adding the same row object twice throws, because a DataRow can be added to a table
            ' only once.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow goes through this override, so the CType in NewManagerDeptorRow always gets a
            ' ManagerDeptorRow.
            Return New ManagerDeptorRow(builder)
        End Function
    End Class

    Public Class ManagerDeptorRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property deptor_id() As Guid
            Get
                Return GetValue(Of Guid)("deptor_id")
            End Get
            Set(ByVal value As Guid)
                Me("deptor_id") = value
            End Set
        End Property

        Public Property manager_id() As Guid
            Get
                Return GetValue(Of Guid)("manager_id")
            End Get
            Set(ByVal value As Guid)
                Me("manager_id") = value
            End Set
        End Property
    End Class
End Class
