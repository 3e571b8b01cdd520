' Holds AnalyticsQuery rows: a query's identifiers (inn, ogrn, name), its status, code and access
' level, its start and completion dates, its creator and a cache_file path. Unlike the action
' tables, this one also lets callers add rows: NewAnalyticsQueryRow creates a detached typed row,
' the caller fills its columns, and AddAnalyticsQueryRow attaches it. The creation must come from
' this same table, since the row keeps its table from the builder it was made with. IscodeNull,
' IsnameNull and Isuser_emailNull are the only null checks offered.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the AnalyticsQuery table.</summary>
Public Class AnalyticsQueryDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("AnalyticsQueryDS")
        Me.Tables.Add(New AnalyticsQueryDataTable())
    End Sub

    Public ReadOnly Property AnalyticsQuery() As AnalyticsQueryDataTable
        Get
            Return CType(Me.Tables("AnalyticsQuery"), AnalyticsQueryDataTable)
        End Get
    End Property

    Public Class AnalyticsQueryDataTable
        Inherits TypedDataTable(Of AnalyticsQueryRow)

        ''' <summary>
        ''' Two DateTime columns come from one call; date_start and date_complete get no null check
        ''' here.
        ''' </summary>
        Public Sub New()
            MyBase.New("AnalyticsQuery")
            AddColumns(GetType(Integer), "access")
            AddColumns(GetType(Guid), "analytics_query_id")
            AddColumns(GetType(String), "cache_file")
            AddColumns(GetType(Integer), "code")
            AddColumns(GetType(DateTime), "date_complete", "date_start")
            AddColumns(GetType(String), "inn", "name", "ogrn")
            AddColumns(GetType(Integer), "status")
            AddColumns(GetType(String), "type", "user_email")
            AddColumns(GetType(Guid), "user_id_creator")
        End Sub

        ''' <summary>
        ''' The CType succeeds only because NewRowFromBuilder returns an AnalyticsQueryRow; the new
        ''' row is Detached and holds the column defaults until it is added.
        ''' </summary>
        Public Function NewAnalyticsQueryRow() As AnalyticsQueryRow
            Return CType(Me.NewRow(), AnalyticsQueryRow)
        End Function

        ''' <summary>
        ''' Rows.Add sets RowState to Added and checks the table's constraints; it throws
        ''' ArgumentException if the row is already in this table or belongs to another table.
        ''' </summary>
        Public Sub AddAnalyticsQueryRow(ByVal row As AnalyticsQueryRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Supplies the row type that NewRow, and so NewAnalyticsQueryRow, returns.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New AnalyticsQueryRow(builder)
        End Function
    End Class

    Public Class AnalyticsQueryRow
        Inherits TypedDataRow

        ''' <summary>
        ''' Rows of this type are made only through the table, for example by NewAnalyticsQueryRow.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property access() As Integer
            Get
                Return GetValue(Of Integer)("access")
            End Get
            Set(ByVal value As Integer)
                Me("access") = value
            End Set
        End Property

        Public Property analytics_query_id() As Guid
            Get
                Return GetValue(Of Guid)("analytics_query_id")
            End Get
            Set(ByVal value As Guid)
                Me("analytics_query_id") = value
            End Set
        End Property

        Public Property cache_file() As String
            Get
                Return GetValue(Of String)("cache_file")
            End Get
            Set(ByVal value As String)
                Me("cache_file") = value
            End Set
        End Property

        Public Property code() As Integer
            Get
                Return GetValue(Of Integer)("code")
            End Get
            Set(ByVal value As Integer)
                Me("code") = value
            End Set
        End Property

        ''' <summary>
        ''' Reads and writes by column name; setting a value on a Detached row changes no RowState
        ''' until AddAnalyticsQueryRow attaches it.
        ''' </summary>
        Public Property date_complete() As DateTime
            Get
                Return GetValue(Of DateTime)("date_complete")
            End Get
            Set(ByVal value As DateTime)
                Me("date_complete") = value
            End Set
        End Property

        Public Property date_start() As DateTime
            Get
                Return GetValue(Of DateTime)("date_start")
            End Get
            Set(ByVal value As DateTime)
                Me("date_start") = value
            End Set
        End Property

        Public Property inn() As String
            Get
                Return GetValue(Of String)("inn")
            End Get
            Set(ByVal value As String)
                Me("inn") = value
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

        Public Property ogrn() As String
            Get
                Return GetValue(Of String)("ogrn")
            End Get
            Set(ByVal value As String)
                Me("ogrn") = value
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

        Public Property type() As String
            Get
                Return GetValue(Of String)("type")
            End Get
            Set(ByVal value As String)
                Me("type") = value
            End Set
        End Property

        Public Property user_email() As String
            Get
                Return GetValue(Of String)("user_email")
            End Get
            Set(ByVal value As String)
                Me("user_email") = value
            End Set
        End Property

        Public Property user_id_creator() As Guid
            Get
                Return GetValue(Of Guid)("user_id_creator")
            End Get
            Set(ByVal value As Guid)
                Me("user_id_creator") = value
            End Set
        End Property

        ''' <summary>
        ''' code is an Integer column, so a NULL code is seen only here, not through the code
        ''' getter.
        ''' </summary>
        Public Function IscodeNull() As Boolean
            Return Me.IsNull("code")
        End Function

        Public Function IsnameNull() As Boolean
            Return Me.IsNull("name")
        End Function

        Public Function Isuser_emailNull() As Boolean
            Return Me.IsNull("user_email")
        End Function
    End Class
End Class
