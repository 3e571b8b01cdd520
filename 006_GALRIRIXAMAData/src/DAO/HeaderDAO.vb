' Reads Header rows per manager_id, joined to Document for its name, and writes the logo settings
' back to Header.
Imports System.Data
Imports System.Data.OleDb


Namespace DAO
Public Class HeaderDAO
    Inherits BaseDAO

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "Header")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT H.manager_id, H.document_id, D.name AS document_name, H.logo, H.dont_use_logo, H.logo_zoom, H.logo_width, H.logo_height, H.logo_image FROM Header H, Document D WHERE H.document_id = D.document_id")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT H.manager_id, H.document_id, D.name AS document_name, H.logo, H.dont_use_logo, H.logo_zoom, H.logo_width, H.logo_height, H.logo_image FROM Header H, Document D WHERE H.document_id = D.document_id AND H.manager_id=@manager_id")
        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Header (manager_id, document_id, logo, dont_use_logo, logo_zoom, logo_width, logo_height, logo_image) VALUES (@manager_id, @document_id, @logo, @dont_use_logo, @logo_zoom, @logo_width, @logo_height, @logo_image)")
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Header SET document_id = @document_id, logo= @logo, dont_use_logo = @dont_use_logo, logo_zoom = @logo_zoom, logo_width = @logo_width, logo_height = @logo_height, logo_image = @logo_image WHERE manager_id = @manager_id")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Header WHERE manager_id = @manager_id")

    End Sub

End Class
End Namespace
