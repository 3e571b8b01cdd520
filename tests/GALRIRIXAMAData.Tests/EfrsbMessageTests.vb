Imports GALRIRIX.AMA.Data
Imports GALRIRIX.AMA.Data.BO
Imports GALRIRIX.AMA.Domain.Efrsb

''' <summary>EFRSB (Fedresurs) messages stored per debtor.</summary>
Public Class EfrsbMessageTests

    Private Shared Function Msg(number As String, type As String, revision As Integer, body As String) As FedresursMessageRecord
        Return New FedresursMessageRecord With {.MessageNumber = number, .MessageType = type, .Revision = revision,
            .PublishDate = New Date(2024, 5, 2), .Body = body}
    End Function

    Private Const Auction As String = "<?xml version=""1.0"" encoding=""windows-1251""?><MessageData><MessageGUID>A1B2</MessageGUID>" &
        "<Number>1000001</Number><PublishDate>2024-05-02</PublishDate><MessageInfo><Auction><Date>2024-06-10T10:00:00+03:00</Date>" &
        "<TradeType>OpenedAuction</TradeType><TradeSite>ЭТП</TradeSite></Auction></MessageInfo></MessageData>"

    Private Const Meeting As String = "<MessageData><Number>1000002</Number><PublishDate>2024-05-03</PublishDate><MessageInfo><Meeting>" &
        "<MeetingSite>г. Москва</MeetingSite><MeetingForm>Заочная</MeetingForm><MeetingDate>2024-06-20T11:00:00</MeetingDate></Meeting></MessageInfo></MessageData>"

    <Fact>
    Public Sub MessagesAreStoredPerDebtorAndReadForTradesAndMeetings()
        Pd4Db.Conn()
        Dim debtor = Guid.NewGuid()
        Assert.Equal(0, EfirMessagesBO.GetRevisionLastEfirMessage(debtor))
        EfirMessagesBO.AddMessages(debtor, {Msg("1000001", "Auction", 3, Auction), Msg("1000002", "Meeting", 7, Meeting)})
        EfirMessagesBO.AddMessage(debtor, Msg("1000003", "Other", 5, "<MessageData/>"))

        Assert.Equal(7, EfirMessagesBO.GetRevisionLastEfirMessage(debtor))
        Assert.Equal(7, EfirMessagesBO.GetAllMaxRevisions()(debtor))
        Dim all = EfirMessagesBO.GetAllEfirMessagesByDebtorId(debtor)
        Assert.Equal(3, all.Count)
        Dim auctionId = all.Single(Function(m) m.MessageType = "Auction").MessageId
        Dim meetingId = all.Single(Function(m) m.MessageType = "Meeting").MessageId

        Dim trade = EfirMessagesBO.GetTradeInfo(auctionId)
        Assert.Equal("открытый аукцион", trade.TradeType)
        Assert.Equal("ЭТП", trade.TradeSite)
        Assert.Equal("1000001", trade.MessageNumber)
        Assert.EndsWith("/MessageWindow.aspx?ID=A1B2", trade.EfrsbUrl)
        Assert.Equal(New DateTimeOffset(2024, 6, 10, 10, 0, 0, TimeSpan.FromHours(3)).LocalDateTime, trade.TradeDate)
        Assert.Null(EfirMessagesBO.GetTradeInfo(meetingId))

        Dim meet = EfirMessagesBO.GetMeetingInfo(meetingId)
        Assert.Equal(MeetingType.CreditorMeeting, meet.Type)
        Assert.True(meet.IsAbsentForm)
        Assert.Equal(New Date(2024, 6, 20), meet.MeetingDate)
        Assert.Equal("г. Москва", meet.MeetingSite)

        EfirMessagesBO.DeleteMessage(auctionId)
        Assert.Equal(1, EfirMessagesBO.GetAllEfirMessagesByDebtorIdAndType(debtor, "Meeting").Count)
        Assert.Equal(2, EfirMessagesBO.GetAllEfirMessagesByDebtorId(debtor).Count)
    End Sub

    <Fact>
    Public Sub EachClaimGetsItsTwoDemandItemsOnce()
        Pd4Db.Conn()
        Dim mp = Guid.NewGuid(), debtor = Guid.NewGuid()
        Dim claims As New CreditorRegistryDS
        Dim claim = claims.CreditorClaim.NewCreditorClaimRow()
        claim.claim_id = Guid.NewGuid()
        claim.receipt_date = New Date(2024, 3, 1)
        claim.date_in = New Date(2024, 3, 20)
        Controllers.EfrsbDemandController.CreateEfrsbDemandIfNotExist(mp, debtor, claim)
        Controllers.EfrsbDemandController.CreateEfrsbDemandIfNotExist(mp, debtor, claim)

        Dim items = New Global.AMA.EFRSB.DB.DAO.EfrsbDemandDAO(DB.g_Connection).DoSelectByManProcId(mp).EfrsbDemand
        Assert.Equal(2, items.Count)
        Dim received = items.Single(Function(r) r.message_type = 25)     ' the claim was received ...
        Dim registered = items.Single(Function(r) r.message_type = 26)   ' ... and put on the register
        Assert.Equal(New Date(2024, 3, 1), received.date_need_occurrence)
        Assert.Equal(New Date(2024, 3, 20), registered.date_need_occurrence)
        Assert.All(items, Sub(r) Assert.Equal(claim.claim_id, r.item_id))
        Assert.All(items, Sub(r) Assert.Equal(debtor, r.debtor_id))
    End Sub

End Class
