' Sets up the SQL and parameters for the MailOther table on the base class's commands, and adds
' extra commands that run on the same connection.
Imports System.Data.OleDb

Namespace DAO
    Public Class MailOtherDAO
        Inherits BaseDAO

        Public WithEvents selectFilteredCommand As OleDbCommand
        Public WithEvents findDocumentCommand As OleDbCommand
        Public WithEvents unlinkOriginalDocumentCommand As OleDbCommand
        Public WithEvents deleteByOriginalDocumentCommand As OleDbCommand
        ''' <summary>
        ''' Returns the highest numeric mail_number for one manproc_id and document_type;
        ''' non-numeric numbers count as 0.
        ''' </summary>
        Public WithEvents selectLastMailNumberCommand As OleDbCommand
        Public WithEvents selectAllForSearch As OleDbCommand
        Public WithEvents selectByManProcID As OleDbCommand

        Public Sub New(ByRef connection As OleDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            '
            'oleDBDA
            '
            Me.oleDBDA.TableMappings.Add("Table", "MailOther")
            '
            'selectCommand
            '
            Me.selectCommand.CommandText = "SELECT * FROM MailOther WHERE mail_id=@mail_id AND document_type=@document_type"
            '
            'selectAllCommand
            '
            Me.selectAllCommand.CommandText = "SELECT * FROM MailOther WHERE document_type=@document_type"
            '
            'insertCommand
            '
            Me.insertCommand.CommandText = "INSERT INTO MailOther (mail_id, manproc_id, mail_number, document_name, send_date" & _
                ", document_type, summ, original_document_id, contact_name, author, notes) VALUES" & _
                " (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("mail_id", System.Data.OleDb.OleDbType.Guid, 0, "mail_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("manproc_id", System.Data.OleDb.OleDbType.Guid, 0, "manproc_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("mail_number", System.Data.OleDb.OleDbType.VarWChar, 50, "mail_number"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("document_name", System.Data.OleDb.OleDbType.VarWChar, 255, "document_name"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("send_date", System.Data.OleDb.OleDbType.Date, 0, "send_date"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("document_type", System.Data.OleDb.OleDbType.BigInt, 8, "document_type"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("summ", System.Data.OleDb.OleDbType.Double, 4, "summ"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("original_document_id", System.Data.OleDb.OleDbType.Guid, 8, "original_document_id"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("contact_name", System.Data.OleDb.OleDbType.VarWChar, 255, "contact_name"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author", System.Data.OleDb.OleDbType.Guid, 0, "author"))
            Me.insertCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("notes", System.Data.OleDb.OleDbType.VarWChar, 0, "notes"))
            '
            'updateCommand
            '
            Me.updateCommand.CommandText = "UPDATE MailOther SET mail_number=?, document_name=?, send_date=?, summ=?, contact_" & _
                "name=?, author=?, notes=?, original_document_id=? WHERE (mail_id=?)"
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("mail_number", System.Data.OleDb.OleDbType.VarWChar, 50, "mail_number"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("document_name", System.Data.OleDb.OleDbType.VarWChar, 255, "document_name"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("send_date", System.Data.OleDb.OleDbType.Date, 0, "send_date"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("summ", System.Data.OleDb.OleDbType.Double, 4, "summ"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("contact_name", System.Data.OleDb.OleDbType.VarWChar, 255, "contact_name"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("author", System.Data.OleDb.OleDbType.Guid, 0, "author"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("notes", System.Data.OleDb.OleDbType.VarWChar, 0, "notes"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("original_document_id", System.Data.OleDb.OleDbType.Guid, 0, "original_document_id"))
            Me.updateCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("mail_id", System.Data.OleDb.OleDbType.Guid, 0, "mail_id"))
            '
            'deleteCommand
            '
            Me.deleteCommand.CommandText = "DELETE FROM MailOther WHERE (mail_id = @mail_id)"
            '
            'deleteAllCommand
            '
            Me.deleteAllCommand.CommandText = "DELETE * FROM MailOther WHERE document_type=@document_type"
            '
            'selectFilteredCommand
            '
            Me.selectFilteredCommand = New OleDbCommand
            Me.selectFilteredCommand.Connection = Me.conn
            Me.selectFilteredCommand.CommandText = "SELECT * FROM MailOther WHERE manproc_id = @manproc_id AND document_type=@document_type"
            '
            'findDocumentCommand
            '
            Me.findDocumentCommand = New OleDbCommand
            Me.findDocumentCommand.Connection = Me.conn
            Me.findDocumentCommand.CommandText = "SELECT * FROM MailOther WHERE original_document_id=@original_document_id"
            '
            'selectLastMailNumberCommand
            '
            Me.selectLastMailNumberCommand = New OleDbCommand
            Me.selectLastMailNumberCommand.Connection = Me.conn
            Me.selectLastMailNumberCommand.CommandText = "SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) FROM MailOther WHERE " & _
                "manproc_id=@manproc_id AND document_type=@document_type"
            '
            'unlinkOriginalDocumentCommand
            '
            Me.unlinkOriginalDocumentCommand = New OleDbCommand
            Me.unlinkOriginalDocumentCommand.Connection = Me.conn
            Me.unlinkOriginalDocumentCommand.CommandText = "UPDATE MailOther SET original_document_id = NULL WHERE original_document_id = @ori" & _
                "ginal_document_id"
            '
            'deleteByOriginalDocumentCommand
            '
            Me.deleteByOriginalDocumentCommand = New OleDbCommand
            Me.deleteByOriginalDocumentCommand.Connection = Me.conn
            Me.deleteByOriginalDocumentCommand.CommandText = "DELETE FROM MailOther WHERE original_document_id = @original_document_id"
            '
            'selectAllForSearch
            '
            Me.selectAllForSearch = New OleDbCommand
            Me.selectAllForSearch.Connection = Me.conn
            Me.selectAllForSearch.CommandText = "SELECT * FROM MailOther"

            '
            'selectByManProcID
            '
            Me.selectByManProcID = New OleDbCommand
            Me.selectByManProcID.Connection = Me.conn
            Me.selectByManProcID.CommandText = "SELECT * FROM MailOther WHERE manproc_id = @manproc_id"
        End Sub

    End Class
End Namespace
