' Stores filter_data as a binary value keyed by filter_id in FilterStorage, with select, insert,
' update and delete commands.
Imports System.Data
Imports System.Data.OleDb
Namespace DAO
Public Class FilterStorageDAO
    Inherits BaseDAO

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "FilterStorage")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM FilterStorage")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM FilterStorage WHERE filter_id = @filter_id")
        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO FilterStorage(filter_id, filter_data) VALUES ( @filter_id, @filter_data)")
        With Me.InsertCommand
            .AddParameterWithoutValue("@filter_id", DbType.Guid, 8, "filter_id")
            .AddParameterWithoutValue("@filter_data", DbType.Binary, 0, "filter_data")
        End With
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE FilterStorage SET filter_data = @filter_data WHERE filter_id = @filter_id")
        With Me.UpdateCommand
            .AddParameterWithoutValue("@filter_data", DbType.Binary, 0, "filter_data")

            .AddParameterWithoutValue("@filter_id", DbType.Guid, 8, "filter_id")
        End With
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM FilterStorage WHERE filter_id = @filter_id")

    End Sub

End Class
End Namespace
