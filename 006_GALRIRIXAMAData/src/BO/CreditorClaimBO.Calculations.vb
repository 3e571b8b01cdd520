' Provides calculation helpers for creditor claims: copying contact addresses onto claim rows,
' marking claims as historical when the register is built, accruing interest on a claim sum that
' falls with dated repayments, and splitting a payment across claims. Interest runs through
' PercentCalculate, which gets a sorted date-to-payment list from PrepareListDate and walks it
' period by period, using DifferenceTwoDate for inclusive day counts and DaysInYear for the
' divisor. Payment splitting runs in order: GetClaimInfo builds ClaimInfo models,
' CalculateForDistributeClaim and CalculateForCreditorRegistry set each claim's percent share,
' CalculatePaidSumForDemands sets SumToPaid through DeductFromSum, and DistributeClaim turns the
' models into new history rows. All members are Shared and keep no state between calls; they work
' only on the data sets and lists passed in.
Imports System.Text
Imports log4net
Imports GALRIRIX.AMA.Business
Imports GALRIRIX.AMA.Data.BO.CreditorClaimHistoryBO
Imports GALRIRIX.AMA.Data.BO.CreditorRegistryBO
Imports GALRIRIX.AMA.Domain.Claims
Imports GALRIRIX.AMA.Domain.ProcedureRestriction
Imports GALRIRIX.AMA.Domain.Registry
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Filters.Registry
Imports GALRIRIX.AMA.Common.Subsidiary


Namespace BO

    Partial Public Class CreditorClaimBO

