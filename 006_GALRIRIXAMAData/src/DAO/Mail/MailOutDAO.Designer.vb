Imports GALRIRIX.AMA.Data.DAO.Commands

Namespace DAO.Mail
Public Class MailOutDAO
    Inherits BaseDAO

    Public WithEvents SelectFilteredCommand As IDbCommand

    Public WithEvents SelectWithoutReplyCommand As IDbCommand

    Public WithEvents GetMailNumberCommand As IDbCommand
    Public SelectMailOutByMailNumberCommand As IDbCommand
    Public WithEvents SelectReplyCommand As IDbCommand
    Public WithEvents SelectWithReplyCommand As IDbCommand
    Public WithEvents Update396_3991Command As IDbCommand
    Public WithEvents AddMailToMailRegistryCommand As IDbCommand
    Public WithEvents DeleteFromMailRegistryCommand As IDbCommand
    Public WithEvents DeleteMailOutFromMailRegistryCommand As IDbCommand

    Public WithEvents UnlinkOriginalDocumentCommand As IDbCommand
    Public WithEvents CleanReplyIdCommand As IDbCommand
    Public SelectByParentIDCommand As IDbCommand
    Public SelectLastMailNumberCommand As IDbCommand

    Public SelectByMailRegistryIDCommand As IDbCommand
    Public SelectMailCountByManProcId As IDbCommand
    Public SelectMailCountByManProcIdAndDatePeriod As IDbCommand
    Public SelectMailByManProcId As IDbCommand
    Public SelectIncludeReportMailByManProcIdAndSendDatesPeriod As IDbCommand
    Public SelectMailByManProcIdAndMailId As IDbCommand
    Public SelectMailByManProcIdAndSendDate As IDbCommand
    Public SelectMailByManProcIdAndSendDateOrMailId As IDbCommand
    Public SelectWithoutReplyAndMailIdCommand As IDbCommand
    Public SelectWithoutReplyAndSendDateCommand As IDbCommand
    Public SelectWithoutReplyAndSendDateOrMailIdCommand As IDbCommand
    Public SelectMailByManProcIdAndReplyId As IDbCommand
    Public SelectBetweenDatesAndManProcId As IDbCommand
    Public SelectIncludeInOtherData As IDbCommand
    Public SelectByManProcIdAndIncludeReportApplications As IDbCommand
    Public WithEvents UpdateRussianPostIdByMailId As IDbCommand
    Public WithEvents UpdateRussianPostInfoByRussianPostId As IDbCommand

    Public WithEvents UpdateHasPinnedFileCommand As IDbCommand
    Public WithEvents DeleteByOriginalDocumentCommand As IDbCommand

    Public SelectByOriginalDocumentCommand As IDbCommand


    Public SelectByManProcIdForPeriodCommand As IDbCommand


    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()

        InitCreateCommand()
        InitSelectAllCommand()
        InitSelectByID()
        InitSelectByParentIDCommand()
        InitSelectLastMailNumberCommand()
        InitSelectByMailRegistryIDCommand()
        InitSelectFilteredCommand()
        InitSelectWithoutReplyCommand()
        InitSelectByOriginalDocumentCommand()
        InitSelectByMailNumber()
        InitGetMailNumberCommand()
        InitSelectReplyCommand()
        InitSelectWithReplyCommand()
        InitSelectBetweenDatesAndManProcId()
        InitSelectMailCountByManProcIdCommand()
        InitSelectMailCountByManProcIdAndDatePeriod()
        InitSelectMailByManProcIdCommand()
        InitSelectIncludeReportMailByManProcIdAndSendDatesPeriod()
        InitSelectIncludeInOtherData()
        InitSelectByManProcIdAndIncludeReportApplications()
        InitSelectMailByManProcIdAndMailId()
        InitSelectMailByManProcIdAndSendDate()
        InitSelectMailByManProcIdAndSendDateOrMailId()
        InitSelectWithoutReplyAndMailIdCommand()
        InitSelectWithoutReplyAndSendDateCommand()
        InitSelectWithoutReplyAndSendDateOrMailIdCommand()
        InitSelectMailByManProcIdAndReplyId()
        InitSelectByManProcIdForPeriodCommand()

        InitUpdateCommand()
        InitUpdate396_3991Command()
        InitAddMailToMailRegistryCommand()
        InitDeleteFromMailRegistryCommand()
        InitDeleteMailOutFromMailRegistryCommand()
        InitUnlinkOriginalDocumentCommand()
        InitCleanReplyIdCommand()
        InitUpdateRussianPostIdByMailId()
        InitUpdateRussianPostInfoByRussianPostId()
        InitUpdateHasPinnedFile()

        InitDeleteCommand()
        InitDeleteAllCommand()
        InitDeleteByOriginalDocumentCommand()
    End Sub

    Private Sub InitCreateCommand()
        InsertCommand =
            Me.CreateDbCommand(
                "INSERT INTO MailOut (mail_id, manproc_id, reply_id, mail_number, contact_id, contact_data, document_name, document_info, send_date, delivery_date, reply_date, remember_date, response_waiting_date, mail_registry_id, post_track_number, author, notes, is_return, type_request, transaction_id, include_report, report_string, original_document_id, parent_id, sender, sender_address, receipt_date, weight, declared_amount, type_envelope, has_pinned_file, measure_report_type, include_report_other_data, russian_post_comment, personList_json, include_report_applications, rpss_id, rpss_status, rpss_last_update, rpss_created, rpss_api_sended) " +
                "VALUES (@mail_id, @manproc_id, @reply_id, @mail_number, @contact_id, @contact_data, @document_name, @document_info, @send_date, @delivery_date, @reply_date, @remember_date, @response_waiting_date, @mail_registry_id, @post_track_number, @author, @notes, @is_return, @type_request, @transaction_id, @include_report, @report_string, @original_document_id, @parent_id, @sender, @sender_address, @receipt_date, @weight, @declared_amount, @type_envelope, @has_pinned_file, @measure_report_type, @include_report_other_data, @russian_post_comment, @personList_json, @include_report_applications, @rpss_id, @rpss_status, @rpss_last_update, @rpss_created, @rpss_api_sended) ")
        InsertCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
        InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("@reply_id", DbType.Guid, 0, "reply_id")
        InsertCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
        InsertCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
        InsertCommand.AddParameterWithoutValue("@contact_data", DbType.String, 0, "contact_data")
        InsertCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
        InsertCommand.AddParameterWithoutValue("@document_info", DbType.String, 0, "document_info")
        InsertCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
        InsertCommand.AddParameterWithoutValue("@delivery_date", DbType.DateTime, 0, "delivery_date")
        InsertCommand.AddParameterWithoutValue("@reply_date", DbType.DateTime, 0, "reply_date")
        InsertCommand.AddParameterWithoutValue("@remember_date", DbType.DateTime, 0, "remember_date")
        InsertCommand.AddParameterWithoutValue("@response_waiting_date", DbType.DateTime, 0, "response_waiting_date")
        InsertCommand.AddParameterWithoutValue("@mail_registry_id", DbType.Guid, 0, "mail_registry_id")
        InsertCommand.AddParameterWithoutValue("@post_track_number", DbType.String, 50, "post_track_number")
        InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
        InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
        InsertCommand.AddParameterWithoutValue("@is_return", DbType.Boolean, 1, "is_return")
        InsertCommand.AddParameterWithoutValue("@type_request", DbType.Int32, 0, "type_request")
        InsertCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")
        InsertCommand.AddParameterWithoutValue("@include_report", DbType.Boolean, 1, "include_report")
        InsertCommand.AddParameterWithoutValue("@report_string", DbType.String, 0, "report_string")
        InsertCommand.AddParameterWithoutValue("@original_document_id", DbType.Guid, 0, "original_document_id")
        InsertCommand.AddParameterWithoutValue("@parent_id", DbType.Guid, 0, "parent_id")
        InsertCommand.AddParameterWithoutValue("@sender", DbType.String, 255, "sender")
        InsertCommand.AddParameterWithoutValue("@sender_address", DbType.String, 255, "sender_address")
        InsertCommand.AddParameterWithoutValue("@receipt_date", DbType.DateTime, 255, "receipt_date")
        InsertCommand.AddParameterWithoutValue("@weight", DbType.Int32, 0, "weight")
        InsertCommand.AddParameterWithoutValue("@declared_amount", DbType.Currency, 0, "declared_amount")
        InsertCommand.AddParameterWithoutValue("@type_envelope", DbType.String, 5, "type_envelope")
        InsertCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
        InsertCommand.AddParameterWithoutValue("@measure_report_type", DbType.Int32, 0, "measure_report_type")
        InsertCommand.AddParameterWithoutValue("@include_report_other_data", DbType.Boolean, 0, "include_report_other_data")
        InsertCommand.AddParameterWithoutValue("@russian_post_comment", DbType.String, 0, "russian_post_comment")

        InsertCommand.AddParameterWithoutValue("@personList_json", DbType.String, 0, "personList_json")
        InsertCommand.AddParameterWithoutValue("@include_report_applications", DbType.Boolean, 0, "include_report_applications")

        InsertCommand.AddParameterWithoutValue("@rpss_id", DbType.String, 11, "rpss_id")
        InsertCommand.AddParameterWithoutValue("@rpss_status", DbType.Int32, 0, "rpss_status")
        InsertCommand.AddParameterWithoutValue("@rpss_last_update", DbType.DateTime, 0, "rpss_last_update")
        InsertCommand.AddParameterWithoutValue("@rpss_created", DbType.DateTime, 0, "rpss_created")
        InsertCommand.AddParameterWithoutValue("@rpss_api_sended", DbType.DateTime, 0, "rpss_api_sended")
    End Sub

    Private Sub InitSelectAllCommand()
        SelectAllCommand = Me.CreateDbCommand("SELECT * FROM MailOut")
    End Sub

    Private Sub InitSelectByID()
        SelectCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE mail_id = @mail_id")
    End Sub

    Private Sub InitSelectByParentIDCommand()
        SelectByParentIDCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE parent_id = @parent_id")
    End Sub

    Private Sub InitSelectLastMailNumberCommand()
        SelectLastMailNumberCommand = Me.CreateDbCommand("SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) FROM MailOut WHERE manproc_id=@manproc_id AND is_list=false")
    End Sub

    Private Sub InitSelectMailCountByManProcIdCommand()
        SelectMailCountByManProcId = Me.CreateDbCommand("SELECT COUNT(*) FROM MailOut WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitSelectMailCountByManProcIdAndDatePeriod()
        SelectMailCountByManProcIdAndDatePeriod = Me.CreateDbCommand(
            "SELECT COUNT(*) FROM MailOut " +
            "WHERE manproc_id = @manproc_id AND (send_date >= @begin_date OR receipt_date >= @begin_date)")

    End Sub

    Private Sub InitSelectIncludeReportMailByManProcIdAndSendDatesPeriod()
        SelectIncludeReportMailByManProcIdAndSendDatesPeriod = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND (send_date BETWEEN @begin_date AND @end_date OR send_date IS NULL) AND include_report = true")
    End Sub

    Private Sub InitSelectMailByManProcIdAndMailId()
        SelectMailByManProcIdAndMailId = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id = @mail_id")
    End Sub

    Private Sub InitSelectMailByManProcIdAndSendDateOrMailId()
        SelectMailByManProcIdAndSendDateOrMailId = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND (send_date >= @send_date OR send_date IS NULL OR mail_id = @mail_id)")
    End Sub

    Private Sub InitSelectMailByManProcIdAndSendDate()
        SelectMailByManProcIdAndSendDate = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND (send_date >= @send_date OR send_date IS NULL)")
    End Sub

    Private Sub InitSelectWithoutReplyAndMailIdCommand()
        SelectWithoutReplyAndMailIdCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailIn WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND mail_id = @mail_id")
    End Sub

    Private Sub InitSelectWithoutReplyAndSendDateCommand()
        SelectWithoutReplyAndSendDateCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailIn WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND (send_date >= @send_date OR send_date IS NULL)")
    End Sub

    Private Sub InitSelectWithoutReplyAndSendDateOrMailIdCommand()
        SelectWithoutReplyAndSendDateOrMailIdCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailIn WHERE reply_id IS NOT NULL) AND reply_id IS NULL AND (send_date >= @send_date OR send_date IS NULL OR mail_id = @mail_id)")
    End Sub

    Private Sub InitSelectMailByManProcIdAndReplyId()
        SelectMailByManProcIdAndReplyId = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND reply_id = @reply_id ")
    End Sub

    Private Sub InitSelectByMailRegistryIDCommand()
        SelectByMailRegistryIDCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_registry_id = @mail_registry_id")
    End Sub

    Private Sub InitSelectMailByManProcIdCommand()
        SelectMailByManProcId = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitSelectFilteredCommand()
        SelectFilteredCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitSelectWithoutReplyCommand()
        SelectWithoutReplyCommand =
            Me.CreateDbCommand(
                "SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id NOT IN (SELECT reply_id FROM MailIn WHERE reply_id IS NOT NULL) AND reply_id IS NULL")
    End Sub

    Private Sub InitGetMailNumberCommand()
        GetMailNumberCommand = Me.CreateDbCommand("SELECT mail_number FROM MailOut WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitSelectByOriginalDocumentCommand()
        SelectByOriginalDocumentCommand =
            Me.CreateDbCommand("SELECT * FROM MailOut WHERE original_document_id = @original_document_id")
    End Sub

    Private Sub InitSelectByMailNumber()
        SelectMailOutByMailNumberCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_number = @mail_number")
    End Sub

    Private Sub InitSelectReplyCommand()
        SelectReplyCommand =
            Me.CreateDbCommand(
                "SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_id In (SELECT reply_id FROM MailIn)")
    End Sub

    Private Sub InitSelectWithReplyCommand()
        SelectWithReplyCommand =
            Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND reply_id IS NOT NULL")
    End Sub

    Private Sub InitSelectBetweenDatesAndManProcId()
        SelectBetweenDatesAndManProcId =
            Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND (send_date BETWEEN @begin_date AND @end_date OR send_date IS NULL)  AND include_report = @include_report")
    End Sub

    Private Sub InitSelectIncludeInOtherData()
        SelectIncludeInOtherData =
            Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND include_report_other_data = @include_report_other_data")
    End Sub

    Private Sub InitSelectByManProcIdAndIncludeReportApplications()
        SelectByManProcIdAndIncludeReportApplications =
            Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND include_report_applications = @include_report_applications")
    End Sub

    Private Sub InitSelectByManProcIdForPeriodCommand()
        SelectByManProcIdForPeriodCommand = Me.CreateDbCommand("SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND send_date >= @start_date AND send_date <= @finish_date")


    End Sub

    Private Sub InitUpdateCommand()
        UpdateCommand =
            Me.CreateDbCommand(
                "UPDATE MailOut SET mail_number = @mail_number, sender = @sender, document_name = @document_name, send_date = @send_date, response_waiting_date = @response_waiting_date,receipt_date = @receipt_date, sender_address = @sender_address, original_document_id = @original_document_id, is_list = @is_list, parent_id = @parent_id, author = @author, is_return = @is_return, notes = @notes, type_request = @type_request, reply_id = @reply_id, contact_id = @contact_id, contact_data = @contact_data, document_info = @document_info, delivery_date = @delivery_date, reply_date = @reply_date, remember_date = @remember_date, mail_registry_id = @mail_registry_id, post_track_number = @post_track_number, transaction_id = @transaction_id, include_report = @include_report, report_string = @report_string, declared_amount = @declared_amount, weight = @weight, type_envelope = @type_envelope, has_pinned_file = @has_pinned_file, measure_report_type = @measure_report_type, include_report_other_data = @include_report_other_data, russian_post_comment = @russian_post_comment, russian_post_id = @russian_post_id, personList_json = @personList_json, include_report_applications = @include_report_applications, rpss_id = @rpss_id, rpss_status = @rpss_status, rpss_last_update = @rpss_last_update, rpss_created = @rpss_created, rpss_api_sended = @rpss_api_sended WHERE mail_id = @mail_id")

        UpdateCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
        UpdateCommand.AddParameterWithoutValue("@sender", DbType.String, 255, "sender")
        UpdateCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
        UpdateCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
        UpdateCommand.AddParameterWithoutValue("@response_waiting_date", DbType.DateTime, 0, "response_waiting_date")
        UpdateCommand.AddParameterWithoutValue("@receipt_date", DbType.DateTime, 0, "receipt_date")
        UpdateCommand.AddParameterWithoutValue("@sender_address", DbType.String, 255, "sender_address")
        UpdateCommand.AddParameterWithoutValue("@original_document_id", DbType.Guid, 0, "original_document_id")
        UpdateCommand.AddParameterWithoutValue("@is_list", DbType.Boolean, 1, "is_list")
        UpdateCommand.AddParameterWithoutValue("@parent_id", DbType.Guid, 0, "parent_id")
        UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
        UpdateCommand.AddParameterWithoutValue("@is_return", DbType.Boolean, 1, "is_return")
        UpdateCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
        UpdateCommand.AddParameterWithoutValue("@type_request", DbType.Int32, 0, "type_request")
        UpdateCommand.AddParameterWithoutValue("@reply_id", DbType.Guid, 0, "reply_id")
        UpdateCommand.AddParameterWithoutValue("@contact_id", DbType.Guid, 0, "contact_id")
        UpdateCommand.AddParameterWithoutValue("@contact_data", DbType.String, 0, "contact_data")
        UpdateCommand.AddParameterWithoutValue("@document_info", DbType.String, 0, "document_info")
        UpdateCommand.AddParameterWithoutValue("@delivery_date", DbType.DateTime, 0, "delivery_date")
        UpdateCommand.AddParameterWithoutValue("@reply_date", DbType.DateTime, 0, "reply_date")
        UpdateCommand.AddParameterWithoutValue("@remember_date", DbType.DateTime, 0, "remember_date")
        UpdateCommand.AddParameterWithoutValue("@mail_registry_id", DbType.Guid, 0, "mail_registry_id")
        UpdateCommand.AddParameterWithoutValue("@post_track_number", DbType.String, 50, "post_track_number")
        UpdateCommand.AddParameterWithoutValue("@transaction_id", DbType.Guid, 0, "transaction_id")
        UpdateCommand.AddParameterWithoutValue("@include_report", DbType.Boolean, 1, "include_report")
        UpdateCommand.AddParameterWithoutValue("@report_string", DbType.String, 0, "report_string")
        UpdateCommand.AddParameterWithoutValue("@declared_amount", DbType.Currency, 0, "declared_amount")
        UpdateCommand.AddParameterWithoutValue("@weight", DbType.Int32, 0, "weight")
        UpdateCommand.AddParameterWithoutValue("@type_envelope", DbType.String, 5, "type_envelope")
        UpdateCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
        UpdateCommand.AddParameterWithoutValue("@measure_report_type", DbType.Int32, 0, "measure_report_type")
        UpdateCommand.AddParameterWithoutValue("@include_report_other_data", DbType.Boolean, 0, "include_report_other_data")
        UpdateCommand.AddParameterWithoutValue("@russian_post_comment", DbType.String, 0, "russian_post_comment")
        UpdateCommand.AddParameterWithoutValue("@russian_post_id", DbType.String, 0, "russian_post_id")


        UpdateCommand.AddParameterWithoutValue("@personList_json", DbType.String, 0, "personList_json")
        UpdateCommand.AddParameterWithoutValue("@include_report_applications", DbType.Boolean, 0, "include_report_applications")

        UpdateCommand.AddParameterWithoutValue("@rpss_id", DbType.String, 11, "rpss_id")
        UpdateCommand.AddParameterWithoutValue("@rpss_status", DbType.Int32, 0, "rpss_status")
        UpdateCommand.AddParameterWithoutValue("@rpss_last_update", DbType.DateTime, 0, "rpss_last_update")
        UpdateCommand.AddParameterWithoutValue("@rpss_created", DbType.DateTime, 0, "rpss_created")
        UpdateCommand.AddParameterWithoutValue("@rpss_api_sended", DbType.DateTime, 0, "rpss_api_sended")

        UpdateCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
    End Sub

    Private Sub InitUpdate396_3991Command()
        Update396_3991Command =
            Me.CreateDbCommand(
                "UPDATE MailOut SET mail_number=?, sender=?, document_name=?, send_date=?, receipt_date=?, sender_address=?, original_document_id=?, is_list=?, parent_id=?, author=?, is_return=?, notes=?, type_request=?, reply_id=?, contact_id=?, contact_data=?, document_info=?, delivery_date=?, reply_date=?, remember_date=?, mail_registry_id=?, post_track_number=?, transaction_id=?, include_report=?, report_string =? WHERE (mail_id = ?)")
        Update396_3991Command.AddParameterWithoutValue("mail_number", DbType.String, 50, "mail_number")
        Update396_3991Command.AddParameterWithoutValue("sender", DbType.String, 255, "sender")
        Update396_3991Command.AddParameterWithoutValue("document_name", DbType.String, 255, "document_name")
        Update396_3991Command.AddParameterWithoutValue("send_date", DbType.DateTime, 0, "send_date")
        Update396_3991Command.AddParameterWithoutValue("receipt_date", DbType.DateTime, 0, "receipt_date")
        Update396_3991Command.AddParameterWithoutValue("sender_address", DbType.String, 255, "sender_address")
        Update396_3991Command.AddParameterWithoutValue("original_document_id", DbType.Guid, 0, "original_document_id")
        Update396_3991Command.AddParameterWithoutValue("is_list", DbType.Boolean, 1, "is_list")
        Update396_3991Command.AddParameterWithoutValue("parent_id", DbType.Guid, 0, "parent_id")
        Update396_3991Command.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
        Update396_3991Command.AddParameterWithoutValue("is_return", DbType.Boolean, 1, "is_return")
        Update396_3991Command.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
        Update396_3991Command.AddParameterWithoutValue("type_request", DbType.Int32, 0, "type_request")
        Update396_3991Command.AddParameterWithoutValue("reply_id", DbType.Guid, 0, "reply_id")
        Update396_3991Command.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
        Update396_3991Command.AddParameterWithoutValue("contact_data", DbType.String, 0, "contact_data")
        Update396_3991Command.AddParameterWithoutValue("document_info", DbType.String, 0, "document_info")
        Update396_3991Command.AddParameterWithoutValue("delivery_date", DbType.DateTime, 0, "delivery_date")
        Update396_3991Command.AddParameterWithoutValue("reply_date", DbType.DateTime, 0, "reply_date")
        Update396_3991Command.AddParameterWithoutValue("remember_date", DbType.DateTime, 0, "remember_date")
        Update396_3991Command.AddParameterWithoutValue("mail_registry_id", DbType.Guid, 0, "mail_registry_id")
        Update396_3991Command.AddParameterWithoutValue("post_track_number", DbType.String, 50, "post_track_number")
        Update396_3991Command.AddParameterWithoutValue("transaction_id", DbType.Guid, 0, "transaction_id")
        Update396_3991Command.AddParameterWithoutValue("include_report", DbType.Boolean, 1, "include_report")
        Update396_3991Command.AddParameterWithoutValue("report_string", DbType.String, 0, "report_string")
        Update396_3991Command.AddParameterWithoutValue("mail_id", DbType.Guid, 0, "mail_id")
    End Sub

    Private Sub InitAddMailToMailRegistryCommand()
        AddMailToMailRegistryCommand =
            Me.CreateDbCommand(
                "UPDATE MailOut SET mail_registry_id = @mail_registry_id WHERE mail_id = @mail_id")
    End Sub

    Private Sub InitDeleteFromMailRegistryCommand()
        DeleteFromMailRegistryCommand =
            Me.CreateDbCommand(
                "UPDATE MailOut SET mail_registry_id = NULL, russian_post_id = NULL WHERE manproc_id = @manproc_id AND mail_registry_id = @mail_registry_id")
    End Sub

    Private Sub InitDeleteMailOutFromMailRegistryCommand()
        DeleteMailOutFromMailRegistryCommand =
            Me.CreateDbCommand(
                "UPDATE MailOut SET mail_registry_id = NULL, russian_post_id = NULL WHERE manproc_id = @manproc_id AND mail_id = @mail_id")
    End Sub

    Private Sub InitUpdateRussianPostIdByMailId()
        UpdateRussianPostIdByMailId =
            Me.CreateDbCommand(
                "UPDATE MailOut SET russian_post_id = @russian_post_id WHERE mail_id = @mail_id")
    End Sub

    Private Sub InitUpdateRussianPostInfoByRussianPostId()
        UpdateRussianPostInfoByRussianPostId =
            Me.CreateDbCommand(
                "UPDATE MailOut SET post_track_number = @post_track_number, russian_post_shipment_amount = @russian_post_shipment_amount WHERE russian_post_id = @russian_post_id")

    End Sub

    Private Sub InitUnlinkOriginalDocumentCommand()
        UnlinkOriginalDocumentCommand =
            Me.CreateDbCommand(
                "UPDATE MailOut SET original_document_id = NULL WHERE original_document_id = @original_document_id")
    End Sub

    Private Sub InitCleanReplyIdCommand()
        CleanReplyIdCommand = Me.CreateDbCommand("UPDATE MailOut SET reply_id = NULL WHERE reply_id = @reply_id")
    End Sub

    Private Sub InitDeleteCommand()
        DeleteCommand = Me.CreateDbCommand("DELETE FROM MailOut WHERE mail_id = @mail_id")
    End Sub

    Private Sub InitDeleteAllCommand()
        DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM MailOut")
    End Sub

    Private Sub InitDeleteByOriginalDocumentCommand()
        DeleteByOriginalDocumentCommand = Me.CreateDbCommand("DELETE FROM MailOut WHERE original_document_id = @original_document_id")
    End Sub

    Private Sub InitializeComponent()
        'oleDBDA
        oleDBDA.TableMappings.Add("Table", "MailOut")
    End Sub

    Private Sub InitUpdateHasPinnedFile()

        UpdateHasPinnedFileCommand = Me.CreateDbCommand("UPDATE MailOut SET has_pinned_file = @has_pinned_file WHERE mail_id = @mail_id")

    End Sub

End Class
End Namespace
