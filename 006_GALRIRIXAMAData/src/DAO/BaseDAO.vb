' Base for the table data-access classes: holds a connection, an optional transaction and a data
' adapter, and creates commands from Access-dialect SQL. The constructor sets the connection and a
' matching adapter before any subclass code runs. That order lets the command property setters,
' which subclasses call next, reach the adapter. PostgreSQL command text is rewritten as each
' command is created.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System
Imports System.Data
Imports System.Web.UI.WebControls
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Collections.Generic
Imports Npgsql
Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Common

Namespace DAO
Public MustInherit Class BaseDAO

    Public conn As IDbConnection
    Public trans As IDbTransaction
    Public oleDBDA As IDbDataAdapter

    ''' <summary>
    ''' Each of the four adapter command properties keeps its own value and copies it onto oleDBDA
    ''' when the adapter exists, so the adapter's Fill and Update use whatever a subclass assigns.
    ''' </summary>
    Public Property SelectCommand As IDbCommand
        Get
            Return _selectCommand
        End Get

        Set
            _selectCommand = Value
            If oleDBDA IsNot Nothing Then
                oleDBDA.SelectCommand = _selectCommand
            End If
        End Set
    End Property

    Public Property InsertCommand As IDbCommand
        Get
            Return _insertCommand
        End Get

        Set
            _insertCommand = Value
            If oleDBDA IsNot Nothing Then
                oleDBDA.InsertCommand = _insertCommand
            End If
        End Set
    End Property

    Public Property UpdateCommand As IDbCommand
        Get
            Return _updateCommand
        End Get

        Set
            _updateCommand = Value
            If oleDBDA IsNot Nothing Then
                oleDBDA.UpdateCommand = _updateCommand
            End If
        End Set
    End Property

    Public Property DeleteCommand As IDbCommand
        Get
            Return _deleteCommand
        End Get

        Set
            _deleteCommand = Value
            If oleDBDA IsNot Nothing Then
                oleDBDA.DeleteCommand = _deleteCommand
            End If
        End Set
    End Property

    ''' <summary>
    ''' These commands are not placed on the adapter; callers run them themselves.
    ''' </summary>
    Public SelectAllCommand As IDbCommand
    Public SelectForExportCommand As IDbCommand
    Public DeleteAllCommand As IDbCommand

    ''' <summary>
    ''' Passing Nothing makes the instance use the shared DB.g_Connection, after an attempt to open
    ''' it from settings.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        InitializeComponent(connection)
    End Sub

    Private Sub InitializeComponent(Optional ByRef pConn As IDbConnection = Nothing)
        If pConn Is Nothing Then
            If Not DB.OpenDatabaseConnectionBySettingsConfig(Settings.Instance.AShowDBAlert) Then
                DB.CloseDatabaseConnection()
            End If
            conn = DB.g_Connection
        Else
            conn = pConn
        End If
        oleDBDA = CreateDbAdapter()
    End Sub

    Public Function CreateDbCommand(ByVal commandText As String) As IDbCommand
        Dim command As IDbCommand = conn.CreateCommand
        command.CommandText = commandText

        ' This is an exact type check: only an NpgsqlCommand is rewritten, and other providers
        ' keep the Access-dialect text.
        If command.GetType.Equals(GetType(NpgsqlCommand)) Then
            command.CommandText = FixCommandTextForPostgresql(commandText)
        End If

        Return command
    End Function

    ''' <summary>
    ''' Shared form of the instance overload, for callers that hold only a connection.
    ''' </summary>
    Public Shared Function CreateDbCommand(ByVal conn As IDbConnection, ByVal commandText As String) As IDbCommand
        Dim command As IDbCommand = conn.CreateCommand
        command.CommandText = commandText

        If command.GetType.Equals(GetType(NpgsqlCommand)) Then
            command.CommandText = FixCommandTextForPostgresql(commandText)
        End If

        Return command
    End Function


    Private Shared Function FixCommandTextForPostgresql(ByVal commandText As String) As String
        commandText = FixCommandTextTop(commandText)
        commandText = FixConcatinationSymbol(commandText)
        Return commandText
    End Function

    Private Shared Function FixCommandTextTop(ByVal commandText As String) As String
        ' Matching runs on lowercased text, so any casing of TOP is found, and only the first
        ' match is handled. Example: 'SELECT TOP 5 * FROM T' matches 'top 5' at index 7 with
        ' length 5. Removing 6 characters also drops the following space, leaving 'SELECT * FROM
        ' T', and ' LIMIT 5' is then appended.
        Dim topMatch As Match = Regex.Match(commandText.ToLower(), "top \d+")
        If (topMatch.Success) Then
            Dim count As Integer = Integer.Parse(topMatch.Value.Split(" "c)(1))
            commandText = commandText.Remove(topMatch.Index, topMatch.Length + 1)
            commandText = String.Format("{0} LIMIT {1}", commandText, count)
        End If
        Return commandText
    End Function

    Private Shared Function FixConcatinationSymbol(ByVal commandText As String) As String
        ' Replaces every & with ||, the PostgreSQL string concatenation operator.
        Return commandText.Replace("&", "||")
    End Function

    Private Function CreateDbAdapter() As IDbDataAdapter
        Dim result As IDbDataAdapter

        ' The adapter type follows the connection: OleDb for Access and Npgsql for PostgreSQL. Any
        ' other type throws NotSupportedException, which aborts construction.
        Select Case DB.GetConnectionType(conn)
            Case DB.DBConnectionType.MsAccess
                result = New OleDbDataAdapter
            Case DB.DBConnectionType.PostgreSQL
                result = New NpgsqlDataAdapter
            Case Else
                Throw New NotSupportedException("Выбранный тип подключения не поддерживается")
        End Select

        Return result
    End Function

    Private _selectCommand As IDbCommand
    Private _insertCommand As IDbCommand
    Private _updateCommand As IDbCommand
    Private _deleteCommand As IDbCommand

End Class
End Namespace
