' Holds building records in a one-table DataSet. Each row carries address parts, two Guid ids, two
' Decimal amounts, a name and a Long number. The table declares twelve columns in type groups.
' NewBuildingRow returns a detached BuildingRow created through the NewRowFromBuilder override,
' and the caller attaches it with Rows.Add because the table has no Add helper.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Building table.</summary>
Public Class BuildingDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("BuildingDS")
        Me.Tables.Add(New BuildingDataTable())
    End Sub

    Public ReadOnly Property Building() As BuildingDataTable
        Get
            Return CType(Me.Tables("Building"), BuildingDataTable)
        End Get
    End Property

    Public Class BuildingDataTable
        Inherits TypedDataTable(Of BuildingRow)

        Public Sub New()
            MyBase.New("Building")
            AddColumns(GetType(String), "address")
            AddColumns(GetType(Guid), "author", "building_id")
            ' author, building_rest, building_sum, manproc_id and name have no typed row property,
            ' so they are read and written by column name.
            AddColumns(GetType(Decimal), "building_rest", "building_sum")
            AddColumns(GetType(String), "city")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "name")
            ' number is a Long, so it holds values above Integer.MaxValue (2,147,483,647). An
            ' Integer passed to the setter is widened by its Long parameter.
            AddColumns(GetType(Long), "number")
            ' fulladdress is its own column with its own property. It is set independently of
            ' address, city, province and post_index.
            AddColumns(GetType(String), "post_index", "province", "fulladdress")
        End Sub

        Public Function NewBuildingRow() As BuildingRow
            ' The cast succeeds because NewRowFromBuilder below builds a BuildingRow. The result
            ' is detached until it is added to Rows.
            Return CType(Me.NewRow(), BuildingRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New BuildingRow(builder)
        End Function
    End Class

    Public Class BuildingRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property address() As String
            Get
                Return GetValue(Of String)("address")
            End Get
            Set(ByVal value As String)
                Me("address") = value
            End Set
        End Property

        Public Property building_id() As Guid
            Get
                Return GetValue(Of Guid)("building_id")
            End Get
            Set(ByVal value As Guid)
                Me("building_id") = value
            End Set
        End Property

        Public Property city() As String
            Get
                Return GetValue(Of String)("city")
            End Get
            Set(ByVal value As String)
                Me("city") = value
            End Set
        End Property

        Public Property fulladdress() As String
            Get
                Return GetValue(Of String)("fulladdress")
            End Get
            Set(ByVal value As String)
                Me("fulladdress") = value
            End Set
        End Property

        Public Property number() As Long
            Get
                Return GetValue(Of Long)("number")
            End Get
            Set(ByVal value As Long)
                ' The Long is boxed and stored through the DataRow indexer. Clearing number to
                ' DBNull needs an indexer write, because the typed setter only takes a Long.
                Me("number") = value
            End Set
        End Property

        Public Property post_index() As String
            Get
                Return GetValue(Of String)("post_index")
            End Get
            Set(ByVal value As String)
                Me("post_index") = value
            End Set
        End Property

        Public Property province() As String
            Get
                Return GetValue(Of String)("province")
            End Get
            Set(ByVal value As String)
                Me("province") = value
            End Set
        End Property
    End Class
End Class
