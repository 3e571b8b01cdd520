' Builds the data-access commands for the ActionList table: lookups by id, procedure, priority and
' custom count, plus insert, update and delete statements whose "?" placeholders are bound to row
' columns. The constructor runs all this setup, so every command exists once the object is built.
' CopyActionsCommand duplicates one action under a new procedure, marking the copy custom and
' clearing its manproc_id.
Option Strict On

Imports System.Data.Common
Imports System.Data.SqlClient
Imports AMA.Common


Namespace DAO

    Public Class ActionDAO : Inherits BaseDAO


        Public WithEvents SelectByProcedureCommand As IDbCommand

        Public WithEvents CopyActionsCommand As IDbCommand

        Public WithEvents SelectCountCommand As IDbCommand

        Public WithEvents SelectByProcedureIdAndPriorityCommand As IDbCommand

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "Action")


            Me.SelectCommand = Me.CreateDbCommand("SELECT * " & _
                                                    "FROM ActionList " & _
                                                    "WHERE action_id=@action_id")

            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * " & _
                                                    "FROM ActionList")

            Me.SelectByProcedureCommand = Me.CreateDbCommand("SELECT * " & _
                                                 "FROM ActionList " & _
                                                 "WHERE procedure_id=@procedure_id " & _
                                                 "AND manproc_id IS NULL")

            Me.SelectCountCommand = Me.CreateDbCommand("SELECT COUNT(*) " &
                        "FROM ActionList " &
                        "WHERE custom = true")


            Me.SelectByProcedureIdAndPriorityCommand = Me.CreateDbCommand("SELECT * " & _
                        "FROM ActionList " & _
                        "WHERE procedure_id = @procedure_id " & _
                        "AND priority = @priority")


            '
            'insertCommand
            '
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO ActionList (" & _
                    "action_id, procedure_id, name, description, priority, deadline, recommendations" & _
                    ",  custom, manproc_id, deadline_desc, skip_days, skip_months, from_date, preposition_of_time, work_days) " & _
                    " VALUES (" & _
                    "?, ?, ?, ?, ?, ?, ?" & _
                    ", ?, ?, ?, ?, ?, ?, ?, ?)")

            Me.InsertCommand.AddParameterWithoutValue("action_id", DbType.Guid, 0, "action_id")
            MapBaseFields(Me.InsertCommand)
            '
            'updateCommand
            '
            Me.UpdateCommand = Me.CreateDbCommand("UPDATE ActionList SET " & _
                    "procedure_id = ?, name = ?, description = ?, priority = ?, deadline = ?, recommendations = ?" & _
                    ",  custom = ?, manproc_id = ?, deadline_desc = ?, skip_days = ?, skip_months = ?, from_date = ?, preposition_of_time = ?, work_days = ? " & _
                    "WHERE (action_id = ?)")
            MapBaseFields(Me.UpdateCommand)
            Me.UpdateCommand.AddParameterWithoutValue("Original_action_id", DbType.Guid, 0, "action_id")

            '
            'deleteCommand
            '
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM ActionList WHERE (action_id = ?)")
            Me.DeleteCommand.AddParameterWithoutValue("Original_action_id", DbType.Guid, 0, "action_id")
            Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM ActionList")

            Me.CopyActionsCommand = Me.CreateDbCommand("INSERT INTO ActionList " & _
                   "   (action_id, procedure_id, name, description, priority, deadline, recommendations, custom, " & _
                   "    manproc_id, deadline_desc, skip_days, skip_months, from_date, preposition_of_time, work_days) " & _
                   "SELECT @action_id, @new_procedure_id as procedure_id, name, description, priority, deadline, recommendations, " & _
                   "    true as custom, NULL as manproc_id, deadline_desc, skip_days, skip_months, from_date, preposition_of_time, work_days " & _
                   "FROM ActionList " & _
                   "WHERE procedure_id = @old_procedure_id " & _
                   "AND manproc_id IS NULL " & _
                   "AND action_id = @old_action_id")
        End Sub

        ''' <summary>
        ''' Parameters are added in the same order as the placeholders that follow action_id in the
        ''' insert and precede the WHERE in the update, because "?" placeholders are matched by
        ''' position, so reordering either side mismatches columns.
        ''' </summary>
        Private Shared Sub MapBaseFields(ByVal cmd As IDbCommand)
            cmd.AddParameterWithoutValue("procedure_id", DbType.Guid, 0, "procedure_id")
            cmd.AddParameterWithoutValue("name", DbType.String, 255, "name")
            cmd.AddParameterWithoutValue("description", DbType.String, 0, "description")
            cmd.AddParameterWithoutValue("priority", DbType.Int64, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "priority", DataRowVersion.Current)
            cmd.AddParameterWithoutValue("deadline", DbType.Int16, 2, "deadline")
            cmd.AddParameterWithoutValue("recommendations", DbType.String, 0, "recommendations")
            cmd.AddParameterWithoutValue("custom", DbType.[Boolean], 1, "custom")
            cmd.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            cmd.AddParameterWithoutValue("deadline_desc", DbType.String, 255, "deadline_desc")
            cmd.AddParameterWithoutValue("skip_days", DbType.Int64, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "skip_days", DataRowVersion.Current)
            cmd.AddParameterWithoutValue("skip_months", DbType.Int64, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "skip_months", DataRowVersion.Current)
            cmd.AddParameterWithoutValue("from_date", DbType.String, 255, "from_date")
            cmd.AddParameterWithoutValue("preposition_of_time", DbType.String, 255, "preposition_of_time")
            cmd.AddParameterWithoutValue("work_days", DbType.[Boolean], 1, "work_days")
        End Sub
    End Class

End Namespace