#Region "Заполнение Адреса кредитора из таблицы контактов"
        ''' <summary>
        ''' Заполняет адрес кредитора в требования из таблицы контактов, в случае создания архивных процедур
        ''' </summary>
        Private Shared Sub RetrieveCreditorAddressesToClaimsDS(ByVal ds As CreditorRegistryDS)
            ' Per-call caches keyed by id, so each contact and each registry row is loaded from
            ' the database at most once, however many claims share it.
            Dim contsds As New Dictionary(Of Guid, ContactDS.ContactRow)
            Dim regsds As New Dictionary(Of Guid, CreditorRegistryDS.CreditorRegistryRow)

            ' Claims without a registry_id are skipped. Claims that already carry a contact id
            ' keep it and skip the registry lookup.
            For Each claim As CreditorRegistryDS.CreditorClaimRow In ds.CreditorClaim
                If claim.Isregistry_idNull() Then
                    Continue For
                End If
                Dim creditorRegistryRow As CreditorRegistryDS.CreditorRegistryRow
                If claim.Is_contact_idNull() Then
                    creditorRegistryRow = Nothing
                    If regsds.ContainsKey(claim.registry_id) Then
                        creditorRegistryRow = regsds(claim.registry_id)
                        claim._contact_id = creditorRegistryRow.contact_id
                    Else
                        Dim creditorRegistry As New CreditorRegistryDS
                        ' Row 0 is read without a check, so the registry_id must resolve to an
                        ' existing registry row.
                        CreditorRegistryBO.GetById(claim.registry_id, creditorRegistry, Nothing)
                        creditorRegistryRow = creditorRegistry.CreditorRegistry(0)
                        regsds.Add(claim.registry_id, creditorRegistryRow)
                        claim._contact_id = creditorRegistryRow.contact_id
                    End If
                End If
                Dim contactRow As ContactDS.ContactRow = Nothing
                Dim contactData As ContactDS
                If contsds.ContainsKey(claim._contact_id) Then
                    contactRow = contsds(claim._contact_id)
                Else
                    ' When the contact has no row, the claim's address fields stay as they are and
                    ' nothing is cached, so a later claim with the same contact id queries again.
                    contactData = ContactBO.GetById(claim._contact_id, Nothing, Nothing)
                    If contactData.Contact.Any Then
                        contactRow = contactData.Contact(0)
                        contsds.Add(contactRow.contact_id, contactRow)
                    End If
                End If

                ' Only these four address fields are copied from the contact; the rest of the
                ' claim row is left alone.
                If contactRow IsNot Nothing Then
                    claim._post_index = contactRow.post_index
                    claim._region1 = contactRow.region1
                    claim._city = contactRow.city
                    claim._a_address = contactRow.a_address
                End If
            Next
        End Sub
#End Region

#Region "Расчет признака Исторический для группы"
        ''' <summary>
        ''' Uses DateTime.MaxValue as the cut-off, with no database update and no transaction.
        ''' </summary>
        Public Shared Sub CalculateIsHistoryForBuilding(ds As CreditorRegistryDS)
            CalculateIsHistoryForBuilding(ds, DateTime.MaxValue, False, Nothing)
        End Sub

        Public Shared Sub CalculateIsHistoryForBuilding(ds As CreditorRegistryDS, date_in As DateTime, Optional isUpdateDB As Boolean = False, Optional tr As IDbTransaction = Nothing)
            Dim group_ds As New CreditorRegistryDS
            Dim claimGroupHistoryDS As New CreditorRegistryDS
            'для ускорения
            'Проверяем историю по всей группе объединении, а не только по отдельным требованиям, т.к. 
            'должны поставить у всех требований истор или нет, если ставить в историю,
            '- иначе может быть так, что первое требование консолидированное (поставим не историческое)
            'а следующее переведем в историю.
            'Первое требование будет в реестре, а остальные попадут не в тот корешок, в который будут ссылаться первое. 
            If Not isUpdateDB Then
                ' Group history is loaded once for the whole call, and only when isUpdateDB is
                ' False. When it is True, claimGroupHistoryDS stays empty, the group check never
                ' matches, and every claim goes to the per-claim lookup.
                CreditorClaimHistoryBO.GetListHistoryForGroupClaims(date_in, claimGroupHistoryDS, tr)
            End If
            For Each claim_row In ds.CreditorClaim
                ' group_ds is reused across claims and must be cleared so one claim's history rows
                ' do not mark the next claim.
                group_ds.Clear()
                Dim anyHistorys As Boolean = False
                If Not claim_row.Isclaim_group_idNull() Then
                    Dim claimGroupId As Guid = claim_row.claim_group_id
                    'проверяем, если один из корешков элементов группы в истории, то все в истории
                    anyHistorys = claimGroupHistoryDS.CreditorClaimHistory.Any(Function(ch) ch._claim_group_id = claimGroupId)
                    If anyHistorys Then
                        claim_row._is_hist = True
                        Continue For
                    End If
                End If

                ' Per-claim lookup up to date_in. One history row is enough to mark the claim
                ' historical.
                CreditorClaimHistoryBO.GetListByClaimID(claim_row.claim_id, date_in, group_ds, tr)
                claim_row._is_hist = If(group_ds.CreditorClaimHistory.Count > 0, True, anyHistorys)
            Next
        End Sub

        ''' <summary>
        ''' Works only on the preloaded historyDS, with no database access. A claim is historical
        ''' when any history row shares its root_id.
        ''' </summary>
        Public Shared Sub CalculateIsHistoryForBuilding(claimRows As List(Of CreditorRegistryDS.CreditorClaimRow), date_in As DateTime, manproc_id As Guid, historyDS As CreditorRegistryDS)
            Dim history_date = date_in
            Dim group_histories As New List(Of CreditorRegistryDS.CreditorClaimHistoryRow)
            For Each claim_row In claimRows
                group_histories.Clear()
                Dim root_id As Guid = claim_row.root_id
                ' Scans every history row once per claim, so the cost grows with claims times
                ' history rows.
                group_histories = (From h In historyDS.CreditorClaimHistory Where h.root_id = root_id).ToList()
                claim_row._is_hist = (group_histories.Count > 0)
            Next
        End Sub
#End Region

