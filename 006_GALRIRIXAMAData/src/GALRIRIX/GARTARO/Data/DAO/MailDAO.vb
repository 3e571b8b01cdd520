' Binds the inherited adapter and commands to the MailIn table and adds two queries scoped by
' manproc_id.
Imports GALRIRIX.AMA.Data
Imports GARTARO.SharpUtils.Win
Namespace Global.GALRIRIX.AMA.Data.DAO
Public Class MailDAO
    Inherits BaseDAO
    Public WithEvents selectFiltered As OleDb.OleDbCommand
    ''' <summary>
    ''' Non-numeric mail_number values count as 0 in the MAX.
    ''' </summary>
    Public WithEvents selectLastMailNumberCommand As OleDb.OleDbCommand


    ' Конструктор DAO устанавливает параметры всех команд.
    Public Sub New(ByRef connection As OleDb.OleDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' Устанавливаем соответствие таблицы MailIn объектам Mail, 
        ' чтобы ADO.NET автоматически проставляет названия полей таблицы для переменных
        ' этого объекта в запросах Insert, Update, Delete.
        oleDBDA.TableMappings.Add("Table", "MailIn")
        selectCommand.CommandText = "SELECT * FROM MailIn WHERE mail_id=@mail_id"
        selectAllCommand.CommandText = "SELECT * FROM MailIn"
        selectLastMailNumberCommand = New OleDb.OleDbCommand()
        selectLastMailNumberCommand.Connection = Me.conn
        selectLastMailNumberCommand.CommandText = "SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) " & _
                                                  "FROM MailIn WHERE manproc_id=@manproc_id"

        insertCommand.CommandText = "INSERT INTO MailIn (mail_id, manproc_id, mail_number, sender, document_name, " & _
                                    "send_date, receipt_date, author, notes, number_reply) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

        ' Добавляем значения параметров для команды Insert.
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("mail_id", OleDb.OleDbType.Guid, 0, "mail_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("manproc_id", OleDb.OleDbType.Guid, 0, "manproc_id"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("mail_number", OleDb.OleDbType.VarWChar, 50, "mail_number"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("sender", OleDb.OleDbType.VarWChar, 255, "sender"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("document_name", OleDb.OleDbType.VarWChar, 255, "document_name"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("send_date", OleDb.OleDbType.Date, 0, "send_date"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("receipt_date", OleDb.OleDbType.Date, 0, "receipt_date"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("author", OleDb.OleDbType.Guid, 0, "author"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("notes", OleDb.OleDbType.VarWChar, 255, "notes"))
        insertCommand.Parameters.Add(New OleDb.OleDbParameter("number_reply", OleDb.OleDbType.VarWChar, 0, "number_reply"))

        ' Создаем команду UpdateCommand.
        updateCommand.CommandText = "UPDATE MailIn SET " & _
    " mail_number= ?," & _
    " sender= ?," & _
    " document_name= ?," & _
    " send_date= ?," & _
    " receipt_date = ?," & _
    " author=?," & _
    " notes=?," & _
    " number_reply=?" & _
    " WHERE " & _
    "(mail_id = ?)"

        ' Добавляем значения параметров для команды Update.
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("mail_number", OleDb.OleDbType.VarWChar, 50, "mail_number"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("sender", OleDb.OleDbType.VarWChar, 255, "sender"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("document_name", OleDb.OleDbType.VarWChar, 255, "document_name"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("send_date", OleDb.OleDbType.Date, 0, "send_date"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("receipt_date", OleDb.OleDbType.Date, 0, "receipt_date"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("author", OleDb.OleDbType.Guid, 0, "author"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("notes", OleDb.OleDbType.VarWChar, 255, "notes"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("number_reply", OleDb.OleDbType.VarWChar, 0, "number_reply"))
        updateCommand.Parameters.Add(New OleDb.OleDbParameter("mail_id", OleDb.OleDbType.Guid, 0, "mail_id"))


        deleteCommand.CommandText = "DELETE FROM MailIn WHERE (mail_id = @mail_id)"
        deleteAllCommand.CommandText = "DELETE * FROM MailIn"
        ' select filtered команда

        selectFiltered = New OleDb.OleDbCommand
        selectFiltered.Connection = Me.conn
        selectFiltered.CommandText = "SELECT * FROM MailIn WHERE manproc_id = @manproc_id"
    End Sub
End Class
End Namespace
