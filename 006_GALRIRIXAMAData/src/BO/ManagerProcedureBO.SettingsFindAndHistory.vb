' Shared ManagerProcedureBO methods that write single columns of a ManagerProcedure row, read
' JSON-bearing columns back, and search open procedures by debtor name. Most writes build a
' parameterized command on the shared g_Connection or take one from ManagerProcedureDAO, execute
' it at once, and wrap any failure in BOException. The debtor search escapes the text, then builds
' Access ("MA") or PostgreSQL ("PG") SQL depending on the configured connection type, and reads
' rows through ManagerProcedureInfo.GetItems. The continue-history readers take entries from a
' JSON column, or build one entry from the single continue date, and then order them by court
' document date. A small module adds a merge for Guid dictionaries that never overwrites existing
' keys.
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Data.DAO
Imports System.Runtime.CompilerServices
Imports System.Text
Imports AMA
Imports AMA.Analytics
Imports AMA.Common
Imports AMA.Common.CS
Imports AMA.Data
Imports AMA.DBHelpers
Imports AMA.Debtor.Main
Imports AMA.Domain
Imports AMA.EFRSB
Imports AMA.MoveProcedure.Data
Imports AMA.MoveProcedure.Data.Migration
Imports AMA.NameDeclension.Core.Interfaces
Imports AMA.ProcedureStatus.Data
Imports AMA.Reports.CS
Imports AMA.ServerLicense.Managers
Imports AMA.Settings
Imports log4net
Imports Newtonsoft.Json


Namespace BO

    Partial Public Class ManagerProcedureBO

#Region "Функции сохранения свойств ProcedureOwnerDS.ManagerProcedureRow"

        Public Shared Sub UpdateProcedureDeclarationDate(declarationDate As DateTime?, manprocId As Guid)
            Try
                Dim mdao = New ManagerProcedureDAO(g_Connection)

                If declarationDate.HasValue Then
                    mdao.setDeclarationDateCommand.AddWithValue("@declaration_date", DBValue(declarationDate.Value))
                    ' Forces the OLE DB Date type on the parameter, so the column receives a date
                    ' value rather than whatever type AddWithValue inferred.
                    mdao.setDeclarationDateCommand.Parameters("@declaration_date").OleDbType = OleDb.OleDbType.Date
                Else
                    ' A Nothing date clears the column by storing DBNull.
                    mdao.setDeclarationDateCommand.AddWithValue("@declaration_date", DBNull.Value)
                End If

                mdao.setDeclarationDateCommand.AddWithValue("@manproc_id", manprocId)
                mdao.setDeclarationDateCommand.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при редактировании даты принятия заявления", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Copies both bounds of the accounts report period from the row into the database in one
        ''' statement. Either bound may be null independently.
        ''' </summary>
        Public Shared Sub UpdateAccountsPeriod(manProcRow As ManagerProcedureDS.ManagerProcedureRow)
            Try
                Using cmd = g_Connection.CreateCommand()
                    cmd.CommandText =
