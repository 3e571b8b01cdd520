' Stores and reads register messages per debtor through EfirMessagesDAO on the shared
' g_Connection, and turns their XML bodies into trade and meeting summaries. The write methods
' each open a ReadCommitted transaction, do their work and commit at the end, rolling back when an
' exception occurs. One overload of the outcome-flag update instead runs inside a transaction that
' the caller owns. The readers fill the typed EfirMessagesDS and map its rows back to
' FedresursMessageRecord objects. GetTradeInfo and GetMeetingInfo load one message through GetById
' and check its message_type, then read its body with XPath; dates go through the two TryParse
' helpers at the end.
Imports log4net
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.DBHelpers
Imports GALRIRIX.AMA.Domain.Efrsb
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Xml

Namespace BO
Public Class EfirMessagesBO
    ''' <summary>
    ''' Returns 0 when the query yields DBNull, so a debtor with no stored messages reads as
    ''' revision 0. If no row comes back at all, ExecuteScalar gives Nothing, which CInt also turns
    ''' into 0.
    ''' </summary>
    Public Shared Function GetRevisionLastEfirMessage(debtorId As Guid) As Integer
        Try
            Dim dao = New EfirMessagesDAO(g_Connection)
            dao.GetRevisionLastEfirMessageCommand.AddWithValue("@debtor_id", DBValue(debtorId))
            Dim revision = dao.GetRevisionLastEfirMessageCommand.ExecuteScalar()
            If Not IsDBNull(revision) Then
                Return CInt(revision)
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении номера последней ревизии сообщений ЕФРСБ", ex)
        End Try
    End Function
    ''' <summary>
    ''' The record is staged as an Added row in a fresh dataset, and the adapter's Update then runs
    ''' the insert command for that row inside the transaction before Commit.
    ''' </summary>
    Public Shared Sub AddMessage(debtorId As Guid, msg As FedresursMessageRecord)
        Dim dao As EfirMessagesDAO = Nothing
        Try
            dao = New EfirMessagesDAO(g_Connection)
            Dim ds As New EfirMessagesDS
            Dim tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.trans = tr

            AddRowToDataset(ds, debtorId, msg)

            ' A command that runs on a connection with a pending local transaction must carry that
            ' transaction, so it is set before Update.
            dao.AddNewMessagesCommand.Transaction = tr
            dao.oleDBDA.InsertCommand = dao.AddNewMessagesCommand
            dao.oleDBDA.Update(ds)
            dao.trans.Commit()
        Catch ex As Exception
            ' A transaction's Connection is Nothing once it has completed, so this check skips a
            ' rollback on a transaction that has already finished.
            If dao.trans IsNot Nothing AndAlso dao.trans.Connection IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Произошла ошибка при добавлении сообщения ЕФРСБ", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as AddMessage, but every record goes into one dataset and one Update in a single
    ''' transaction, so either all messages are stored or none are. An empty sequence commits with
    ''' nothing inserted.
    ''' </summary>
    Public Shared Sub AddMessages(debtorId As Guid, messages As IEnumerable(Of FedresursMessageRecord))
        Dim dao As EfirMessagesDAO = Nothing
        Try
            dao = New EfirMessagesDAO(g_Connection)
            Dim ds As New EfirMessagesDS
            Dim tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.trans = tr

            For Each msg In messages
                AddRowToDataset(ds, debtorId, msg)
            Next
            dao.AddNewMessagesCommand.Transaction = tr
            dao.oleDBDA.InsertCommand = dao.AddNewMessagesCommand
            dao.oleDBDA.Update(ds)
            dao.trans.Commit()
        Catch ex As Exception
            If dao.trans IsNot Nothing AndAlso dao.trans.Connection IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Произошла ошибка при добавлении сообщения ЕФРСБ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' The new row is added in Added state, which is what makes the adapter's Update insert it.
    ''' message_id is not set here, although the readers below read it back from the table.
    ''' </summary>
    Private Shared Sub AddRowToDataset(ds As EfirMessagesDS, debtorId As Guid, message As GALRIRIX.AMA.Domain.Efrsb.FedresursMessageRecord)
        Dim row = ds.EfirMessages.NewEfirMessagesRow()
        row.debtor_id = debtorId
        row.revision = message.Revision
        row.body = message.Body
        row.message_number = message.MessageNumber
        row.message_type = message.MessageType
        row.publish_date = message.PublishDate
        ds.EfirMessages.AddEfirMessagesRow(row)
    End Sub

    ''' <summary>
    ''' The adapter fills the dataset using the debtor filter, and each row becomes a new record
    ''' that includes message_id. An unknown debtor gives an empty list. Reading a typed column that
    ''' holds DBNull throws, and that error surfaces as the wrapped exception.
    ''' </summary>
    Public Shared Function GetAllEfirMessagesByDebtorId(debtorId As Guid) As List(Of FedresursMessageRecord)
        Dim dao As EfirMessagesDAO = Nothing
        Dim result As List(Of FedresursMessageRecord) = New List(Of FedresursMessageRecord)
        Try
            dao = New EfirMessagesDAO(g_Connection)
            Dim ds As New EfirMessagesDS
            dao.GetAllEfirMessagesByDebtorId.AddWithValue("@debtor_id", DBValue(debtorId))
            dao.oleDBDA.SelectCommand = dao.GetAllEfirMessagesByDebtorId
            dao.oleDBDA.Fill(ds)

            For Each row As EfirMessagesDS.EfirMessagesRow In ds.EfirMessages
                Dim record = New FedresursMessageRecord
                record.DebtorId = row.debtor_id
                record.Body = row.body
                record.MessageId = row.message_id
                record.PublishDate = row.publish_date
                record.MessageNumber = row.message_number
                record.MessageType = row.message_type
                record.Revision = row.revision
                result.Add(record)
            Next

            Return result

        Catch ex As Exception
            Throw New Exception("Произошла ошибка при получении сообщений ЕФРСБ по должнику", ex)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same mapping as GetAllEfirMessagesByDebtorId. Here the DAO builds the select
    ''' command from both the debtor and the type, so no parameters are added in this method.
    ''' </summary>
    Public Shared Function GetAllEfirMessagesByDebtorIdAndType(debtorId As Guid, messageType As String) As List(Of FedresursMessageRecord)
        Dim result As List(Of FedresursMessageRecord) = New List(Of FedresursMessageRecord)
        Try
            Dim dao = New EfirMessagesDAO(g_Connection)
            Dim ds As New EfirMessagesDS
            Dim selectCommand = dao.GetAllMessagesByDebtorAndTypeCommand(debtorId, messageType)
            dao.oleDBDA.SelectCommand = selectCommand
            dao.oleDBDA.Fill(ds)

            For Each row As EfirMessagesDS.EfirMessagesRow In ds.EfirMessages
                Dim record = New FedresursMessageRecord
                record.DebtorId = row.debtor_id
                record.Body = row.body
                record.MessageId = row.message_id
                record.PublishDate = row.publish_date
                record.MessageNumber = row.message_number
                record.MessageType = row.message_type
                record.Revision = row.revision
                result.Add(record)
            Next

            Return result

        Catch ex As Exception
            Throw New Exception("Произошла ошибка при получении сообщений ЕФРСБ по должнику и типу сообщения")
        End Try
    End Function

    ''' <summary>
    ''' Runs the delete in its own transaction. An id that matches nothing deletes no rows and still
    ''' commits.
    ''' </summary>
    Public Shared Sub DeleteMessage(messageId As Integer)
        Dim dao As EfirMessagesDAO = Nothing
        Try
            dao = New EfirMessagesDAO(g_Connection)
            Dim tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.trans = tr

            dao.DeleteMessageCommand.AddWithValue("@message_id", DBValue(messageId))
            dao.DeleteMessageCommand.Transaction = tr
            dao.DeleteMessageCommand.ExecuteNonQuery()

            dao.trans.Commit()

        Catch ex As Exception
            If dao.trans IsNot Nothing AndAlso dao.trans.Connection IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New Exception("Произошла ошибка при удалении сообщения ЕФРСБ", ex)
        End Try
    End Sub

    ''' <summary>
    ''' This overload owns its transaction: it opens it, hands it to the three-argument overload,
    ''' then commits, or rolls back on failure.
    ''' </summary>
    Public Shared Sub UpdateIsAddedOutcomeByDeptorId(deptorId As Guid, isAddedOutcome As Boolean)
        Dim tr As IDbTransaction = Nothing

        Try
            tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

            UpdateIsAddedOutcomeByDeptorId(deptorId, isAddedOutcome, tr)

            tr.Commit()
        Catch ex As Exception
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            Throw New BOException("Произошла ошибка при обновлении признака создан ли расход на сообщение, по идентификатору должника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only under the caller's transaction and never commits or rolls back; the caller decides
    ''' the outcome. It sets the flag on every row the command matches for the debtor.
    ''' </summary>
    Public Shared Sub UpdateIsAddedOutcomeByDeptorId(debtorId As Guid, isAddedOutcome As Boolean, tr As IDbTransaction)
        Try
            Dim dao As New EfirMessagesDAO(g_Connection)
            dao.updateIsAddedOutcomeByDeptorIdCommand.Transaction = tr
            dao.updateIsAddedOutcomeByDeptorIdCommand.AddWithValue("@is_added_outcome", isAddedOutcome)
            dao.updateIsAddedOutcomeByDeptorIdCommand.AddWithValue("@debtor_id", debtorId)
            dao.updateIsAddedOutcomeByDeptorIdCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при обновлении признака создан ли расход на сообщение, по идентификатору должника", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a dataset that holds the row for messageId, or zero rows if there is none. Passing
    ''' tr lets the read take part in a transaction a caller already opened on the shared
    ''' connection.
    ''' </summary>
    Public Shared Function GetById(messageId As Integer, Optional tr As IDbTransaction = Nothing) As EfirMessagesDS
        Try
            Dim dao = New EfirMessagesDAO(g_Connection)
            Dim ds As New EfirMessagesDS()
            dao.oleDBDA.SelectCommand = dao.SelectCommand
            If tr IsNot Nothing Then 'если переход на новую транзакцию был выполнен в другом методе, 
                'то не забываем перевести команду на эту транзакцию
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue("@message_id", messageId)
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении данных о сообщении ЕФРСБ по идентификатору", ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds a map from debtor id to revision and skips rows where either column is null.
    ''' Dictionary.Add throws on a repeated key, so a second row for the same debtor ends in the
    ''' BOException below.
    ''' </summary>
    Public Shared Function GetAllMaxRevisions() As Dictionary(Of Guid, Integer)
        Dim result As New Dictionary(Of Guid, Integer)
        Try
            Dim dao = New EfirMessagesDAO(g_Connection)
            Dim selectCommand As IDbCommand = dao.selectAllMaxRevisions

            Using selectCommand
                Using dr As IDataReader = selectCommand.ExecuteReader()
                    While dr.Read()
                        If Not dr.IsDBNull(0) AndAlso Not dr.IsDBNull(1) Then
                            result.Add(dr.GetGuid(0), dr.GetInt32(1))
                        End If
                    End While
                End Using
            End Using

            Return result
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении последних загруженных ревизий по должникам", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns Nothing when the message is missing or its type is not "Auction". A null body
    ''' becomes an empty string, and XmlDocument.Load throws when given that.
    ''' </summary>
    Public Shared Function GetTradeInfo(messageId As Integer, Optional tr As IDbTransaction = Nothing) As TradeInfo
        Dim ds = GetById(messageId, tr)
        If ds.EfirMessages.Count > 0 Then
            Dim row = ds.EfirMessages(0)
            Dim msgType As String = String.Empty
            Dim xml As String = String.Empty
            If Not row.Ismessage_typeNull Then
                msgType = row.message_type
            End If
            If Not row.IsbodyNull Then
                xml = row.body
            End If
            If msgType = "Auction" Then
                Return GetTradeInfo(xml)
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads the first match of each element anywhere in the document. The link joins
    ''' Settings.Instance.FedresursLink and the GUID: for example, GUID "abc" gives
    ''' "&lt;FedresursLink&gt;/MessageWindow.aspx?ID=abc". When no GUID is found the link stays
    ''' empty.
    ''' </summary>
    Public Shared Function GetTradeInfo(xml As String) As TradeInfo
        Dim result As New TradeInfo
        Dim xmlD = GetXmlDocument(xml)
        Dim guidStr = GetInfoByXpath(xmlD, "//MessageGUID")
        Dim efrsbLink As String = String.Empty
        If Not String.IsNullOrEmpty(guidStr) Then
            efrsbLink = String.Format("{0}/MessageWindow.aspx?ID={1}", Settings.Instance.FedresursLink, guidStr)
        End If

        Dim tradeDateStr = GetInfoByXpath(xmlD, "//Auction/Date")
        Dim tradeDate As Date = Nothing
        ' The Boolean result is ignored. On failure the parser sets tradeDate to Nothing, which is
        ' Date.MinValue, and that value is stored.
        TryParseDateTimeToLocal(tradeDateStr, tradeDate)

        Dim tradeSite = GetInfoByXpath(xmlD, "//TradeSite")

        Dim publishDateStr = GetInfoByXpath(xmlD, "//PublishDate")
        Dim publisDate As Date = Nothing
        ' The publish date must be exactly yyyy-MM-dd. Any other form leaves Date.MinValue.
        TryParseDate(publishDateStr, publisDate)

        Dim tradeType = GetInfoByXpath(xmlD, "//TradeType")

        ' Known trade-type codes map to Russian display labels. Any other code, or a missing
        ' element, gives an empty string.
        Select Case tradeType
            Case "OpenedAuction"
                tradeType = "открытый аукцион"
            Case "ClosedAuction"
                tradeType = "закрытый аукцион"
            Case "OpenedConcours"
                tradeType = "открытый конкурс"
            Case "ClosedConcours"
                tradeType = "закрытый конкурс"
            Case "PublicOffer"
                tradeType = "публичное предложение"
            Case "ClosePublicOffer"
                tradeType = "закрытое публичное предложение"
            Case Else
                tradeType = String.Empty
        End Select

        ' "//Number" takes the first Number element in document order, wherever it is nested.
        Dim efrsbNumber = GetInfoByXpath(xmlD, "//Number")

        result.EfrsbUrl = efrsbLink
        result.TradeDate = tradeDate
        result.TradeSite = tradeSite
        result.EfrsbPublishDate = publisDate
        result.TradeType = tradeType
        result.MessageNumber = efrsbNumber

        Return result
    End Function

    ''' <summary>
    ''' Uses the same gate as GetTradeInfo, but accepts the four meeting message types. These match
    ''' the element names that GetMeetingType looks for.
    ''' </summary>
    Public Shared Function GetMeetingInfo(messageId As Integer, Optional tr As IDbTransaction = Nothing) As MeetingInfo
        Dim ds = GetById(messageId, tr)
        If ds.EfirMessages.Count > 0 Then
            Dim row = ds.EfirMessages(0)
            Dim msgType As String = String.Empty
            Dim xml As String = String.Empty
            If Not row.Ismessage_typeNull Then
                msgType = row.message_type
            End If
            If Not row.IsbodyNull Then
                xml = row.body
            End If
            If {"Meeting", "Committee", "MeetingWorker", "MeetingParticipantsBuilding"}.Contains(msgType) Then
                Return GetMeetingInfo(xml)
            Else
                Return Nothing
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' The meeting kind is decided by which element is present, and a kind of None returns Nothing
    ''' before anything else is read. The IsAbsentForm flag set here later changes how the meeting
    ''' date is stored.
    ''' </summary>
    Public Shared Function GetMeetingInfo(xml As String) As MeetingInfo
        Dim result As New MeetingInfo
        Dim xdoc = GetXmlDocument(xml)
        Dim meetingKind = GetMeetingType(xdoc)
        If meetingKind = MeetingType.None Then Return Nothing

        Dim guidStr = GetInfoByXpath(xdoc, "//MessageGUID")
        Dim efrsbLink As String = String.Empty
        If Not String.IsNullOrEmpty(guidStr) Then
            efrsbLink = String.Format("{0}/MessageWindow.aspx?ID={1}", Settings.Instance.FedresursLink, guidStr)
        End If


        ' The absent form is only detected for these two kinds. The form text is lowercased with
        ' the current culture and compared with a fixed Russian phrase that differs per kind.
        Select Case meetingKind
            Case MeetingType.CreditorMeeting
                Dim form = GetInfoByXpath(xdoc, "//MeetingForm")
                If form.ToLower = "заочная" Then
                    result.IsAbsentForm = True
                End If
            Case MeetingType.CreditorsWithVoteMeeting
                Dim form = GetInfoByXpath(xdoc, "//MeetingForm")
                If form.ToLower = "заочное голосование" Then
                    result.IsAbsentForm = True
                End If
        End Select

        Dim meetingSite = GetInfoByXpath(xdoc, "//MeetingSite")
        Dim meetingDateStr As String = String.Empty
        ' A date and a start time are joined with "T": for example, "2018-03-15" and "12:00:00"
        ' give "2018-03-15T12:00:00", which the offset-aware parser accepts.
        meetingDateStr = GetInfoByXpath(xdoc, "//MeetingDateBegin") 'если заочное собрание кредиторов
        Dim meetingTime = GetInfoByXpath(xdoc, "//MeetingTimeBegin") 'время начала проведения собрания для заочного собрания
        If Not String.IsNullOrEmpty(meetingTime) Then
            meetingDateStr = meetingDateStr + String.Format("T{0}", meetingTime)
        End If
        ' Fallback order: MeetingDateBegin, optionally with its time; then MeetingDate; then, only
        ' for CreditorsWithVoteMeeting, BallotsReceptionEndDate.
        If String.IsNullOrEmpty(meetingDateStr) Then
            meetingDateStr = GetInfoByXpath(xdoc, "//MeetingDate")
        End If
        If String.IsNullOrEmpty(meetingDateStr) AndAlso meetingKind = MeetingType.CreditorsWithVoteMeeting Then 'если заочное голосование собрания кредиторов
            meetingDateStr = GetInfoByXpath(xdoc, "//BallotsReceptionEndDate")
        End If

        Dim publishDateStr = GetInfoByXpath(xdoc, "//PublishDate")
        Dim publishDate As Date = Nothing
        TryParseDate(publishDateStr, publishDate)

        result.EfrsbUrl = efrsbLink
        ' MeetingDate is only assigned when a string was found and it parsed. Otherwise it keeps
        ' MeetingInfo's default.
        If Not String.IsNullOrEmpty(meetingDateStr) Then
            Dim meetingDate As Date = Nothing
            If TryParseDateTimeToLocal(meetingDateStr, meetingDate) Then
                ' For an absent-form meeting only the calendar day is kept, marked Utc. For
                ' example, a local 2018-03-15 15:00 becomes 2018-03-15 00:00 Utc.
                If result.IsAbsentForm Then
                    meetingDate = New Date(meetingDate.Year, meetingDate.Month, meetingDate.Day)
                    meetingDate = Date.SpecifyKind(meetingDate, DateTimeKind.Utc)
                End If
                result.MeetingDate = meetingDate
            End If
        End If
        result.MeetingSite = meetingSite
        result.MessageNumber = GetInfoByXpath(xdoc, "//Number")
        result.Type = meetingKind
        result.EfrsbPublishDate = publishDate
        Return result
    End Function

    ''' <summary>
    ''' Elements are checked in a fixed order and the first one with non-empty inner XML wins. A
    ''' document with both Meeting and Committee is therefore CreditorMeeting. An element that is
    ''' present but empty counts as absent. "//Meeting" matches only elements named exactly Meeting,
    ''' not MeetingWorker.
    ''' </summary>
    Private Shared Function GetMeetingType(xDocument As XmlDocument) As MeetingType
        Dim result As MeetingType = MeetingType.None
        Dim form As String = String.Empty
        If Not String.IsNullOrEmpty(GetInfoByXpath(xDocument, "//Meeting")) Then
            result = MeetingType.CreditorMeeting
        ElseIf Not String.IsNullOrEmpty(GetInfoByXpath(xDocument, "//Committee")) Then
            result = MeetingType.CommitteeMeeting
        ElseIf Not String.IsNullOrEmpty(GetInfoByXpath(xDocument, "//MeetingWorker")) Then
            result = MeetingType.CreditorsWithVoteMeeting
        ElseIf Not String.IsNullOrEmpty(GetInfoByXpath(xDocument, "//MeetingParticipantsBuilding")) Then
            result = MeetingType.OwnersMeeting
        Else
            result = MeetingType.None
        End If
        Return result
    End Function

    Private Shared Function GetXmlDocument(xml As String, Optional enc As Encoding = Nothing) As XmlDocument
        If enc Is Nothing Then
            enc = Encoding.UTF8
        End If
        ' The XML declaration is removed so that Load does not follow an encoding named in it. The
        ' bytes are always produced with enc, which is UTF-8 unless another encoding is given.
        Dim xmlRes As String = Regex.Replace(xml, "<\?xml.*?\?>", String.Empty)
        Dim mem = New MemoryStream(enc.GetBytes(xmlRes))
        Using mem
            Dim xdoc = New XmlDocument
            xdoc.Load(mem)
            Return xdoc
        End Using
    End Function

    ''' <summary>
    ''' Returns the InnerXml of the first match, so child markup and escaped entities such as
    ''' "&amp;amp;" come back unchanged. When nothing matches it returns an empty string.
    ''' </summary>
    Private Shared Function GetInfoByXpath(xDocument As XmlDocument, xpath As String) As String
        Dim nodes As XmlNodeList = xDocument.SelectNodes(xpath)
        If nodes.Count > 0 Then
            Return nodes(0).InnerXml
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Only exactly yyyy-MM-dd is accepted: "2018-03-15" becomes 2018-03-15 00:00 with Kind Utc.
    ''' Anything else, including a time part, fails and sets dateResult to Nothing.
    ''' </summary>
    Private Shared Function TryParseDate(dateStr As String, ByRef dateResult As Date) As Boolean
        Dim format As IFormatProvider = CultureInfo.InvariantCulture
        Dim dateStyles As DateTimeStyles = DateTimeStyles.None
        Dim pattern As String = "yyyy-MM-dd"
        Dim dateVar As Date = Nothing
        If Date.TryParseExact(dateStr, pattern, format, dateStyles, dateVar) Then
            dateResult = dateVar
            dateResult = Date.SpecifyKind(dateResult, DateTimeKind.Utc)
            Return True
        Else
            dateResult = Nothing
            Return False
        End If
    End Function

    ''' <summary>
    ''' Finds a date-time in the string, looks for a zone after it, and parses with an offset when
    ''' one is present or as local time when not. A string with no date-time at all falls back to
    ''' TryParseDate.
    ''' </summary>
    Private Shared Function TryParseDateTimeToLocal(dateStr As String, ByRef dateResult As Date) As Boolean
        Dim format As IFormatProvider = CultureInfo.InvariantCulture
        Dim dateStyles As DateTimeStyles = DateTimeStyles.None
        'проверка на грязные строки вида 2018-03-15T12:00:00Я  (в качестве последнего символа д.б. цифра или таймзон)
        Dim patternTZFix = "\d{4}-\d{2}-\d{2}T\d{2}\:\d{2}\:\d{2}"
        ' The regex is not anchored, so it takes the first yyyy-MM-ddTHH:mm:ss anywhere in the
        ' string and ignores any fraction or trailing junk.
        Dim rx = Regex.Match(dateStr, patternTZFix)
        If rx.Success Then
            Dim localPart = rx.Value 'парсим часть до таймзона  + таймзон
            ' The matched part is removed and the remainder is searched for a zone. For
            ' "2018-03-15T12:00:00Я" the remainder is "Я", which has no zone, so the else branch
            ' parses 12:00:00 as Local.
            Dim tz = dateStr.Replace(localPart, String.Empty)
            Dim patternTZ = "(([\+\-]\d{1,2}(\:\d{2})*)|Z)" 'проверка на таймзон +02:00, Z,  +02, -02
            Dim rxTz = Regex.Match(tz, patternTZ)
            If rxTz.Success Then
                Dim dateString = ""
                dateString = localPart + rxTz.Value
                ' "Z" becomes "+00:00" because the z patterns expect a numeric offset.
                If dateString.EndsWith("Z") Then
                    dateString = dateString.Replace("Z", "+00:00")
                End If
                ' The patterns are tried in turn: "+03:00" fits zzz, while "+03" or "-2" fit zz or
                ' z.
                Dim patternWithTZs As String() = {"yyyy-MM-ddTHH:mm:sszzz", "yyyy-MM-ddTHH:mm:sszz", "yyyy-MM-ddTHH:mm:ssz", "yyyy-MM-ddTHH:mm:ss"}
                Dim dateOffVar As DateTimeOffset = New DateTimeOffset(Date.MinValue, New TimeSpan(0, 0, 0))
                'делаем попытку привести к DateTimeOffset, а затем в Date, чтобы сохранить таймзон
                If DateTimeOffset.TryParseExact(dateString, patternWithTZs, format, dateStyles, dateOffVar) Then
                    ' Converts to the machine's local time. For example,
                    ' "2018-03-15T12:00:00+03:00" on a UTC machine gives 09:00 Local. If no
                    ' pattern fits, control reaches the failure at the end.
                    dateResult = dateOffVar.LocalDateTime
                    Return True
                End If
                
            Else 'была строка, но без таймзона - пустой таймзон надо будет перепроверить на общее правило
                Dim patternWithoutTZ As String = "yyyy-MM-ddTHH:mm:ss"
                Dim dateVar As Date = Nothing
                If Date.TryParseExact(localPart, patternWithoutTZ, format, dateStyles, dateVar) Then
                    dateResult = dateVar
                    dateResult = Date.SpecifyKind(dateResult, DateTimeKind.Local)
                    Return True
                Else
                    dateResult = Nothing
                    Return False
                End If

            End If
        Else
            ' With no time part, the result comes from TryParseDate, so its Kind is Utc rather
            ' than Local.
            If TryParseDate(dateStr, dateResult) Then Return True
        End If

        dateResult = Nothing
        Return False
    End Function

End Class
End Namespace
