Namespace Global.AMA.Subsidiary.Data.BO

    ''' <summary>
    ''' The subsidiary-liability data of one procedure: its controlling persons, the violations
    ''' found and the prosecutions of those persons with the violations they rest on.
    ''' </summary>
    Public Class ProsecutionBO
        Private ReadOnly conn As IDbConnection
        Private ReadOnly manProcId As Guid

        Public Sub New(connection As IDbConnection, manProcId As Guid)
            conn = connection
            Me.manProcId = manProcId
        End Sub

        ''' <summary>
        ''' Copies the data to another procedure, inside the caller's transaction. Rows get new ids
        ''' (each table's largest id plus one, as the other writers of these tables do) and their
        ''' links are pointed at the copies.
        ''' </summary>
        Public Sub CopyToNewProcedure(newManProcId As Guid, tr As IDbTransaction)
            Dim none As New Dictionary(Of String, Dictionary(Of Object, Object))
            Dim persons = CopyRows("ControlPerson", "manproc_id = @old", "control_person_id", none, newManProcId, tr)
            Dim violations = CopyRows("Violation", "manproc_id = @old", "violation_id", none, newManProcId, tr)
            Dim prosecutions = CopyRows("Prosecution",
                "control_person_id IN (SELECT control_person_id FROM ControlPerson WHERE manproc_id = @old)", "prosecution_id",
                New Dictionary(Of String, Dictionary(Of Object, Object)) From {{"control_person_id", persons}}, newManProcId, tr)
            CopyRows("ProsecutionViolation",
                "prosecution_id IN (SELECT PR.prosecution_id FROM Prosecution PR INNER JOIN ControlPerson CP ON CP.control_person_id = PR.control_person_id WHERE CP.manproc_id = @old)",
                Nothing, New Dictionary(Of String, Dictionary(Of Object, Object)) From {{"prosecution_id", prosecutions}, {"violation_id", violations}}, newManProcId, tr)
        End Sub

        Private Function NewCommand(sql As String, tr As IDbTransaction) As IDbCommand
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = tr
            Return cmd
        End Function

        Private Shared Sub AddValue(cmd As IDbCommand, name As String, value As Object)
            Dim p = cmd.CreateParameter()
            p.ParameterName = name
            p.Value = If(value, DBNull.Value)
            If TypeOf value Is Guid Then p.DbType = DbType.Guid
            cmd.Parameters.Add(p)
        End Sub

        ''' <summary>
        ''' Copies the rows of table chosen by where (@old is this procedure): manproc_id becomes the
        ''' new procedure, the mapped columns take the new ids of the rows they point at (rows
        ''' pointing at nothing copied are left out), and keyColumn gets a new id. Gives old key →
        ''' new key.
        ''' </summary>
        Private Function CopyRows(table As String, where As String, keyColumn As String,
                                  mappings As Dictionary(Of String, Dictionary(Of Object, Object)),
                                  newManProcId As Guid, tr As IDbTransaction) As Dictionary(Of Object, Object)
            Dim names As New List(Of String)
            Dim rows As New List(Of Object())
            Using cmd = NewCommand("SELECT * FROM " & table & " WHERE " & where, tr)
                AddValue(cmd, "@old", manProcId)
                Using reader = cmd.ExecuteReader()
                    For i = 0 To reader.FieldCount - 1
                        names.Add(reader.GetName(i).ToLowerInvariant())
                    Next
                    While reader.Read()
                        Dim values(reader.FieldCount - 1) As Object
                        reader.GetValues(values)
                        rows.Add(values)
                    End While
                End Using
            End Using

            Dim keys As New Dictionary(Of Object, Object)
            Dim nextKey As Integer = 0
            If keyColumn IsNot Nothing Then
                Using cmd = NewCommand("SELECT MAX(" & keyColumn & ") FROM " & table, tr)
                    Dim max = cmd.ExecuteScalar()
                    nextKey = If(max Is Nothing OrElse IsDBNull(max), 0, Convert.ToInt32(max)) + 1
                End Using
            End If

            Dim insertText = "INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" &
                             String.Join(", ", names.Select(Function(n, i) "@p" & i.ToString())) & ")"
            For Each values In rows
                Dim skip = False
                For i = 0 To names.Count - 1
                    If names(i) = "manproc_id" Then values(i) = newManProcId
                    If mappings.ContainsKey(names(i)) AndAlso Not IsDBNull(values(i)) Then
                        Dim target As Object = Nothing
                        If mappings(names(i)).TryGetValue(values(i), target) Then values(i) = target Else skip = True
                    End If
                Next
                If skip Then Continue For
                Dim k = If(keyColumn Is Nothing, -1, names.IndexOf(keyColumn))
                If k >= 0 Then
                    keys(values(k)) = nextKey
                    values(k) = nextKey
                    nextKey += 1
                End If
                Using cmd = NewCommand(insertText, tr)
                    For i = 0 To names.Count - 1
                        AddValue(cmd, "@p" & i.ToString(), values(i))
                    Next
                    cmd.ExecuteNonQuery()
                End Using
            Next
            Return keys
        End Function
    End Class

End Namespace
