' Loads one report for a procedure and reporting period by running a fixed SQL join over
' procedures, debtors, the procedure list, reports and users. GetReportByCustomKey runs the query
' on a connection supplied by the caller and hands each row to GetReportFromReader.
' GetReportFromReader maps the columns by name into a Report and builds the debtor's short name.
' The outer method then sets IsTooEarly from the requested period end date.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain.MassReport
Imports System.Collections.Generic
Imports System.Linq

Imports System.Data
Imports AMA.DBHelpers

''' <summary>
''' BO для работы с отчетными ведомостями мгновенных и просроченных задач
''' </summary>
Public Class MassReportBO
    ''' <summary>
    ''' The joins are nested in parentheses, one pair per extra join. The WHERE tests D and R
    ''' columns, so rows without a matching debtor or report are dropped despite the LEFT JOINs, and
    ''' only open procedures whose debtor category equals the given literal qualify. MP.manproc_id
    ''' and UL.login are aliased to main_manproc_id and author_name, the names GetReportFromReader
    ''' looks for, while R.* supplies the report's own columns.
    ''' </summary>
    Private Const SELECT_BY_CUSTOM_KEY As String = "SELECT MP.manager_id, MP.manproc_id as main_manproc_id, PL.shortname, PL.procedure_id," &
                                "D.inn, D.first_name, D.last_name, D.middle_name, UL.login as author_name, " &
                                " R.* " &
                        "FROM (((ManagerProcedure as MP " &
                            "LEFT JOIN Deptor as D on D.deptor_id = MP.deptor_id) " &
                            "LEFT JOIN ProcedureList as PL on PL.procedure_id = MP.procedure_id) " &
                            "LEFT JOIN Report R ON R.manproc_id = MP.manproc_id) " &
                            "LEFT JOIN UserList as UL on UL.user_id = R.user_id " &
                        "WHERE D.category = 'Физическое лицо' " &
                        "AND Not MP.closed " &
                        "AND (R.manproc_id = @manProcId AND R.period_end_date = @periodEnd)"

#Region "Загрузка данных"

    '<summary>
    '  Получение отчета из извещений для ЖДП
    '</summary>
    '<param name="manProcId">Идентификатор процедуры в ЖДП</param>
    '<param name="endDate">Дата окончания отчетного периода</param>
    '<remarks></remarks>
    Public Shared Function GetReportByCustomKey(ByVal manProcId As Guid,
                                ByVal endDate As Date,
                                ByVal conn As IDbConnection) As Report
        Try
            Dim report As Report = Nothing
            ' The caller owns the connection, which must already be open for ExecuteReader. Only
            ' the command and the reader are disposed here.
            Using cmd As IDbCommand = conn.CreateCommand()
                cmd.CommandText = SELECT_BY_CUSTOM_KEY
                cmd.AddParameterWithValue("@manProcId", manProcId, DbType.Guid)
                cmd.AddParameterWithValue("@periodEnd", endDate, DbType.DateTime)

                Using reader As IDataReader = cmd.ExecuteReader()
                    ' Each row overwrites report, so with several matches the last row read is
                    ' returned, and with none the result is Nothing.
                    While reader.Read()
                        report = GetReportFromReader(reader)
                        ' IsTooEarly comes from the helper's result for the requested endDate, not
                        ' from the period end date stored in the row.
                        report.IsTooEarly = SharpUtils.QuarterHelper.IsDeadline(endDate)
                    End While
                End Using

            End Using
            Return report
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Shared Function GetReportFromReader(ByVal reader As IDataReader) As Report
        Dim observedReport As New Report
        Dim debtorFirstName As String = String.Empty
        Dim debtorLastName As String = String.Empty
        Dim debtorMiddleName As String = String.Empty

        ' Columns are matched by name, so their order in the SELECT does not matter and columns
        ' with no matching Case are ignored. NULL columns are skipped, which leaves the
        ' corresponding property at its default.
        For i As Integer = 0 To reader.FieldCount - 1
            If Not reader.IsDBNull(i) Then
                Select Case reader.GetName(i)
                    Case "report_id"
                        observedReport.ReportId = reader.GetInt32(i)
                    Case "main_manproc_id"
                        observedReport.ManProcId = reader.GetGuid(i)
                    Case "procedure_id"
                        observedReport.ProcedureId = reader.GetGuid(i)
                    Case "manager_id"
                        observedReport.ManagerId = reader.GetGuid(i)
                    Case "shortname"
                        observedReport.ProcedureShortName = reader.GetString(i)
                    Case "first_name"
                        debtorFirstName = reader.GetString(i)
                    Case "last_name"
                        debtorLastName = reader.GetString(i)
                    Case "middle_name"
                        debtorMiddleName = reader.GetString(i)
                    Case "period_start_date"
                        observedReport.PeriodStartDate = reader.GetDateTime(i)
                    Case "period_end_date"
                        observedReport.PeriodEndDate = reader.GetDateTime(i)
                    Case "status"
                        ' The stored status text must equal a ReportStatus member name exactly,
                        ' since this Enum.Parse overload is case-sensitive. Any other text throws,
                        ' and the whole load fails.
                        Dim statusString As String = reader.GetString(i)
                        observedReport.Status = CType([Enum].Parse(GetType(ReportStatus), statusString), ReportStatus)
                    Case "stored_date"
                        observedReport.StoredDate = reader.GetDateTime(i)
                    Case "ready_date"
                        observedReport.ReadyDate = reader.GetDateTime(i)
                    Case "approve_date"
                        observedReport.ApproveDate = reader.GetDateTime(i)
                    Case "sent_date"
                        observedReport.SentDate = reader.GetDateTime(i)
                    Case "file_name"
                        observedReport.FileName = reader.GetString(i)
                    Case "author_name"
                        observedReport.Author = reader.GetString(i)
                    Case "inn"
                        observedReport.INN = reader.GetString(i)
                    Case "attachments"
                        observedReport.AttachmentsJson = reader.GetString(i)
                    Case "report_date"
                        observedReport.ReportDate = reader.GetDateTime(i)
                    Case "is_added_in_background_task"
                        observedReport.IsAddedInBackgroundTask = reader.GetBoolean(i)
                End Select
            End If
        Next

        ' Name parts that are missing or NULL stay empty strings and are passed to
        ' StringUtils.ShortName in first, middle, last order.
        observedReport.DebtorName = Common.StringUtils.ShortName(debtorFirstName, debtorMiddleName, debtorLastName)

        'Убираем заполнение НЕ поля Ответственный, а даты в журнале
        Dim listDatesInReport As New List(Of Date?)()
        listDatesInReport.Add(observedReport.StoredDate)
        listDatesInReport.Add(observedReport.ReadyDate)
        listDatesInReport.Add(observedReport.ApproveDate)
        listDatesInReport.Add(observedReport.SentDate)

        Return observedReport
    End Function

#End Region
End Class
