' Prepares the SQL commands that store and query messages in the EfirMessages table, keyed per
' debtor by debtor_id and per row by message_id. The constructor builds each command once and
' keeps it in a public field or in the inherited SelectCommand, so callers bind parameter values
' and execute them later. GetAllMessagesByDebtorAndTypeCommand instead returns a fresh command
' with its values already bound. Revisions per debtor are read through MAX queries, and the
' is_added_outcome flag is read and set to track which messages still lack an outcome.
Imports GALRIRIX.AMA.Domain
Imports System.Text
Imports GALRIRIX.MONITORING.Data

Namespace DAO
    Public Class EfirMessagesDAO
        Inherits BaseDAO

        Public GetRevisionLastEfirMessageCommand As IDbCommand
        Public AddNewMessagesCommand As IDbCommand
        Public GetAllEfirMessagesByDebtorId As IDbCommand

        Public DeleteMessageCommand As IDbCommand

        Public selectEfirMessageWithNoAddedOutcomes As IDbCommand
        Public selectEfirMessageWithNoAddedOutcomesAfterDate As IDbCommand
        Public updateIsAddedOutcomeCommand As IDbCommand
        Public updateIsAddedOutcomeByDeptorIdCommand As IDbCommand
        Public selectAllMaxRevisions As IDbCommand


        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            ' Makes the adapter's default result table land in a DataTable named EfirMessages when
            ' it fills a DataSet.
            oleDBDA.TableMappings.Add("Table", "EfirMessages")
            InitGetRevisionLastEfirMessageCommand()
            InitAddNewMessagesCommand()
            InitGetAllEfirMessagesByDebtorId()
            InitDeleteMessageCommand()
            InitSelectEfirMessageWithNoAddedOutcomes()
            InitSelectEfirMessageWithNoAddedOutcomesAfterDate()
            InitUpdateIsAddedOutcomeCommand()
            InitUpdateIsAddedOutcomeByDeptorIdCommand()
            InitSelectByMessageId()
            InitSelectAllMaxRevisions()
        End Sub

        Private Sub InitGetRevisionLastEfirMessageCommand()
            ' Yields NULL, not zero, when the debtor has no messages yet, so callers get a DBNull
            ' result in that case.
            GetRevisionLastEfirMessageCommand = Me.CreateDbCommand("SELECT MAX(revision) From EfirMessages where debtor_id = @debtor_id")
        End Sub

        Private Sub InitAddNewMessagesCommand()
            ' The placeholders are positional, so the eight parameters below must be added in
            ' exactly the column order of the INSERT; reordering them would write values into the
            ' wrong columns.
            AddNewMessagesCommand = Me.CreateDbCommand("INSERT INTO EfirMessages (debtor_id, revision, body, publish_date, message_type, message_number, is_added_outcome, is_added_appointment) VALUES (?, ?, ?, ?, ?, ?, ?, ?)")
            AddNewMessagesCommand.AddParameterWithoutValue("debtor_id", DbType.Guid, 0, "debtor_id")
            AddNewMessagesCommand.AddParameterWithoutValue("revision", DbType.Int32, 0, "revision")
            AddNewMessagesCommand.AddParameterWithoutValue("body", DbType.String, 0, "body")
            AddNewMessagesCommand.AddParameterWithoutValue("publish_date", DbType.DateTime, 0, "publish_date")
            AddNewMessagesCommand.AddParameterWithoutValue("message_type", DbType.String, 50, "message_type")
            AddNewMessagesCommand.AddParameterWithoutValue("message_number", DbType.String, 50, "message_number")
            AddNewMessagesCommand.AddParameterWithoutValue("is_added_outcome", DbType.Boolean, 0, "is_added_outcome")
            AddNewMessagesCommand.AddParameterWithoutValue("is_added_appointment", DbType.Boolean, 0, "is_added_appointment")
        End Sub

        Private Sub InitGetAllEfirMessagesByDebtorId()
            ' The column list leaves out is_added_appointment, so rows read through this command
            ' do not carry that flag.
            GetAllEfirMessagesByDebtorId = Me.CreateDbCommand("SELECT message_id, debtor_id, revision, body, publish_date, message_type, message_number, is_added_outcome FROM EfirMessages WHERE debtor_id = @debtor_id")
        End Sub

        Private Sub InitDeleteMessageCommand()
            DeleteMessageCommand = Me.CreateDbCommand("DELETE FROM EfirMessages WHERE message_id=@message_id")
        End Sub

        Private Sub InitSelectEfirMessageWithNoAddedOutcomes()
            selectEfirMessageWithNoAddedOutcomes = conn.CreateCommand()
            selectEfirMessageWithNoAddedOutcomes.CommandText = "SELECT * FROM EfirMessages WHERE is_added_outcome = false AND debtor_id = @debtor_id"
        End Sub

        Private Sub InitSelectEfirMessageWithNoAddedOutcomesAfterDate()
            selectEfirMessageWithNoAddedOutcomesAfterDate = conn.CreateCommand()
            ' Same filter as the query above, but it keeps only messages published on or after
            ' @date, inclusive; the caller adds both @debtor_id and @date before executing.
            selectEfirMessageWithNoAddedOutcomesAfterDate.CommandText = "SELECT * FROM EfirMessages WHERE is_added_outcome = false AND debtor_id = @debtor_id AND publish_date >= @date"
        End Sub

        Private Sub InitUpdateIsAddedOutcomeCommand()
            updateIsAddedOutcomeCommand = conn.CreateCommand()
            updateIsAddedOutcomeCommand.CommandText = "UPDATE EfirMessages SET is_added_outcome = @is_added_outcome WHERE message_id = @message_id"
        End Sub

        Private Sub InitUpdateIsAddedOutcomeByDeptorIdCommand()
            updateIsAddedOutcomeByDeptorIdCommand = conn.CreateCommand()
            ' Sets the flag on every message of the debtor at once, unlike the per-message update
            ' above.
            updateIsAddedOutcomeByDeptorIdCommand.CommandText = "UPDATE EfirMessages SET is_added_outcome = @is_added_outcome WHERE debtor_id = @debtor_id"
        End Sub

        Private Sub InitSelectByMessageId()
            ' Assigns the inherited SelectCommand to a lookup of one message by message_id.
            SelectCommand = conn.CreateCommand()
            SelectCommand.CommandText = "SELECT * FROM EfirMessages WHERE message_id = @message_id"
        End Sub

        Private Sub InitSelectAllMaxRevisions()
            Dim query = New StringBuilder()
            ' The cast syntax differs by engine: PostgreSQL uses ::int, other connections the CLng
            ' function. Either way the query returns one row per debtor with its highest revision;
            ' for example, revisions 1, 2 and 5 give (debtor_id, 5).
            If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                query.Append("SELECT debtor_id, MAX(revision)::int FROM EfirMessages ")
            Else
                query.Append("SELECT debtor_id, CLng(MAX(revision)) FROM EfirMessages ")
            End If
            query.Append("GROUP BY debtor_id")
            selectAllMaxRevisions = CreateDbCommand(query.ToString())
        End Sub

        Public Function GetAllMessagesByDebtorAndTypeCommand(debtorId As Guid, messageType As String) As IDbCommand
            Dim queryString As StringBuilder = New StringBuilder()
            queryString.Append("SELECT * FROM EfirMessages ")
            queryString.Append("WHERE debtor_id = @debtor_id AND message_type = @message_type")

            ' Built anew on every call with both values bound, so each returned command is ready
            ' to execute and is not shared with other callers.
            Dim command As IDbCommand = conn.CreateCommand()
            command.CommandText = queryString.ToString()
            command.AddParameterWithValue("@debtor_id", debtorId, DbType.Guid)
            command.AddParameterWithValue("@message_type", messageType, DbType.String)

            GetAllMessagesByDebtorAndTypeCommand = command
        End Function
    End Class
End Namespace
