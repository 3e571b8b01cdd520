Imports GALRIRIX.AMA.Data
Imports GARTARO.SharpUtils.Win
Namespace Global.GALRIRIX.AMA.Data.DAO
''' <summary>
''' Its delete only detaches a letter from its register; no row is removed.
''' </summary>
Public Class MailOutReestrDAO
    Inherits BaseDAO

    Public WithEvents selectLastReestrNumberCommand As OleDb.OleDbCommand
    ' Конструктор DAO устанавливает параметры всех команд.
    Public Sub New(ByRef connection As OleDb.OleDbConnection)
        MyBase.New(connection)
        selectLastReestrNumberCommand = New OleDb.OleDbCommand
        InitializeComponent()
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        ' Устанавливаем соответствие таблицы Reestr объектам Reestr, 
        ' чтобы ADO.NET автоматически проставляет названия полей таблицы для переменных
        ' этого объекта в запросах Insert, Update, Delete.
        oleDBDA.TableMappings.Add("Table", "MailOut")
        deleteCommand.CommandText = "UPDATE MailOut SET parent_id = NULL WHERE mail_id = @mail_id"
        deleteCommand.Parameters.Add(New System.Data.OleDb.OleDbParameter("@mail_id", System.Data.OleDb.OleDbType.Guid, 0, "mail_id"))
        selectLastReestrNumberCommand.Connection = Me.conn
        selectLastReestrNumberCommand.CommandText = "SELECT MAX(IIf(IsNumeric(mail_number), CLng(mail_number), 0)) " & _
                                                  "FROM MailOut " & _
                                                  "WHERE manproc_id=@manproc_id AND is_list=true"
    End Sub
End Class
End Namespace
