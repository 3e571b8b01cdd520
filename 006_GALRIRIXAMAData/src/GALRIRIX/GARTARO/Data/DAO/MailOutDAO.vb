' Prepares OleDb commands for the MailOut table on the connection given to the constructor: the
' inherited CRUD commands get their SQL and mapped parameters, and extra commands look up, link or
' unlink letters by procedure, register (parent_id), original document or mail number.
Imports GALRIRIX.AMA.Data
Imports GARTARO.SharpUtils.Win
Namespace Global.GALRIRIX.AMA.Data.DAO

Public Class MailOutDAO
    Inherits BaseDAO
    Public WithEvents selectFilteredCommand As OleDb.OleDbCommand
    Public WithEvents FindDocumentCommand As OleDb.OleDbCommand
    Public WithEvents FindMailNumberCommand As OleDb.OleDbCommand

    Public WithEvents GetReestrCommand As OleDb.OleDbCommand

    ''' <summary>
    ''' Detaches all letters of a register by setting parent_id to NULL.
    ''' </summary>
    Public WithEvents DeleteFromReestrCommand As OleDb.OleDbCommand

    Public WithEvents AddToReestrCommand As OleDb.OleDbCommand

    Public WithEvents getMailNumberCommand As OleDb.OleDbCommand
    Public WithEvents unlinkOriginalDocumentCommand As OleDb.OleDbCommand
    Public WithEvents deleteByOriginalDocumentCommand As OleDb.OleDbCommand
    ''' <summary>
    ''' Non-numeric mail numbers count as 0 and registers are excluded, so numbers "7", "12" and
    ''' "A3" give 12.
    ''' </summary>
    Public WithEvents selectLastMailNumberCommand As OleDb.OleDbCommand
    Public WithEvents selectByParentID As OleDb.OleDbCommand


    ' Конструктор DAO устанавливает параметры всех команд.
    Public Sub New(ByRef connection As OleDb.OleDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        ' Устанавливаем соответствие таблицы MailOut объектам Mail, 
        ' чтобы ADO.NET автоматически проставляет названия полей таблицы для переменных
        ' этого объекта в запросах Insert, Update, Delete.
        oleDBDA.TableMappings.Add("Table", "MailOut")
        selectCommand.CommandText = "SELECT * FROM MailOut WHERE mail_id = @mail_id"
        selectLastMailNumberCommand = New OleDb.OleDbCommand()
        selectLastMailNumberCommand.Connection = Me.conn
        selectLastMailNumberCommand.CommandText = "SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) " & _
                                                  "FROM MailOut " & _
                                                  "WHERE manproc_id=@manproc_id AND is_list=false"

        selectAllCommand.CommandText = "SELECT * FROM MailOut"

        insertCommand.CommandText = "INSERT INTO MailOut (mail_id, manproc_id, mail_number, sender, document_name, " & _
                                    "send_date, receipt_date, sender_address, original_document_id, is_list, parent_id, " & _
                                    "author, notes, is_return, type_request) " & _
                                    "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        ' Добавляем значения параметров для команды Insert.
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("mail_id", OleDb.OleDbType.Guid, 0, "mail_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("manproc_id", OleDb.OleDbType.Guid, 0, "manproc_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("mail_number", OleDb.OleDbType.VarWChar, 50, "mail_number"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("sender", OleDb.OleDbType.VarWChar, 255, "sender"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("document_name", OleDb.OleDbType.VarWChar, 255, "document_name"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("send_date", OleDb.OleDbType.Date, 0, "send_date"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("receipt_date", OleDb.OleDbType.Date, 0, "receipt_date"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("sender_address", OleDb.OleDbType.VarWChar, 255, "sender_address"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("original_document_id", OleDb.OleDbType.Guid, 0, "original_document_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("is_list", OleDb.OleDbType.Boolean, 1, "is_list"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("parent_id", OleDb.OleDbType.Guid, 0, "parent_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("author", OleDb.OleDbType.Guid, 0, "author"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("notes", OleDb.OleDbType.VarWChar, 255, "notes"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("is_return", OleDb.OleDbType.Boolean, 1, "is_return"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("type_request", OleDb.OleDbType.Integer, 0, "type_request"))

        ' Создаем команду UpdateCommand.
        updateCommand.CommandText = "UPDATE MailOut SET " & _
    "mail_number=?, " & _
    "sender=?, " & _
    "document_name=?, " & _
    "send_date=?, " & _
    "receipt_date=?, " & _
    "sender_address=?, " & _
    "original_document_id=?, " & _
    "is_list=?, " & _
    "parent_id=?, " & _
    "author=?, " & _
    "is_return=?, " & _
    "notes=?, " & _
    "type_request=? " & _
    " WHERE " & _
    "(mail_id = ?)"

        ' Добавляем значения параметров для команды Update.
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("mail_number", OleDb.OleDbType.VarWChar, 50, "mail_number"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("sender", OleDb.OleDbType.VarWChar, 255, "sender"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("document_name", OleDb.OleDbType.VarWChar, 255, "document_name"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("send_date", OleDb.OleDbType.Date, 0, "send_date"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("receipt_date", OleDb.OleDbType.Date, 0, "receipt_date"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("sender_address", OleDb.OleDbType.VarWChar, 255, "sender_address"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("original_document_id", OleDb.OleDbType.Guid, 0, "original_document_id"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("is_list", OleDb.OleDbType.Boolean, 1, "is_list"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("parent_id", OleDb.OleDbType.Guid, 0, "parent_id"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("author", OleDb.OleDbType.Guid, 0, "author"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("is_return", OleDb.OleDbType.Boolean, 1, "is_return"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("notes", OleDb.OleDbType.VarWChar, 255, "notes"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("type_request", OleDb.OleDbType.Integer, 0, "type_request"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("mail_id", OleDb.OleDbType.Guid, 0, "mail_id"))

        deleteCommand.CommandText = "DELETE FROM MailOut WHERE (mail_id = @mail_id)"
        deleteAllCommand.CommandText = "DELETE * FROM MailOut"

        ' select filtered команда

        selectFilteredCommand = New OleDb.OleDbCommand
        selectFilteredCommand.Connection = Me.conn
        selectFilteredCommand.CommandText = "SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND is_list = @is_list"

        ' select Reestr content команда

        GetReestrCommand = New OleDb.OleDbCommand
        GetReestrCommand.Connection = Me.conn
        GetReestrCommand.CommandText = "SELECT * FROM MailOut WHERE parent_id = @reestr_id"

        ' команда удаления письма из реестра

        DeleteFromReestrCommand = New OleDb.OleDbCommand
        DeleteFromReestrCommand.Connection = Me.conn
        DeleteFromReestrCommand.CommandText = "UPDATE MailOut SET parent_id = NULL WHERE parent_id = @parent_id"

        ' команда добавления письма в реестр

        AddToReestrCommand = New OleDb.OleDbCommand
        AddToReestrCommand.Connection = Me.conn
        AddToReestrCommand.CommandText = "UPDATE MailOut SET parent_id = @reestr_id WHERE mail_id = @mail_id"

        ' команда поиска исходящего документа по original_document_id
        FindDocumentCommand = New OleDb.OleDbCommand
        FindDocumentCommand.Connection = Me.conn
        FindDocumentCommand.CommandText = "SELECT * FROM MailOut WHERE original_document_id = @original_document_id"

        ' команда поиска исходящего документа по mailNumber
        FindMailNumberCommand = New OleDb.OleDbCommand
        FindMailNumberCommand.Connection = Me.conn
        FindMailNumberCommand.CommandText = "SELECT * FROM MailOut WHERE manproc_id = @manproc_id AND mail_number = @mail_number"

        getMailNumberCommand = New OleDb.OleDbCommand
        getMailNumberCommand.Connection = Me.conn
        getMailNumberCommand.CommandText = "SELECT mail_number FROM MailOut WHERE manproc_id = @manproc_id"

        unlinkOriginalDocumentCommand = New OleDb.OleDbCommand
        unlinkOriginalDocumentCommand.Connection = Me.conn
        unlinkOriginalDocumentCommand.CommandText = "UPDATE MailOut SET original_document_id = NULL WHERE original_document_id = @original_document_id"

        deleteByOriginalDocumentCommand = New OleDb.OleDbCommand
        deleteByOriginalDocumentCommand.Connection = Me.conn
        deleteByOriginalDocumentCommand.CommandText = "DELETE FROM MailOut WHERE original_document_id = @original_document_id"

        selectByParentID = New OleDb.OleDbCommand
        selectByParentID.Connection = Me.conn
        selectByParentID.CommandText = "SELECT * FROM MailOut WHERE parent_id = @parent_id"

    End Sub
End Class
End Namespace
