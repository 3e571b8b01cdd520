' Holds the status of an action within one manproc: whether it is done or hidden, whether its
' deadline was moved, its planned date and a document body. The DataSet constructor adds one
' table, and NewRowFromBuilder turns each of its rows into an ActionStatusRow with typed accessors
' over the named columns. Only planned_date offers a null check, so it is the one date that can be
' tested for DBNull before reading.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the ActionStatus table.</summary>
Public Class ActionStatusDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("ActionStatusDS")
        Me.Tables.Add(New ActionStatusDataTable())
    End Sub

    Public ReadOnly Property ActionStatus() As ActionStatusDataTable
        Get
            Return CType(Me.Tables("ActionStatus"), ActionStatusDataTable)
        End Get
    End Property

    Public Class ActionStatusDataTable
        Inherits TypedDataTable(Of ActionStatusRow)

        ''' <summary>
        ''' Declares done_date as a column, but ActionStatusRow gives it no property, so it is read
        ''' through the indexer; the last call adds three Boolean columns at once.
        ''' </summary>
        Public Sub New()
            MyBase.New("ActionStatus")
            AddColumns(GetType(Guid), "action_id")
            AddColumns(GetType(String), "document_body")
            AddColumns(GetType(DateTime), "done_date")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(DateTime), "planned_date")
            AddColumns(GetType(Boolean), "deadline_modified", "done_action", "is_hided")
        End Sub

        ''' <summary>
        ''' Needed so rows created by this table can be cast to ActionStatusRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New ActionStatusRow(builder)
        End Function
    End Class

    Public Class ActionStatusRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property action_id() As Guid
            Get
                Return GetValue(Of Guid)("action_id")
            End Get
            Set(ByVal value As Guid)
                Me("action_id") = value
            End Set
        End Property

        Public Property deadline_modified() As Boolean
            Get
                Return GetValue(Of Boolean)("deadline_modified")
            End Get
            Set(ByVal value As Boolean)
                Me("deadline_modified") = value
            End Set
        End Property

        Public Property document_body() As String
            Get
                Return GetValue(Of String)("document_body")
            End Get
            Set(ByVal value As String)
                Me("document_body") = value
            End Set
        End Property

        Public Property done_action() As Boolean
            Get
                Return GetValue(Of Boolean)("done_action")
            End Get
            Set(ByVal value As Boolean)
                Me("done_action") = value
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

        ''' <summary>
        ''' A DateTime cannot carry DBNull, so test Isplanned_dateNull first when the planned date
        ''' may be unset.
        ''' </summary>
        Public Property planned_date() As DateTime
            Get
                Return GetValue(Of DateTime)("planned_date")
            End Get
            Set(ByVal value As DateTime)
                Me("planned_date") = value
            End Set
        End Property

        ''' <summary>
        ''' Returns True for a row whose planned_date was loaded as NULL or never assigned a value.
        ''' </summary>
        Public Function Isplanned_dateNull() As Boolean
            Return Me.IsNull("planned_date")
        End Function
    End Class
End Class
