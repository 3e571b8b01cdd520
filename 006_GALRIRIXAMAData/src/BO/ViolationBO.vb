' Reads and writes rows of the Violation table through the shared connection DB.g_Connection.
' Reads either fetch the largest violation_id or fill a ViolationDS with one procedure's
' violations. Inserts push a ViolationDS through a data adapter, inside either a ReadCommitted
' transaction opened here or one the caller already holds. Every failure is rethrown as a
' BOException carrying the original exception.
Imports System.Text
Imports GALRIRIX.AMA.Domain

Namespace BO
Public Class ViolationBO
    Public Shared Function GetLastId() As Integer
        Dim sql = "SELECT MAX(violation_id) FROM Violation"
        Try
            Using cmd = DB.g_Connection.CreateCommand()
                cmd.CommandText = sql
                Dim result = cmd.ExecuteScalar

                ' MAX over an empty table yields DBNull, so an empty table gives 0 and a caller
                ' adding one gets 1 as the first id.
                If result Is Nothing OrElse result.Equals(DBNull.Value) Then
                    Return 0
                End If

                Return CInt(result)
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении идентификатора последнего нарушения", ex)
        End Try
    End Function
    Public Shared Function GetAllByManprocId(ByVal manprocId As Guid) As ViolationDS
        Dim sql = "SELECT * FROM Violation WHERE manproc_id = @manproc_id"

        Try
            Using cmd = DB.g_Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.AddWithValue("@manproc_id", manprocId)

                Dim da = DB.g_Connection.GetAdapter
                ' Without this mapping Fill would create a table named "Table" instead of filling
                ' the dataset's Violation table.
                da.TableMappings.Add("Table", "Violation")
                da.SelectCommand = cmd

                Dim ds As New ViolationDS
                da.Fill(ds)

                Return ds
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении нарушений по процедуре", ex)
        End Try
    End Function
    Public Shared Sub AddViolation(ByVal ds As ViolationDS)
        Dim tr As IDbTransaction = Nothing
        Try
            tr = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The transactional overload does the insert, and any failure there is rolled back
            ' below, so no part of the dataset stays inserted.
            AddViolation(ds, tr)
            tr.Commit()
        Catch ex As Exception
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            Throw New BOException("Произошла ошибка при добавлении нарушения", ex)
        End Try
    End Sub
    Public Shared Sub AddViolation(ByVal ds As ViolationDS, ByVal tr As IDbTransaction)
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO Violation (violation_id,")
        sql.Append("violation_type_id,start_date,finish_date,")
        sql.Append("damage_sum,description,manproc_id,number_line) ")
        sql.Append("VALUES (@violation_id,")
        sql.Append("@violation_type_id,@start_date,@finish_date,")
        sql.Append("@damage_sum,@description,@manproc_id,@number_line)")

        Dim conn = DB.g_Connection
        Try
            Using cmd = conn.CreateCommand()
                cmd.CommandText = sql.ToString()
                cmd.Transaction = tr

                ' The parameters carry no value; the source column names make the adapter copy
                ' each value from the row being inserted.
                cmd.AddParameterWithoutValue("@violation_id", DbType.Int32, 0, "violation_id")
                cmd.AddParameterWithoutValue("@violation_type_id", DbType.Int32, 0, "violation_type_id")
                cmd.AddParameterWithoutValue("@start_date", DbType.Date, 0, "start_date")
                cmd.AddParameterWithoutValue("@finish_date", DbType.Date, 0, "finish_date")
                cmd.AddParameterWithoutValue("@damage_sum", DbType.Currency, 0, "damage_sum")
                cmd.AddParameterWithoutValue("@description", DbType.String, 0, "description")
                cmd.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
                cmd.AddParameterWithoutValue("@number_line", DbType.Int32, 0, "number_line")

                Dim da = conn.GetAdapter
                da.TableMappings.Add("Table", "Violation")
                da.InsertCommand = cmd

                ' Update runs InsertCommand once for each Added row in Violation; rows in other
                ' states need commands this adapter does not have.
                da.Update(ds)
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при добавлении нарушения", ex)
        End Try
    End Sub
End Class
End Namespace