#Region "Расчет начисления суммы процентов"
        ''' <summary>
        ''' Для вычисления дней между двумя датами, 
        ''' если прошло более года, то учитываем количество дней
        ''' </summary>
        Public Shared Function DifferenceTwoDate(ByVal DateBegin As Date, ByVal DateEnd As Date) As Integer
            ' Counts days inclusively. It steps whole years, then whole months, then single days.
            ' For example, 2024-01-10 to 2024-01-12 gives 3, and 2023-03-15 to 2024-03-15 gives
            ' 366 + 1 = 367.
            Dim tempDateBegin As Date = DateBegin
            Dim Day As Integer = 0

            Do While tempDateBegin.AddYears(1) <= DateEnd
                ' A year that starts after February crosses the next year's February, so that
                ' year's length is used. Otherwise the current year's length is used.
                If tempDateBegin.Month > 2 Then
                    Day = Day + DaysInYear(tempDateBegin.Year + 1)
                Else
                    Day = Day + DaysInYear(tempDateBegin.Year)
                End If
                tempDateBegin = tempDateBegin.AddYears(1)
            Loop
            Do While tempDateBegin.AddMonths(1) <= DateEnd
                ' Adds the length of the month being stepped over, which is the month
                ' tempDateBegin is in before AddMonths.
                Day = Day + DateTime.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month)
                tempDateBegin = tempDateBegin.AddMonths(1)
            Loop
            ' Whole-month shortcut. When the remaining span starts on the 1st and DateEnd's day
            ' equals that month's length, the full month is added. For example, 2024-01-01 to
            ' 2024-01-31 gives 31.
            If tempDateBegin.Day = 1 AndAlso DateEnd.Day = Date.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month) Then
                Day = Day + Date.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month)
            Else
                ' Comparing against DateEnd plus one day makes DateEnd itself count, which keeps
                ' the result inclusive.
                Do While tempDateBegin.AddDays(1) <= DateEnd.AddDays(1)
                    Day = Day + 1
                    tempDateBegin = tempDateBegin.AddDays(1)
                Loop
            End If
            Return Day

        End Function

        Private Shared Function PrepareListDate(ByVal DateBegin As Date, ByVal DateEnd As Date, _
                                                ByVal ds As CreditorRegistryDS, _
                                                ByVal logReport As WriteLog, ByVal strMessage As StringBuilder, _
                                                ByVal DateBeginIsDateClaim As Boolean) As SortedList
            Dim sumIns As Double = 0
            ' Maps each date_paid to the total paid that day. Several history rows on one date are
            ' summed into one entry, and SortedList keeps the dates in ascending order.
            Dim List As New SortedList
            For Each rowClaimPaid As CreditorRegistryDS.CreditorClaimHistoryRow In ds.CreditorClaimHistory
                sumIns = sumIns + CType(rowClaimPaid.sum_paid, Double)
                ' The non-generic SortedList indexer returns Nothing for a missing key, which is
                ' how a first payment on a new date is detected.
                If List(rowClaimPaid.date_paid) IsNot Nothing Then
                    List(rowClaimPaid.date_paid) = CDec(List(rowClaimPaid.date_paid)) + rowClaimPaid.sum_paid
                Else
                    List.Add(rowClaimPaid.date_paid, rowClaimPaid.sum_paid)
                End If
            Next

            ' The reason text for early payments depends on whether the period starts at the
            ' claim's inclusion date or at the procedure date.
            Dim strIsDateClaim As String = " - ранее или в день введения процедуры внешнего управления"
            If DateBeginIsDateClaim Then
                strIsDateClaim = " - ранее или в день включения требования в реестр"
            End If
            Dim NotCalculatedDate As New StringBuilder()
            Dim ListNotCalculated As IList = New ArrayList()
            ' Payments on or before DateBegin, or on or after DateEnd, are dropped from the
            ' calculation and listed in strMessage with their amount and date.
            For Each Key As Date In List.Keys
                If Key <= DateBegin Then
                    ListNotCalculated.Add(Key)
                    NotCalculatedDate.Append(ListNotCalculated.Count.ToString).Append(". размером ").Append(CStr(List(Key))).Append(" руб., внесенное ").Append(Key.ToString("D")).Append(strIsDateClaim & vbNewLine)
                End If
                If Key >= DateEnd Then
                    ListNotCalculated.Add(Key)
                    NotCalculatedDate.Append(ListNotCalculated.Count.ToString).Append(". размером ").Append(CStr(List(Key))).Append(" руб., внесенное ").Append(Key.ToString("D")).Append(" - позднее или в день окончания периода начисления процентов" & vbNewLine)
                End If

            Next
            If ListNotCalculated.Count > 1 Then
                strMessage.Append("В расчете не были учтены погашения:" & vbNewLine).Append(NotCalculatedDate)
            Else
                strMessage.Append("В расчете не было учтено погашение:" & vbNewLine).Append(NotCalculatedDate)
            End If

            ' Keys are removed only after enumeration, because a SortedList cannot change while
            ' its Keys are being enumerated.
            For Each tmpDate As Date In ListNotCalculated
                List.Remove(tmpDate)
            Next
            ' DateEnd is added with amount 0 as the closing key, so the last period runs up to
            ' DateEnd. Any payment on DateEnd was already removed, so this Add cannot hit a
            ' duplicate key.
            List.Add(DateEnd, 0.0)
            Return List
        End Function

        ''' <summary>
        ''' Expects ds to hold at least one CreditorClaim row, plus the payment rows in
        ''' CreditorClaimHistory. The base sum comes from the claim that the first row's
        ''' claim_ref_id points to. The log file name is returned through FileName.
        ''' </summary>
        Public Shared Function PercentCalculate(ByVal DateBegin As Date, ByVal DateEnd As Date, ByVal PercRate As Decimal, ByVal ds As CreditorRegistryDS, ByRef FileName As String) As Double
            Dim sumIns As Double = 0
            Dim totalSumm As Double = 0
            Dim List As SortedList
            Dim logReport As New WriteLog()
            Dim NotCalculatedDate As New StringBuilder()
            Dim DateBeginIsDateClaim As Boolean = False


            ' A DateBegin later than the claim's date_in selects the "inclusion into the register"
            ' wording for payments that were not counted.
            If DateBegin > ds.CreditorClaim(0).date_in Then
                DateBeginIsDateClaim = True
            End If

            List = PrepareListDate(DateBegin, DateEnd, ds, logReport, NotCalculatedDate, DateBeginIsDateClaim)

            Dim DateTemp As Date
            Dim I As Integer
            Dim ds_claim As New CreditorRegistryDS
            Dim claim = ds.CreditorClaim(0)
            ' An ungrouped claim is loaded by id. A grouped claim is loaded through its group
            ' using the same claim_ref_id.
            If claim.Isclaim_group_idNull() Then
                GetById(claim.claim_ref_id, ds_claim, Nothing, Nothing)
            Else
                ds_claim = GetByClaimGroupId(claim.claim_ref_id, Nothing)
            End If
            claim = Nothing
            Dim datestart As Date = DateBegin
            ' The starting principal. It is reduced by each payment once that payment's period has
            ' been accrued.
            Dim SummForPercent As Double = CDec(ds_claim.CreditorClaim(0).claim_sum)
            Dim logMessage As New StringBuilder()

            logMessage.Append("Начисление процентов производится на требование размером ").Append(SummForPercent).Append(" руб." & vbNewLine) _
                        .Append("Период начисления процентов:" & vbNewLine) _
                        .Append("с ").Append(DateBegin.ToString("D")).Append(" по ").Append(DateEnd.ToString("D") & vbNewLine) _
                        .Append(vbNewLine & "В расчет были включены погашения:")
            Dim DateCurrent As Date
            I = 1
            For Each DateCurrent In List.Keys
                ' Each period ends the day before the next payment date, because the payment
                ' reduces the principal from that day on. Only the final key, DateEnd, is included
                ' in full.
                If I = List.Count Then
                    DateTemp = DateCurrent
                Else
                    DateTemp = DateCurrent.AddDays(-1)
                End If
                'Разобьем на периоды
                'Если период входит в 2014, то разбиваем на периоды с 2014 по 2014
                'Затем с 2015 по 2015
                'Находим разницу количества дней
                'умножаем на сумму
                'умножаем на %
                'и делим на 360 или 365 в зависимости от года
                Dim Day As Integer
                Dim datestart1 As Date
                datestart1 = datestart
                'date_before_if 2015-06-01
                'до 2015 года находим разницу дней и проценты 360
                If datestart1 < New Date(2015, 6, 1) Then
                    Day = DifferenceTwoDate(datestart1, If(DateTemp < New Date(2015, 5, 31), DateTemp, New Date(2015, 5, 31)))
                    totalSumm += (SummForPercent * Day * PercRate) / 360
                    datestart1 = New Date(2015, 6, 1)
                End If
                'date_before_while 2015-12-31
                Dim date_before_while As New Date(datestart1.Year, 12, 31)

                ' Splits the period at each 31 December so every calendar year uses its own
                ' DaysInYear divisor. For example, 2015-06-01 to 2016-02-10 gives 214/365 plus
                ' 41/366.
                While date_before_while < DateTemp
                    Day = DifferenceTwoDate(datestart1, date_before_while)
                    totalSumm += (SummForPercent * Day * PercRate) / DaysInYear(datestart1.Year)
                    datestart1 = New Date(datestart1.Year + 1, 1, 1)
                    date_before_while = New Date(datestart1.Year, 12, 31)
                End While

                ' Worked case: DateBegin 2016-01-10, a payment of 1000 on 2016-03-01 and DateEnd
                ' 2016-12-31. The first pass accrues 51 days on the full sum over 366. The second
                ' pass accrues 306 days on the sum less 1000.
                Day = DifferenceTwoDate(datestart1, DateTemp)
                ' The datestart1 <= DateTemp check stops a period that ends before its start from
                ' adding interest. DifferenceTwoDate can still return a full month when the start
                ' is the 1st and the end day equals that month's length.
                If Day > 0 AndAlso datestart1 <= DateTemp Then
                    totalSumm += (SummForPercent * Day * PercRate) / DaysInYear(datestart1.Year)
                End If
                'Считаем проплаты
                sumIns = CDbl(List(DateCurrent))
                SummForPercent = SummForPercent - sumIns
                ' The next period starts on the payment date itself, paired with the previous
                ' period ending the day before.
                datestart = DateCurrent

                ' Only real payments are logged. The closing DateEnd key and entries equal to -1
                ' are left out of the list.
                If sumIns <> -1 AndAlso DateCurrent <> DateEnd Then 'Выплаты в счет процентов тоже не включаем
                    logMessage.Append(vbNewLine & I & ". размером ").Append(sumIns.ToString).Append(" руб., внесенное ").Append(DateCurrent.ToString("D"))
                End If
                I = I + 1
            Next
            logMessage.Append(vbNewLine & "Процентов начислено: ").Append(totalSumm.ToString).Append(" руб.")
            logReport.WriteLogText(logMessage.ToString)
            logReport.WriteLogText(vbNewLine & NotCalculatedDate.ToString)
            FileName = logReport.LogFileName
            Return totalSumm
        End Function

        ''' <summary>
        ''' Для вычисления дней между двумя датами, 
        ''' если прошло более года, то учитываем количество дней
        ''' </summary>
        Public Shared Function PercentsForTwoDate(ByVal DateBegin As Date, ByVal DateEnd As Date) As Integer
            ' Uses the same inclusive year, month and day stepping as DifferenceTwoDate. For
            ' example, 2024-02-01 to 2024-02-29 gives 29 through the whole-month shortcut.
            Dim tempDateBegin As Date = DateBegin
            Dim Day As Integer = 0

            Do While tempDateBegin.AddYears(1) <= DateEnd
                If tempDateBegin.Month > 2 Then
                    Day = Day + DaysInYear(tempDateBegin.Year + 1)
                Else
                    Day = Day + DaysInYear(tempDateBegin.Year)
                End If
                tempDateBegin = tempDateBegin.AddYears(1)
            Loop
            Do While tempDateBegin.AddMonths(1) <= DateEnd
                Day = Day + DateTime.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month)
                tempDateBegin = tempDateBegin.AddMonths(1)
            Loop
            If tempDateBegin.Day = 1 AndAlso DateEnd.Day = Date.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month) Then
                Day = Day + Date.DaysInMonth(tempDateBegin.Year, tempDateBegin.Month)
            Else
                Do While tempDateBegin.AddDays(1) <= DateEnd.AddDays(1)
                    Day = Day + 1
                    tempDateBegin = tempDateBegin.AddDays(1)
                Loop
            End If
            Return Day

        End Function

        ''' <summary>
        ''' возвращает количество дней в году
        ''' </summary>
        Public Shared Function DaysInYear(ByVal year As Integer) As Integer
            ' A year is treated as a leap year exactly when its February has 29 days.
            If DateTime.DaysInMonth(year, 2) = 29 Then
                Return 366
            Else
                Return 365
            End If
        End Function
