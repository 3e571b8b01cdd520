' Builds the SQL commands that read and write the MailIn table of incoming letters, all in the
' constructor, and exposes them to callers. The standard insert, update, delete and select
' commands go into members inherited from BaseDAO. The extra queries are public IDbCommand fields,
' most of them filtered by manproc_id. Insert and update commands get their parameters here, each
' tied to a MailIn column name, so a data adapter can copy row values into them; every other
' command gets no parameters here, so the caller must add them before running it. Several queries
' look at MailOut: an incoming letter counts as answered when MailOut.reply_id points at its
' mail_id or when its own reply_id is set.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Data.DAO.ManagingProcedure

Imports System.Text



Namespace DAO.Mail

    Public Class MailDAO
        Inherits BaseDAO

        ''' <summary>
        ''' Each Init method below writes a different command member. Their relative order therefore
        ''' has no effect, but all of them must run before any caller uses the commands.
        ''' </summary>
        Sub New(ByRef connection As IDbConnection)
            ' The base constructor runs first with the given connection, because CreateDbCommand
            ' and the inherited adapter used by InitializeComponent come from BaseDAO.
            MyBase.New(connection)
            InitializeComponent()
            ' логика добавления кода.
            ' Добавляемая часть кода должна следовать после вызова InitializeComponent()
            InitInsertCommand()
            ' SelectAllCommand returns every MailIn row with no filter and takes no parameters.
            InitSelectAllCommand()
            InitSelectByID()
            InitSelectFilteredCommand()
            ' Gives MAX of the numeric mail numbers for one procedure, which callers can use to
            ' pick the next number.
            InitSelectLastMailNumberCommand()
            InitSelectWithoutReplyCommand()
            InitSelectReplyCommand()
            InitSelectWithReplyCommand()
            InitSelectWithReplyWithRequestType()
            InitSelectByManProcIdAndIncludeReport()
            InitSelectByManProcIdAndIncludeInOtherData()
            InitSelectByManProcIdAndIncludeReportApplications()
            InitSelectMailCountByManProcIdAndDatePeriod()

            InitSelectMailCountByManProcIdCommand()
            InitSelectMailByManProcIdAndMailId()
            InitSelectMailByManProcIdAndReceiptDate()
            InitSelectMailByManProcIdAndReceiptDateOrMailId()
            InitSelectWithoutReplyAndMailIdCommand()
            InitSelectWithoutReplyAndReceiptDateCommand()
            InitSelectWithoutReplyAndReceiptDateOrMailIdCommand()
            InitSelectMailByManProcIdAndReplyId()
            InitSelectByManProcIdCommand()
            InitSelectByManProcIDIncludeReportAndReplyId()
            InitSelectByManProcIdForPeriodCommand()
            ' UpdateCommand covers every column; Update396Command on the next line covers a
            ' subset.
            InitUpdateCommand()
            InitUpdate396Command()
            InitClearReplyByMailOutIdCommand()
            InitUpdateHasPinnedFile()
            InitDeleteCommand()
            InitDeleteAllCommand()
        End Sub

        '
        'InsertCommand
        '
        Private Sub InitInsertCommand()
            ' Lists 23 columns and supplies no default for mail_id, so each inserted row must
            ' already carry its own mail_id Guid.
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO MailIn (mail_id, reply_id, manproc_id, mail_number, sender, contact_id, contact_data, document_info, document_name, send_date, receipt_date, receive_date, author, notes, include_report, number_reply, report_string, type_reply, has_pinned_file, include_report_other_data, claim_id, code_mark, include_report_applications) VALUES (@mail_id, @reply_id, @manproc_id, @mail_number, @sender, @contact_id, @contact_data, @document_info, @document_name, @send_date, @receipt_date, @receive_date, @author, @notes, @include_report, @number_reply, @report_string, @type_reply, @has_pinned_file, @include_report_other_data, @claim_id, @code_mark, @include_report_applications)")
            ' The OleDb provider binds parameters by position, not by name, so these calls must
            ' follow the column order in the VALUES list above. Moving a line here without also
            ' moving its placeholder would write values into the wrong columns.
            Me.InsertCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
            Me.InsertCommand.AddParameterWithoutValue("@reply_id", DbType.Guid, 0, "reply_id")
            Me.InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            Me.InsertCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
            Me.InsertCommand.AddParameterWithoutValue("@sender", DbType.String, 255, "sender")
            Me.InsertCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
            ' A size of 0 is used for free-length text and for fixed-size types such as Guid and
            ' DateTime.
            Me.InsertCommand.AddParameterWithoutValue("@contact_data", DbType.String, 0, "contact_data")
            Me.InsertCommand.AddParameterWithoutValue("@document_info", DbType.String, 0, "document_info")
            Me.InsertCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
            Me.InsertCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
            Me.InsertCommand.AddParameterWithoutValue("@receipt_date", DbType.DateTime, 0, "receipt_date")
            Me.InsertCommand.AddParameterWithoutValue("@receive_date", DbType.DateTime, 0, "receive_date")
            Me.InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            Me.InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
            Me.InsertCommand.AddParameterWithoutValue("@include_report", DbType.Boolean, 2, "include_report")
            Me.InsertCommand.AddParameterWithoutValue("@number_reply", DbType.String, 0, "number_reply")
            Me.InsertCommand.AddParameterWithoutValue("@report_string", DbType.String, 0, "report_string")
            Me.InsertCommand.AddParameterWithoutValue("@type_reply", DbType.Int32, 0, "type_reply")
            Me.InsertCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
            Me.InsertCommand.AddParameterWithoutValue("@include_report_other_data", DbType.Boolean, 2, "include_report_other_data")
            Me.InsertCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
            ' code_mark is declared Int16, so a value outside -32768..32767 cannot be passed
            ' through this parameter.
            Me.InsertCommand.AddParameterWithoutValue("@code_mark", DbType.Int16, 2, "code_mark")
            Me.InsertCommand.AddParameterWithoutValue("@include_report_applications", DbType.Boolean, 2, "include_report_applications")
        End Sub

        '
        'SelectAllCommand
        '
        Private Sub InitSelectAllCommand()
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM MailIn")
        End Sub

        '
        'SelectCommand
        '
        Private Sub InitSelectByID()
            ' Fetches at most one row for the caller-supplied @mail_id; if no row has that id, the
            ' result is empty.
            Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM MailIn WHERE mail_id=@mail_id")
        End Sub

        '
        'SelectFilteredCommand
        '
        Public SelectFilteredCommand As IDbCommand

        Private Sub InitSelectFilteredCommand()
            Me.SelectFilteredCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id")
        End Sub

        '
        'SelectLastMailNumberCommand
        '
        Public SelectLastMailNumberCommand As IDbCommand

        Private Sub InitSelectLastMailNumberCommand()
            ' Uses the Access SQL functions IIf, IsNumeric and CLng. mail_number is text, so it is
            ' converted first: for the values "9", "10" and "A-3", a plain text MAX would return
            ' "9", but here the result is 10, because "A-3" counts as 0. If the procedure has no
            ' letters, MAX yields NULL rather than 0.
            Me.SelectLastMailNumberCommand = Me.CreateDbCommand(
                "SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) FROM MailIn WHERE manproc_id=@manproc_id")
        End Sub

        '
        'SelectMailCountByManProcId
        '
        Public SelectMailCountByManProcId As IDbCommand

        Private Sub InitSelectMailCountByManProcIdCommand()
            Me.SelectMailCountByManProcId = Me.CreateDbCommand(
                "SELECT COUNT(*) FROM MailIn WHERE manproc_id = @manproc_id")
        End Sub

        '
        'SelectMailCountByManProcIdAndDatePeriod
        '
        Public SelectMailCountByManProcIdAndDatePeriod As IDbCommand

        Private Sub InitSelectMailCountByManProcIdAndDatePeriod()
            ' A row is counted when either date is on or after @begin_date. For example, a letter
            ' sent before the start but received after it still counts, while a row with both
            ' dates NULL never does.
            Me.SelectMailCountByManProcIdAndDatePeriod = Me.CreateDbCommand(
                "SELECT COUNT(*) FROM MailIn WHERE manproc_id = @manproc_id AND (send_date >= @begin_date OR receipt_date >= @begin_date)")
        End Sub
        '
        'SelectWithoutReplyCommand
        '
        Public SelectWithoutReplyCommand As IDbCommand

        Private Sub InitSelectWithoutReplyCommand()
            ' Keeps letters that no MailOut row answers and that have no reply_id of their own.
            ' The inner "reply_id IS NOT NULL" matters: in SQL, NOT IN over a list that contains a
            ' NULL returns no rows at all, so without it one unlinked MailOut row would empty this
            ' result.
            Me.SelectWithoutReplyCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailOut WHERE reply_id IS NOT NULL) AND reply_id IS NULL")
        End Sub

        ' 
        'SelectMailByManProcIdAndMailId
        '
        Public SelectMailByManProcIdAndMailId As IDbCommand

        Private Sub InitSelectMailByManProcIdAndMailId()
            Me.SelectMailByManProcIdAndMailId = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id = @mail_id")
        End Sub

        '
        'SelectMailByManProcIdAndReceiptDate
        '
        Public SelectMailByManProcIdAndReceiptDate As IDbCommand

        Private Sub InitSelectMailByManProcIdAndReceiptDate()
            ' Letters with no receipt_date pass the filter along with those received on or after
            ' @receipt_date, so undated letters are never hidden by the date cutoff.
            Me.SelectMailByManProcIdAndReceiptDate = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND (receipt_date >= @receipt_date OR receipt_date IS NULL)")
        End Sub

        '
        'SelectMailByManProcIdAndReceiptDateOrMailId
        '
        Public SelectMailByManProcIdAndReceiptDateOrMailId As IDbCommand

        Private Sub InitSelectMailByManProcIdAndReceiptDateOrMailId()
            ' Extends the previous filter so that the one letter named by @mail_id is returned
            ' even when its receipt_date falls before the cutoff.
            Me.SelectMailByManProcIdAndReceiptDateOrMailId = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND (receipt_date >= @receipt_date OR receipt_date IS NULL OR mail_id = @mail_id)")
        End Sub

        '
        'SelectWithoutReplyAndMailIdCommand
        '
        Public SelectWithoutReplyAndMailIdCommand As IDbCommand

        Private Sub InitSelectWithoutReplyAndMailIdCommand()
            ' Uses the same unanswered test as SelectWithoutReplyCommand, narrowed to a single
            ' @mail_id. An empty result means that letter is either answered or not in the
            ' procedure.
            Me.SelectWithoutReplyAndMailIdCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailOut WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND mail_id = @mail_id")
        End Sub

        '
        'SelectWithoutReplyAndReceiptDateCommand
        '
        Public SelectWithoutReplyAndReceiptDateCommand As IDbCommand

        Private Sub InitSelectWithoutReplyAndReceiptDateCommand()
            ' Combines the unanswered test with the receipt-date cutoff; undated letters still
            ' pass.
            Me.SelectWithoutReplyAndReceiptDateCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailOut WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND (receipt_date >= @receipt_date OR receipt_date IS NULL)")
        End Sub

        '
        'SelectWithoutReplyAndReceiptDateOrMailIdCommand
        '
        Public SelectWithoutReplyAndReceiptDateOrMailIdCommand As IDbCommand

        Private Sub InitSelectWithoutReplyAndReceiptDateOrMailIdCommand()
            ' The @mail_id exception applies only to the date condition: a letter that has already
            ' been answered is still excluded even if it is the one named by @mail_id.
            Me.SelectWithoutReplyAndReceiptDateOrMailIdCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailOut WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND (receipt_date >= @receipt_date OR receipt_date IS NULL OR mail_id = @mail_id)")
        End Sub

        '
        'SelectMailByManProcIdAndReplyId
        '
        Public SelectMailByManProcIdAndReplyId As IDbCommand

        Private Sub InitSelectMailByManProcIdAndReplyId()
            ' Returns every letter in the procedure whose reply_id equals @reply_id; more than one
            ' letter can point at the same reply.
            Me.SelectMailByManProcIdAndReplyId = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND reply_id = @reply_id")
        End Sub

        '
        'SelectByManProcIdCommand
        '
        Public SelectByManProcIdCommand As IDbCommand

        Private Sub InitSelectByManProcIdCommand()
            Me.SelectByManProcIdCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id")
        End Sub

        '
        'SelectByManProcIdForPeriodCommand
        '
        Public SelectByManProcIdForPeriodCommand As IDbCommand

        Private Sub InitSelectByManProcIdForPeriodCommand()
            ' Both ends are inclusive, and rows with a NULL receipt_date never match. If
            ' @finish_date is a midnight value, a letter received later that same day falls
            ' outside the range.
            Me.SelectByManProcIdForPeriodCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND receipt_date >= @start_date AND receipt_date <= @finish_date")
        End Sub


        '
        'SelectReplyCommand
        '
        Public SelectReplyCommand As IDbCommand

        Private Sub InitSelectReplyCommand()
            ' IN does not suffer the NULL problem that NOT IN has, so this subquery needs no IS
            ' NOT NULL guard. A MailOut row with an empty reply_id simply matches nothing.
            Me.SelectReplyCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND mail_id In (SELECT reply_id FROM MailOut)")
        End Sub

        '
        'SelectWithReplyCommand
        '
        Public SelectWithReplyCommand As IDbCommand

        Private Sub InitSelectWithReplyCommand()
            ' Tests only the letter's own reply_id and ignores MailOut, unlike SelectReplyCommand,
            ' which tests links from MailOut back to the letter.
            Me.SelectWithReplyCommand = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND reply_id IS NOT NULL")
        End Sub

        '
        'SelectWithReplyWithRequestType
        '
        Public SelectWithReplyWithRequestTypeCommand As IDbCommand

        Private Sub InitSelectWithReplyWithRequestType()
            ' Builds the SQL text in pieces. Each fragment ends in a space or a comma, so the
            ' joined string keeps its tokens apart.
            Dim sqlCommand = New StringBuilder()
            sqlCommand.Append("SELECT ")
            sqlCommand.Append("MI.mail_id,")
            sqlCommand.Append("MI.document_name, ")
            ' type_request is the only column that comes from MailOut; the other four come from
            ' MailIn.
            sqlCommand.Append("MO.type_request, ")
            sqlCommand.Append("MI.reply_id, ")
            sqlCommand.Append("MI.sender ")
            sqlCommand.Append("FROM MailIn MI ")
            ' Because this is an inner join, letters with a NULL reply_id, or with a reply_id that
            ' matches no MailOut row, are left out of the result.
            sqlCommand.Append("INNER JOIN MailOut MO ON MO.mail_id = MI.reply_id ")
            sqlCommand.Append("WHERE MI.manproc_id = @manproc_id")

            ' Unlike the other selects, this returns only five columns, not full MailIn rows.
            Me.SelectWithReplyWithRequestTypeCommand = Me.CreateDbCommand(sqlCommand.ToString())
        End Sub

        '
        'SelectByManProcIdAndIncludeReport
        '
        Public SelectByManProcIdAndIncludeReport As IDbCommand

        Private Sub InitSelectByManProcIdAndIncludeReport()
            ' @include_report is compared to a boolean column; the caller chooses whether the
            ' included or the excluded letters are returned.
            Me.SelectByManProcIdAndIncludeReport = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND include_report=@include_report")
        End Sub

        '
        'SelectByManProcIdAndIncludeInOtherData
        '
        Public SelectByManProcIdAndIncludeInOtherData As IDbCommand

        Private Sub InitSelectByManProcIdAndIncludeInOtherData()
            Me.SelectByManProcIdAndIncludeInOtherData = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND include_report_other_data=@include_report_other_data")
        End Sub

        '
        'SelectByManProcIdAndIncludeReportApplications
        '
        Public SelectByManProcIdAndIncludeReportApplications As IDbCommand

        Private Sub InitSelectByManProcIdAndIncludeReportApplications()
            Me.SelectByManProcIdAndIncludeReportApplications = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND include_report_applications=@include_report_applications")
        End Sub

        '
        'SelectByManProcIDIncludeReportAndReplyId
        '
        Public SelectByManProcIDIncludeReportAndReplyId As IDbCommand

        Private Sub InitSelectByManProcIDIncludeReportAndReplyId()
            ' The three conditions are joined with AND, so a letter whose reply_id is NULL never
            ' matches, whatever value @reply_id has.
            Me.SelectByManProcIDIncludeReportAndReplyId = Me.CreateDbCommand(
                "SELECT * FROM MailIn WHERE manproc_id = @manproc_id AND include_report = @include_report AND reply_id = @reply_id")
        End Sub

        '
        'UpdateCommand
        '
        Private Sub InitUpdateCommand()
            ' The WHERE placeholder @mail_id comes last in the SQL text, which is why its
            ' parameter is added last below.
            Me.UpdateCommand = Me.CreateDbCommand(
                "UPDATE MailIn SET reply_id = @reply_id, manproc_id = @manproc_id, mail_number = @mail_number, sender = @sender, contact_id = @contact_id, contact_data = @contact_data, document_info = @document_info, document_name = @document_name, send_date = @send_date, receive_date = @receive_date, receipt_date = @receipt_date, author = @author, notes = @notes, include_report = @include_report, report_string = @report_string, number_reply = @number_reply, type_reply = @type_reply, has_pinned_file = @has_pinned_file, include_report_other_data = @include_report_other_data, claim_id = @claim_id, code_mark = @code_mark, include_report_applications = @include_report_applications WHERE (mail_id = @mail_id)")
            ' These follow the SET order of the UPDATE text, which differs from the INSERT order;
            ' for example, receive_date comes before receipt_date and report_string before
            ' number_reply. Under positional binding the list must stay in step with this SQL, not
            ' with InsertCommand.
            Me.UpdateCommand.AddParameterWithoutValue("@reply_id", DbType.Guid, 0, "reply_id")
            Me.UpdateCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            Me.UpdateCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
            Me.UpdateCommand.AddParameterWithoutValue("@sender", DbType.String, 255, "sender")
            Me.UpdateCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
            Me.UpdateCommand.AddParameterWithoutValue("@contact_data", DbType.String, 0, "contact_data")
            Me.UpdateCommand.AddParameterWithoutValue("@document_info", DbType.String, 0, "document_info")
            Me.UpdateCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
            Me.UpdateCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
            Me.UpdateCommand.AddParameterWithoutValue("@receive_date", DbType.DateTime, 0, "receive_date")
            Me.UpdateCommand.AddParameterWithoutValue("@receipt_date", DbType.DateTime, 0, "receipt_date")
            Me.UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            Me.UpdateCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
            Me.UpdateCommand.AddParameterWithoutValue("@include_report", DbType.Boolean, 2, "include_report")
            Me.UpdateCommand.AddParameterWithoutValue("@report_string", DbType.String, 0, "report_string")
            Me.UpdateCommand.AddParameterWithoutValue("@number_reply", DbType.String, 0, "number_reply")
            Me.UpdateCommand.AddParameterWithoutValue("@type_reply", DbType.Int32, 0, "type_reply")
            Me.UpdateCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
            Me.UpdateCommand.AddParameterWithoutValue("@include_report_other_data", DbType.Boolean, 2,
                                                      "include_report_other_data")
            Me.UpdateCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
            Me.UpdateCommand.AddParameterWithoutValue("@code_mark", DbType.Int16, 0, "code_mark")
            Me.UpdateCommand.AddParameterWithoutValue("@include_report_applications", DbType.Boolean, 2, "include_report_applications")
            ' If no row has this mail_id, the update changes nothing and raises no error by
            ' itself.
            Me.UpdateCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
        End Sub

        '
        'Update396Command
        '
        Public Update396Command As IDbCommand

        Private Sub InitUpdate396Command()
            ' Uses ? placeholders, which are bound purely by the order of the parameters. Only 16
            ' columns are set here, so type_reply, has_pinned_file, include_report_other_data,
            ' claim_id, code_mark and include_report_applications keep their stored values.
            Me.Update396Command = Me.CreateDbCommand(
                "UPDATE MailIn SET  reply_id=?, manproc_id =?, mail_number= ?, sender= ?, contact_id= ?, contact_data= ?, document_info= ?, document_name= ?, send_date= ?, receive_date = ?, receipt_date = ?, author=?, notes=?, include_report=?, report_string=?, number_reply=? WHERE (mail_id = ?)")
            ' The parameter names here have no @ prefix, because with ? placeholders they serve
            ' only as labels; the seventeen calls must match the seventeen question marks in
            ' order.
            Me.Update396Command.AddParameterWithoutValue("reply_id", DbType.Guid, 0, "reply_id")
            Me.Update396Command.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            Me.Update396Command.AddParameterWithoutValue("mail_number", DbType.String, 50, "mail_number")
            Me.Update396Command.AddParameterWithoutValue("sender", DbType.String, 255, "sender")
            Me.Update396Command.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
            Me.Update396Command.AddParameterWithoutValue("contact_data", DbType.String, 0, "contact_data")
            Me.Update396Command.AddParameterWithoutValue("document_info", DbType.String, 0, "document_info")
            Me.Update396Command.AddParameterWithoutValue("document_name", DbType.String, 255, "document_name")
            Me.Update396Command.AddParameterWithoutValue("send_date", DbType.DateTime, 0, "send_date")
            Me.Update396Command.AddParameterWithoutValue("receive_date", DbType.DateTime, 0, "receive_date")
            Me.Update396Command.AddParameterWithoutValue("receipt_date", DbType.DateTime, 0, "receipt_date")
            Me.Update396Command.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            Me.Update396Command.AddParameterWithoutValue("notes", DbType.String, 255, "notes")
            Me.Update396Command.AddParameterWithoutValue("include_report", DbType.Boolean, 2, "include_report")
            Me.Update396Command.AddParameterWithoutValue("report_string", DbType.String, 0, "report_string")
            Me.Update396Command.AddParameterWithoutValue("number_reply", DbType.String, 0, "number_reply")
            Me.Update396Command.AddParameterWithoutValue("mail_id", DbType.Guid, 0, "mail_id")
        End Sub

        '
        ' UpdateHasPinnedFileCommand
        '
        Public UpdateHasPinnedFileCommand As IDbCommand

        Private Sub InitUpdateHasPinnedFile()
            ' Changes only the has_pinned_file flag of one letter. No parameters are added here,
            ' so the caller must add a boolean and then the mail_id, in that order.
            Me.UpdateHasPinnedFileCommand = Me.CreateDbCommand(
                "UPDATE MailIn SET has_pinned_file = @has_pinned_file WHERE mail_id = @mail_id")
        End Sub

        '
        'ClearReplyByMailOutIdCommand
        '
        Public ClearReplyByMailOutIdCommand As IDbCommand

        Private Sub InitClearReplyByMailOutIdCommand()
            ' Unlinks every letter in the procedure that points at the given outgoing letter
            ' @reply_id. It also sets include_report to false and blanks report_string and
            ' number_reply, which leaves those rows in the same state as letters that were never
            ' linked.
            Me.ClearReplyByMailOutIdCommand = Me.CreateDbCommand(
                "UPDATE MailIn SET reply_id=NULL, include_report=false, report_string='', number_reply='' WHERE manproc_id=@manproc_id AND reply_id=@reply_id")
        End Sub

        '
        'DeleteCommand
        '
        Private Sub InitDeleteCommand()
            ' Removes a single letter by its mail_id; the caller adds the @mail_id parameter.
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM MailIn WHERE (mail_id = @mail_id)")
        End Sub

        '
        'DeleteAllCommand
        '
        Private Sub InitDeleteAllCommand()
            ' Uses the Access form "DELETE *" and has no WHERE clause, so running it removes every
            ' MailIn row for all procedures.
            Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM MailIn")
        End Sub
        '
        'MailInDBTableAdapter
        '
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "MailIn")
        End Sub

    End Class


End Namespace
