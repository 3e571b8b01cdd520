' Sets up the base data access object for the PersonalItem table. It selects all items, one item
' by item_id or the items of one manproc_id, and inserts or updates a json payload for each item.
Imports System.Data.OleDb

Namespace DAO
Public Class PersonalItemDAO
    Inherits BaseDAO
    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

#Region " Component Designer generated code "

    'Required by the Component Designer
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    Private Sub InitializeComponent()
        '
        'OleDBDA
        '
        Me.oleDBDA.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "PersonalItem")})
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM PersonalItem")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM PersonalItem as P WHERE P.item_id=@item_id")
        '
        'SelectByManProcCommand
        '
        Me.SelectByManProcCommand = Me.CreateDbCommand("SELECT * FROM PersonalItem WHERE manproc_id = @manproc_id")
        '
        'insertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO PersonalItem(item_id, manproc_id, json, author, sync_id) VALUES  (@item_id, @manproc_id, @json, @author, @sync_id)")
        With Me.InsertCommand
            .AddParameterWithoutValue("item_id", DbType.Guid, 0, "item_id")
            .AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("json", DbType.String, 0, "json")
            .AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            .AddParameterWithoutValue("sync_id", DbType.Guid, 0, "sync_id")
        End With
        '
        'updateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE PersonalItem SET json = ?, author = ?, sync_id = ? WHERE item_id = ?")
        With Me.UpdateCommand
            .AddParameterWithoutValue("json", DbType.String, 0, "json")
            .AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            .AddParameterWithoutValue("sync_id", DbType.Guid, 0, "sync_id")
            .AddParameterWithoutValue("item_id", DbType.Guid, 0, "item_id")
        End With
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM PersonalItem WHERE item_id = @item_id")
    End Sub

#End Region

    Public WithEvents SelectByGroupCommand As System.Data.IDbCommand

    Public WithEvents SelectByManProcCommand As System.Data.IDbCommand
End Class
End Namespace
