' Prepares the SQL commands used against the Appointments table and keeps each one in a public
' field for callers to run. The constructor passes the connection to the base class, maps the
' adapter's default table to Appointments, then calls one Init method per command. Apart from
' insert and update, the commands built there carry no parameters, so whoever runs them binds the
' values. GetDeleteActionsByManprocIdCommand instead makes a new command on each call, already
' bound to its manproc id.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common.Data
Imports System.Text

Namespace DAO
    Public Class AppointmentsDAO
        Inherits BaseDAO

#Region " Component Designer generated code "

        ''' <summary>
        ''' InitializeComponent runs first so the table mapping is in place before any command
        ''' exists. The Init calls after it each fill their own field and do not depend on one
        ''' another.
        ''' </summary>
        Public Sub New(ByRef connection As System.Data.IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
            InitSelectAllCommand()
            InitInsertCommand()
            InitSelectByIDCommand()
            InitSelectByActionIDCommand()
            InitSelectByManProcIDCommand()
            InitSelectByManProcAndPeriodCommand()
            InitUpdateCommand()
            InitUpdateIsReadCommand()
            InitUpdateSendToGoogleCalendarAllCommand()
            InitDeleteByIDCommand()
            Me.InitDeleteByActionIDCommand()
            Me.InitSelectByPeriodCommand()
            Me.InitUpdateTaskAuthorCommand()
            Me.InitUpdateTaskAssigneeCommand()
        End Sub

#End Region

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Overloads Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "Appointments")
        End Sub

        ''' <summary>
        ''' The column list and the VALUES list are both laid out four per line so they can be
        ''' checked side by side: six lines of four plus a final pair gives 26 columns and 26
        ''' markers. The ? markers carry no names, so the parameters below must stay in exactly this
        ''' column order. Adding a column means adding it at the same position in the list, the
        ''' markers and the parameters.
        ''' </summary>
        Private Sub InitInsertCommand()
            Dim sb As New StringBuilder()

            sb.Append("INSERT INTO Appointments(")
            sb.Append("appointment_id, author_id, debtor_id, manproc_id, ")
            sb.Append("appointment_date, short_description, description, done, ")
            sb.Append("law_text, notes, type, debtor_name, ")
            sb.Append("ref_id, priority, tag, google_event_id, ")
            sb.Append("send_to_google_calendar, appointment_end_date, updated_date, is_unread, ")
            sb.Append("url, address, hearing_place, task_status, ")
            sb.Append("histories, assignee_id")
            sb.Append(") VALUES (")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?, ?, ?, ")
            sb.Append("?, ?)")

            Me.InsertCommand = Me.CreateDbCommand(sb.ToString())

            ' One parameter per marker, in column order. Only google_event_id, url and address
            ' (255) and hearing_place (50) are given a size; the rest pass 0.
            InsertCommand.AddParameterWithoutValue("appointment_id", DbType.Guid, 0, "appointment_id")
            InsertCommand.AddParameterWithoutValue("author_id", DbType.Guid, 0, "author_id")
            InsertCommand.AddParameterWithoutValue("debtor_id", DbType.Guid, 0, "debtor_id")
            InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            InsertCommand.AddParameterWithoutValue("appointment_date", DbType.DateTime, 0, "appointment_date")
            InsertCommand.AddParameterWithoutValue("short_description", DbType.String, 0, "short_description")
            InsertCommand.AddParameterWithoutValue("description", DbType.String, 0, "description")
            InsertCommand.AddParameterWithoutValue("done", DbType.Boolean, 0, "done")
            InsertCommand.AddParameterWithoutValue("law_text", DbType.String, 0, "law_text")
            InsertCommand.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
            InsertCommand.AddParameterWithoutValue("type", DbType.Int32, 0, "type")
            InsertCommand.AddParameterWithoutValue("debtor_name", DbType.String, 0, "debtor_name")
            InsertCommand.AddParameterWithoutValue("ref_id", DbType.Guid, 0, "ref_id")
            InsertCommand.AddParameterWithoutValue("priority", DbType.Int32, 0, "priority")
            InsertCommand.AddParameterWithoutValue("tag", DbType.Int32, 0, "tag")
            InsertCommand.AddParameterWithoutValue("google_event_id", DbType.String, 255, "google_event_id")
            InsertCommand.AddParameterWithoutValue("send_to_google_calendar", DbType.Boolean, 0, "send_to_google_calendar")
            InsertCommand.AddParameterWithoutValue("appointment_end_date", DbType.DateTime, 0, "appointment_end_date")
            InsertCommand.AddParameterWithoutValue("updated_date", DbType.DateTime, 0, "updated_date")
            InsertCommand.AddParameterWithoutValue("is_unread", DbType.Boolean, 0, "is_unread")
            InsertCommand.AddParameterWithoutValue("url", DbType.String, 255, "url")
            InsertCommand.AddParameterWithoutValue("address", DbType.String, 255, "address")
            InsertCommand.AddParameterWithoutValue("hearing_place", DbType.String, 50, "hearing_place")
            InsertCommand.AddParameterWithoutValue("task_status", DbType.Int32, 0, "task_status")
            InsertCommand.AddParameterWithoutValue("histories", DbType.String, 0, "histories")
            InsertCommand.AddParameterWithoutValue("assignee_id", DbType.Guid, 0, "assignee_id")
        End Sub
        Private Sub InitSelectAllCommand()
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM Appointments")
        End Sub
        Private Sub InitUpdateCommand()
            Dim sb As New StringBuilder()

            sb.Append("UPDATE Appointments SET ")
            sb.Append("author_id = @author_id, ")
            sb.Append("debtor_id = @debtor_id, ")
            sb.Append("appointment_date = @appointment_date, ")
            sb.Append("short_description = @short_description, ")
            sb.Append("description = @description, ")
            sb.Append("done = @done, ")
            sb.Append("law_text = @law_text, ")
            sb.Append("notes = @notes, ")
            sb.Append("type = @type, ")
            sb.Append("debtor_name = @debtor_name, ")
            sb.Append("ref_id = @ref_id, ")
            sb.Append("priority = @priority, ")
            sb.Append("tag = @tag, ")
            sb.Append("google_event_id = @google_event_id, ")
            sb.Append("send_to_google_calendar = @send_to_google_calendar, ")
            sb.Append("manproc_id = @manproc_id, ")
            sb.Append("appointment_end_date = @appointment_end_date, ")
            sb.Append("updated_date = @updated_date, ")
            sb.Append("is_unread = @is_unread, ")
            sb.Append("url = @url, ")
            sb.Append("address = @address, ")
            sb.Append("hearing_place = @hearing_place, ")
            sb.Append("task_status = @task_status, ")
            sb.Append("assignee_id = @assignee_id, ")
            sb.Append("histories = @histories ")
            sb.Append("WHERE (appointment_id = @appointment_id)")

            Me.UpdateCommand = Me.CreateDbCommand(sb.ToString())

            ' This order follows the SET clause, not the insert: manproc_id comes after
            ' send_to_google_calendar, and assignee_id comes before histories. Reordering the SET
            ' text means reordering these lines too.
            Me.UpdateCommand.AddParameterWithoutValue("author_id", System.Data.DbType.Guid, 0, "author_id")
            Me.UpdateCommand.AddParameterWithoutValue("debtor_id", System.Data.DbType.Guid, 0, "debtor_id")
            Me.UpdateCommand.AddParameterWithoutValue("appointment_date", System.Data.DbType.DateTime, 0, "appointment_date")
            Me.UpdateCommand.AddParameterWithoutValue("short_description", System.Data.DbType.String, 0, "short_description")
            Me.UpdateCommand.AddParameterWithoutValue("description", System.Data.DbType.String, 0, "description")
            Me.UpdateCommand.AddParameterWithoutValue("done", System.Data.DbType.Boolean, 0, "done")
            Me.UpdateCommand.AddParameterWithoutValue("law_text", System.Data.DbType.String, 0, "law_text")
            Me.UpdateCommand.AddParameterWithoutValue("notes", System.Data.DbType.String, 0, "notes")
            Me.UpdateCommand.AddParameterWithoutValue("type", System.Data.DbType.Int32, 0, "type")
            Me.UpdateCommand.AddParameterWithoutValue("debtor_name", System.Data.DbType.String, 0, "debtor_name")
            Me.UpdateCommand.AddParameterWithoutValue("ref_id", System.Data.DbType.Guid, 0, "ref_id")
            Me.UpdateCommand.AddParameterWithoutValue("priority", System.Data.DbType.Int32, 0, "priority")
            Me.UpdateCommand.AddParameterWithoutValue("tag", System.Data.DbType.Int32, 0, "tag")
            Me.UpdateCommand.AddParameterWithoutValue("google_event_id", System.Data.DbType.String, 255, "google_event_id")
            Me.UpdateCommand.AddParameterWithoutValue("send_to_google_calendar", System.Data.DbType.Boolean, 0, "send_to_google_calendar")
            Me.UpdateCommand.AddParameterWithoutValue("manproc_id", System.Data.DbType.Guid, 0, "manproc_id")
            Me.UpdateCommand.AddParameterWithoutValue("appointment_end_date", System.Data.DbType.DateTime, 0, "appointment_end_date")
            Me.UpdateCommand.AddParameterWithoutValue("updated_date", System.Data.DbType.DateTime, 0, "updated_date")
            Me.UpdateCommand.AddParameterWithoutValue("is_unread", System.Data.DbType.Boolean, 0, "is_unread")
            Me.UpdateCommand.AddParameterWithoutValue("url", System.Data.DbType.String, 255, "url")
            Me.UpdateCommand.AddParameterWithoutValue("address", System.Data.DbType.String, 255, "address")
            Me.UpdateCommand.AddParameterWithoutValue("hearing_place", System.Data.DbType.String, 50, "hearing_place")
            Me.UpdateCommand.AddParameterWithoutValue("task_status", System.Data.DbType.Int32, 0, "task_status")
            Me.UpdateCommand.AddParameterWithoutValue("assignee_id", System.Data.DbType.Guid, 0, "assignee_id")
            Me.UpdateCommand.AddParameterWithoutValue("histories", System.Data.DbType.String, 0, "histories")
            Me.UpdateCommand.AddParameterWithoutValue("appointment_id", System.Data.DbType.Guid, 0, "appointment_id")
        End Sub
        ''' <summary>
        ''' Removes every appointment tied to one manproc_id and ref_id pair. Both must match, so
        ''' rows with the same ref_id under another manproc stay. No parameters are attached here.
        ''' </summary>
        Private Sub InitDeleteByActionIDCommand()
            Me.DeleteByActionIDCommand = Me.CreateDbCommand("DELETE FROM Appointments WHERE manproc_id = @manproc_id AND ref_id = @ref_id")
        End Sub
        ''' <summary>
        ''' Takes a single positional marker for manproc_id and returns all of that manproc's
        ''' appointments, with no date or type filter.
        ''' </summary>
        Private Sub InitSelectByManProcIDCommand()
            Me.SelectByManProcIDCommand = Me.CreateDbCommand("SELECT * FROM Appointments WHERE manproc_id = ?")
        End Sub
        Private Sub InitDeleteByIDCommand()
            Me.DeleteByIDCommand = Me.CreateDbCommand("DELETE FROM Appointments WHERE appointment_id = @appointment_id")
        End Sub

        ''' <summary>
        ''' Public, unlike most Init methods, so it can be called again. Each call replaces
        ''' SelectByIDCommand with a fresh command and drops any parameters a caller had added to
        ''' the previous one.
        ''' </summary>
        Public Sub InitSelectByIDCommand()
            Me.SelectByIDCommand = Me.CreateDbCommand("SELECT * FROM Appointments WHERE appointment_id = ?")
        End Sub

        ''' <summary>
        ''' The two positional markers take manproc_id first and ref_id second. This is the same
        ''' pair DeleteByActionIDCommand deletes by.
        ''' </summary>
        Public Sub InitSelectByActionIDCommand()
            Me.SelectByActionIDCommand = Me.CreateDbCommand("SELECT * FROM Appointments WHERE manproc_id = ? AND ref_id = ?")
        End Sub
        ''' <summary>
        ''' Changes only is_unread for one row; updated_date and the other columns keep their
        ''' values.
        ''' </summary>
        Private Sub InitUpdateIsReadCommand()
            Me.UpdateIsReadCommand = Me.CreateDbCommand("UPDATE Appointments SET is_unread=@is_unread WHERE appointment_id=@appointment_id")
        End Sub

        ''' <summary>
        ''' There is no WHERE clause, so running it sets send_to_google_calendar to the same value
        ''' on every row of the table.
        ''' </summary>
        Private Sub InitUpdateSendToGoogleCalendarAllCommand()
            Me.UpdateSendToGoogleCalendarAllCommand = Me.CreateDbCommand("UPDATE Appointments SET send_to_google_calendar = @send_to_google_calendar")
        End Sub
        ''' <summary>
        ''' Moves all appointments authored by one user to another in a single statement. Rows whose
        ''' author_id is NULL never match, and passing the same id for both changes no values.
        ''' </summary>
        Private Sub InitUpdateTaskAuthorCommand()
            Me.UpdateTaskAuthorCommand = Me.CreateDbCommand("UPDATE Appointments SET author_id = @new_user_id WHERE author_id = @old_user_id")
        End Sub
        ''' <summary>
        ''' Same reassignment for assignee_id. Author and assignee are handled by separate commands,
        ''' so moving all of a user's work takes both.
        ''' </summary>
        Private Sub InitUpdateTaskAssigneeCommand()
            Me.UpdateTaskAssigneeCommand = Me.CreateDbCommand("UPDATE Appointments SET assignee_id = @new_user_id WHERE assignee_id = @old_user_id")
        End Sub

        ''' <summary>
        ''' BETWEEN includes both ends, and only appointment_date is compared, not
        ''' appointment_end_date. If the dates carry a time, a finish value at midnight leaves out
        ''' later appointments that same day. An appointment starting before start_date is left out
        ''' even if it ends inside the range.
        ''' </summary>
        Private Sub InitSelectByPeriodCommand()
            Me.SelectByPeriodCommand = Me.CreateDbCommand("SELECT * FROM Appointments WHERE appointment_date BETWEEN @start_date AND @finish_date")
        End Sub

        ''' <summary>
        ''' Uses the same inclusive window as SelectByPeriodCommand, narrowed to one manproc. The
        ''' markers appear in the order manproc_id, start_date, finish_date.
        ''' </summary>
        Private Sub InitSelectByManProcAndPeriodCommand()
            Me.SelectByManProcAndPeriodCommand = Me.CreateDbCommand("SELECT * FROM Appointments WHERE manproc_id = @manproc_id AND appointment_date BETWEEN @start_date AND @finish_date")
        End Sub

#Region "SelectByIDCommand"

        Public WithEvents SelectByIDCommand As IDbCommand

        Public WithEvents SelectByActionIDCommand As IDbCommand

        Public WithEvents SelectByManProcIDCommand As IDbCommand
#End Region

        Public WithEvents SelectByCalendarIDCommand As IDbCommand

        Public WithEvents SelectByPeriodCommand As IDbCommand

        Public WithEvents UpdateTaskAuthorCommand As IDbCommand

        Public WithEvents UpdateTaskAssigneeCommand As IDbCommand

        Public WithEvents UpdateIsReadCommand As IDbCommand

        Public WithEvents UpdateSendToGoogleCalendarAllCommand As IDbCommand

        Public WithEvents DeleteByIDCommand As IDbCommand

        Public WithEvents DeleteByActionIDCommand As IDbCommand

        Public WithEvents SelectByManProcAndPeriodCommand As System.Data.IDbCommand

        ''' <summary>
        ''' Builds a new command on every call rather than reusing a field, binds manprocId to it,
        ''' and does not run it. It removes only that manproc's rows with type = 1; other types and
        ''' other manprocs are kept.
        ''' </summary>
        Public Function GetDeleteActionsByManprocIdCommand(manprocId As Guid) As IDbCommand
            Dim cmd As IDbCommand = Me.CreateDbCommand("DELETE FROM Appointments WHERE manproc_id = @manproc_id AND type = 1")
            cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
            Return cmd
        End Function

    End Class
End Namespace
