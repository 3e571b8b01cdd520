' Sets up the adapter's select, insert, update and delete commands for the Suggestion table, plus
' lookups by id and of the custom flag.
Imports GALRIRIX.AMA.Data.DAO

Public Class SuggestionDAO
    Inherits BaseDAO

    Private Const TABLE_NAME As String = "Suggestion"

    Public ReadOnly Property _conn As IDbConnection
    Public Property GetCustomByIdCommand As IDbCommand
    Public Property SelectById As IDbCommand


    Public Sub New(ByVal conn As IDbConnection)
        MyBase.New(conn)
        ' Must be set before InitializeComponent, which creates every command from it.
        _conn = conn
        InitializeComponent()
    End Sub

    Public Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", TABLE_NAME)

        Me.SelectAllCommand = _conn.CreateCommand()
        Me.SelectAllCommand.CommandText = "select * from suggestion"


        Me.SelectById = _conn.CreateCommand()
        Me.SelectById.CommandText = "select * from suggestion where id_suggestion=@id_suggestion"

        Me.InsertCommand = _conn.CreateCommand()
        Me.InsertCommand.CommandText = "insert into suggestion (id_suggestion, suggestion_text, custom) values(?,?,?)"
        Me.InsertCommand.AddParameterWithoutValue("@id_suggestion", DbType.Guid, 0, "id_suggestion")
        Me.InsertCommand.AddParameterWithoutValue("@suggestion_text", DbType.String, -1, "suggestion_text")
        Me.InsertCommand.AddParameterWithoutValue("@custom", DbType.Boolean, 0, "custom")


        Me.GetCustomByIdCommand = _conn.CreateCommand()
        Me.GetCustomByIdCommand.CommandText = "select custom from suggestion where id_suggestion=@id_suggestion"

        Me.UpdateCommand = _conn.CreateCommand()
        Me.UpdateCommand.CommandText = "update suggestion set suggestion_text=?, custom=? where id_suggestion=?"
        Me.UpdateCommand.AddParameterWithoutValue("@suggestion_text", DbType.String, -1, "suggestion_text")
        Me.UpdateCommand.AddParameterWithoutValue("@custom", DbType.Boolean, 0, "custom")
        Me.UpdateCommand.AddParameterWithoutValue("@id_suggestion", DbType.Guid, 0, "id_suggestion")

        Me.DeleteCommand = _conn.CreateCommand()
        Me.DeleteCommand.CommandText = "delete from suggestion where id_suggestion=@id_suggestion"
        Me.DeleteCommand.AddParameterWithoutValue("@id_suggestion", DbType.Guid, 0, "id_suggestion")
    End Sub

End Class
