' Holds AssemblyRepresentative rows in a DataSet with one typed table keyed on repr_id. The
' DataSet constructor builds the AssemblyRepresentativeDataTable, which declares every column and
' the key. The table's NewRowFromBuilder override makes every row it creates an
' AssemblyRepresentativeRow. Row properties read through GetValue(Of T) and write through the
' DataRow string indexer. NewAssemblyRepresentativeRow returns a detached row, and that row joins
' the table only through Rows.Add, which is where the key is enforced.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the AssemblyRepresentative table.</summary>
Public Class AssemblyRepresentativeDS
    Inherits DataSet

    Public Sub New()
        ' The name given here becomes DataSetName, which ADO.NET uses as the root element when the
        ' set is written as XML.
        MyBase.New("AssemblyRepresentativeDS")
        Me.Tables.Add(New AssemblyRepresentativeDataTable())
    End Sub

    Public ReadOnly Property AssemblyRepresentative() As AssemblyRepresentativeDataTable
        Get
            ' The table is looked up by the name passed to the table's base constructor. If that
            ' name changes in only one of the two places, Tables returns Nothing and the cast
            ' yields Nothing instead of failing here.
            Return CType(Me.Tables("AssemblyRepresentative"), AssemblyRepresentativeDataTable)
        End Get
    End Property

    Public Class AssemblyRepresentativeDataTable
        Inherits TypedDataTable(Of AssemblyRepresentativeRow)

        Public Sub New()
            MyBase.New("AssemblyRepresentative")
            ' Columns are declared in groups by type. Each name must match the string used by the
            ' row properties below, because they look columns up by name at run time and the
            ' DataRow indexer in each setter throws ArgumentException for an unknown name.
            AddColumns(GetType(String), "address", "custom_status", "document")
            ' is_default has no typed property on the row, so code reaches it by column name.
            AddColumns(GetType(Boolean), "is_default")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "name", "party_name", "passport")
            AddColumns(GetType(Guid), "repr_id")
            AddColumns(GetType(Integer), "status")
            AddColumns(GetType(Boolean), "_canvote")
            AddColumns(GetType(Guid), "contact_id")
            ' Setting the primary key makes repr_id unique and non-null. Rows.Add therefore throws
            ' ConstraintException on a duplicate repr_id and NoNullAllowedException when repr_id
            ' was left unset. It also makes Rows.Find by repr_id possible.
            Me.PrimaryKey = New DataColumn() {Me.Columns("repr_id")}
        End Sub

        Public Function NewAssemblyRepresentativeRow() As AssemblyRepresentativeRow
            ' The cast holds only because NewRowFromBuilder below returns the typed row. The row
            ' stays detached until it is passed to Rows.Add, and this table has no Add helper of
            ' its own.
            Return CType(Me.NewRow(), AssemblyRepresentativeRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' ADO.NET calls this from NewRow and when it fills or loads rows, so every row held by
            ' this table is an AssemblyRepresentativeRow.
            Return New AssemblyRepresentativeRow(builder)
        End Function
    End Class

    Public Class AssemblyRepresentativeRow
        Inherits TypedDataRow

        ''' <summary>
        ''' DataRowBuilder cannot be created outside System.Data, so rows come only from the table's
        ''' NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property _canvote() As Boolean
            Get
                Return GetValue(Of Boolean)("_canvote")
            End Get
            Set(ByVal value As Boolean)
                ' The value is boxed and stored through the DataRow indexer, which checks the
                ' column's type and constraints at the moment of assignment.
                Me("_canvote") = value
            End Set
        End Property

        Public Property address() As String
            Get
                Return GetValue(Of String)("address")
            End Get
            Set(ByVal value As String)
                Me("address") = value
            End Set
        End Property

        Public Property contact_id() As Guid
            Get
                Return GetValue(Of Guid)("contact_id")
            End Get
            Set(ByVal value As Guid)
                Me("contact_id") = value
            End Set
        End Property

        Public Property custom_status() As String
            Get
                Return GetValue(Of String)("custom_status")
            End Get
            Set(ByVal value As String)
                Me("custom_status") = value
            End Set
        End Property

        Public Property document() As String
            Get
                Return GetValue(Of String)("document")
            End Get
            Set(ByVal value As String)
                Me("document") = value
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

        Public Property name() As String
            Get
                Return GetValue(Of String)("name")
            End Get
            Set(ByVal value As String)
                Me("name") = value
            End Set
        End Property

        Public Property party_name() As String
            Get
                Return GetValue(Of String)("party_name")
            End Get
            Set(ByVal value As String)
                Me("party_name") = value
            End Set
        End Property

        Public Property passport() As String
            Get
                Return GetValue(Of String)("passport")
            End Get
            Set(ByVal value As String)
                Me("passport") = value
            End Set
        End Property

        Public Property repr_id() As Guid
            Get
                Return GetValue(Of Guid)("repr_id")
            End Get
            Set(ByVal value As Guid)
                ' On a row already in the table, a new repr_id is checked against the key at once,
                ' so assigning another row's id throws ConstraintException.
                Me("repr_id") = value
            End Set
        End Property

        Public Property status() As Integer
            Get
                Return GetValue(Of Integer)("status")
            End Get
            Set(ByVal value As Integer)
                Me("status") = value
            End Set
        End Property

        Public Function IsdocumentNull() As Boolean
            ' Lets callers tell a stored DBNull from a real value before they use the typed
            ' document getter.
            Return Me.IsNull("document")
        End Function

        Public Function Isparty_nameNull() As Boolean
            ' party_name can be DBNull after a load or after a write through the indexer, so
            ' callers test this before using the String getter.
            Return Me.IsNull("party_name")
        End Function

        Public Function IsstatusNull() As Boolean
            ' status is a value-type column, so its typed setter cannot store null. This check is
            ' how callers find a status that was never given.
            Return Me.IsNull("status")
        End Function
    End Class
End Class
