Imports System.Data.OleDb
Imports Npgsql
Imports GALRIRIX.AMA.Common

''' <summary>
''' The one shared connection of the data layer, opened from the settings: PostgreSQL through
''' Npgsql, or the Access file through OleDb when the settings say "MA".
''' </summary>
Public Module DB

    Public Enum DBConnectionType
        MsAccess
        PostgreSQL
        Unknown
    End Enum

    Public Enum StatusDB
        DB_ok
        DB_NotFound
        DB_Error
    End Enum

    Public g_Connection As IDbConnection

    Private ReadOnly dbLog As log4net.ILog = log4net.LogManager.GetLogger(GetType(DB))

    Public ReadOnly Property GConnectionType As DBConnectionType
        Get
            Return GetConnectionType(g_Connection)
        End Get
    End Property

    Public Function GetConnectionType(ByVal conn As IDbConnection) As DBConnectionType
        If TypeOf conn Is OleDbConnection Then
            Return DBConnectionType.MsAccess
        ElseIf TypeOf conn Is NpgsqlConnection Then
            Return DBConnectionType.PostgreSQL
        End If
        Return DBConnectionType.Unknown
    End Function

    ''' <summary>A new connection of the type the settings name; it is not opened.</summary>
    Public Function GetConnectionByConfig() As IDbConnection
        If Settings.Instance.DBConnectionType = "MA" Then
            Return New OleDbConnection(GetMAConnectionString(Nothing, Nothing))
        End If
        Return New NpgsqlConnection(GetPGConnectionString())
    End Function

    Private Function GetPGConnectionString() As String
        Dim s = Settings.Instance
        Dim builder As New NpgsqlConnectionStringBuilder()
        builder.Host = s.PGDBServer
        If Not String.IsNullOrEmpty(s.PGDBPort) Then builder.Port = CInt(s.PGDBPort)
        builder.Database = s.PGDBName
        builder.Username = s.PGDBUser
        builder.Password = s.PGDBPassword
        If s.PGSSL Then
            builder.SslMode = SslMode.Require
            builder.TrustServerCertificate = True
        Else
            builder.SslMode = SslMode.Disable
        End If
        builder.ApplicationName = "AMA"
        Return builder.ConnectionString
    End Function

    Private Function JetProvider(ByVal path As String) As String
        If Not String.IsNullOrEmpty(path) AndAlso path.EndsWith(".accdb", StringComparison.OrdinalIgnoreCase) Then
            Return "Microsoft.ACE.OLEDB.12.0"
        End If
        Return "Microsoft.Jet.OLEDB.4.0"
    End Function

    ''' <summary>OLE DB string for the connected Access file, for OleDb and for ADODB.</summary>
    Public Function GetMAConnectionString(ByVal user As String, ByVal password As String) As String
        Dim path As String = Settings.Instance.AConnectedDBPath
        Dim result As String = String.Format("Provider={0};Data Source={1};", JetProvider(path), path)
        If Not String.IsNullOrEmpty(user) Then result &= String.Format("User ID={0};", user)
        If Not String.IsNullOrEmpty(password) Then result &= String.Format("Jet OLEDB:Database Password={0};", password)
        Return result
    End Function

    ''' <summary>Connection string that JRO.JetEngine.CompactDatabase takes for a source or target file.</summary>
    Public Function GetCompactConnectionString(ByVal path As String, ByVal password As String) As String
        Dim result As String = String.Format("Provider={0};Data Source={1};", JetProvider(path), path)
        If Not String.IsNullOrEmpty(password) Then result &= String.Format("Jet OLEDB:Database Password={0};", password)
        If JetProvider(path) = "Microsoft.Jet.OLEDB.4.0" Then result &= "Jet OLEDB:Engine Type=5;"
        Return result
    End Function

    ''' <summary>Opens g_Connection from the settings unless it is open already; False when it cannot be opened.</summary>
    Public Function OpenDatabaseConnectionBySettingsConfig(ByVal showAlert As Boolean) As Boolean
        If g_Connection IsNot Nothing AndAlso g_Connection.State = ConnectionState.Open Then
            Return True
        End If
        Try
            If g_Connection Is Nothing OrElse Not SameTypeAsConfig(g_Connection) Then
                g_Connection = GetConnectionByConfig()
            End If
            g_Connection.Open()
            Return True
        Catch ex As Exception
            dbLog.Error("Database connection failed", ex)
            If showAlert Then
                MessageBox.Show("Не удалось подключиться к базе данных: " & ex.Message, "Ошибка",
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            Return False
        End Try
    End Function

    Private Function SameTypeAsConfig(ByVal conn As IDbConnection) As Boolean
        Dim wanted = If(Settings.Instance.DBConnectionType = "MA", DBConnectionType.MsAccess, DBConnectionType.PostgreSQL)
        Return GetConnectionType(conn) = wanted
    End Function

    Public Sub CloseDatabaseConnection()
        If g_Connection IsNot Nothing Then
            g_Connection.Close()
        End If
    End Sub

    Public Function GetStatusDB() As StatusDB
        If Settings.Instance.DBConnectionType = "MA" AndAlso Not IO.File.Exists(Settings.Instance.AConnectedDBPath) Then
            Return StatusDB.DB_NotFound
        End If
        If OpenDatabaseConnectionBySettingsConfig(False) Then
            Return StatusDB.DB_ok
        End If
        Return StatusDB.DB_Error
    End Function

End Module
