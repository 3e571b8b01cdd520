' Stores key/value settings in SystemTable. The constructor must choose the column names before
' InitializeComponent builds every statement from them.
Imports System.Data

Namespace DAO
''' <summary>DAO для таблицы настроек SystemTable</summary>
    Public Class SystemDAO
        Inherits BaseDAO

        Private keyColumnName As String
        Private valueColumnName As String

        Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
                keyColumnName = "key"
                valueColumnName = "value"
            Else
                ' Other connections get bracket-quoted identifiers.
                keyColumnName = "[Key]"
                valueColumnName = "[Value]"
            End If
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("SystemTable", "SystemTable")

            SelectCommand = CreateDbCommand("SELECT " + valueColumnName + " FROM SystemTable WHERE " + keyColumnName + "=@Key")

            InsertCommand = CreateDbCommand("INSERT INTO SystemTable(" + keyColumnName + ", " + valueColumnName + ") VALUES (@Key, @Value)")

            UpdateCommand = CreateDbCommand("UPDATE SystemTable SET " + valueColumnName + "=@Value WHERE " + keyColumnName + "=@Key")

            DeleteCommand = CreateDbCommand("DELETE FROM SystemTable WHERE (" + keyColumnName + " = @Key)")
        End Sub

        ''' <summary>
        ''' Runs the given SQL on the shared connection and returns the first column of the first
        ''' row.
        ''' </summary>
        Public Function ExecuteScalar(ByVal sSQL As String) As Object
            Dim cmd As IDbCommand = conn.CreateCommand()
            cmd.CommandText = sSQL
            Return cmd.ExecuteScalar()
        End Function
    End Class

End Namespace
