' Defines a DataSet with one Worker table whose rows become WorkerRow objects through the
' NewRowFromBuilder override. The table exposes nine columns as DataColumn properties, WorkerRow
' gives typed access to ten, and every other column is read by name through the row indexer. Date
' properties throw while their column is DBNull, so Isdate_notificationNull and Isorder_dateNull
' guard them. String properties read DBNull as String.Empty.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Worker table.</summary>
Public Class WorkerDS
    Inherits DataSet

    Public Sub New()
        MyBase.New("WorkerDS")
        Me.Tables.Add(New WorkerDataTable())
    End Sub

    Public ReadOnly Property Worker() As WorkerDataTable
        Get
            Return CType(Me.Tables("Worker"), WorkerDataTable)
        End Get
    End Property

    Public Class WorkerDataTable
        Inherits TypedDataTable(Of WorkerRow)

        ''' <summary>
        ''' Creates eighteen columns in this order, so ordinal 0 is contact_id and 17 is
        ''' procedurename; names must stay unique in the table, since adding a duplicate column name
        ''' throws DuplicateNameException.
        ''' </summary>
        Public Sub New()
            MyBase.New("Worker")
            AddColumns(GetType(Guid), "contact_id")
            AddColumns(GetType(DateTime), "date_notification")
            AddColumns(GetType(Guid), "deptor_id")
            AddColumns(GetType(Boolean), "is_member_assembly")
            AddColumns(GetType(DateTime), "order_date")
            AddColumns(GetType(String), "order_number", "position", "snils")
            AddColumns(GetType(Guid), "worker_id")
            AddColumns(GetType(String), "a_address", "city")
            AddColumns(GetType(Boolean), "fired")
            ' These six string columns close the list, and of them only firstname, lastname,
            ' middlename and procedurename have typed properties on WorkerRow.
            AddColumns(GetType(String), "firstname", "lastname", "middlename", "post_index", "region1", "procedurename")
        End Sub

        ''' <summary>
        ''' Each column property looks its column up by name on every call instead of holding a
        ''' field, so it works on any table instance built with these names and returns Nothing if
        ''' the name is absent.
        ''' </summary>
        Public ReadOnly Property contact_idColumn() As DataColumn
            Get
                Return Me.Columns("contact_id")
            End Get
        End Property

        Public ReadOnly Property date_notificationColumn() As DataColumn
            Get
                Return Me.Columns("date_notification")
            End Get
        End Property

        Public ReadOnly Property deptor_idColumn() As DataColumn
            Get
                Return Me.Columns("deptor_id")
            End Get
        End Property

        Public ReadOnly Property is_member_assemblyColumn() As DataColumn
            Get
                Return Me.Columns("is_member_assembly")
            End Get
        End Property

        Public ReadOnly Property order_dateColumn() As DataColumn
            Get
                Return Me.Columns("order_date")
            End Get
        End Property

        Public ReadOnly Property order_numberColumn() As DataColumn
            Get
                Return Me.Columns("order_number")
            End Get
        End Property

        Public ReadOnly Property positionColumn() As DataColumn
            Get
                Return Me.Columns("position")
            End Get
        End Property

        Public ReadOnly Property snilsColumn() As DataColumn
            Get
                Return Me.Columns("snils")
            End Get
        End Property

        Public ReadOnly Property worker_idColumn() As DataColumn
            Get
                Return Me.Columns("worker_id")
            End Get
        End Property

        ''' <summary>
        ''' Returns a detached row whose columns are all DBNull; the row joins the table only once
        ''' it is added to Rows.
        ''' </summary>
        Public Function NewWorkerRow() As WorkerRow
            Return CType(Me.NewRow(), WorkerRow)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New WorkerRow(builder)
        End Function
    End Class

    Public Class WorkerRow
        Inherits TypedDataRow

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property date_notification() As DateTime
            Get
                ' Throws StrongTypingException when no notification date is stored, so call
                ' Isdate_notificationNull first.
                Return GetValue(Of DateTime)("date_notification")
            End Get
            Set(ByVal value As DateTime)
                Me("date_notification") = value
            End Set
        End Property

        ''' <summary>
        ''' The column has no False default, so a fired flag that was never set throws here instead
        ''' of reading False.
        ''' </summary>
        Public Property fired() As Boolean
            Get
                Return GetValue(Of Boolean)("fired")
            End Get
            Set(ByVal value As Boolean)
                Me("fired") = value
            End Set
        End Property

        ''' <summary>
        ''' Name getters return String.Empty for DBNull, so a worker with no middlename reads as an
        ''' empty string rather than failing.
        ''' </summary>
        Public Property firstname() As String
            Get
                Return GetValue(Of String)("firstname")
            End Get
            Set(ByVal value As String)
                Me("firstname") = value
            End Set
        End Property

        Public Property lastname() As String
            Get
                Return GetValue(Of String)("lastname")
            End Get
            Set(ByVal value As String)
                Me("lastname") = value
            End Set
        End Property

        Public Property middlename() As String
            Get
                Return GetValue(Of String)("middlename")
            End Get
            Set(ByVal value As String)
                Me("middlename") = value
            End Set
        End Property

        ''' <summary>
        ''' Guard with Isorder_dateNull, because like date_notification this throws when the date is
        ''' DBNull.
        ''' </summary>
        Public Property order_date() As DateTime
            Get
                Return GetValue(Of DateTime)("order_date")
            End Get
            Set(ByVal value As DateTime)
                Me("order_date") = value
            End Set
        End Property

        Public Property order_number() As String
            Get
                Return GetValue(Of String)("order_number")
            End Get
            Set(ByVal value As String)
                Me("order_number") = value
            End Set
        End Property

        Public Property position() As String
            Get
                Return GetValue(Of String)("position")
            End Get
            Set(ByVal value As String)
                Me("position") = value
            End Set
        End Property

        Public Property procedurename() As String
            Get
                Return GetValue(Of String)("procedurename")
            End Get
            Set(ByVal value As String)
                Me("procedurename") = value
            End Set
        End Property

        ''' <summary>
        ''' worker_id is a Guid and throws while DBNull, so a new row must have it set before this
        ''' is read.
        ''' </summary>
        Public Property worker_id() As Guid
            Get
                Return GetValue(Of Guid)("worker_id")
            End Get
            Set(ByVal value As Guid)
                Me("worker_id") = value
            End Set
        End Property

        ''' <summary>
        ''' These two are the only null checks on the row; fired, worker_id and the other non-string
        ''' properties throw on DBNull without a helper.
        ''' </summary>
        Public Function Isdate_notificationNull() As Boolean
            Return Me.IsNull("date_notification")
        End Function

        Public Function Isorder_dateNull() As Boolean
            Return Me.IsNull("order_date")
        End Function
    End Class
End Class