#End Region

#Region "Методы для табличной части"

        Public Shared Function GetPrev(claim As CreditorRegistryDS.CreditorClaimRow) As CreditorRegistryDS.CreditorClaimRow
            ' Returns Nothing when there is no prev_id. Otherwise the referenced claim must exist,
            ' because row 0 is read without a check.
            If claim.Isprev_idNull() Then
                Return Nothing
            End If

            Dim ds As New CreditorRegistryDS
            GetById(claim.prev_id, ds, Nothing, Nothing)

            Return ds.CreditorClaim.Item(0)
        End Function

        Public Shared Function GetNext(claim As CreditorRegistryDS.CreditorClaimRow) As CreditorRegistryDS.CreditorClaimRow
            ' Same pattern as GetPrev, following next_id.
            If claim.Isnext_idNull() Then
                Return Nothing
            End If

            Dim ds As New CreditorRegistryDS
            GetById(claim.next_id, ds, Nothing, Nothing)

            Return ds.CreditorClaim.Item(0)
        End Function

        Public Shared Function GetPrevDate(claim As CreditorRegistryDS.CreditorClaimRow, ByVal isArchivCreate As Boolean) As Date
            ' When an archive is being created, the claim's own date_in is used instead of loading
            ' the previous claim.
            If isArchivCreate Then
                Return If(claim.Isdate_inNull(), Date.MinValue, claim.date_in.Date)
            End If
            Dim prevClaim As CreditorRegistryDS.CreditorClaimRow = GetPrev(claim)
            ' A missing previous claim or date gives Date.MinValue, so callers get an open lower
            ' bound. GetNextDate uses Date.MaxValue the same way.
            Return If(prevClaim Is Nothing OrElse prevClaim.Isdate_inNull(), Date.MinValue, prevClaim.date_in.Date)
        End Function

        Public Shared Function GetNextDate(claim As CreditorRegistryDS.CreditorClaimRow) As Date
            Dim nextClaim As CreditorRegistryDS.CreditorClaimRow = GetNext(claim)
            Return If(nextClaim Is Nothing OrElse nextClaim.Isdate_inNull(), Date.MaxValue, nextClaim.date_in.Date)
        End Function

        Public Shared Function GetDefaultCanvoteClaim(ProcedureID As Guid, QueueNo As Byte, Part As Byte, Optional creditorName As String = Nothing) As Boolean
            ' Votes are matched against the parent procedure. Guid.Empty means there is no parent,
            ' so the given procedure id is used.
            Dim procId As Guid = ManagerProcedureBO.DefineParentId(ProcedureID)
            If procId = Guid.Empty Then
                procId = ProcedureID
            End If
            ' Only entries with the same queue and part are considered, in list order. The first
            ' one that decides returns; the others are ignored.
            For Each canVote As ReprCanVote In RegistryFacade.ReprCanVoteData
                If canVote.Queue = QueueNo AndAlso canVote.Part = Part Then
                    ' Status -1 grants the vote when the entry applies to all procedure types
                    ' (Guid.Empty) or to this procedure.
                    If canVote.Status = -1 AndAlso (canVote.ProcedureType = Guid.Empty OrElse canVote.ProcedureType = procId) Then
                        Return True
                    End If
                    ' For queue 2 with a creditor name, the first matching entry that does not
                    ' grant the vote returns whether the name contains "ФНС", ignoring case.
                    If QueueNo = 2 AndAlso Not String.IsNullOrEmpty(creditorName) Then
                        'последняя очередь и переданы данные о кредиторе
                        Return (creditorName.IndexOf("ФНС", StringComparison.CurrentCultureIgnoreCase) >= 0)
                    End If
                End If
            Next
            Return False
        End Function
