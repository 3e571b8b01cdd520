Imports System
Imports System.Data
Namespace DAO
Public Class ACAPStatementDAO


    ''' <summary>
    ''' Удаляет заявления кредитора по процедуре
    ''' </summary>
    ''' <param name="manProcId">
    ''' ИД процедуры
    ''' </param>
    ''' <param name="conn">
    ''' Подключение к БД
    ''' </param>
    ''' <param name="tr">
    ''' Транзакция
    ''' </param>
    ''' <remarks>
    ''' </remarks>
    Public Shared Sub DeleteByManProcId(manProcId As Guid, conn As IDbConnection, Optional tr As IDbTransaction = Nothing)
        If conn Is Nothing Then
            Throw New ArgumentNullException("Не задан объект подключения к БД")
        End If
        Dim selectStr As String = "DELETE FROM acap_statement WHERE manproc_id = @manproc_id"

        ' Failures here are rethrown as BOException with the original as inner exception; the
        ' null-connection error above is not wrapped.
        Try
            Dim cmd As IDbCommand = conn.CreateCommand()
            Using cmd
                cmd.CommandText = selectStr
                ' With tr Nothing the delete is not enlisted in a transaction.
                cmd.Transaction = tr
                DbCommandExtension.AddParameterWithValue(cmd, "@manproc_id", manProcId, DbType.Guid)
                cmd.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            Throw New BOException("Произошла ошибка при удалении заявлений кредитора по процедуре.", ex)
        End Try
    End Sub
End Class
End Namespace
