' Provides one command, which selects a Deptor row by deptor_id.
Imports System.Data.OleDb

Namespace DAO
Public Class DataExchangeDeptorDAO
    Inherits BaseDAO


    Public Sub New(ByVal conn As IDbConnection)
        MyBase.New(conn)
        InitializeComponent()
    End Sub

    Public Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "Deptor")

        SelectCommand = CreateDbCommand("SELECT * FROM Deptor WHERE deptor_id = @deptor_id")
    End Sub
End Class
End Namespace
