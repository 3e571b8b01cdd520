Option Strict On
Option Explicit On

Imports System.Data
Imports AMA.DBHelpers.CS

Namespace DAO
Public Class NewsDAO
    Inherits BaseDAO

#Region " Designer-generated code "

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        'This call is required by the Data Access Form Wizard.
        InitializeComponent()

        'Add your own initialization code after the InitializeComponent() call
    End Sub

    'Required by the Data Access Form Wizard
    Private Sub InitializeComponent()

        Me.oleDBDA.TableMappings.Add("Table", "News")

        Me.SelectAllCommand = CreateDbCommand("SELECT * FROM News")
        Me.SelectCommand = CreateDbCommand("SELECT * FROM News where news_id = @news_id")
        Me.InsertCommand = CreateDbCommand("INSERT INTO News (news_id, content, is_important, title, is_voting, active_to) VALUES(?, ?, ?, ?, ?, ?)")
        Me.InsertCommand.AddParameterWithoutValue("news_id", DbType.Guid, 0, "news_id")
        Me.InsertCommand.AddParameterWithoutValue("content", DbType.String, 0, "content")
        Me.InsertCommand.AddParameterWithoutValue("is_important", DbType.Boolean, 0, "is_important")
        Me.InsertCommand.AddParameterWithoutValue("title", DbType.String, 255, "title")
        Me.InsertCommand.AddParameterWithoutValue("is_voting", DbType.Boolean, 0, "is_voting")
        Me.InsertCommand.AddParameterWithoutValue("active_to", DbType.DateTime, 0, "active_to")
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE News SET content = ?, is_important = ?, title = ?, is_voting = ?, active_to = ? WHERE news_id = ?")
        Me.UpdateCommand.AddParameterWithoutValue("content", DbType.String, 0, "content")
        Me.UpdateCommand.AddParameterWithoutValue("is_important", DbType.Boolean, 0, "is_important")
        Me.UpdateCommand.AddParameterWithoutValue("title", DbType.String, 255, "title")
        Me.UpdateCommand.AddParameterWithoutValue("is_voting", DbType.Boolean, 0, "is_voting")
        Me.UpdateCommand.AddParameterWithoutValue("active_to", DbType.DateTime, 0, "active_to")
        Me.UpdateCommand.AddParameterWithoutValue("news_id", DbType.Guid, 0, "news_id")
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM News WHERE news_id = ?")

        Me.selectActiveVoting = Me.CreateDbCommand("SELECT * FROM News WHERE is_voting = true AND active_to >= NOW()")
    End Sub

    Public WithEvents selectActiveVoting As System.Data.IDbCommand

#End Region

End Class
End Namespace
