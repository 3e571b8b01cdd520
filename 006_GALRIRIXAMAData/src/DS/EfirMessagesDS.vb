' Defines a typed DataSet for message records carrying a debtor_id: one EfirMessagesDataTable of
' nine columns, helpers to create and attach EfirMessagesRow objects, and a row class with eight
' typed properties. Null checks cover the three String columns. A row must be created by
' NewEfirMessagesRow, so that NewRowFromBuilder gives it the right type, filled through the
' properties, and only then attached with AddEfirMessagesRow.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the EfirMessages table.</summary>
Public Class EfirMessagesDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("EfirMessagesDS")
        Me.Tables.Add(New EfirMessagesDataTable())
    End Sub

    Public ReadOnly Property EfirMessages() As EfirMessagesDataTable
        Get
            Return CType(Me.Tables("EfirMessages"), EfirMessagesDataTable)
        End Get
    End Property

    Public Class EfirMessagesDataTable
        Inherits TypedDataTable(Of EfirMessagesRow)

        Public Sub New()
            MyBase.New("EfirMessages")
            AddColumns(GetType(String), "body")
            AddColumns(GetType(Guid), "debtor_id")
            ' is_added_appointment has no typed property, unlike is_added_outcome, so it is read
            ' and written only through the indexer.
            AddColumns(GetType(Boolean), "is_added_appointment", "is_added_outcome")
            AddColumns(GetType(String), "message_number", "message_type")
            AddColumns(GetType(DateTime), "publish_date")
            AddColumns(GetType(Integer), "revision")
            ' message_id holds an Integer while message_number holds a String. Comparing the two
            ' relies on a conversion, which Option Strict Off lets happen implicitly.
            AddColumns(GetType(Integer), "message_id")
        End Sub

        Public Function NewEfirMessagesRow() As EfirMessagesRow
            ' The cast holds because NewRow creates the row through the override below. The new
            ' row is detached.
            Return CType(Me.NewRow(), EfirMessagesRow)
        End Function

        Public Sub AddEfirMessagesRow(ByVal row As EfirMessagesRow)
            ' Rows.Add applies constraints and throws if the row is already attached to a table.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New EfirMessagesRow(builder)
        End Function
    End Class

    Public Class EfirMessagesRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property body() As String
            Get
                Return GetValue(Of String)("body")
            End Get
            Set(ByVal value As String)
                Me("body") = value
            End Set
        End Property

        Public Property debtor_id() As Guid
            Get
                Return GetValue(Of Guid)("debtor_id")
            End Get
            Set(ByVal value As Guid)
                Me("debtor_id") = value
            End Set
        End Property

        Public Property is_added_outcome() As Boolean
            Get
                Return GetValue(Of Boolean)("is_added_outcome")
            End Get
            Set(ByVal value As Boolean)
                Me("is_added_outcome") = value
            End Set
        End Property

        Public Property message_id() As Integer
            Get
                Return GetValue(Of Integer)("message_id")
            End Get
            Set(ByVal value As Integer)
                Me("message_id") = value
            End Set
        End Property

        Public Property message_number() As String
            Get
                Return GetValue(Of String)("message_number")
            End Get
            Set(ByVal value As String)
                Me("message_number") = value
            End Set
        End Property

        Public Property message_type() As String
            Get
                Return GetValue(Of String)("message_type")
            End Get
            Set(ByVal value As String)
                Me("message_type") = value
            End Set
        End Property

        Public Property publish_date() As DateTime
            Get
                ' No IsNull check exists for publish_date, debtor_id, revision or message_id.
                ' Callers test those columns for DBNull with DataRow.IsNull by name.
                Return GetValue(Of DateTime)("publish_date")
            End Get
            Set(ByVal value As DateTime)
                Me("publish_date") = value
            End Set
        End Property

        Public Property revision() As Integer
            Get
                Return GetValue(Of Integer)("revision")
            End Get
            Set(ByVal value As Integer)
                Me("revision") = value
            End Set
        End Property

        ''' <summary>
        ''' Test these before reading the matching String property whenever the column may hold
        ''' DBNull.
        ''' </summary>
        Public Function IsbodyNull() As Boolean
            Return Me.IsNull("body")
        End Function

        Public Function Ismessage_numberNull() As Boolean
            Return Me.IsNull("message_number")
        End Function

        Public Function Ismessage_typeNull() As Boolean
            Return Me.IsNull("message_type")
        End Function
    End Class
End Class
