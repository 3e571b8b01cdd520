' Defines the SQL commands for reading and writing MailOther rows, mostly filtered by
' document_type, plus lookups by manproc_id or original_document_id.
Imports System.Data.OleDb

Namespace DAO.Mail

    Public Class MailOtherDAO
        Inherits BaseDAO


        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)

            Me.InitializeComponent()
        End Sub

        <Global.System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()

            Me.oleDBDA.TableMappings.Add("Table", "MailOther")
            Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE mail_id=@mail_id AND document_type=@document_type")
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE document_type=@document_type")
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO MailOther (mail_id, manproc_id, mail_number, document_name, send_date, document_type, summ, original_document_id, contact_name, author, notes, has_pinned_file) VALUES (@mail_id, @manproc_id, @mail_number, @document_name, @send_date, @document_type, @summ, @original_document_id, @contact_name, @author, @notes, @has_pinned_file)")
            Me.InsertCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")
            Me.InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            Me.InsertCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
            Me.InsertCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
            Me.InsertCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
            Me.InsertCommand.AddParameterWithoutValue("@document_type", DbType.Int64, 8, "document_type")
            Me.InsertCommand.AddParameterWithoutValue("@summ", DbType.Double, 4, "summ")
            Me.InsertCommand.AddParameterWithoutValue("@original_document_id", DbType.Guid, 8, "original_document_id")
            Me.InsertCommand.AddParameterWithoutValue("@contact_name", DbType.String, 255, "contact_name")
            Me.InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            Me.InsertCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
            Me.InsertCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")

            Me.UpdateCommand = Me.CreateDbCommand("UPDATE MailOther SET mail_number = @mail_number, document_name = @document_name, send_date = @send_date, summ = @summ, contact_name = @contact_name, author = @author, notes = @notes, original_document_id = @original_document_id, has_pinned_file = @has_pinned_file WHERE mail_id = @mail_id")
            Me.UpdateCommand.AddParameterWithoutValue("@mail_number", DbType.String, 50, "mail_number")
            Me.UpdateCommand.AddParameterWithoutValue("@document_name", DbType.String, 255, "document_name")
            Me.UpdateCommand.AddParameterWithoutValue("@send_date", DbType.DateTime, 0, "send_date")
            Me.UpdateCommand.AddParameterWithoutValue("@summ", DbType.Double, 4, "summ")
            Me.UpdateCommand.AddParameterWithoutValue("@contact_name", DbType.String, 255, "contact_name")
            Me.UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            Me.UpdateCommand.AddParameterWithoutValue("@notes", DbType.String, 0, "notes")
            Me.UpdateCommand.AddParameterWithoutValue("@original_document_id", DbType.Guid, 0, "original_document_id")
            Me.UpdateCommand.AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
            Me.UpdateCommand.AddParameterWithoutValue("@mail_id", DbType.Guid, 0, "mail_id")

            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM MailOther WHERE (mail_id = @mail_id)")

            Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM MailOther WHERE document_type=@document_type")

            Me.SelectFilteredCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE manproc_id = @manproc_id AND document_type=@document_type")

            Me.FindDocumentCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE original_document_id=@original_document_id")

            Me.SelectLastMailNumberCommand = Me.CreateDbCommand("SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) FROM MailOther WHERE manproc_id=@manproc_id AND document_type=@document_type")

            Me.UnlinkOriginalDocumentCommand = Me.CreateDbCommand("UPDATE MailOther SET original_document_id = NULL WHERE original_document_id = @original_document_id")

            Me.DeleteByOriginalDocumentCommand = Me.CreateDbCommand("DELETE FROM MailOther WHERE original_document_id = @original_document_id")

            Me.SelectAllForSearch = Me.CreateDbCommand("SELECT * FROM MailOther")

            Me.SelectByManProcID = Me.CreateDbCommand("SELECT * FROM MailOther WHERE manproc_id = @manproc_id")
            Me.UpdateHasPinnedFileCommand = Me.CreateDbCommand("UPDATE MailOther SET has_pinned_file = @has_pinned_file WHERE mail_id = @mail_id")
        End Sub

        Public WithEvents SelectFilteredCommand As IDbCommand

        Public WithEvents FindDocumentCommand As IDbCommand

        Public WithEvents UnlinkOriginalDocumentCommand As IDbCommand

        Public WithEvents DeleteByOriginalDocumentCommand As IDbCommand

        ''' <summary>
        ''' Returns the highest numeric mail_number for a manproc_id and document_type; non-numeric
        ''' values count as 0.
        ''' </summary>
        Public WithEvents SelectLastMailNumberCommand As IDbCommand

        Public WithEvents SelectAllForSearch As IDbCommand

        Public WithEvents SelectByManProcID As IDbCommand
        Public WithEvents UpdateHasPinnedFileCommand As IDbCommand

    End Class

End Namespace
