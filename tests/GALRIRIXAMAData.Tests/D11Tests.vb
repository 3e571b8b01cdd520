Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO

''' <summary>The test database of 006 (setup-db.sh), opened from the settings as the program does.</summary>
Friend Module Pd4Db
    Function Conn() As IDbConnection
        Assert.True(DB.OpenDatabaseConnectionBySettingsConfig(False))
        Return DB.g_Connection
    End Function

    ''' <summary>Runs SQL whose values are @p0, @p1 …; returns the first column of the first row.</summary>
    Function Exec(sql As String, ParamArray values() As Object) As Object
        Using cmd = Conn().CreateCommand()
            cmd.CommandText = sql
            For i = 0 To values.Length - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = If(values(i), DBNull.Value)
                cmd.Parameters.Add(p)
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function
End Module

Public Class D11Tests
End Class
