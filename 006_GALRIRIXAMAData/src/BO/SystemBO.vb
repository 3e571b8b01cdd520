' Stores program settings as string values under fixed keys in a System table, through SystemDAO
' commands. Reads run under a shared lock and turn a missing row or a NULL value into an empty
' string. Writes first try an UPDATE in its own transaction and, only if no row changed, run an
' INSERT in a second transaction. The last optimization date is read as one such setting and
' parsed from text into a nullable date.
Imports System.Globalization

Namespace BO
Public Class SystemBO

    ' Ключи таблицы System
    Public Const KeyIsEnterprise As String = "ISENTERPRISE"
    Public Const KeyPathBackup As String = "PATHBACKUP"
    Public Const KeyDateBackup As String = "DATEBACKUP"

    Public Const KeyIdDatabase As String = "IDDATABASE"

    Public Const KeyOptimizationDate As String = "OPTIMIZATIONDATE"

    ''' <summary>
    ''' Shared by all threads; only GetSystemTableValue locks on it, so concurrent reads of settings
    ''' run one at a time.
    ''' </summary>
    Private Shared SyncObject As New Object


    ''' <summary>
    ''' Получение значения по ключу из таблицы System
    ''' </summary>
    ''' <param name="key">Ключ</param>
    ''' <returns>Требуемое значение или пустая строка</returns>
    Public Shared Function GetSystemTableValue(key As String, Optional ByVal connection As IDbConnection = Nothing) As String
        SyncLock SyncObject
            Try
                ' An explicit connection, such as the one GetLastOptimizationDate passes on, is
                ' used instead of the global g_Connection.
                Dim dao As New DAO.SystemDAO(If(connection Is Nothing, g_Connection, connection))
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@Key", DBCommon.DBValue(key))
                Dim value As Object = dao.oleDBDA.SelectCommand.ExecuteScalar
                ' ExecuteScalar yields Nothing when no row matches the key and DBNull when the
                ' stored value is NULL; both become String.Empty, so callers cannot tell an absent
                ' key from an empty value.
                If TypeOf value Is DBNull OrElse value Is Nothing Then
                    Return String.Empty
                Else
                    Return CType(value, String)
                End If
            Catch exp As Exception
                Throw New BOException("Ошибка при чтении настроек программы", exp)
            End Try
        End SyncLock
    End Function

    ''' <summary>
    ''' Создание или изменение записи в таблице настроек програмы
    ''' </summary>
    ''' <param name="key">Ключ</param>
    ''' <param name="value">Значение</param>
    Public Shared Sub SetSystemTableValue(key As String, value As String)
        Dim trans As IDbTransaction = Nothing
        Dim successUpdate As Boolean = False
        Try
            ' Пробуем update
            Dim dao As New DAO.SystemDAO(g_Connection)
            dao.UpdateCommand.AddWithValue("@Value", DBCommon.DBValue(value))
            dao.UpdateCommand.AddWithValue("@Key", DBCommon.DBValue(key))
            trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.UpdateCommand.Transaction = trans
            Dim changesCount As Integer = dao.UpdateCommand.ExecuteNonQuery
            trans.Commit()
            ' The count is read after the commit; zero affected rows means the key does not exist
            ' yet, so the first SetSystemTableValue(KeyPathBackup, ...) on an empty table takes
            ' the insert branch below.
            successUpdate = (changesCount > 0)
        Catch exp As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw New BOException("Ошибка при установке настроек программы", exp)
        End Try
        If Not successUpdate Then
            ' Cleared so the insert's catch block never rolls back the already committed update
            ' transaction.
            trans = Nothing
            Try
                ' update не сработал - делаем insert
                Dim dao As New DAO.SystemDAO(g_Connection)
                dao.InsertCommand.AddWithValue("@Key", DBCommon.DBValue(key))
                dao.InsertCommand.AddWithValue("@Value", DBCommon.DBValue(value))
                trans = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.InsertCommand.Transaction = trans
                dao.InsertCommand.ExecuteNonQuery()
                trans.Commit()
            Catch exp As Exception
                If trans IsNot Nothing Then trans.Rollback()
                Throw New BOException("Ошибка при установке настроек программы", exp)
            End Try
        End If
    End Sub

    Public Shared Function GetLastOptimizationDate(Optional ByVal conn As IDbConnection = Nothing) As Date?
        If conn Is Nothing Then conn = g_Connection
        Try
            Dim sDate As String = GetSystemTableValue(SystemBO.KeyOptimizationDate, conn)
            If Not String.IsNullOrEmpty(sDate) Then
                Dim dt As Date = Nothing
                ' The pattern with time is tried first; a value stored only as "dd.MM.yyyy" falls
                ' through to the second pattern and comes back with time 00:00:00.
                If Date.TryParseExact(sDate, "dd.MM.yyyy HH:mm:ss",
                                      CultureInfo.InvariantCulture, Nothing, dt) Then
                    Return dt
                ElseIf Date.TryParseExact(sDate, "dd.MM.yyyy",
                                           CultureInfo.InvariantCulture, Nothing, dt) Then
                    Return dt
                Else
                    ' Unparsable text gives Nothing rather than an error, the same result as an
                    ' absent key.
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' Errors from GetSystemTableValue arrive here already wrapped in a BOException and are
            ' wrapped once more.
            Throw New BOException("Произошла ошибка при получении даты последней оптимизации БД.", ex)
        End Try
    End Function

End Class
End Namespace
