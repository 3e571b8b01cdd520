' Builds the data-access commands for the ProcedureList table, mapped to a "Procedure" table. The
' constructor hands the connection to the base class, then creates the select, insert, update and
' delete commands. The insert and update statements use positional placeholders, so their
' parameters must be added in column order. One extra query chooses its SQL dialect from the
' connection type.
Imports GALRIRIX.AMA.Settings
Imports System.Data
Imports System.Text

Namespace DAO
    Public Class ProcedureDAO
        Inherits BaseDAO

        Public WithEvents SelectByParentIdCommand As IDbCommand

        Public WithEvents SelectExceptOldCommand As IDbCommand

        Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "Procedure")
            SelectCommand = CreateDbCommand("SELECT * FROM ProcedureList WHERE procedure_id = @procedure_id")
            SelectAllCommand = CreateDbCommand("SELECT * FROM ProcedureList")

            SelectExceptOldCommand = CreateDbCommand("SELECT * FROM ProcedureList WHERE parent_id IS NOT NULL")

            SelectByParentIdCommand = CreateDbCommand("SELECT * FROM ProcedureList WHERE procedure_id = @procedure_id1 Or parent_id = @procedure_id2")

            InsertCommand = CreateDbCommand("INSERT INTO ProcedureList    (procedure_id, name, readablename, shortname, padezh_name, managertitle,  " &
            "   padezh_managertitle, custom, parent_id) " &
            "VALUES (?,?,?,?,?,?,?,?,?)")
            InsertCommand.AddParameterWithoutValue("procedure_id", DbType.Guid, 0, "procedure_id")
            MapBaseFields(InsertCommand)

            UpdateCommand = CreateDbCommand("UPDATE ProcedureList SET name = ?, readablename = ?, shortname = ?, padezh_name = ?, managertitle = ?, padezh_managertitle = ?, custom = ?, parent_id = ? WHERE procedure_id = ?")
            MapBaseFields(UpdateCommand)
            UpdateCommand.AddParameterWithoutValue("Original_procedure_id", DbType.Guid, 0, "procedure_id")

            DeleteCommand = CreateDbCommand("DELETE FROM ProcedureList WHERE procedure_id = ?")

            DeleteAllCommand = CreateDbCommand("DELETE FROM ProcedureList")
        End Sub

        ''' <summary>
        ''' Adds the eight shared column parameters in the same order as those columns appear in the
        ''' insert and update statements. Because the placeholders are positional, reordering these
        ''' calls would put values into the wrong columns. The insert command adds procedure_id
        ''' before calling this, and the update command adds it after, to match its WHERE clause.
        ''' </summary>
        Private Shared Sub MapBaseFields(cmd As IDbCommand)
            cmd.AddParameterWithoutValue("name", DbType.String, 255, "name")
            cmd.AddParameterWithoutValue("readablename", DbType.String, 255, "readablename")
            cmd.AddParameterWithoutValue("shortname", DbType.String, 255, "shortname")
            cmd.AddParameterWithoutValue("padezh_name", DbType.String, 255, "padezh_name")
            cmd.AddParameterWithoutValue("managertitle", DbType.String, 255, "managertitle")
            cmd.AddParameterWithoutValue("padezh_managertitle", DbType.String, 255, "padezh_managertitle")
            cmd.AddParameterWithoutValue("custom", DbType.Boolean, 1, "custom")
            cmd.AddParameterWithoutValue("parent_id", DbType.Guid, 16, "parent_id")
        End Sub


        ''' <summary>
        ''' Returns parent_id when the row's custom flag is true, and otherwise the row's own
        ''' procedure_id. Access uses IIF and PostgreSQL uses CASE; any other connection type raises
        ''' NotSupportedException.
        ''' </summary>
        Public Function GetCommandSelectSystemProcedureIdById(ByVal procedureId As Guid) As IDbCommand
            Dim accessSql As String = "SELECT IIF(custom, parent_id, procedure_id) AS _procedure_id FROM ProcedureList WHERE procedure_id = @procedure_id"

            Dim sbPgSql As New StringBuilder
            sbPgSql.Append("SELECT CASE ")
            sbPgSql.Append("WHEN custom THEN parent_id ")
            sbPgSql.Append("ELSE procedure_id ")
            sbPgSql.Append("END AS _procedure_id ")
            sbPgSql.Append("FROM ProcedureList WHERE procedure_id = @procedure_id")

            Dim cmd As IDbCommand = Nothing

            If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
                cmd = CreateDbCommand(accessSql)
            ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                cmd = CreateDbCommand(sbPgSql.ToString())
            Else
                Throw New NotSupportedException("Данный тип подключения не поддерживается")
            End If

            cmd.AddParameterWithValue("@procedure_id", procedureId, DbType.Guid)

            Return cmd

        End Function

    End Class

End Namespace
