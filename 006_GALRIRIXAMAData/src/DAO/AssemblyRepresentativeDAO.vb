' Builds the select, insert, update and delete commands that read and write AssemblyRepresentative
' rows by representative, procedure, assembly or status, quoting the name column to suit the
' connection type.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common


Namespace DAO
Public Class AssemblyRepresentativeDAO
    Inherits BaseDAO

    Public WithEvents SelectForProcedure As IDbCommand
    Public WithEvents SelectForAssembly As IDbCommand
    Public WithEvents SelectForProcedureByStatus As IDbCommand
    Public WithEvents SelectForProcedureByStatusPartyOwnerWorker As IDbCommand
    Public WithEvents SelectCreatedInProcProps As IDbCommand
    Public WithEvents SelectByManProcID As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Function NameFieldName() As String
        ' Access brackets the name column; any other connection type double-quotes it.
        Return IIf(DB.GetConnectionType(Me.conn) = DB.DBConnectionType.MsAccess, "[name]", """name""")
    End Function

    Private Sub InitializeComponent()
        'Initialize Select Commands

        Me.oleDBDA.TableMappings.Add("Table", "AssemblyRepresentative")

        Me.SelectCommand = CreateDbCommand("SELECT * FROM AssemblyRepresentative WHERE repr_id = @repr_id ORDER BY name")
        Me.SelectForProcedure = CreateDbCommand("SELECT * FROM AssemblyRepresentative WHERE manproc_id = @manproc_id ORDER BY name")
        Me.SelectForAssembly = CreateDbCommand("SELECT * FROM AssemblyRepresentative WHERE assembly_id = @assembly_id ORDER BY name")
        Me.SelectForProcedureByStatus = CreateDbCommand("SELECT * FROM AssemblyRepresentative WHERE manproc_id = @manproc_id AND status = @status ORDER BY name")
        Me.SelectForProcedureByStatusPartyOwnerWorker = CreateDbCommand("SELECT * FROM AssemblyRepresentative WHERE manproc_id = @manproc_id AND (status = 3 OR status = 4 OR status = 5 OR status = 9) ORDER BY name")

        '
        'Initialize Insert Commands
        '
        Me.InsertCommand = CreateDbCommand(
        "INSERT INTO AssemblyRepresentative (repr_id, manproc_id, " & NameFieldName() & ", document, status, custom_status,  passport, party_name, is_default, address) " &
        "VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
        InsertCommand.AddParameterWithoutValue("repr_id", DbType.Guid, 0, "repr_id")
        InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        InsertCommand.AddParameterWithoutValue("document", DbType.String, 255, "document")
        InsertCommand.AddParameterWithoutValue("status", DbType.Int32, 0, "status")
        InsertCommand.AddParameterWithoutValue("custom_status", DbType.String, 255, "custom_status")
        InsertCommand.AddParameterWithoutValue("passport", DbType.String, 255, "passport")
        InsertCommand.AddParameterWithoutValue("party_name", DbType.String, 255, "party_name")
        InsertCommand.AddParameterWithoutValue("is_default", DbType.Boolean, 0, "is_default")
        InsertCommand.AddParameterWithoutValue("address", DbType.String, 255, "address")

        Me.SelectCreatedInProcProps = CreateDbCommand(
             "SELECT * FROM AssemblyRepresentative WHERE manproc_id = @manproc_id")
        '
        'Initialize Update Commands
        '
        Me.UpdateCommand = CreateDbCommand(
        "UPDATE AssemblyRepresentative " &
        "SET manproc_id = @manproc_id, " & NameFieldName() & "= @name, document = @document, status = @status, " &
        "custom_status = @custom_status, passport=@passport, " &
        "party_name = @party_name, is_default = @is_default, address = @address " &
        "WHERE repr_id = @repr_id")
        UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        UpdateCommand.AddParameterWithoutValue("document", DbType.String, 255, "document")
        UpdateCommand.AddParameterWithoutValue("status", DbType.Int32, 0, "status")
        UpdateCommand.AddParameterWithoutValue("custom_status", DbType.String, 255, "custom_status")
        UpdateCommand.AddParameterWithoutValue("passport", DbType.String, 255, "passport")
        UpdateCommand.AddParameterWithoutValue("party_name", DbType.String, 255, "party_name")
        UpdateCommand.AddParameterWithoutValue("is_default", DbType.Boolean, 0, "is_default")
        UpdateCommand.AddParameterWithoutValue("address", DbType.String, 255, "address")
        UpdateCommand.AddParameterWithoutValue("repr_id", DbType.Guid, 0, "repr_id")
        '
        'Initialize Delete Commands
        '
        Me.DeleteCommand = CreateDbCommand(
        "DELETE FROM AssemblyRepresentative " &
        "WHERE repr_id = @repr_id")
        DeleteCommand.AddParameterWithoutValue("repr_id", DbType.Guid, 0, "repr_id")
        Me.SelectByManProcID = CreateDbCommand(
             "SELECT * FROM AssemblyRepresentative WHERE manproc_id = @manproc_id AND assembly_id IS NOT NULL ORDER BY " & NameFieldName())
    End Sub

End Class
End Namespace
