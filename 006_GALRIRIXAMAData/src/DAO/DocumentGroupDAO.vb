' Defines select, insert, update and delete commands for the DocumentGroup table, keyed by
' documentgroup_id.
Namespace DAO
Public Class DocumentGroupDAO
    Inherits BaseDAO


    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "DocumentGroup")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM DocumentGroup WHERE documentgroup_id=@documentgroup_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM DocumentGroup")
        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DocumentGroup (documentgroup_id, name, visible) VALUES (@documentgroup_id, @name, @visible)")
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE DocumentGroup SET name=@name, visible=@visible WHERE (documentgroup_id = @documentgroup_id)")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DocumentGroup WHERE (documentgroup_id = @documentgroup_id)")
        '
        'DeleteAll Command
        '
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM DocumentGroup")

    End Sub

End Class
End Namespace
