' Reads and writes DataExchangeLog rows; reads add the user's login as _username, and the inner
' join leaves out logs lacking a matching user.
Imports log4net
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class DataExchangeLogDAO
    Inherits BaseDAO

    Public Sub New(ByVal conn As IDbConnection)
        MyBase.New(conn)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "DataExchangeLog")

        SelectCommand = CreateDbCommand("SELECT DL.*, U.login as _username FROM DataExchangeLog DL INNER JOIN UserList U ON U.user_id = DL.user_id WHERE data_exchange_log_id = @data_exchange_log_id")
        SelectAllCommand = CreateDbCommand("SELECT DL.*, U.login as _username FROM DataExchangeLog DL INNER JOIN UserList U ON U.user_id = DL.user_id")

        InsertCommand = CreateDbCommand("INSERT INTO DataExchangeLog (data_exchange_log_id,filepath,description,user_id,start_date,finish_date,is_started_by_timer) VALUES (@data_exchange_log_id,@filepath,@description,@user_id,@start_date,@finish_date,@is_started_by_timer)")
        InsertCommand.AddParameterWithoutValue("@data_exchange_log_id", DbType.Guid, 0, "data_exchange_log_id")
        InsertCommand.AddParameterWithoutValue("@filepath", DbType.String, 255, "filepath")
        InsertCommand.AddParameterWithoutValue("@description", DbType.String, 0, "description")
        InsertCommand.AddParameterWithoutValue("@user_id", DbType.Guid, 0, "user_id")
        InsertCommand.AddParameterWithoutValue("@start_date", DbType.DateTime, 0, "start_date")
        InsertCommand.AddParameterWithoutValue("@finish_date", DbType.DateTime, 0, "finish_date")
        InsertCommand.AddParameterWithoutValue("@is_started_by_timer", DbType.Boolean, 0, "is_started_by_timer")

        UpdateCommand = CreateDbCommand("UPDATE DataExchangeLog SET filepath=@filepath, description=@description, user_id=@user_id, start_date=@start_date, finish_date=@finish_date, is_started_by_timer=@is_started_by_timer WHERE data_exchange_log_id = @data_exchange_log_id")
        UpdateCommand.AddParameterWithoutValue("@filepath", DbType.String, 255, "filepath")
        UpdateCommand.AddParameterWithoutValue("@description", DbType.String, 0, "description")
        UpdateCommand.AddParameterWithoutValue("@user_id", DbType.Guid, 0, "user_id")
        UpdateCommand.AddParameterWithoutValue("@start_date", DbType.DateTime, 0, "start_date")
        UpdateCommand.AddParameterWithoutValue("@finish_date", DbType.DateTime, 0, "finish_date")
        UpdateCommand.AddParameterWithoutValue("@is_started_by_timer", DbType.Boolean, 0, "is_started_by_timer")

        UpdateCommand.AddParameterWithoutValue("@data_exchange_log_id", DbType.Guid, 0, "data_exchange_log_id")
    End Sub

End Class
End Namespace
