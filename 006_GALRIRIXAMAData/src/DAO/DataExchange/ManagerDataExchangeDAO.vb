' Reads and updates the acceptance flags held in the Manager table, yet fills results into a table
' named ManagerDataExchange through the table mapping. The select commands return only manager_id
' and the two accept columns.
Imports System.Data.OleDb

Namespace DAO.DataExchange
Public Class ManagerDataExchangeDAO
    Inherits BaseDAO

    Public WithEvents UpdateAcceptStatusByManagerIdCommand As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "ManagerDataExchange")

        InitSelectAllCommand()
        InitSelectCommand()
        InitUpdateAcceptStatusByManagerIdCommand()
    End Sub

    Private Sub InitSelectAllCommand()
        SelectAllCommand = CreateDbCommand("SELECT manager_id, is_accept_data_mart, is_accept_access FROM Manager")
    End Sub

    Private Sub InitSelectCommand()
        SelectCommand = CreateDbCommand("SELECT manager_id, is_accept_data_mart, is_accept_access FROM Manager WHERE manager_id = @manager_id")
    End Sub


    Private Sub InitUpdateAcceptStatusByManagerIdCommand()
        UpdateAcceptStatusByManagerIdCommand = CreateDbCommand("UPDATE Manager " &
                "SET is_accept_data_mart=@is_accept_data_mart, " &
                "is_accept_access=@is_accept_access, " &
                "is_accept_status=@is_accept_status " &
                "WHERE manager_id = @manager_id")
    End Sub

    ''' <summary>
    ''' Builds a new command on each call, leaving both parameters for the caller to add.
    ''' </summary>
    Public Function GetUpdateIsAcceptDatamartCommand() As IDbCommand
        Return CreateDbCommand("UPDATE Manager SET is_accept_data_mart=@is_accept_data_mart " & _
                            "WHERE manager_id = @manager_id")
    End Function


End Class
End Namespace
