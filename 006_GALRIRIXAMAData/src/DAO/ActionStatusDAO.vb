' Builds commands for ActionStatus rows, keyed by the pair manproc_id and action_id, holding each
' action's done flag, dates and document body. Reads cover one pair, all rows of a manproc_id, or
' their count; DeleteAllByManProcId clears a whole manproc_id.
Option Strict On

Imports System.Data.Common
Imports System.Data.SqlClient
Imports AMA.Common


Namespace DAO

    Public Class ActionStatusDAO : Inherits BaseDAO

        Public WithEvents SelectByProcedureCommand As IDbCommand
        Public WithEvents SelectCountByProcedureCommand As IDbCommand
        Public WithEvents DeleteAllByManProcId As IDbCommand

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "ActionStatus")
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM ActionStatus")
            Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM ActionStatus WHERE manproc_id = @manproc_id  AND action_id = @action_id")
            Me.SelectByProcedureCommand = Me.CreateDbCommand("SELECT * FROM ActionStatus WHERE manproc_id = @manproc_id")
            Me.SelectCountByProcedureCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM ActionStatus WHERE manproc_id=@manproc_id")
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO ActionStatus    " & _
                "(manproc_id, action_id, document_body, done_action, " & _
                "    done_date, planned_date, deadline_modified, is_hided) " & _
                "VALUES    " & _
                "(@manproc_id, @action_id, @document_body, @done_action, " & _
                "    @done_date, @planned_date, @deadline_modified, @is_hided)")
            MapKeyFields(Me.InsertCommand)
            MapBaseFields(Me.InsertCommand)
            Me.UpdateCommand = Me.CreateDbCommand("UPDATE ActionStatus SET " & _
                "document_body = @document_body, done_action = @done_action, " & _
                "    done_date = @done_date, planned_date = @planned_date, deadline_modified = @deadline_modified, is_hided = @is_hided " & _
                "WHERE manproc_id = @manproc_id AND action_id = @action_id")
            MapBaseFields(Me.UpdateCommand)
            MapKeyFields(Me.UpdateCommand)
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM ActionStatus WHERE manproc_id = @manproc_id AND action_id = @action_id")
            Me.DeleteAllByManProcId = Me.CreateDbCommand("DELETE FROM ActionStatus WHERE manproc_id = @manproc_id")
        End Sub

        ''' <summary>
        ''' Insert adds the key fields first and update adds them last, matching where each
        ''' statement places its key columns, so the parameters stay in placeholder order.
        ''' </summary>
        Private Shared Sub MapBaseFields(ByVal cmd As IDbCommand)
            cmd.AddParameterWithoutValue("document_body", DbType.String, 0, "document_body")
            cmd.AddParameterWithoutValue("done_action", DbType.[Boolean], 1, "done_action")
            cmd.AddParameterWithoutValue("done_date", DbType.DateTime, 0, "done_date")
            cmd.AddParameterWithoutValue("planned_date", DbType.DateTime, 0, "planned_date")
            cmd.AddParameterWithoutValue("deadline_modified", DbType.[Boolean], 1, "deadline_modified")
            cmd.AddParameterWithoutValue("is_hided", DbType.[Boolean], 1, "is_hided")

        End Sub

        Private Shared Sub MapKeyFields(ByVal cmd As IDbCommand)
            cmd.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            cmd.AddParameterWithoutValue("action_id", DbType.Guid, 0, "action_id")
        End Sub

    End Class

End Namespace
