' Builds the SQL commands for the Messages table on top of the base data access object. These
' cover per-user selects, filters by type and date, and soft deletion that sets is_deleted to TRUE
' instead of removing rows. The general select returns only rows where is_deleted is FALSE.
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class MessageDAO
    Inherits BaseDAO
    Public Sub New(ByRef connection As System.Data.IDbConnection)
        ' InitializeComponent runs after the base constructor because it builds the date query
        ' from the connection type.
        MyBase.New(connection)
        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Required by the Component Designer
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.

    Public WithEvents selectByTypeUserCommand As IDbCommand

    Public WithEvents selectByTypeAndDateUserCommand As IDbCommand

    Public WithEvents setReadedCommand As IDbCommand

    Public WithEvents setDeletedByIdCommand As IDbCommand

    Public WithEvents setDeletedByUserIdCommand As IDbCommand

    Private Function SqlDateToString(colName As String)
        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
            Return String.Format("Format({0}, 'dd.mm.yyyy')", colName)
        Else
            Return String.Format("to_char({0}, 'DD.MM.YYYY')", colName)
        End If
    End Function

    Private Sub InitializeComponent()
        '
        'MessageDAO
        '
        Me.oleDBDA.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "Messages")})
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM Messages WHERE message_id = @message_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM Messages WHERE user_id = @user_id AND is_deleted = FALSE")
        '
        'selectByTypeUserCommand
        '
        Me.selectByTypeUserCommand = Me.CreateDbCommand("SELECT * FROM Messages WHERE type = @type AND object_type = @object_type AND user_id = @user_id")
        '
        'selectByTypeAndDateUserCommand
        '
        Me.selectByTypeAndDateUserCommand = Me.CreateDbCommand("SELECT * FROM Messages WHERE type = @type AND object_type = @object_type AND user_id = @user_id AND " & Me.SqlDateToString("date_created") & " = @date_created")
        '
        'setReadedCommand
        '
        Me.setReadedCommand = Me.CreateDbCommand("UPDATE Messages SET is_readed = TRUE WHERE message_id IN ")
        '
        'insertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Messages (message_id, type, object_type, date_created, object_id, object_date, title, reference_id, is_readed, is_deleted, user_id) VALUES (@message_id, @type, @object_type, @date_created, @object_id, @object_date, @title, @reference_id, @is_readed, @is_deleted, @user_id)")
        Me.InsertCommand.AddParameterWithoutValue("@message_id", DbType.Guid, 0, "message_id")
        Me.InsertCommand.AddParameterWithoutValue("@type", DbType.Int32, 0, "type")
        Me.InsertCommand.AddParameterWithoutValue("@object_type", DbType.Int32, 0, "object_type")
        Me.InsertCommand.AddParameterWithoutValue("@date_created", DbType.DateTime, 0, "date_created")
        Me.InsertCommand.AddParameterWithoutValue("@object_id", DbType.Guid, 0, "object_id")
        Me.InsertCommand.AddParameterWithoutValue("@object_date", DbType.DateTime, 0, "object_date")
        Me.InsertCommand.AddParameterWithoutValue("@title", DbType.String, 255, "title")
        Me.InsertCommand.AddParameterWithoutValue("@reference_id", DbType.String, 255, "reference_id")
        Me.InsertCommand.AddParameterWithoutValue("@is_readed", DbType.Boolean, 0, "is_readed")
        Me.InsertCommand.AddParameterWithoutValue("@is_deleted", DbType.Boolean, 0, "is_deleted")
        Me.InsertCommand.AddParameterWithoutValue("@user_id", DbType.Guid, 0, "user_id")
        ''
        ''updateCommand
        ''
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Messages SET type=@type, object_type=@object_type, date_created=@date_created, object_id=@object_id, object_date=@object_date, title=@title, reference_id=@reference_id, is_readed=@is_readed, is_deleted=@is_deleted, user_id = @user_id WHERE message_id=@message_id")
        Me.UpdateCommand.AddParameterWithoutValue("@type", DbType.Int32, 0, "type")
        Me.UpdateCommand.AddParameterWithoutValue("@object_type", DbType.Int32, 0, "object_type")
        Me.UpdateCommand.AddParameterWithoutValue("@date_created", DbType.DateTime, 0, "date_created")
        Me.UpdateCommand.AddParameterWithoutValue("@object_id", DbType.Guid, 50, "object_id")
        Me.UpdateCommand.AddParameterWithoutValue("@object_date", DbType.DateTime, 0, "object_date")
        Me.UpdateCommand.AddParameterWithoutValue("@title", DbType.String, 255, "title")
        Me.UpdateCommand.AddParameterWithoutValue("@reference_id", DbType.String, 255, "reference_id")
        Me.UpdateCommand.AddParameterWithoutValue("@is_readed", DbType.Boolean, 0, "is_readed")
        Me.UpdateCommand.AddParameterWithoutValue("@is_deleted", DbType.Boolean, 0, "is_deleted")
        Me.UpdateCommand.AddParameterWithoutValue("@user_id", DbType.Guid, 0, "user_id")
        Me.UpdateCommand.AddParameterWithoutValue("@message_id", DbType.Guid, 0, "message_id")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Messages WHERE user_id = @user_id AND object_date <= @old_date")
        Me.DeleteCommand.AddParameterWithoutValue("user_id", DbType.Guid, 0, "user_id")
        Me.DeleteCommand.AddParameterWithoutValue("old_date", DbType.DateTime, 0, "old_date")

        '
        'DeleteAllCommand
        '
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM Messages WHERE user_id = @user_id")

        Me.setDeletedByIdCommand = Me.CreateDbCommand("UPDATE Messages SET is_deleted = TRUE WHERE message_id = @message_id")

        Me.setDeletedByUserIdCommand = Me.CreateDbCommand("UPDATE Messages SET is_deleted = TRUE WHERE user_id = @user_id")
    End Sub

End Class
End Namespace
