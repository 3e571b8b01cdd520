' Holds user messages in one table of eleven columns, each with a typed property on MessagesRow,
' unlike most sibling sets. A message points at the object it concerns through object_id,
' object_type and object_date, and at its user through user_id. is_deleted is an ordinary column,
' so marking a message deleted leaves its row in the table. Rows come from NewMessagesRow and join
' through AddMessagesRow.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Messages table.</summary>
Public Class MessagesDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("MessagesDS")
        Me.Tables.Add(New MessagesDataTable())
    End Sub

    Public ReadOnly Property Messages() As MessagesDataTable
        Get
            Return CType(Me.Tables("Messages"), MessagesDataTable)
        End Get
    End Property

    Public Class MessagesDataTable
        Inherits TypedDataTable(Of MessagesRow)

        Public Sub New()
            MyBase.New("Messages")
            AddColumns(GetType(DateTime), "date_created")
            AddColumns(GetType(Boolean), "is_deleted", "is_readed")
            AddColumns(GetType(Guid), "message_id")
            AddColumns(GetType(DateTime), "object_date")
            AddColumns(GetType(Guid), "object_id")
            AddColumns(GetType(Integer), "object_type")
            ' reference_id is a String while every other id here is a Guid, so it can hold values
            ' that are not Guids.
            AddColumns(GetType(String), "reference_id", "title")
            ' type and object_type are both Integer codes, and this set gives neither of them
            ' named values.
            AddColumns(GetType(Integer), "type")
            AddColumns(GetType(Guid), "user_id")
        End Sub

        Public Function NewMessagesRow() As MessagesRow
            Return CType(Me.NewRow(), MessagesRow)
        End Function

        Public Sub AddMessagesRow(ByVal row As MessagesRow)
            ' Rows.Add raises the table's RowChanging and RowChanged events, so handlers on the
            ' table see the message from this call on.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' NewRow is routed through this override, so the CType in NewMessagesRow always
            ' receives a MessagesRow.
            Return New MessagesRow(builder)
        End Function
    End Class

    Public Class MessagesRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property date_created() As DateTime
            Get
                ' DateTime is a value type, and MessagesRow has no null helpers at all. Callers
                ' must test IsNull with the column name before reading any column that may be
                ' DBNull.
                Return GetValue(Of DateTime)("date_created")
            End Get
            Set(ByVal value As DateTime)
                Me("date_created") = value
            End Set
        End Property

        Public Property is_deleted() As Boolean
            Get
                Return GetValue(Of Boolean)("is_deleted")
            End Get
            Set(ByVal value As Boolean)
                ' Setting this flag changes only the column. The row itself leaves the table only
                ' through Rows.Remove or Delete.
                Me("is_deleted") = value
            End Set
        End Property

        Public Property is_readed() As Boolean
            Get
                Return GetValue(Of Boolean)("is_readed")
            End Get
            Set(ByVal value As Boolean)
                ' The property name keeps the column's spelling, since the row indexer matches
                ' names exactly.
                Me("is_readed") = value
            End Set
        End Property

        Public Property message_id() As Guid
            Get
                Return GetValue(Of Guid)("message_id")
            End Get
            Set(ByVal value As Guid)
                Me("message_id") = value
            End Set
        End Property

        Public Property object_date() As DateTime
            Get
                Return GetValue(Of DateTime)("object_date")
            End Get
            Set(ByVal value As DateTime)
                ' object_date is a column of its own, separate from date_created, so the two can
                ' differ for one message.
                Me("object_date") = value
            End Set
        End Property

        Public Property object_id() As Guid
            Get
                Return GetValue(Of Guid)("object_id")
            End Get
            Set(ByVal value As Guid)
                Me("object_id") = value
            End Set
        End Property

        Public Property object_type() As Integer
            Get
                Return GetValue(Of Integer)("object_type")
            End Get
            Set(ByVal value As Integer)
                ' object_type tells what kind of object object_id refers to. It is stored
                ' separately from type, so the two must be set independently.
                Me("object_type") = value
            End Set
        End Property

        Public Property reference_id() As String
            Get
                Return GetValue(Of String)("reference_id")
            End Get
            Set(ByVal value As String)
                Me("reference_id") = value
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

        Public Property type() As Integer
            Get
                Return GetValue(Of Integer)("type")
            End Get
            Set(ByVal value As Integer)
                Me("type") = value
            End Set
        End Property

        Public Property user_id() As Guid
            Get
                Return GetValue(Of Guid)("user_id")
            End Get
            Set(ByVal value As Guid)
                ' user_id is a Guid like the other ids, and nothing here checks that it names an
                ' existing user.
                Me("user_id") = value
            End Set
        End Property
    End Class
End Class
