' Holds the OleDb commands that read, insert, update and delete rows of the Appointments table, on
' top of BaseDAO, which supplies the data adapter and the insert and update command objects. The
' constructor maps the adapter's default table to Appointments and then fills in each command's
' SQL. The insert and update commands carry parameters bound to DataRow source columns, so an
' adapter can push row changes through them. The select and delete commands get only their SQL
' text, and callers supply their placeholder values. Rows are addressed by the pair manproc_id and
' appointment_id.
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.Appointments
Namespace DAO.Appointments

    Public Class AppointmentsDAO
        Inherits BaseDAO

        ''' <summary>
        ''' Its SQL has no WHERE clause, so running it returns every appointment row.
        ''' </summary>
        Public WithEvents GetAppointmentsForMonthCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents GetAppointmentsForDateCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents SelectByIDCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents SelectByActionIDCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents SelectByManProcIDCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents DeleteByIDCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents DeleteByActionIDCommand As System.Data.OleDb.OleDbCommand

        ''' <summary>
        ''' InitInsertCommand and InitUpdateCommand set text and parameters on insertCommand and
        ''' updateCommand without creating them, so those objects must already exist once the base
        ''' constructor returns.
        ''' </summary>
        Public Sub New(ByRef connection As System.Data.OleDb.OleDbConnection)
            MyBase.New(connection)
            Me.InitializeComponent()
            Me.InitInsertCommand()
            Me.InitGetAppointmentsForMonth()
            Me.InitSelectByIDCommand()
            Me.InitSelectByActionIDCommand()
            Me.InitSelectByManProcIDCommand()
            Me.InitUpdateCommand()
            Me.InitDeleteByIDCommand()
            Me.InitDeleteByActionIDCommand()
        End Sub

        Private Sub InitDeleteByActionIDCommand()
            Me.DeleteByActionIDCommand = New System.Data.OleDb.OleDbCommand
            ' Removes every appointment of one procedure that points at a given ref_id, such as
            ' the type 17 and 18 appointments the assembly code links to an assembly_id.
            Me.DeleteByActionIDCommand.CommandText = "DELETE FROM Appointments WHERE manproc_id = @manproc_id AND ref_id = @ref_id"
        End Sub

        Private Sub InitSelectByManProcIDCommand()
            Me.SelectByManProcIDCommand = New System.Data.OleDb.OleDbCommand
            ' Lists all appointments of one procedure; the single placeholder takes the manproc_id
            ' value.
            Me.SelectByManProcIDCommand.CommandText = "SELECT * FROM Appointments WHERE manproc_id = ?"
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "Appointments")
        End Sub

        Private Sub InitInsertCommand()
            ' OleDb binds placeholders by position, so the fifteen ? markers must match the
            ' fifteen parameters below in order. A new column needs a marker and a parameter at
            ' the same position.
            Me.insertCommand.CommandText = "INSERT INTO Appointments(appointment_id, author_id, debtor_id, manproc_id, " & _
                                           "appointment_date, short_description, description, done, law_text, notes, type, " & _
                                           "debtor_name, ref_id, priority, tag) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
            ' Size 0 with a source column name means the value is read from the DataRow column of
            ' that name each time the adapter runs the insert.
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("appointment_id", System.Data.OleDb.OleDbType.Guid, 0, "appointment_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author_id", System.Data.OleDb.OleDbType.Guid, 0, "author_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("debtor_id", System.Data.OleDb.OleDbType.Guid, 0, "debtor_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("manproc_id", System.Data.OleDb.OleDbType.Guid, 0, "manproc_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("appointment_date", System.Data.OleDb.OleDbType.Date, 0, "appointment_date"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("short_description", System.Data.OleDb.OleDbType.VarWChar, 0, "short_description"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("description", System.Data.OleDb.OleDbType.VarWChar, 0, "description"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("done", System.Data.OleDb.OleDbType.Boolean, 0, "done"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("law_text", System.Data.OleDb.OleDbType.VarWChar, 0, "law_text"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("notes", System.Data.OleDb.OleDbType.VarWChar, 0, "notes"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("type", System.Data.OleDb.OleDbType.Integer, 0, "type"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("debtor_name", System.Data.OleDb.OleDbType.VarWChar, 0, "debtor_name"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("ref_id", System.Data.OleDb.OleDbType.Guid, 0, "ref_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("priority", System.Data.OleDb.OleDbType.Integer, 0, "priority"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("tag", System.Data.OleDb.OleDbType.Integer, 0, "tag"))
        End Sub

        Private Sub InitGetAppointmentsForMonth()
            Me.GetAppointmentsForMonthCommand = New System.Data.OleDb.OleDbCommand
            Me.GetAppointmentsForMonthCommand.CommandText = "SELECT * FROM Appointments"
        End Sub

        Private Sub InitGetAppointmentsForDate()
            Me.GetAppointmentsForMonthCommand = New System.Data.OleDb.OleDbCommand
            Me.GetAppointmentsForMonthCommand.CommandText = "SELECT * FROM Appointments WHERE appo"
        End Sub

        Private Sub InitSelectAllCommand()
        End Sub

        Private Sub InitSelectByFilterCommand()
        End Sub

        Private Sub InitUpdateCommand()
            ' The thirteen SET values come first, then manproc_id and appointment_id for the WHERE
            ' clause; appointment_id itself is never changed by this update.
            Me.updateCommand.CommandText = "UPDATE Appointments SET author_id=?, debtor_id=?, appointment_date=?, short_de" & _
                "scription=?, description=?, done=?, law_text=?, notes=?, type=?, debtor_name=?, " & _
                "ref_id=?, priority=?, tag=?WHERE (manproc_id = ? AND appointment_id = ?)"
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author_id", System.Data.OleDb.OleDbType.Guid, 0, "author_id"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("debtor_id", System.Data.OleDb.OleDbType.Guid, 0, "debtor_id"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("appointment_date", System.Data.OleDb.OleDbType.Date, 0, "appointment_date"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("short_description", System.Data.OleDb.OleDbType.VarWChar, 0, "short_description"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("description", System.Data.OleDb.OleDbType.VarWChar, 0, "description"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("done", System.Data.OleDb.OleDbType.Boolean, 0, "done"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("law_text", System.Data.OleDb.OleDbType.VarWChar, 0, "law_text"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("notes", System.Data.OleDb.OleDbType.VarWChar, 0, "notes"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("type", System.Data.OleDb.OleDbType.Integer, 0, "type"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("debtor_name", System.Data.OleDb.OleDbType.VarWChar, 0, "debtor_name"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("ref_id", System.Data.OleDb.OleDbType.Guid, 0, "ref_id"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("priority", System.Data.OleDb.OleDbType.Integer, 0, "priority"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("tag", System.Data.OleDb.OleDbType.Integer, 0, "tag"))
            ' The key parameters are added last because their ? markers are the last two in the
            ' SQL.
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("manproc_id", System.Data.OleDb.OleDbType.Guid, 0, "manproc_id"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("appointment_id", System.Data.OleDb.OleDbType.Guid, 0, "appointment_id"))
        End Sub

        Private Sub InitDeleteByIDCommand()
            Me.DeleteByIDCommand = New System.Data.OleDb.OleDbCommand
            ' Deletes a single appointment addressed by the manproc_id and appointment_id pair.
            Me.DeleteByIDCommand.CommandText = "DELETE FROM Appointments WHERE manproc_id = @manproc_id AND appointment_id = @ap" & _
                "pointment_id"
        End Sub

        Public Function SelectAll() As AppointmentDS
            Return Nothing
        End Function

        Public Sub InitSelectByIDCommand()
            Me.SelectByIDCommand = New System.Data.OleDb.OleDbCommand
            ' Placeholder values go in manproc_id, then appointment_id order.
            Me.SelectByIDCommand.CommandText = "SELECT * FROM Appointments WHERE manproc_id = ? AND appointment_id = ?"
        End Sub

        Public Sub InitSelectByActionIDCommand()
            Me.SelectByActionIDCommand = New System.Data.OleDb.OleDbCommand
            ' The ref_id filter matches the RefID that the assembly code sets to assembly_id;
            ' values go in manproc_id, then ref_id order.
            Me.SelectByActionIDCommand.CommandText = "SELECT * FROM Appointments WHERE manproc_id = ? AND ref_id = ?"
        End Sub
    End Class
End Namespace