"UPDATE ManagerProcedure SET accounts_report_au_period_start=@accounts_report_au_period_start, accounts_report_au_period_end=@accounts_report_au_period_end WHERE manproc_id=@manproc_id"

                    ' The Is...Null check must come first, because a typed DataRow property throws
                    ' when its column holds DBNull.
                    If manProcRow.Isaccounts_report_au_period_startNull Then
                        cmd.AddParameterWithValue("@accounts_report_au_period_start", DBNull.Value, DbType.Date)
                    Else
                        cmd.AddParameterWithValue("@accounts_report_au_period_start", manProcRow.accounts_report_au_period_start, DbType.Date)
                    End If

                    If manProcRow.Isaccounts_report_au_period_endNull Then
                        cmd.AddParameterWithValue("@accounts_report_au_period_end", DBNull.Value, DbType.Date)
                    Else
                        cmd.AddParameterWithValue("@accounts_report_au_period_end", manProcRow.accounts_report_au_period_end, DbType.Date)
                    End If

                    ' The id parameter goes last, in the same order as the placeholders, for
                    ' providers that bind by position.
                    cmd.AddParameterWithValue("@manproc_id", manProcRow.manproc_id, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при обновлении периода получения денежных средств по процедуре", ex)
            End Try
        End Sub

#End Region

#Region "2.1.5 - Список жалоб по процедуре"
        ''' <summary>
        ''' Returns the appeals JSON stored on the procedure row, or an empty JSON array as text
        ''' when there is nothing to return. Only the first row of the loaded table is read.
        ''' </summary>
        Public Shared Function GetAppealsJsonByManprocId(manprocId As Guid) As String
            Try

                Dim managerProcedureDS = GetByManProcId(manprocId)

                If managerProcedureDS.ManagerProcedure.Count > 0 Then
                    Dim mpRow = managerProcedureDS.ManagerProcedure(0)
                    If Not mpRow.IsappealsNull _
                        AndAlso Not String.IsNullOrEmpty(mpRow.appeals) Then

                        Return mpRow.appeals
                    End If
                End If

                ' A missing row, a null column and an empty string all give "[]", so callers can
                ' parse the result without a null check.
                Return "[]"
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка жалоб по процедуре", ex)
            End Try
        End Function
#End Region

        ''' <summary>
        ''' Writes the last switch date on the given connection when one is passed, and otherwise on
        ''' the shared g_Connection. This lets a caller write on a different connection from the
        ''' shared one.
        ''' </summary>
        Public Shared Sub UpdateAMAProcedureSwitchDate(manprocId As Guid, amaProcedureSwitchDate As DateTime, Optional conn As IDbConnection = Nothing)
            Try
                Dim _conn As IDbConnection = If(conn, g_Connection)
                Dim dao = New ManagerProcedureDAO(_conn)

                Dim cmd = dao.GetUpdateAMAProcedureSwitchDateCommand(manprocId, amaProcedureSwitchDate)
                cmd.ExecuteNonQuery()
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при сохранении даты последнего переключения на процедуру в ПАУ.", ex)
            End Try
        End Sub

#Region "Процедуры АУ по арбитражному управляющему, с показателем закрыта ли она"

        ''' <summary>
        ''' Fills a typed dataset with the procedures of one manager through the DAO's adapter and
        ''' select command.
        ''' </summary>
        Public Shared Function GetManagerProcedureForLicense(managerId As Guid) As viewManagerProcedureForLicenseDS
            Try
                Dim dao = New ManagerProcedureDAO(g_Connection)
                Dim da As IDbDataAdapter = dao.conn.GetAdapter
                ' Maps the adapter's default result name "Table" to the typed table, so Fill loads
                ' rows into viewManagerProcedureForLicense instead of adding a new table.
                da.TableMappings.Add("Table", "viewManagerProcedureForLicense")

                Dim cmd = dao.GetManagerProcedureForLicenseCommand(managerId)
                da.SelectCommand = cmd

                Dim ds = New viewManagerProcedureForLicenseDS

                ' Only the command is disposed after Fill; the adapter and the connection are left
                ' as they are.
                Using cmd
                    da.Fill(ds)
                End Using

                Return ds
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении списка процедур по арбитражному управляющему.", ex)
            End Try
        End Function

#End Region

#Region "Сохранение настроек сообщений ЕФРСБ в процедуре"

        ''' <summary>
        ''' Stores the JSON text exactly as passed, without parsing or checking it.
        ''' </summary>
        Public Shared Sub UpdateEfrsbMessageSettings(manProcId As Guid, efrsbMessageSettingsJson As String)
            Try

                Using cmd = g_Connection.CreateCommand()
                    cmd.CommandText =
"UPDATE ManagerProcedure SET efrsb_message_settings_json=@efrsb_message_settings_json WHERE manproc_id=@manproc_id"

                    cmd.AddParameterWithValue("@efrsb_message_settings_json", efrsbMessageSettingsJson, DbType.String)

                    cmd.AddParameterWithValue("@manproc_id", manProcId, DbType.Guid)
                    cmd.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при обновлении настроек сообщений ЕФРСБ", ex)
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Counts procedures not marked closed on the caller's connection. Unlike the other methods
        ''' here, a failure is logged and not thrown.
        ''' </summary>
        Public Shared Function GetCountNotClosedProcedures(conn As IDbConnection) As Integer
            Try
                Using cmd = conn.CreateCommand
                    cmd.CommandText = "SELECT COUNT(*) FROM ManagerProcedure WHERE closed=false"
                    Return CType(cmd.ExecuteScalar(), Integer)
                End Using
            Catch ex As Exception
                _log.Error("Произошла ошибка при получении количества незакрытых процедур", ex)
                ' Int32.MinValue is the failure signal, so callers must treat a negative result as
                ' an error and not as a count.
                Return Int32.MinValue
            End Try
        End Function

        ''' <summary>
        ''' The search text is escaped in place, so the caller's query object holds the escaped text
        ''' afterwards.
        ''' </summary>
        Public Shared Function FindByDebtorName(query As GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.QueryManagerProcedure, Optional limit As Integer = 10) As IEnumerable(Of GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.ManagerProcedureInfo)
            Try
                If Not (query.QueryText Is Nothing) Then
                    ' Escapes the LIKE wildcards of the connected database in one pass, so the text is
                    ' matched as written.
                    query.QueryText = DBCommon.DisableSystemCharsInSelectText(query.QueryText)
                End If
                ' CType to Byte throws OverflowException outside 0–255; for example, a limit of
                ' 300 ends as a BOException, not as 255 rows.
                Return GetInfoForFindByDebtorName(query, CType(limit, Byte))
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедур", ex)
            End Try
        End Function
        ''' <summary>
        ''' Chooses the SQL dialect from the configured connection type. The Access branch reuses
        ''' g_Connection, while the PostgreSQL branch opens and disposes its own connection on each
        ''' call.
        ''' </summary>
        Private Shared Function GetInfoForFindByDebtorName(query As GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.QueryManagerProcedure, Optional limit As Byte = 10) As IEnumerable(Of GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.ManagerProcedureInfo)

            If DbConnectionUtils.GetConnectionTypeByConfig = "MA" Then
                Using cmd = g_Connection.CreateCommand
                    SetInfoForFindByDebtorNameAccess(cmd, query, limit)
                    Using reader = cmd.ExecuteReader()
                        Return AMA.Domain.Efrsb.CreditorSelectForEfsrb.ManagerProcedureInfo.GetItems(reader)
                    End Using
                End Using
            End If

            If DbConnectionUtils.GetConnectionTypeByConfig = "PG" Then
                Using conn = DbConnectionUtils.GetAndOpenConnectionByConfig()
                    Using cmd = conn.CreateCommand
                        SetInfoForFindByDebtorNamePG(cmd, query, limit)
                        Using reader = cmd.ExecuteReader()
                            Return AMA.Domain.Efrsb.CreditorSelectForEfsrb.ManagerProcedureInfo.GetItems(reader)
                        End Using
                    End Using
                End Using
            End If

            ' Any other connection type returns Nothing rather than an empty sequence.
            Return Nothing
        End Function

        ''' <summary>
        ''' Access query that limits results with TOP over an ordered subquery. The joins are nested
        ''' in parentheses because Access requires that when a query has more than one join. The
        ''' limit is interpolated into the text, which is possible only because it is a Byte and so
        ''' always prints as digits.
        ''' </summary>
        Private Shared Sub SetInfoForFindByDebtorNameAccess(cmd As IDbCommand, query As GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.QueryManagerProcedure, Optional limit As Byte = 10)
            cmd.CommandText =
                $"
SELECT TOP {limit} *
FROM (SELECT mp.manproc_id AS mp_manproc_id, 
d.name AS d_name, 
pl.shortname AS pl_shortname 
FROM (ManagerProcedure AS mp 
LEFT JOIN Deptor AS d ON d.deptor_id = mp.deptor_id)
LEFT JOIN ProcedureList AS pl ON pl.procedure_id = mp.procedure_id
WHERE mp.closed = false AND LCASE(d.name) LIKE @query {If(query.ManagerId.HasValue, "AND mp.manager_id = @manager_id", [String].Empty)}
ORDER BY d.name)
"
            ' The match is case-insensitive because both sides are lowercased: "Ivan" becomes
            ' "%ivan%" and is compared with LCASE(d.name). A Nothing text becomes "%%", which
            ' matches every non-null debtor name.
            cmd.AddParameterWithValue("@query", $"%{query.QueryText?.ToLower}%", DbType.String)
            ' @manager_id is added after @query, the same order as its placeholder in the WHERE
            ' clause.
            If query.ManagerId.HasValue Then
                cmd.AddParameterWithValue("@manager_id", query.ManagerId.Value, DbType.Guid)
            End If
        End Sub
        ''' <summary>
        ''' PostgreSQL query. ILIKE gives the case-insensitivity here, so the text is not
        ''' lowercased, and LIMIT at the end caps the number of rows.
        ''' </summary>
        Private Shared Sub SetInfoForFindByDebtorNamePG(cmd As IDbCommand, query As GALRIRIX.AMA.Domain.Efrsb.CreditorSelectForEfsrb.QueryManagerProcedure, Optional limit As Byte = 10)
            cmd.CommandText =
                $"
SELECT mp.manproc_id AS mp_manproc_id, 
d.name AS d_name, 
pl.shortname AS pl_shortname 
FROM ManagerProcedure AS mp 
LEFT JOIN Deptor AS d ON d.deptor_id = mp.deptor_id
LEFT JOIN ProcedureList AS pl ON pl.procedure_id = mp.procedure_id
WHERE mp.closed = false AND d.name ILIKE @query {If(query.ManagerId.HasValue, "AND mp.manager_id = @manager_id", [String].Empty)}
ORDER BY d.name
LIMIT {limit}
"
            cmd.AddParameterWithValue("@query", $"%{query.QueryText}%", DbType.String)
            If query.ManagerId.HasValue Then
                cmd.AddParameterWithValue("@manager_id", query.ManagerId.Value, DbType.Guid)
            End If
        End Sub

#Region "1.5.7.1 - история изменения статуса дела"

        ''' <summary>
        ''' Orders history for display: entries without a court document date come first, in their
        ''' stored order, followed by dated entries from oldest to newest. For example, stored
        ''' entries [dated 10, undated, dated 2] come back as [undated, dated 2, dated 10].
        ''' </summary>
        Public Shared Function GetProcedureContinueHistorySortedAsc(manprocRow As ManagerProcedureDS.ManagerProcedureRow) As IEnumerable(Of Domain.Procedures.ProcedureContinueInfo)
            Dim res = GetProcedureContinueHistoryFromRow(manprocRow)

            ' An empty list is returned as it is, without building the two groups.
            If Not res.Any() Then
                Return res
            End If

            ' Both filters run over the same materialized list, and OrderBy is stable, so entries
            ' with equal dates keep their stored order.
            Dim withoutDocId = res.Where(Function(p) Not p.CourtDocDate.HasValue)
            Dim withDocId = res.Where(Function(p) p.CourtDocDate.HasValue) _
                .OrderBy(Function(p) p.CourtDocDate.Value)

            Return withoutDocId.Concat(withDocId)
        End Function

        ''' <summary>
        ''' Mirror of the ascending version: dated entries come first, newest first, and undated
        ''' ones follow. [dated 10, undated, dated 2] becomes [dated 10, dated 2, undated].
        ''' </summary>
        Public Shared Function GetProcedureContinueHistorySortedDesc(manprocRow As ManagerProcedureDS.ManagerProcedureRow) As IEnumerable(Of Domain.Procedures.ProcedureContinueInfo)
            Dim res = GetProcedureContinueHistoryFromRow(manprocRow)

            If Not res.Any() Then
                Return res
            End If

            Dim withoutDocId = res.Where(Function(p) Not p.CourtDocDate.HasValue)
            Dim withDocId = res.Where(Function(p) p.CourtDocDate.HasValue) _
                .OrderByDescending(Function(p) p.CourtDocDate.Value)

            Return withDocId.Concat(withoutDocId)
        End Function

        ''' <summary>
        ''' A non-empty history JSON column takes precedence. Without it, the history is either
        ''' empty or a single entry built from procedure_continue.
        ''' </summary>
        Private Shared Function GetProcedureContinueHistoryFromRow(manprocRow As ManagerProcedureDS.ManagerProcedureRow) _
            As IEnumerable(Of Domain.Procedures.ProcedureContinueInfo)

            Dim json As String = String.Empty
            If Not manprocRow.Isprocedure_continue_history_jsonNull _
                AndAlso Not String.IsNullOrEmpty(manprocRow.procedure_continue_history_json) Then
                json = manprocRow.procedure_continue_history_json
            End If

            Dim res As List(Of Domain.Procedures.ProcedureContinueInfo) = Nothing

            If Not String.IsNullOrEmpty(json) Then
                res = JsonConvert.DeserializeObject(Of List(Of Domain.Procedures.ProcedureContinueInfo))(json)
            Else
                res = New List(Of Domain.Procedures.ProcedureContinueInfo)

                If Not manprocRow.Isprocedure_continueNull Then
                    ' The synthesized entry sets only ProcedureContinueDate, so it has no
                    ' CourtDocDate and falls into the undated group of both sorters.
                    Dim info = New Domain.Procedures.ProcedureContinueInfo

                    info.ProcedureContinueDate = manprocRow.procedure_continue

                    res.Add(info)
                End If
            End If

            Return res
        End Function
#End Region
        ''' <summary>
        ''' Writes the report attachments JSON through the DAO adapter's UpdateCommand and executes
        ''' it directly. The transaction argument is not read by this method.
        ''' </summary>
        Public Shared Sub UpdateAttachedDocs(manProcId As Guid, attachedDocsJson As String,
                    Optional transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(g_Connection)


                dao.oleDBDA.UpdateCommand = dao.conn.CreateCommand()

                Dim sSQL As New StringBuilder
                sSQL.Append("UPDATE ManagerProcedure SET ")

                sSQL.Append("attached_report_docs = @attached_report_docs ")
                ' Parameters are added in placeholder order, first the attachments and then the
                ' id; the command text can be set later because the parameter list does not depend
                ' on it.
                dao.oleDBDA.UpdateCommand.AddWithValue("@attached_report_docs", attachedDocsJson)

                sSQL.Append("WHERE (manproc_id = @manproc_id)")

                dao.oleDBDA.UpdateCommand.CommandText = sSQL.ToString()
                dao.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", manProcId)

                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            Catch ex As Exception
                ' On failure, the DAO's transaction is rolled back before the exception is
                ' wrapped.
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении приложений к отчету АУ", ex)
            End Try
        End Sub
        ''' <summary>
        ''' Same update as UpdateAttachedDocs, but it writes to the attached_report_docs_personal
        ''' column and reports failures with the same message.
        ''' </summary>
        Public Shared Sub UpdateAttachedDocsPersonal(manProcId As Guid, attachedDocsJson As String,
                   Optional transaction As IDbTransaction = Nothing)
            Dim dao As ManagerProcedureDAO = Nothing
            Try
                dao = New ManagerProcedureDAO(g_Connection)


                dao.oleDBDA.UpdateCommand = dao.conn.CreateCommand()

                Dim sSQL As New StringBuilder
                sSQL.Append("UPDATE ManagerProcedure SET ")

                sSQL.Append("attached_report_docs_personal = @attached_report_docs_personal ")
                dao.oleDBDA.UpdateCommand.AddWithValue("@attached_report_docs_personal", attachedDocsJson)

                sSQL.Append("WHERE (manproc_id = @manproc_id)")

                dao.oleDBDA.UpdateCommand.CommandText = sSQL.ToString()
                dao.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", manProcId)

                dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении приложений к отчету АУ", ex)
            End Try
        End Sub

    End Class

    ''' <summary>
    ''' Merges one Guid dictionary into another without overwriting. Keys already present keep their
    ''' value: target {A→1} merged with {A→2, B→3} gives {A→1, B→3}. If either dictionary is
    ''' Nothing, the call does nothing.
    ''' </summary>
    Friend Module DictionaryExtension
        <Runtime.CompilerServices.Extension()>
        Public Sub AddRange(dictionaryToAdd As Dictionary(Of Guid, Guid),
                            addedValues As Dictionary(Of Guid, Guid))
            If dictionaryToAdd Is Nothing OrElse addedValues Is Nothing Then
                Return
            End If
            For Each item In addedValues
                If dictionaryToAdd.ContainsKey(item.Key) Then
                    Continue For
                End If
                dictionaryToAdd.Add(item.Key, item.Value)
            Next
        End Sub
    End Module
End Namespace
