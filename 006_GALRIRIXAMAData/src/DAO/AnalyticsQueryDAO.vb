' Builds the SQL commands a base data-access class runs against the AnalyticsQuery table: lookups
' by id, code, access, e-mail and their pairs, plus insert, update and delete. The constructor
' hands the connection to the base before building any of them.
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common.Data
Namespace DAO
    Public Class AnalyticsQueryDAO
        Inherits BaseDAO

#Region " Component Designer generated code "

        Public Sub New(ByRef connection As System.Data.IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub


#End Region

        Private Overloads Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "AnalyticsQuery")
            Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery")
            Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery where analytics_query_id = @analytics_query_id")
            Me.SelectCommandByCode = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE code = @code")
            Me.SelectCommandByAccess = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE access = @access")
            Me.SelectCommandByEmail = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE user_email = @user_email")
            Me.SelectCommandByAccessAndEmail = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE user_email = @user_email and access = @access")
            Me.SelectCommandByINNAndEmail = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE inn = @inn and user_email = @user_email")
            Me.SelectCommandByOGRNAndEmail = Me.CreateDbCommand("SELECT * FROM AnalyticsQuery WHERE ogrn = @ogrn and user_email = @user_email")

            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO AnalyticsQuery (analytics_query_id, user_email, type, inn, ogrn, status, date_start, date_complete, access, name, code, user_id_creator) VALUES(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Me.InsertCommand.AddParameterWithoutValue("analytics_query_id", System.Data.DbType.Guid, 0, "analytics_query_id")
            Me.InsertCommand.AddParameterWithoutValue("user_email", System.Data.DbType.String, 0, "user_email")
            Me.InsertCommand.AddParameterWithoutValue("type", System.Data.DbType.String, 255, "type")
            Me.InsertCommand.AddParameterWithoutValue("inn", System.Data.DbType.String, 20, "inn")
            Me.InsertCommand.AddParameterWithoutValue("ogrn", System.Data.DbType.String, 50, "ogrn")
            Me.InsertCommand.AddParameterWithoutValue("status", System.Data.DbType.Int32, 0, "status")
            Me.InsertCommand.AddParameterWithoutValue("date_start", System.Data.DbType.DateTime, 0, "date_start")
            Me.InsertCommand.AddParameterWithoutValue("date_complete", System.Data.DbType.DateTime, 0, "date_complete")
            Me.InsertCommand.AddParameterWithoutValue("access", System.Data.DbType.Int32, 0, "access")
            Me.InsertCommand.AddParameterWithoutValue("name", System.Data.DbType.String, 255, "name")
            Me.InsertCommand.AddParameterWithoutValue("code", System.Data.DbType.Int32, 0, "code")
            Me.InsertCommand.AddParameterWithoutValue("user_id_creator", System.Data.DbType.Guid, 0, "user_id_creator")

            Me.UpdateCommand = Me.CreateDbCommand("UPDATE AnalyticsQuery SET user_email = ?, type = ?, inn = ?, ogrn = ?, status = ?, date_start = ?, date_complete = ?, access  = ?, name  = ?, code = ?, user_id_creator = ?, cache_file = ? WHERE analytics_query_id = ?")
            Me.UpdateCommand.AddParameterWithoutValue("user_email", System.Data.DbType.String, 0, "user_email")
            Me.UpdateCommand.AddParameterWithoutValue("type", System.Data.DbType.String, 255, "type")
            Me.UpdateCommand.AddParameterWithoutValue("inn", System.Data.DbType.String, 20, "inn")
            Me.UpdateCommand.AddParameterWithoutValue("ogrn", System.Data.DbType.String, 50, "ogrn")
            Me.UpdateCommand.AddParameterWithoutValue("status", System.Data.DbType.Int32, 0, "status")
            Me.UpdateCommand.AddParameterWithoutValue("date_start", System.Data.DbType.DateTime, 0, "date_start")
            Me.UpdateCommand.AddParameterWithoutValue("date_complete", System.Data.DbType.DateTime, 0, "date_complete")
            Me.UpdateCommand.AddParameterWithoutValue("access", System.Data.DbType.Int32, 0, "access")
            Me.UpdateCommand.AddParameterWithoutValue("name", System.Data.DbType.String, 255, "name")
            Me.UpdateCommand.AddParameterWithoutValue("code", System.Data.DbType.Int32, 0, "code")
            Me.UpdateCommand.AddParameterWithoutValue("user_id_creator", System.Data.DbType.Guid, 0, "user_id_creator")
            Me.UpdateCommand.AddParameterWithoutValue("cache_file", System.Data.DbType.String, 0, "cache_file")
            Me.UpdateCommand.AddParameterWithoutValue("analytics_query_id", System.Data.DbType.Guid, 0, "analytics_query_id")

            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM AnalyticsQuery WHERE analytics_query_id = ?")
        End Sub 'InitializeComponent
#Region "SelectCommandByCode"

        Public WithEvents SelectCommandByCode As IDbCommand

        Public WithEvents SelectCommandByAccess As IDbCommand

#End Region

        Public WithEvents SelectCommandByEmail As IDbCommand

        Public WithEvents SelectCommandByAccessAndEmail As IDbCommand

        Public WithEvents SelectCommandByINNAndEmail As IDbCommand

        Public WithEvents SelectCommandByOGRNAndEmail As IDbCommand
    End Class
End Namespace
