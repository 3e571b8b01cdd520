Imports GALRIRIX.AMA.Common

Namespace Global.AMA.DBHelpers

    ''' <summary>
    ''' Private connections made from the settings, apart from the shared DB.g_Connection (for work
    ''' on another thread or a long read). The settings name the kind: "MA" (Access) or "PG".
    ''' </summary>
    Public NotInheritable Class DbConnectionUtils
        Private Sub New()
        End Sub

        Public Shared Function GetConnectionTypeByConfig() As String
            Return Global.GALRIRIX.AMA.Common.Settings.Instance.DBConnectionType
        End Function

        Public Shared Function IsDbPg() As Boolean
            Return GetConnectionTypeByConfig() = "PG"
        End Function

        ''' <summary>A new connection of the configured kind, not opened.</summary>
        Public Shared Function GetConnectionByConfig() As IDbConnection
            Return GALRIRIX.AMA.Data.DB.GetConnectionByConfig()
        End Function

        ''' <summary>A new connection of the configured kind, opened; the caller disposes it.</summary>
        Public Shared Function GetAndOpenConnectionByConfig() As IDbConnection
            Dim conn = GetConnectionByConfig()
            conn.Open()
            Return conn
        End Function
    End Class

End Namespace
