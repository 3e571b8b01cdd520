' Models item groups in one table of eleven columns. Each row carries a group_id, a
' parent_group_id that can be DBNull, ownership and flag columns, and a report_order_by integer.
' Typed properties cover six columns. author, manproc_id, is_personal_property_group, group_type
' and showall are reached only through the indexer. There is no Add helper, so rows from
' NewItemGroupRow are put into the table with Rows.Add.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ItemGroup table.</summary>
Public Class ItemGroupDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ItemGroupDS")
        Me.Tables.Add(New ItemGroupDataTable())
    End Sub

    Public ReadOnly Property ItemGroup() As ItemGroupDataTable
        Get
            Return CType(Me.Tables("ItemGroup"), ItemGroupDataTable)
        End Get
    End Property

    Public Class ItemGroupDataTable
        Inherits TypedDataTable(Of ItemGroupRow)

        Public Sub New()
            MyBase.New("ItemGroup")
            AddColumns(GetType(Guid), "author", "group_id")
            AddColumns(GetType(Boolean), "is_personal_property_group", "iscustom")
            ' kind and group_type are separate Integer columns declared in one call, and only kind
            ' has a typed property on the row.
            AddColumns(GetType(Integer), "kind", "group_type")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "name")
            AddColumns(GetType(Guid), "parent_group_id")
            AddColumns(GetType(Boolean), "showall")
            AddColumns(GetType(Integer), "report_order_by")
        End Sub

        Public Function NewItemGroupRow() As ItemGroupRow
            Return CType(Me.NewRow(), ItemGroupRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow is routed through this override, so the CType in NewItemGroupRow always gets
            ' an ItemGroupRow.
            Return New ItemGroupRow(builder)
        End Function
    End Class

    Public Class ItemGroupRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property group_id() As Guid
            Get
                Return GetValue(Of Guid)("group_id")
            End Get
            Set(ByVal value As Guid)
                Me("group_id") = value
            End Set
        End Property

        Public Property iscustom() As Boolean
            Get
                Return GetValue(Of Boolean)("iscustom")
            End Get
            Set(ByVal value As Boolean)
                Me("iscustom") = value
            End Set
        End Property

        Public Property kind() As Integer
            Get
                Return GetValue(Of Integer)("kind")
            End Get
            Set(ByVal value As Integer)
                Me("kind") = value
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

        Public Property parent_group_id() As Guid
            Get
                ' Guid is a value type and cannot express a missing parent, so call
                ' Isparent_group_idNull before reading this on a row whose parent may be unset.
                Return GetValue(Of Guid)("parent_group_id")
            End Get
            Set(ByVal value As Guid)
                Me("parent_group_id") = value
            End Set
        End Property

        Public Property report_order_by() As Integer
            Get
                ' report_order_by is stored as a plain Integer, and nothing in this table checks
                ' its range or uniqueness.
                Return GetValue(Of Integer)("report_order_by")
            End Get
            Set(ByVal value As Integer)
                Me("report_order_by") = value
            End Set
        End Property

        ''' <summary>
        ''' This is the only null check on the row. Nulls in the other typed columns must be tested
        ''' with IsNull and the column name directly.
        ''' </summary>
        Public Function Isparent_group_idNull() As Boolean
            Return Me.IsNull("parent_group_id")
        End Function
    End Class
End Class