#End Region

#Region "Вычисления для Распределить сумму"
        Public Shared Function GetClaimInfo(Ds As CreditorRegistryDS) As List(Of ClaimInfo)
            Dim claims As New List(Of ClaimInfo)

            Dim idx As Integer = 1
            Dim groupClaims As New List(Of Guid)

            ' Fills _sum_paid as of the current time before it is read below.
            CreditorClaimHistoryBO.GetSumPaid(Ds, Now, Guid.Empty, False, False)

            For Each claim As CreditorRegistryDS.CreditorClaimRow In Ds.CreditorClaim
                ' Only claims that are included and have no exclude date are considered. The
                ' non-short-circuit And evaluates both checks.
                If Not (claim.include And claim.Isexclude_dateNull) Then
                    Continue For
                End If

                Dim claimName As String = String.Empty
                ' A claim group appears once. The first member met represents it, its name joins
                ' every member's name ordered by _creditor_no with "; ", and later members are
                ' skipped.
                If Not claim.Isclaim_group_idNull Then
                    Dim groupId As Guid = claim.claim_group_id
                    If groupClaims.FindIndex(Function(grId As Guid) grId = groupId) <> -1 Then
                        Continue For
                    Else
                        groupClaims.Add(groupId)
                        For Each cr In (From c In Ds.CreditorClaim Where Not c.Isclaim_group_idNull AndAlso c.claim_group_id = groupId Order By c._creditor_no).ToList()
                            If Not String.IsNullOrEmpty(claimName) Then
                                claimName &= "; "
                            End If
                            claimName &= cr._name
                        Next
                    End If
                End If
                If String.IsNullOrEmpty(claimName) Then
                    claimName = claim._name
                End If

                Dim queueNo As Byte = 0
                If Not claim.Is_partNull Then
                    queueNo = claim._part
                End If

                Dim dateInClaim As Date
                ' And binds before OrElse, so claim_date is used for queues 11 to 15, or whenever
                ' date_in is null.
                If claim._queue >= 11 AndAlso claim._queue <= 15 OrElse claim.Isdate_inNull() Then
                    dateInClaim = claim.claim_date
                Else
                    dateInClaim = claim.date_in
                End If

                Dim InnNumber As String = String.Empty
                ' The INN is filled only for ungrouped claims, because a group combines several
                ' creditors.
                If claim.Isclaim_group_idNull AndAlso Not claim.Is_innNull Then
                    InnNumber = claim._inn
                End If

                ' idx rises only when a claim is added, so the "№" numbers run without gaps over
                ' the returned claims.
                Dim cc As New ClaimInfo(claim.claim_id, String.Format("{0}, №{1}", claimName, idx), claimName, claim._queue, queueNo, dateInClaim, InnNumber)
                cc.Status = claim.status
                If cc.Status = 0 Then
                    ' The remaining sum is the claim sum less what has already been paid.
                    cc.RestSum = claim.claim_sum - claim._sum_paid
                    idx += 1
                    claims.Add(cc)
                End If
            Next

            Return claims
        End Function

        Public Shared Function CalculateForDistributeClaim(Ds As CreditorRegistryDS, Optional ByRef rest_sum As Decimal = 0) As List(Of ClaimInfo)
            'вычисляем, если во входнгом DS нет ни одного Требования с очередью от 11 до 15
            'то рассчитываем 
            Dim haveSubsidiaryClaims As Boolean = Ds.CreditorClaim.Any(Function(x) x._queue >= 11 AndAlso x._queue <= 15)
            Dim claims As List(Of ClaimInfo) = GetClaimInfo(Ds)

            ' rest_sum is returned to the caller as the total remaining over the returned claims.
            rest_sum = claims.Sum(Function(x) x.RestSum)

            If Not haveSubsidiaryClaims Then
                CalculateForCreditorRegistry(claims, rest_sum)
            End If

            Return claims
        End Function

        Public Shared Sub CalculateForCreditorRegistry(ByRef claims As List(Of ClaimInfo), Optional ByRef rest_sum As Decimal = 0)
            ' prdeb is one percent of the total, so Percent becomes each claim's share in percent.
            ' For example, a total of 2000 gives prdeb 20, and a rest of 500 gives 25. A total of
            ' zero or less sets every share to 0.
            Dim prdeb As Decimal = CDec(rest_sum / 100.0)
            For Each cc As ClaimInfo In claims
                If prdeb > 0 Then
                    cc.Percent = cc.RestSum / prdeb
                Else
                    cc.Percent = 0
                End If
            Next
        End Sub

        Public Shared Sub CalculatePaidSumForDemands(ByRef claimList As List(Of ClaimInfo), ByRef toMinus As Decimal)

            ' Claims are grouped by DateIn in order of first appearance and paid group by group.
            ' Whatever is left in toMinus is passed back to the caller.
            Dim QueueGrups = claimList.GroupBy(Function(c) c.DateIn).ToList()
            'Пробегаем как бы по очередям
            For Each Grp In QueueGrups
                ' Once the amount is used up, every claim in the remaining groups gets SumToPaid
                ' 0.
                If toMinus = 0 Then
                    For Each cc In Grp
                        cc.SumToPaid = 0
                    Next
                    Continue For
                End If

                If Grp.Count = 1 Then
                    DeductFromSum(toMinus, Grp(0))
                Else
                    Dim sumRest As Decimal = Grp.Sum(Function(c) c.RestSum)
                    ' When the amount covers the whole group, each claim is paid in full and the
                    ' remainder carries on to the next group.
                    If sumRest < toMinus Then
                        For Each cc In Grp
                            DeductFromSum(toMinus, cc)
                        Next
                    Else
                        ''Расчитываем пропорционально
                        Dim prop As Decimal = toMinus / sumRest
                        For Each cc In Grp
                            ' Shares are rounded to 2 decimals. If rounding overshoots, the claim
                            ' where toMinus turns negative is cut back. If it undershoots, a small
                            ' remainder passes to the next group.
                            Dim DeductSum = Math.Round(cc.RestSum * prop, 2)
                            toMinus = toMinus - DeductSum
                            If toMinus < 0 Then
                                DeductSum = DeductSum + toMinus
                                toMinus = 0
                            End If
                            ' The share, not toMinus, is passed here, so toMinus is only reduced
                            ' by the subtraction above.
                            DeductFromSum(DeductSum, cc)
                        Next
                    End If
                End If
            Next

        End Sub

        Public Shared Sub DeductFromSum(ByRef valueToDeduct As Decimal, ByRef claimModel As ClaimInfo)
            ' Pays up to the claim's RestSum and leaves any excess in valueToDeduct for the next
            ' claim. An exact or smaller amount is paid in full and valueToDeduct is set to 0.
            If valueToDeduct > claimModel.RestSum Then
                valueToDeduct = valueToDeduct - claimModel.RestSum
                claimModel.SumToPaid = claimModel.RestSum
            ElseIf valueToDeduct = claimModel.RestSum Then
                claimModel.SumToPaid = claimModel.RestSum
                valueToDeduct = 0
            ElseIf valueToDeduct < claimModel.RestSum Then
                claimModel.SumToPaid = valueToDeduct
                valueToDeduct = 0
            End If
        End Sub

        Public Shared Function DistributeClaim(IsCurrentClaim As Boolean, claims As List(Of ClaimInfo), summa As Double, date_in As Date, date_paid As Date, comment As String) As CreditorRegistryDS
            Dim result As New CreditorRegistryDS
            Dim num_line As Long

            If claims.Count > 0 Then
                ' The line number comes from the first claim and date_in and is kept at 0 or
                ' above. Each added row then takes the next number.
                num_line = CreditorClaimHistoryBO.GetNextNumberLineAndExclude(date_in, claims(0).ClaimID, Nothing)
                num_line = Math.Max(0L, num_line)
            End If

            For Each cc In claims
                ' Rows are created only for status-0 claims whose DateIn is not after the payment
                ' date.
                If cc.Status = 0 AndAlso cc.DateIn <= date_paid Then
                    Dim ps = CreditorClaimHistoryBO.NewCreditorClaimHistoryRow(result)
                    ps.claim_id = cc.ClaimID
                    ps.number_line = num_line
                    ps.date_paid = date_paid
                    ps.date_in = date_in
                    DBCommon.SetDbValue(ps, "comment", comment, DBCommon.DBTypeEnum.TypeString)
                    If IsCurrentClaim Then
                        ' IsCurrentClaim selects the SumToPaid already worked out by
                        ' CalculatePaidSumForDemands. Otherwise the amount comes from the model's
                        ' DistributeValue for summa.
                        ps.sum_paid = cc.SumToPaid
                    Else
                        ps.sum_paid = cc.DistributeValue(summa)
                    End If
                    ' sum_rest stores RestSum as it stands in the model, because this method does
                    ' not reduce it by the new payment.
                    ps.sum_rest = cc.RestSum
                    result.CreditorClaimHistory.AddCreditorClaimHistoryRow(ps)
                    num_line += 1
                End If
            Next
            Return result
        End Function
#End Region

    End Class

End Namespace
