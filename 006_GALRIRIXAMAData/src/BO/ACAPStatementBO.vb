' Duplicates a procedure's creditors' statements under another procedure in two passes. First it
' reads every matching acap_statement row into memory, together with the column names. Then it
' inserts each row again through an INSERT built from those names, with parameters numbered by
' column position. Both passes run on the caller's connection and optional transaction, so the
' copies commit or roll back with the caller's work.
Namespace AllProcedureTypes.BO

    ''' <summary>Creditors' statements of a procedure (acap_statement).</summary>
    Public Class ACAPStatementBO

        ''' <summary>
        ''' Copies the statements of one procedure to another. Every column is copied as read,
        ''' except manproc_id, which takes the new procedure, and the first column, the row's key,
        ''' which gets a new id when it is a Guid.
        ''' </summary>
        Public Shared Sub CopyToAnotherProcedure(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal conn As IDbConnection, Optional ByVal tr As IDbTransaction = Nothing)
            ' All rows are buffered before any insert, so no insert command runs while the reader
            ' is still open on the same connection.
            Dim rows As New List(Of Object())
            Dim names As New List(Of String)
            Try
                Using cmd = conn.CreateCommand()
                    cmd.Transaction = tr
                    cmd.CommandText = "SELECT * FROM acap_statement WHERE manproc_id = @manproc_id"
                    cmd.AddParameterWithValue("@manproc_id", oldManProcId, DbType.Guid)
                    Using reader = cmd.ExecuteReader()
                        ' Column names come from the reader even when no row matches; with no rows
                        ' the insert loop simply does nothing.
                        For i = 0 To reader.FieldCount - 1
                            names.Add(reader.GetName(i))
                        Next
                        While reader.Read()
                            Dim values(reader.FieldCount - 1) As Object
                            reader.GetValues(values)
                            rows.Add(values)
                        End While
                    End Using
                End Using
                ' Example: columns (id, manproc_id, text) give "INSERT INTO acap_statement (id,
                ' manproc_id, text) VALUES (@p0, @p1, @p2)", so parameter i always belongs to the
                ' i-th column of SELECT *.
                Dim insertText = "INSERT INTO acap_statement (" & String.Join(", ", names) & ") VALUES (" &
                                 String.Join(", ", names.Select(Function(n, i) "@p" & i.ToString())) & ")"
                For Each values In rows
                    Using cmd = conn.CreateCommand()
                        cmd.Transaction = tr
                        cmd.CommandText = insertText
                        For i = 0 To names.Count - 1
                            Dim value = values(i)
                            ' manproc_id is matched by name in any letter case, wherever it sits.
                            ' It is tested before the key rule, so a manproc_id in the first
                            ' column takes the new procedure rather than a fresh Guid.
                            If String.Equals(names(i), "manproc_id", StringComparison.OrdinalIgnoreCase) Then
                                value = newManProcId
                            ElseIf i = 0 AndAlso TypeOf value Is Guid Then
                                value = Guid.NewGuid()
                            End If
                            Dim p = cmd.CreateParameter()
                            p.ParameterName = "@p" & i.ToString()
                            p.Value = value
                            ' DbType is set only for Guids; other values, DBNull included, leave
                            ' the provider to infer the type from the value.
                            If TypeOf value Is Guid Then p.DbType = DbType.Guid
                            cmd.Parameters.Add(p)
                        Next
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при копировании заявлений кредитора по процедуре.", ex)
            End Try
        End Sub

    End Class

End Namespace
