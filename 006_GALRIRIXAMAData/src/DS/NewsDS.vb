' Defines the News table: title, content, an active_to date, is_important and is_voting flags and
' a news_id key, all six with typed properties. NewNewsRow builds new items, which become part of
' the table only after AddNewsRow. NewRow returns a NewsRow because the framework calls
' NewRowFromBuilder.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the News table.</summary>
Public Class NewsDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("NewsDS")
        Me.Tables.Add(New NewsDataTable())
    End Sub

    Public ReadOnly Property News() As NewsDataTable
        Get
            Return CType(Me.Tables("News"), NewsDataTable)
        End Get
    End Property

    Public Class NewsDataTable
        Inherits TypedDataTable(Of NewsRow)

        Public Sub New()
            MyBase.New("News")
            ' active_to is the only date column, and nothing in this table compares it to the
            ' current time.
            AddColumns(GetType(DateTime), "active_to")
            AddColumns(GetType(String), "content")
            AddColumns(GetType(Boolean), "is_important", "is_voting")
            AddColumns(GetType(Guid), "news_id")
            AddColumns(GetType(String), "title")
        End Sub

        Public Function NewNewsRow() As NewsRow
            Return CType(Me.NewRow(), NewsRow)
        End Function

        Public Sub AddNewsRow(ByVal row As NewsRow)
            ' Rows.Add raises RowChanging and RowChanged, and it throws if the row is already in a
            ' table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable.NewRow calls this override, so the CType in NewNewsRow always gets a
            ' NewsRow.
            Return New NewsRow(builder)
        End Function
    End Class

    Public Class NewsRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property active_to() As DateTime
            Get
                ' active_to is a DateTime with no null helper, so test IsNull on the column before
                ' this getter when the value may be DBNull.
                Return GetValue(Of DateTime)("active_to")
            End Get
            Set(ByVal value As DateTime)
                Me("active_to") = value
            End Set
        End Property

        Public Property content() As String
            Get
                Return GetValue(Of String)("content")
            End Get
            Set(ByVal value As String)
                Me("content") = value
            End Set
        End Property

        Public Property is_important() As Boolean
            Get
                Return GetValue(Of Boolean)("is_important")
            End Get
            Set(ByVal value As Boolean)
                ' is_important and is_voting are separate flags, so one item can be both important
                ' and a vote at once.
                Me("is_important") = value
            End Set
        End Property

        Public Property is_voting() As Boolean
            Get
                Return GetValue(Of Boolean)("is_voting")
            End Get
            Set(ByVal value As Boolean)
                Me("is_voting") = value
            End Set
        End Property

        Public Property news_id() As Guid
            Get
                ' news_id is the only Guid here, and no key is declared on it, so the table itself
                ' does not reject duplicate ids.
                Return GetValue(Of Guid)("news_id")
            End Get
            Set(ByVal value As Guid)
                Me("news_id") = value
            End Set
        End Property

        Public Property title() As String
            Get
                Return GetValue(Of String)("title")
            End Get
            Set(ByVal value As String)
                Me("title") = value
            End Set
        End Property
    End Class
End Class
