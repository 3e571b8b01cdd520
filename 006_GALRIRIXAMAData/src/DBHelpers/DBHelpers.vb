Imports System.Data.OleDb

Namespace Global.AMA.DBHelpers

    Public NotInheritable Class DBCommandsHelper
        Private Sub New()
        End Sub

        Public Shared Function IsPostgresql(conn As IDbConnection) As Boolean
            Return TypeOf conn Is Npgsql.NpgsqlConnection
        End Function
    End Class

    ''' <summary>
    ''' Tells the database failures worth a retry: a lock held by another user or a dropped link
    ''' (Access file on a network share, Jet error numbers), a broken or busy PostgreSQL connection.
    ''' The exception given may wrap the database one.
    ''' </summary>
    Public NotInheritable Class DbErrorHelper
        Private Sub New()
        End Sub

        ' Jet: 3006/3008/3009/3045/3050/3051/3186/3187/3188/3202/3211/3212/3218/3260/3261/3262/3734 locks.
        Private Shared ReadOnly JetLockErrors As Integer() = {3006, 3008, 3009, 3045, 3050, 3051, 3186, 3187, 3188, 3202, 3211, 3212, 3218, 3260, 3261, 3262, 3734}
        ' Jet: 3043 disk or network error, 3044 path not valid, 3024 file not found.
        Private Shared ReadOnly JetLinkErrors As Integer() = {3043, 3044, 3024}

        Private Shared Function Chain(ex As Exception) As IEnumerable(Of Exception)
            Dim list As New List(Of Exception)
            While ex IsNot Nothing
                list.Add(ex)
                ex = ex.InnerException
            End While
            Return list
        End Function

        Private Shared Function HasJetError(ex As Exception, codes As Integer()) As Boolean
            For Each e In Chain(ex)
                Dim ole = TryCast(e, OleDbException)
                If ole Is Nothing Then Continue For
                For Each er As OleDbError In ole.Errors
                    Dim code As Integer
                    If codes.Contains(er.NativeError) OrElse (Integer.TryParse(er.SQLState, code) AndAlso codes.Contains(code)) Then Return True
                Next
            Next
            Return False
        End Function

        Public Shared Function IsOleDbBlockedByAnotherUser(ex As Exception) As Boolean
            Return HasJetError(ex, JetLockErrors)
        End Function

        Public Shared Function IsOleDbInternetConnectionLost(ex As Exception) As Boolean
            Return HasJetError(ex, JetLinkErrors)
        End Function

        ''' <summary>The PostgreSQL connection broke (network, server restart) and must be reopened.</summary>
        Public Shared Function IsPGConnectionShouldRestart(ex As Exception) As Boolean
            For Each e In Chain(ex)
                Dim pg = TryCast(e, Npgsql.PostgresException)
                If pg IsNot Nothing Then
                    ' class 08: connection exception; 57P01..57P03: the server shuts down or restarts.
                    If pg.SqlState.StartsWith("08") OrElse pg.SqlState.StartsWith("57P0") Then Return True
                    Continue For
                End If
                If TypeOf e Is Npgsql.NpgsqlException OrElse TypeOf e Is IO.IOException OrElse
                   TypeOf e Is Net.Sockets.SocketException OrElse TypeOf e Is ObjectDisposedException Then Return True
                If TypeOf e Is InvalidOperationException AndAlso e.Message.IndexOf("connection", StringComparison.OrdinalIgnoreCase) >= 0 AndAlso
                   (e.Message.IndexOf("not open", StringComparison.OrdinalIgnoreCase) >= 0 OrElse e.Message.IndexOf("broken", StringComparison.OrdinalIgnoreCase) >= 0) Then Return True
            Next
            Return False
        End Function

        ''' <summary>The shared connection was busy with a command or reader of another thread.</summary>
        Public Shared Function IsPGDataReaderOpenedByAnotherThread(ex As Exception) As Boolean
            For Each e In Chain(ex)
                If TypeOf e Is InvalidOperationException AndAlso
                   (e.Message.IndexOf("already in progress", StringComparison.OrdinalIgnoreCase) >= 0 OrElse
                    e.Message.IndexOf("open DataReader", StringComparison.OrdinalIgnoreCase) >= 0) Then Return True
            Next
            Return False
        End Function
    End Class

End Namespace
