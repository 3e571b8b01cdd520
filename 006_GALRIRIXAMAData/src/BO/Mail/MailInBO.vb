' Business-layer access to incoming mail records, built as shared methods over MailDAO and the
' typed MailDS dataset. Each reader builds a MailDAO on DB.g_Connection, points the adapter at one
' of the DAO's prepared commands, binds parameters, fills a fresh MailDS and wraps any failure in
' BOException with the cause kept as the inner exception. The write methods either open their own
' ReadCommitted transaction or, where one is passed in, join the caller's and leave the commit to
' the caller. The next incoming number comes from the procedure's mask: with no mask it is the
' stored maximum plus one; with a mask, existing numbers are stripped back to their counter by
' regexes built from the mask, and the highest counter plus one is written into the mask's
' placeholders.
Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Data.DAO.Mail
Imports GALRIRIX.AMA.Common

Namespace BO.Mail
Public Class MailInBO
    ''' <summary>
    ''' Mask placeholder for the running counter across the whole procedure; GetCountMailIn extracts
    ''' it from existing numbers and GetNextMailInNumberByMask replaces it with that maximum plus
    ''' one.
    ''' </summary>
    Private Const LINE_ORDER As String = "%ng%" 'номер линейкой
    ''' <summary>
    ''' Mask placeholder for the yearly counter; it is extracted only from mails received since 1
    ''' January of the current year, so it starts again at 1 each year.
    ''' </summary>
    Private Const YEAR_ORDER As String = "%ny%" 'номер годовой

    ''' <summary>
    ''' Replaced by the four-digit year when a number is generated and by \d{4} when existing
    ''' numbers are parsed; String.Replace is case-sensitive, so it never collides with SHORT_YEAR.
    ''' </summary>
    Private Const FULL_YEAR As String = "%Y%" 'полный год
    ''' <summary>
    ''' Replaced by the last two digits of the year when a number is generated and by \d{2} when
    ''' parsing.
    ''' </summary>
    Private Const SHORT_YEAR As String = "%y%" 'краткий год

    ''' <summary>
    ''' Used only for the debug note that GetAll is a long operation.
    ''' </summary>
    Protected Shared Log As log4net.ILog = log4net.LogManager.GetLogger("MailInBO")
    ''' <summary>
    ''' Receives a warning on every GetById call, which marks each single-row lookup in that log.
    ''' </summary>
    Private Shared _opLog As log4net.ILog = AMA.Common.OptimizationLog.Log

    ''' <summary>
    ''' Inserts the rows of ds.MailIn that are in the Added state and returns mail_id of the first
    ''' one; the id was set client-side by NewMailInRow, so nothing has to be read back. With no
    ''' added rows GetChanges returns Nothing and the failure surfaces as BOException.
    ''' </summary>
    Public Shared Function Create(ByVal ds As MailDS, Optional tr As IDbTransaction = Nothing) As Guid
        Dim dao As New MailDAO(DB.g_Connection)
        Try
            If tr Is Nothing Then
                ' Without a caller transaction the method owns one and commits it below; with one,
                ' the insert joins it and commit or rollback stays with the caller.
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            dao.oleDBDA.InsertCommand.Transaction = dao.trans
            Dim dt As DataTable = ds.MailIn.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(dt)
            Dim _row As MailDS.MailInRow = dt.Rows(0)
            If tr Is Nothing Then dao.trans.Commit()
            Return _row.mail_id
        Catch ex As Exception
            ' The null-conditional covers a failure in BeginTransaction itself, when trans was
            ' never assigned.
            If tr Is Nothing Then dao.trans?.Rollback()
            Throw New BOException("Ошибка при создании входящего сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Generating the Guid here, before insert, is what lets Create return the key without a round
    ''' trip; the row is not yet added to the table.
    ''' </summary>
    Public Shared Function NewMailInRow(ByVal mailDS As MailDS) As MailDS.MailInRow
        Dim _row As MailDS.MailInRow = mailDS.MailIn.NewMailInRow
        _row.mail_id = Guid.NewGuid
        Return _row
    End Function

    ''' <summary>
    ''' Returns one "name, short type" string per incoming mail of the contact; the query has no
    ''' DISTINCT, so a procedure appears as often as it has mails from that contact. An unknown
    ''' contact gives an empty list.
    ''' </summary>
    Public Shared Function GetProcedureNames(contactId As Guid) As IEnumerable(Of String)
        Const query As String = "SELECT MP.name AS name, MP.procedure_id AS procedure_id FROM MailIn M " &
                                "INNER JOIN (SELECT * FROM ManagerProcedure MP LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id) MP ON M.manproc_id = MP.manproc_id " &
                                "WHERE M.contact_id=@contact_id"
        Try
            Using cmd As IDbCommand = DB.g_Connection.CreateCommand
                cmd.CommandText = query
                cmd.AddWithValue("@contact_id", contactId)
                Using reader As IDataReader = cmd.ExecuteReader()
                Dim result As New List(Of String)
                While reader.Read()
                    Dim procedureShortType As String = DBCommon.GetShortCurrentProcedureName(
                        DBCommon.GetProcedureType(reader("procedure_id"), Nothing))
                    Dim names = reader("name") + ", " + procedureShortType
                    result.Add(names)
                End While
                Return result
                End Using
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении имён процедур, в которых есть входящие сообщения по контрагенту", ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads every incoming mail with no filter; the log line marks it as slow.
    ''' </summary>
    Public Shared Function GetAll() As MailDS
        Log.DebugFormat("Запрошен список всех входящих сообщений, длительная операция")

        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim mailDS As New MailDS()
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка всех входящих сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills MailDS with the rows matching one mail_id; an unknown id yields an empty MailIn table,
    ''' not an error.
    ''' </summary>
    Public Shared Function GetById(ByVal mailID As Guid) As MailDS
        _opLog.WarnFormat("{0} GetById", GetType(MailInBO).Name)
        Try
            Dim dao As New MailDAO(DB.g_Connection)
            Dim mailDS As New MailDS()
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@mail_id", DBCommon.DBValue(mailID))
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении входящего сообщения по ID", ex)
        End Try
    End Function

    ''' <summary>
    ''' All three values are bound as given, without DBCommon.DBValue, unlike most lookups here.
    ''' </summary>
    Public Shared Function GetByManProcIDIncludeReportAndReplyId(ByVal manprocID As Guid, ByVal includeReport As Boolean, ByVal replyId As Guid) As MailDS
        Try
            Dim dao As New MailDAO(DB.g_Connection)
            Dim mailDS As New MailDS()

            dao.oleDBDA.SelectCommand = dao.SelectByManProcIDIncludeReportAndReplyId
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manprocID)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@include_report", includeReport)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@reply_id", replyId)

            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении входящего по процедуре, признаку включения в отчёт и идентификатору исходящего", ex)
        End Try
    End Function

    ''' <summary>
    ''' Возвращает список входящих по ИД процедуры
    ''' </summary>
    ''' <param name="manProcId">ИД процедуры</param>
    Public Shared Function GetByManProcId(manProcId As Guid, Optional conn As IDbConnection = Nothing) As MailDS
        ' The optional connection lets a caller read on a connection other than DB.g_Connection.
        Try
            If conn Is Nothing Then
                conn = DB.g_Connection
            End If
            Dim dao As New MailDAO(conn)
            Dim mailDS As New MailDS()
            dao.oleDBDA.SelectCommand = dao.SelectByManProcIdCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении входящего сообщения по идентификатору процедуры", ex)
        End Try
    End Function

    Public Shared Function GetByFilter(ByVal manProcID As Guid, ByVal wheretext As String, ByVal parameters As ArrayList) As MailDS

        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim mailDS As New MailDS()
            dao.oleDBDA.SelectCommand = dao.SelectFilteredCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcID))
            If wheretext <> String.Empty Then
                For Each param As IDbDataParameter In parameters
                    dao.oleDBDA.SelectCommand.Parameters.Add(param)
                Next
                wheretext = wheretext.Replace("WHERE", "AND")
                dao.oleDBDA.SelectCommand.CommandText &= wheretext
            End If
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении отфильтрованного списка входящих сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds the in-memory "reply" text of each incoming row from the outgoing mails whose
    ''' reply_id points to it. Outgoing mails whose target is absent from mailDs are skipped, and
    ''' nothing is written to the database here.
    ''' </summary>
    Public Shared Sub SetReplyForMailIn(ByVal manProcID As Guid, ByRef mailDs As MailDS)
        Try
            Dim mailOut = MailOutBO.SelectWithReply(manProcID, DB.g_Connection)
            For Each mail As MailOutDS.MailOutRow In mailOut.MailOut
                Dim mailInRow = mailDs.MailIn.FindBymail_id(mail.reply_id)
                If mailInRow IsNot Nothing Then
                    ' The text is "№ <number>" plus " от <short date>" when a send date exists; a
                    ' second outgoing reply to the same mail is appended after "; ", e.g. "№ 5 от
                    ' <date>; № 7".
                    Dim newReply = "№ " + mail.mail_number
                    If Not mail.Issend_dateNull Then
                        newReply += " от " + mail.send_date.ToShortDateString
                    End If
                    ' Both a null and an empty value start a fresh text instead of prefixing "; ".
                    If mailInRow.Is_replyNull OrElse String.IsNullOrEmpty(mailInRow._reply) Then
                        mailInRow._reply = newReply
                    Else
                        mailInRow._reply += "; " + newReply
                    End If
                End If
            Next
        Catch ex As Exception
            Throw New BOException("Ошибка при заполнении поля ""ответ"" для входящих сообщений", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same fill pattern as GetByManProcId, using the DAO's reply-aware query and an optional
    ''' connection.
    ''' </summary>
    Public Shared Function SelectWithReply(manProcID As Guid, Optional conn As IDbConnection = Nothing) As MailDS
        If conn Is Nothing Then
            conn = DB.g_Connection
        End If
        Try
            Dim dao As New MailDAO(conn)
            Dim ds As New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectWithReplyCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка входящих с ответом", ex)
        End Try
    End Function

    ''' <summary>
    ''' Maps rows straight to RequestItemModel by column position, so the ordinals 1, 2 and 4 depend
    ''' on the column order of SelectWithReplyWithRequestTypeCommand; changing that select list
    ''' means changing these indexes.
    ''' </summary>
    Public Shared Function GetWithReplyWithRequestType(manProcID As Guid) As List(Of Domain.FA.PhysBanruptcyDoc.RequestItemModel)
        Dim listModels As New List(Of Domain.FA.PhysBanruptcyDoc.RequestItemModel)
        Try
            Dim dao As New MailDAO(DB.g_Connection)
            Dim reqCmd As IDbCommand = dao.SelectWithReplyWithRequestTypeCommand
            reqCmd.AddWithValue("@manproc_id", DBCommon.DBValue(manProcID))

            Using reqReader = reqCmd.ExecuteReader
                While reqReader.Read
                    Dim currentModel As New Domain.FA.PhysBanruptcyDoc.RequestItemModel
                    currentModel.Title = reqReader.GetString(1)
                    ' Column 2 may be null; RequestType then keeps its default. Columns 1 and 4
                    ' are read with GetString and so must not be null.
                    If Not reqReader.IsDBNull(2) Then
                        currentModel.RequestType = reqReader.GetInt16(2)
                    End If
                    currentModel.Sender = reqReader.GetString(4)
                    listModels.Add(currentModel)
                End While
            End Using
            Return listModels

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка входящих с ответом", ex)
        End Try
    End Function

    Public Shared Function GetFiltered(manProcID As Guid, filterString As String, isRegistry As Boolean) As MailDS
        Try
            Dim dao As New MailDAO(DB.g_Connection)
            Dim ds As New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectFilteredCommand
            If filterString <> String.Empty Then
                ' The raw filter text is wrapped in parentheses so that an OR inside it cannot
                ' escape the base condition of SelectFilteredCommand.
                dao.oleDBDA.SelectCommand.CommandText &= " AND (" & filterString & ")"
            End If
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcID))
            ' isRegistry is bound as @is_list, so callers pick one value of that flag per call.
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@is_list", DBCommon.DBValue(isRegistry))
            dao.oleDBDA.Fill(ds)

            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении входящих сообщений по ManProcID", ex)
        End Try
    End Function

    ''' <summary>
    ''' Despite the name, returns the highest running counter found in existing numbers, not the row
    ''' count. Example: mask "%ng%/%y%" and numbers "3/24" and "12/24" give 12.
    ''' </summary>
    Public Shared Function GetCountMailIn(ByVal manProcID As Guid) As Long
        Try
            ' False is passed for the registry flag, so only rows matching is_list = False take
            ' part.
            Dim mailInTable = GetFiltered(manProcID, "", False).MailIn
            Dim mailsInList = (From mailInRow In mailInTable Select mailInRow.mail_number).ToList
            ' The early return matters: Max on an empty array throws, and it also skips the
            ' procedure lookup.
            If mailsInList.Count = 0 Then
                Return 0
            End If
            ' Item(0) throws when the procedure is not found, which ends up as BOException.
            Dim memp = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure.Item(0)
            Return GetUnmaskedNumbers(mailsInList.ToArray, memp.mask_mail_in, LINE_ORDER).Max
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества входящих сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same as GetCountMailIn but limited to mails received since 1 January of the year given by
    ''' the time provider, and extracting the yearly placeholder.
    ''' </summary>
    Public Shared Function GetCountMailInYear(ByVal manProcID As Guid, time As ITimeProvider) As Long
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim beginOfYear As DateTime = New DateTime(time.Now.Year, 1, 1)
            dao.oleDBDA.SelectCommand = dao.SelectFilteredCommand
            ' The extra condition is appended as raw text while its value travels as the
            ' @begin_date parameter.
            dao.oleDBDA.SelectCommand.CommandText &= " AND receipt_date >= @begin_date"
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcID))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@begin_date", DBCommon.DBValue(beginOfYear))

            Dim mailDs As New MailDS()
            dao.oleDBDA.Fill(mailDs)

            Dim mailsInList = (From mailInRow In mailDs.MailIn
                Select mailInRow.mail_number).ToList

            If mailsInList.Count = 0 Then
                Return 0
            End If

            Dim memp = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure.Item(0)
            Return GetUnmaskedNumbers(mailsInList.ToArray, memp.mask_mail_in, YEAR_ORDER).Max

        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества входящих сообщений за год", ex)
        End Try
    End Function

    ''' <summary>
    ''' Turns each stored number into its integer counter; a value that cannot be parsed counts as
    ''' 0, because TryParse sets its output to 0 on failure, so it never raises the maximum.
    ''' </summary>
    Private Shared Function GetUnmaskedNumbers(mailList() As String, mask As String, maskPattern As String) As Integer()
        Dim numbersListCollection As New List(Of Integer)
        Dim convertedNumber As Integer = 0
        If String.IsNullOrEmpty(mask) Then
            For Each mailNumber In mailList
                ' With no mask the stored number is taken to be the plain integer, e.g. "42" gives
                ' 42.
                Integer.TryParse(mailNumber, convertedNumber)
                numbersListCollection.Add(convertedNumber)
            Next
        Else
            'помещаем в маску обратные слеши, т.к. в это регулярное выражение и потом при сравнении маска+число рассматривается как отдельный символ
            mask = mask.Replace("\", "\\")
            'разбиваем маску на части до и после шаблона номера
            Dim maskParsed = GetRegexPartsForSelect(Split(mask, maskPattern, 2))
            ' Each number is stripped by the prefix regex (anchored at the start) and then by the
            ' suffix regex (anchored at the end), leaving the counter digits. A number that does
            ' not fit the mask keeps extra text and becomes 0.
            For Each mailNumber In mailList
                Dim convertedNumberString As String = mailNumber
                If Not String.IsNullOrEmpty(mask) Then
                    'заменяем маску года и номера
                    convertedNumberString = maskParsed(0).Replace(mailNumber, String.Empty)
                    convertedNumberString = maskParsed(1).Replace(convertedNumberString, String.Empty)
                End If
                Integer.TryParse(convertedNumberString, convertedNumber)
                numbersListCollection.Add(convertedNumber)
            Next
        End If
        Return numbersListCollection.ToArray
    End Function

    ''' <summary>
    ''' Builds exactly two regexes from a mask split once around the counter placeholder: element 0
    ''' removes the part before the counter, element 1 the part after it. Example: "№%ng%-%Y%"
    ''' splits into "№" and "-%Y%", giving "^№" and "-\d{4}$".
    ''' </summary>
    Private Shared Function GetRegexPartsForSelect(ByVal maskSplitted As String()) As List(Of Regex)
        Dim selectRegexMask = New List(Of Regex)
        Dim maskBegin As String = ReplaceMaskPatternsForRegex(maskSplitted(0))
        ' A split with limit 2 gives a single part when the placeholder does not occur in the
        ' mask; this branch still returns two regexes, so callers can always index 0 and 1.
        If maskSplitted.Length = 1 Then
            Dim regexLine As Regex = New Regex("^")
            If regexLine.Match(maskBegin).Length > 0 Then
                selectRegexMask.Add(New Regex("^" + maskBegin))
                selectRegexMask.Add(New Regex("$"))
            Else
                selectRegexMask.Add(regexLine)
                selectRegexMask.Add(New Regex(maskBegin + "$"))
            End If
            Return selectRegexMask
        End If
        ' With a mask such as "%ng%/%y%" the first part is empty, so the prefix regex is just "^"
        ' and removes nothing, while "/\d{2}$" removes the suffix, e.g. "12/24" becomes "12".
        Dim maskEnd As String = ReplaceMaskPatternsForRegex(maskSplitted(1))
        selectRegexMask.Add(New Regex("^" + maskBegin))
        selectRegexMask.Add(New Regex(maskEnd + "$"))
        Return selectRegexMask
    End Function

    ''' <summary>
    ''' Turns both counter placeholders into \d+, so in a mask holding both counters the one not
    ''' being extracted is matched as an ordinary digit run.
    ''' </summary>
    Private Shared Function ReplaceMaskPatternsForRegex(textWithMask As String) As String
        If textWithMask.Length > 0 Then
            Return textWithMask.Replace(SHORT_YEAR, "\d{2}").Replace(FULL_YEAR, "\d{4}").Replace(LINE_ORDER, "\d+").Replace(YEAR_ORDER, "\d+")
        End If
        Return textWithMask
    End Function

    ''' <summary>
    ''' Bound values are passed raw; includeReport selects rows by that flag.
    ''' </summary>
    Public Shared Function GetByManProcIdAndIncludeReport(ByVal manProcId As Guid, ByVal includeReport As Boolean) As MailDS
        Dim dao As MailDAO = Nothing
        Dim mailDS As MailDS = New MailDS

        Try
            dao = New MailDAO(DB.g_Connection)
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeReport, "@manproc_id", manProcId)
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeReport, "@include_report", includeReport)
            dao.oleDBDA.SelectCommand = dao.SelectByManProcIdAndIncludeReport
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по manproc_id и include_report", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetByManProcIdAndIncludeReport, keyed on the applications-report flag.
    ''' </summary>
    Public Shared Function GetByManProcIdAndIncludeReportApplications(
        ByVal manProcId As Guid, ByVal includeReportApplications As Boolean
    ) As MailDS
        Dim dao As MailDAO = Nothing
        Dim mailDS As MailDS = New MailDS

        Try
            dao = New MailDAO(DB.g_Connection)
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeReportApplications, "@manproc_id", manProcId)
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeReportApplications, "@include_report_applications", includeReportApplications)
            dao.oleDBDA.SelectCommand = dao.SelectByManProcIdAndIncludeReportApplications
            dao.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении входящих сообщений по manproc_id и include_report_applications", ex)
        End Try
    End Function

    Public Shared Function GetByManProcIdAndIncludeOtherData(ByVal manProcId As Guid) As MailDS
        Dim dao As New MailDAO(DB.g_Connection)
        Dim maildDS As MailDS = New MailDS

        Try
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeInOtherData, "@manproc_id", manProcId)
            ' The flag is fixed to True, so only mails marked for the other-data report are
            ' returned.
            DbCommandExtension.AddWithValue(dao.SelectByManProcIdAndIncludeInOtherData, "@include_report_other_data", True)
            dao.oleDBDA.SelectCommand = dao.SelectByManProcIdAndIncludeInOtherData
            dao.oleDBDA.Fill(maildDS)
            Return maildDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры", ex)
        End Try
    End Function

    ''' <summary>
    ''' An unknown mail_id or a mail of another procedure gives an empty MailIn table.
    ''' </summary>
    Public Shared Function GetByManProcIdAndMailId(ByVal manProcId As Guid, ByVal mailId As Guid) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectMailByManProcIdAndMailId
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manProcId)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@mail_id", DBCommon.DBValue(mailId))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры и идентификатору сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills MailDS for one procedure and one receipt date through the DAO's prepared query.
    ''' </summary>
    Public Shared Function GetByManProcIdAndReceiptDate(ByVal manProcId As Guid, ByVal receiptDate As Date) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectMailByManProcIdAndReceiptDate
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@receipt_date", DBCommon.DBValue(receiptDate))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры и дате чека", ex)
        End Try
    End Function

    ''' <summary>
    ''' Binds the procedure, the date and the mail id to the DAO query that combines the date and
    ''' the mail id.
    ''' </summary>
    Public Shared Function GetByManProcIdAndReceiptDateOrMailId(ByVal manProcId As Guid, ByVal receiptDate As Date, ByVal mailId As Guid) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectMailByManProcIdAndReceiptDateOrMailId
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manProcId)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@receipt_date", DBCommon.DBValue(receiptDate))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@mail_id", DBCommon.DBValue(mailId))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений по идентификатору процедуры, дате чека и идентификатору сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' The "without reply" variants mirror the lookups above but use the DAO's no-reply commands.
    ''' </summary>
    Public Shared Function GetWithoutReplyByManProcIdAndMailId(ByVal manProcId As Guid, ByVal mailId As Guid) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectWithoutReplyAndMailIdCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@mail_id", DBCommon.DBValue(mailId))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры и идентификатору сообщения", ex)
        End Try
    End Function

    Public Shared Function GetWithoutReplyByManProcIdAndReceiptDate(ByVal manProcId As Guid, ByVal receiptDate As Date) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectWithoutReplyAndReceiptDateCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@receipt_date", DBCommon.DBValue(receiptDate))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры и дате чека", ex)
        End Try
    End Function

    Public Shared Function GetWithoutReplyByManProcIdAndReceiptDateOrMailId(ByVal manProcId As Guid, ByVal receiptDate As Date, ByVal mailId As Guid) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectWithoutReplyAndReceiptDateOrMailIdCommand
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manProcId)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@receipt_date", DBCommon.DBValue(receiptDate))
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@mail_id", DBCommon.DBValue(mailId))
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений без ответа по идентификатору процедуры, дате чека и идентификатору сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' No default connection here: the caller must pass one, which the DAO is built on.
    ''' </summary>
    Public Shared Function GetByManProcIdAndReplyId(ByVal manProcID As Guid, replyId As Guid, conn As IDbConnection) As MailDS
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(conn)
            Dim maildDS As MailDS = New MailDS
            dao.oleDBDA.SelectCommand = dao.SelectMailByManProcIdAndReplyId
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@manproc_id", manProcID)
            DbCommandExtension.AddWithValue(dao.oleDBDA.SelectCommand, "@reply_id", replyId)
            dao.oleDBDA.Fill(maildDS)
            Return maildDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении сообщений с ответом по идентификатору процедуры и идентификатору ответа", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the stored maximum plus one, e.g. 41 gives 42; a procedure with no mails gives
    ''' DBNull and so 1.
    ''' </summary>
    Public Shared Function GetNextMailNumberSimply(manProcID As Guid) As Long
        Try
            Dim dao As MailDAO = New MailDAO(DB.g_Connection)
            DbCommandExtension.AddWithValue(dao.SelectLastMailNumberCommand, "@manproc_id", DBCommon.DBValue(manProcID))
            ' Any failure while executing or converting, for example a stored value CLng cannot
            ' convert, also gives 1; only failures before this point become BOException.
            Try
                Dim val = dao.SelectLastMailNumberCommand.ExecuteScalar()
                If IsDBNull(val) Then
                    Return 1
                End If
                Return CLng(val) + 1
            Catch
                'значит такого значения нет - return 1
                Return 1
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера входящего сообщений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills every placeholder of the mask: %y% with the last two year digits, %Y% with the full
    ''' year, %ng% with running maximum plus one and %ny% with yearly maximum plus one. Example:
    ''' mask "%ng%/%y%" with highest running counter 12 gives "13/" plus the two-digit year.
    ''' </summary>
    Public Shared Function GetNextMailInNumberByMask(ByVal manProcID As Guid,
                                                     ByVal mask As String, Optional time As ITimeProvider = Nothing) As String
        Try
            ' Without a provider the current time comes from SimpleTimeProvider; tests can pass
            ' their own to fix the year.
            If time Is Nothing Then
                time = New SimpleTimeProvider()
            End If
            ' Both counters are queried on every call, even when the mask uses only one of them.
            Dim mailInCount As Long = GetCountMailIn(manProcID)
            Dim mailInYearCount As Long = GetCountMailInYear(manProcID, time)
            Dim currentYear As String = time.Now.Year.ToString()
            Return mask.Replace(SHORT_YEAR, currentYear.Substring(2, 2)).
                Replace(FULL_YEAR, currentYear).Replace(LINE_ORDER, (mailInCount + 1).ToString).
                Replace(YEAR_ORDER, (mailInYearCount + 1).ToString)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера входящего сообщения по маске", ex)
        End Try
    End Function

    ''' <summary>
    ''' Entry point for a new incoming number: a procedure whose mask is null, empty or only
    ''' whitespace gets the plain next number, any other mask goes through
    ''' GetNextMailInNumberByMask.
    ''' </summary>
    Public Shared Function GetNextMailInNumber(ByVal manProcID As Guid, Optional time As ITimeProvider = Nothing) As String
        Try
            Dim memp = ManagerProcedureBO.GetByManProcId(manProcID).ManagerProcedure.Item(0)
            If memp.Ismask_mail_inNull OrElse String.IsNullOrEmpty(memp.mask_mail_in.Trim) Then
                Return CStr(GetNextMailNumberSimply(manProcID))
            Else
                Return GetNextMailInNumberByMask(manProcID, memp.mask_mail_in, time)
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении номера входящего сообщения", ex)
        End Try
    End Function

    ''' <summary>
    ''' Clears, within one procedure, the references from incoming mails to a given outgoing mail in
    ''' a transaction of its own.
    ''' </summary>
    Public Shared Sub ClearReplyByMailOutId(manProcId As Guid, mailOutId As Guid)
        Dim dao As New MailDAO(DB.g_Connection)
        Try
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand = dao.ClearReplyByMailOutIdCommand
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            DbCommandExtension.AddWithValue(dao.oleDBDA.UpdateCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            DbCommandExtension.AddWithValue(dao.oleDBDA.UpdateCommand, "@reply_id", DBCommon.DBValue(mailOutId))
            dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при очистке неактивных ссылок на исходящее во входящих", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Saves only modified rows; added and deleted rows are ignored. Returning early when there are
    ''' none means no transaction is opened.
    ''' </summary>
    Public Shared Sub Update(ByVal mailDS As MailDS, Optional tr As IDbTransaction = Nothing)
        Dim tbl As DataTable = mailDS.MailIn.GetChanges(DataRowState.Modified)
        If (tbl Is Nothing OrElse tbl.Rows.Count = 0) Then Return
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.Update(mailDS.GetChanges(DataRowState.Modified))
            ' Commits only a transaction it opened itself; a passed-in one is left for the caller
            ' to finish.
            If tr Is Nothing Then dao.trans.Commit()
        Catch ex As Exception
            If tr Is Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении записи о входящем сообщении", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Same as Update but sends the changes through Update396Command, always in its own
    ''' transaction.
    ''' </summary>
    Public Shared Sub Update396(ByVal mailDS As MailDS)
        Dim tbl As DataTable = mailDS.MailIn.GetChanges(DataRowState.Modified)
        If (tbl Is Nothing OrElse tbl.Rows.Count = 0) Then Return
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand = dao.Update396Command
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.Update(mailDS.GetChanges(DataRowState.Modified))
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении записи о входящем сообщении", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal mailID As Guid)
        ' Outgoing references to this mail are cleared first and are not part of the transaction
        ' opened below, so they stay cleared even if the delete rolls back.
        MailOutBO.CleanReplyId(mailID)
        Dim dao As MailDAO = Nothing
        Try
            dao = New MailDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            DbCommandExtension.AddWithValue(dao.DeleteCommand, "@mail_id", DBCommon.DBValue(mailID))
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении записи о входящем сообщении", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the pinned-file flag of one mail, joining the caller's transaction when one is given.
    ''' </summary>
    Public Shared Sub UpdateHasPinnedFile(mailId As Guid, hasPinnedFile As Boolean, Optional tr As IDbTransaction = Nothing)
        Dim dao As New MailDAO(DB.g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If
            dao.oleDBDA.UpdateCommand = dao.UpdateHasPinnedFileCommand
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            DbCommandExtension.AddWithValue(dao.oleDBDA.UpdateCommand, "@has_pinned_file", DBCommon.DBValue(hasPinnedFile))
            DbCommandExtension.AddWithValue(dao.oleDBDA.UpdateCommand, "@mail_id", DBCommon.DBValue(mailId))
            dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            If tr Is Nothing Then dao.trans.Commit()
        Catch ex As Exception
            Dim baseEx As Exception = ex.GetBaseException()
            ' A socket failure anywhere in the chain is rethrown as the bare SocketException, not
            ' wrapped in BOException, and that path leaves the rollback out, so callers see the
            ' network error directly.
            If TypeOf baseEx Is Net.Sockets.SocketException Then
                Throw CType(baseEx, Net.Sockets.SocketException)
            End If
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the procedure and both period bounds; how the bounds are compared is set by
    ''' SelectByManProcIdForPeriodCommand.
    ''' </summary>
    Public Shared Function GetByManProcIdForPeriod(ByVal manProcId As Guid, ByVal startDate As Date, ByVal finishDate As Date) As MailDS
        Try
            Dim mailDAO As MailDAO = New MailDAO(DB.g_Connection)
            Dim mailDS As MailDS = New MailDS()
            mailDAO.oleDBDA.SelectCommand = mailDAO.SelectByManProcIdForPeriodCommand
            DbCommandExtension.AddWithValue(mailDAO.oleDBDA.SelectCommand, "@manproc_id", DBCommon.DBValue(manProcId))
            DbCommandExtension.AddWithValue(mailDAO.oleDBDA.SelectCommand, "@start_date", DBCommon.DBValue(startDate))
            DbCommandExtension.AddWithValue(mailDAO.oleDBDA.SelectCommand, "@finish_date", DBCommon.DBValue(finishDate))
            mailDAO.oleDBDA.Fill(mailDS)
            Return mailDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении входящих сообщения по идентификатору процедуры за период", ex)
        End Try
    End Function
End Class
End Namespace
