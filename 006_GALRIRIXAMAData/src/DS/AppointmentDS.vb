' Holds Appointments rows: a dated entry, optionally with an end date, tied to a debtor and
' optionally to a manproc, with assignee, author, priority, status, type, tag, notes, history text
' and the fields used to mirror it to a Google Calendar event. The DataSet is named
' "AppointmentDS", but its one table is named "Appointments", and the Appointments property looks
' it up by that name. Callers create rows with NewAppointmentsRow, fill them and attach them with
' AddAppointmentsRow; NewRowFromBuilder makes that cast valid. Nine Is...Null checks cover the
' columns that may be empty, and Setmanproc_idNull is the only way offered to clear a value back
' to DBNull.
Option Strict Off
Option Explicit On

'''<summary>Typed DataSet of the Appointment table.</summary>
Public Class AppointmentDS
    Inherits DataSet

    ''' <summary>
    ''' The DataSet name and the table name differ; code that refers to the table by name must use
    ''' "Appointments".
    ''' </summary>
    Public Sub New()
        MyBase.New("AppointmentDS")
        Me.Tables.Add(New AppointmentsDataTable())
    End Sub

    Public ReadOnly Property Appointments() As AppointmentsDataTable
        Get
            ' Returns Nothing if no table named "Appointments" is present, and CType passes that
            ' Nothing through unchanged.
            Return CType(Me.Tables("Appointments"), AppointmentsDataTable)
        End Get
    End Property

    Public Class AppointmentsDataTable
        Inherits TypedDataTable(Of AppointmentsRow)

        ''' <summary>
        ''' Column declarations are grouped by type rather than by meaning; each name given here
        ''' must match the string used by the matching row property.
        ''' </summary>
        Public Sub New()
            MyBase.New("Appointments")
            AddColumns(GetType(String), "address")
            AddColumns(GetType(DateTime), "appointment_date", "appointment_end_date")
            ' Four Guid columns from one call; assignee_id and author_id have null checks, while
            ' appointment_id and debtor_id do not.
            AddColumns(GetType(Guid), "appointment_id", "assignee_id", "author_id", "debtor_id")
            AddColumns(GetType(String), "debtor_name", "description")
            AddColumns(GetType(Boolean), "done")
            AddColumns(GetType(String), "google_event_id", "hearing_place", "histories")
            AddColumns(GetType(Boolean), "is_unread")
            AddColumns(GetType(String), "law_text")
            AddColumns(GetType(Guid), "manproc_id")
            AddColumns(GetType(String), "notes")
            AddColumns(GetType(Integer), "priority")
            AddColumns(GetType(Guid), "ref_id")
            AddColumns(GetType(Boolean), "send_to_google_calendar")
            AddColumns(GetType(String), "short_description")
            ' tag, task_status and type are Integer columns; task_status and type can be tested
            ' for DBNull, and tag cannot.
            AddColumns(GetType(Integer), "tag", "task_status", "type")
            AddColumns(GetType(DateTime), "updated_date")
            AddColumns(GetType(String), "url")
        End Sub

        ''' <summary>
        ''' The returned row is Detached until AddAppointmentsRow, so its values are not part of the
        ''' table yet.
        ''' </summary>
        Public Function NewAppointmentsRow() As AppointmentsRow
            Return CType(Me.NewRow(), AppointmentsRow)
        End Function

        Public Sub AddAppointmentsRow(ByVal row As AppointmentsRow)
            ' Attaching sets RowState to Added; passing a row from another table, or one already
            ' added, throws ArgumentException.
            Me.Rows.Add(row)
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Lets NewRow return an AppointmentsRow, which NewAppointmentsRow depends on.
            Return New AppointmentsRow(builder)
        End Function
    End Class

    Public Class AppointmentsRow
        Inherits TypedDataRow

        ''' <summary>
        ''' Friend, so outside the assembly rows come only from the table.
        ''' </summary>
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

        ''' <summary>
        ''' appointment_date has no null check; appointment_end_date does, so an appointment may
        ''' carry only a start.
        ''' </summary>
        Public Property appointment_date() As DateTime
            Get
                Return GetValue(Of DateTime)("appointment_date")
            End Get
            Set(ByVal value As DateTime)
                Me("appointment_date") = value
            End Set
        End Property

        Public Property appointment_end_date() As DateTime
            Get
                Return GetValue(Of DateTime)("appointment_end_date")
            End Get
            Set(ByVal value As DateTime)
                Me("appointment_end_date") = value
            End Set
        End Property

        Public Property appointment_id() As Guid
            Get
                Return GetValue(Of Guid)("appointment_id")
            End Get
            Set(ByVal value As Guid)
                Me("appointment_id") = value
            End Set
        End Property

        Public Property assignee_id() As Guid
            Get
                Return GetValue(Of Guid)("assignee_id")
            End Get
            Set(ByVal value As Guid)
                Me("assignee_id") = value
            End Set
        End Property

        Public Property author_id() As Guid
            Get
                Return GetValue(Of Guid)("author_id")
            End Get
            Set(ByVal value As Guid)
                Me("author_id") = value
            End Set
        End Property

        ''' <summary>
        ''' debtor_id has no null check; when its column may hold DBNull, read it through the
        ''' indexer.
        ''' </summary>
        Public Property debtor_id() As Guid
            Get
                Return GetValue(Of Guid)("debtor_id")
            End Get
            Set(ByVal value As Guid)
                Me("debtor_id") = value
            End Set
        End Property

        Public Property debtor_name() As String
            Get
                Return GetValue(Of String)("debtor_name")
            End Get
            Set(ByVal value As String)
                Me("debtor_name") = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return GetValue(Of String)("description")
            End Get
            Set(ByVal value As String)
                Me("description") = value
            End Set
        End Property

        Public Property done() As Boolean
            Get
                Return GetValue(Of Boolean)("done")
            End Get
            Set(ByVal value As Boolean)
                Me("done") = value
            End Set
        End Property

        ''' <summary>
        ''' google_event_id and send_to_google_calendar are plain columns; nothing in this class
        ''' syncs them with each other.
        ''' </summary>
        Public Property google_event_id() As String
            Get
                Return GetValue(Of String)("google_event_id")
            End Get
            Set(ByVal value As String)
                Me("google_event_id") = value
            End Set
        End Property

        Public Property hearing_place() As String
            Get
                Return GetValue(Of String)("hearing_place")
            End Get
            Set(ByVal value As String)
                Me("hearing_place") = value
            End Set
        End Property

        Public Property histories() As String
            Get
                Return GetValue(Of String)("histories")
            End Get
            Set(ByVal value As String)
                Me("histories") = value
            End Set
        End Property

        ''' <summary>
        ''' Like done and send_to_google_calendar, is_unread is a Boolean with no null check here.
        ''' </summary>
        Public Property is_unread() As Boolean
            Get
                Return GetValue(Of Boolean)("is_unread")
            End Get
            Set(ByVal value As Boolean)
                Me("is_unread") = value
            End Set
        End Property

        Public Property law_text() As String
            Get
                Return GetValue(Of String)("law_text")
            End Get
            Set(ByVal value As String)
                Me("law_text") = value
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

        Public Property notes() As String
            Get
                Return GetValue(Of String)("notes")
            End Get
            Set(ByVal value As String)
                Me("notes") = value
            End Set
        End Property

        Public Property priority() As Integer
            Get
                Return GetValue(Of Integer)("priority")
            End Get
            Set(ByVal value As Integer)
                Me("priority") = value
            End Set
        End Property

        Public Property ref_id() As Guid
            Get
                Return GetValue(Of Guid)("ref_id")
            End Get
            Set(ByVal value As Guid)
                Me("ref_id") = value
            End Set
        End Property

        Public Property send_to_google_calendar() As Boolean
            Get
                Return GetValue(Of Boolean)("send_to_google_calendar")
            End Get
            Set(ByVal value As Boolean)
                Me("send_to_google_calendar") = value
            End Set
        End Property

        Public Property short_description() As String
            Get
                Return GetValue(Of String)("short_description")
            End Get
            Set(ByVal value As String)
                Me("short_description") = value
            End Set
        End Property

        Public Property tag() As Integer
            Get
                Return GetValue(Of Integer)("tag")
            End Get
            Set(ByVal value As Integer)
                Me("tag") = value
            End Set
        End Property

        Public Property task_status() As Integer
            Get
                Return GetValue(Of Integer)("task_status")
            End Get
            Set(ByVal value As Integer)
                Me("task_status") = value
            End Set
        End Property

        ''' <summary>
        ''' Returns the raw Integer; IstypeNull tells a NULL type apart from a stored value.
        ''' </summary>
        Public Property type() As Integer
            Get
                Return GetValue(Of Integer)("type")
            End Get
            Set(ByVal value As Integer)
                Me("type") = value
            End Set
        End Property

        Public Property updated_date() As DateTime
            Get
                Return GetValue(Of DateTime)("updated_date")
            End Get
            Set(ByVal value As DateTime)
                Me("updated_date") = value
            End Set
        End Property

        Public Property url() As String
            Get
                Return GetValue(Of String)("url")
            End Get
            Set(ByVal value As String)
                Me("url") = value
            End Set
        End Property

        ''' <summary>
        ''' Each check reads DataRow.IsNull by column name; a row returned by NewAppointmentsRow
        ''' reports True for any column whose default is DBNull.
        ''' </summary>
        Public Function Isappointment_end_dateNull() As Boolean
            Return Me.IsNull("appointment_end_date")
        End Function

        Public Function Isassignee_idNull() As Boolean
            Return Me.IsNull("assignee_id")
        End Function

        Public Function Isauthor_idNull() As Boolean
            Return Me.IsNull("author_id")
        End Function

        Public Function Ishearing_placeNull() As Boolean
            Return Me.IsNull("hearing_place")
        End Function

        Public Function Ismanproc_idNull() As Boolean
            Return Me.IsNull("manproc_id")
        End Function

        Public Function Isref_idNull() As Boolean
            Return Me.IsNull("ref_id")
        End Function

        Public Function Istask_statusNull() As Boolean
            Return Me.IsNull("task_status")
        End Function

        Public Function IstypeNull() As Boolean
            Return Me.IsNull("type")
        End Function

        Public Function Isupdated_dateNull() As Boolean
            Return Me.IsNull("updated_date")
        End Function

        ''' <summary>
        ''' Convert.DBNull equals DBNull.Value; for example, on an Unchanged row holding a
        ''' manproc_id, this makes Ismanproc_idNull True and RowState Modified, while the old Guid
        ''' remains in the Original version.
        ''' </summary>
        Public Sub Setmanproc_idNull()
            Me("manproc_id") = Global.System.Convert.DBNull
        End Sub
    End Class
End Class
