' Builds the select, insert, update and delete commands for MailOther rows with document_type 3.
Namespace DAO
Public Class MailAgreementDAO
    Inherits BaseDAO
    ''' <summary>
    ''' Selects the type-3 rows for one manproc_id.
    ''' </summary>
    Public WithEvents SelectFiltered As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub
#Region " Component Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "MailAgreement")
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE document_type=" & 3 & " AND mail_id=@mail_id")
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM MailOther WHERE document_type=" & 3)
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO MailOther (mail_id, manproc_id, mail_number, document_name, send_date, summ, document_type, contact_name, author, notes) VALUES (?, ?, ?, ?, ?, ?, " & 3 & ", ?, ?, ?)")
        Me.InsertCommand.AddParameterWithoutValue("mail_id", DbType.Guid, 0, "mail_id")
        Me.InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        Me.InsertCommand.AddParameterWithoutValue("mail_number", DbType.String, 50, "mail_number")
        Me.InsertCommand.AddParameterWithoutValue("document_name", DbType.String, 255, "document_name")
        Me.InsertCommand.AddParameterWithoutValue("send_date", DbType.DateTime, 0, "send_date")
        Me.InsertCommand.AddParameterWithoutValue("summ", DbType.Double, 4, "summ")
        Me.InsertCommand.AddParameterWithoutValue("contact_name", DbType.String, 255, "contact_name")
        Me.InsertCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
        Me.InsertCommand.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE MailOther SET  mail_number= ?, document_name= ?, send_date= ?, summ=?, contact_name=?, author=?, notes=? WHERE (mail_id = ?)")
        Me.UpdateCommand.AddParameterWithoutValue("mail_number", DbType.String, 50, "mail_number")
        Me.UpdateCommand.AddParameterWithoutValue("document_name", DbType.String, 255, "document_name")
        Me.UpdateCommand.AddParameterWithoutValue("send_date", DbType.DateTime, 0, "send_date")
        Me.UpdateCommand.AddParameterWithoutValue("summ", DbType.Double, 4, "summ")
        Me.UpdateCommand.AddParameterWithoutValue("contact_name", DbType.String, 255, "contact_name")
        Me.UpdateCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
        Me.UpdateCommand.AddParameterWithoutValue("notes", DbType.String, 0, "notes")
        Me.UpdateCommand.AddParameterWithoutValue("mail_id", DbType.Guid, 0, "mail_id")
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM MailOther WHERE (mail_id = @mail_id)")
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM MailOther WHERE document_type=" & 3)
        Me.SelectFiltered = Me.CreateDbCommand("SELECT * FROM MailOther WHERE manproc_id = @manproc_id AND document_type=" & 3)
    End Sub
#End Region
End Class
End Namespace
