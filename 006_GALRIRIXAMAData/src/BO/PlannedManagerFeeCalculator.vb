' Computes the planned manager fee accrued from a procedure's start up to a chosen date. Each fee
' event's monthly amount is prorated as days × fee / 30. The constructor records the start date
' and the ending date from ManagerProcedureBO. CalcTotalAtDate rebuilds the fee events in
' _intervals, sums per-event amounts according to how many events there are, and stores the total
' and dates in protected fields. DoExplain only logs that stored state, so it must follow a
' CalcTotalAtDate call, because _intervals is Nothing until then.
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Common.CS

Namespace BO

Public Class PlannedManagerFeeCalculator

    Protected _proc As ManagerProcedureDS.ManagerProcedureRow
    Protected _starting As Date
    Protected _ending As Date

    Protected _toDate As Date
    Protected _endingPlan As Date
    Protected _total As Decimal
    Protected _intervals As SortedList

    Protected Shared _log As log4net.ILog = log4net.LogManager.GetLogger("PlannedManagerFeeCalculator")
    Public Sub New(ByVal proc As ManagerProcedureDS.ManagerProcedureRow)
        _proc = proc
        _starting = proc.procedure_start
        _ending = ManagerProcedureBO.GetEndingDate(_proc)
    End Sub

#Region " INTERVALS "
    Public Shared Function AMIN1(ByVal date1 As Date, ByVal date2 As Date) As Date
        ' IIf returns Object, and the result is converted back to Date on return.
        Return IIf(date1 < date2, date1, date2)
    End Function

    Public Shared Function AMAX1(ByVal date1 As Date, ByVal date2 As Date) As Date
        Return IIf(date1 > date2, date1, date2)
    End Function

    Private Class FeeEvent
        Public eventDate As Date
        Public feeAmount As Decimal
        Public days As Double
        Public amount As Decimal

        Public Sub New(ByVal eventDateValue As Date, ByVal feeAmountValue As Double)
            eventDate = eventDateValue
            ' The monthly fee is rounded to two decimals when the event is created.
            feeAmount = Math.Round(feeAmountValue, 2)
        End Sub

        Public Sub Recalc(ByVal delta As TimeSpan)
            days = delta.TotalDays
            ' The amount is prorated on a 30-day month. For example, 45 days at a fee of 30000
            ' gives 45 × 30000 / 30 = 45000.
            amount = Math.Round(delta.TotalDays * Convert.ToDouble(feeAmount) / 30, 2)
        End Sub
    End Class

    Private Function GetInterval(ByVal index As Integer) As FeeEvent
        ' SortedList orders values by their Date key, so index 0 is the earliest event.
        Return CType(_intervals.GetValueList()(index), FeeEvent)
    End Function

    Private Sub Reinit(ByVal toDate As DateTime, ByVal procEndingPlanned As Date)
        _intervals = New SortedList()
        Dim dtp As Date = AMIN1(toDate, procEndingPlanned)
        ' At most one event is added: the procedure's own fee, and only when both the fee and its
        ' date are set and the date falls before min(toDate, planned end).
        If Not _proc.IsmanagerfeeNull AndAlso Not _proc.Ismanagerfee_dateNull Then
            If _proc.managerfee_date < dtp Then
                _intervals.Add(_proc.managerfee_date, New FeeEvent(_proc.managerfee_date, _proc.managerfee))
            End If
        End If

        ' The values are reset to zero so no days or amounts from an earlier calculation remain.
        For Each ev As FeeEvent In _intervals.GetValueList
            ev.amount = 0
            ev.days = 0
        Next
    End Sub

#End Region

    Public Function CalcTotalAtDate(ByVal toDate As Date, Optional ByVal procEndingPlanned As Date = #1/1/1900#) As Decimal
        _total = 0
        _toDate = toDate
        ' The default #1/1/1900# acts as "not given" and selects the ending date read in the
        ' constructor.
        _endingPlan = IIf(procEndingPlanned.Equals(#1/1/1900#), _ending, procEndingPlanned)
        Reinit(_toDate, _endingPlan)
        ' Reinit runs before this check, so _intervals is still rebuilt. Returning Nothing from a
        ' Decimal function yields 0.
        If _starting > toDate Then Return Nothing

        ' 1 interval?
        If _intervals.Count = 1 Then
            Dim e As FeeEvent = GetInterval(0)
            ' With one event, its fee covers the whole span from start to the cutoff. For example,
            ' a start on Jan 1, a toDate of Feb 15 and a later planned end give 45 days.
            e.Recalc(AMIN1(_toDate, _endingPlan).Subtract(_starting))
            _total += e.amount
        End If

        ' 2 intervals?
        If _intervals.Count = 2 Then
            Dim e As FeeEvent = GetInterval(0)
            Dim e1 As FeeEvent = GetInterval(1)
            If e1.eventDate < _toDate Then
                ' The later event runs from the later of start and its own date up to the cutoff.
                e1.Recalc(AMIN1(_toDate, _endingPlan).Subtract(AMAX1(_starting, e1.eventDate)))
                _total += e1.amount
            End If
            If e1.eventDate > _starting Then
                ' The earlier event covers start up to the second event's date, and only when that
                ' date is after the start.
                e.Recalc(e1.eventDate.Subtract(_starting))
                _total += e.amount
            End If
        End If

        ' 3 intervals?
        If _intervals.Count = 3 Then
            Dim e As FeeEvent = GetInterval(0)
            Dim e1 As FeeEvent = GetInterval(1)
            Dim e2 As FeeEvent = GetInterval(2)
            ' With three events, the last one runs to the cutoff, the middle one to the last one's
            ' date, and the first one to the middle one's date.
            If e2.eventDate < AMIN1(_toDate, _endingPlan) Then
                e2.Recalc(AMIN1(_toDate, _endingPlan).Subtract(AMAX1(_starting, e2.eventDate)))
                _total += e2.amount
            End If

            If e1.eventDate > _starting AndAlso e1.eventDate < AMIN1(_toDate, _endingPlan) Then
                e1.Recalc(e2.eventDate.Subtract(e1.eventDate))
                _total += e1.amount
            End If

            If e1.eventDate > _starting Then
                e.Recalc(e1.eventDate.Subtract(_starting))
                _total += e.amount
            End If
        End If
        Return _total
    End Function

    Public Sub DoExplain()
        _log.InfoFormat("{0} Procedure starting     : {1}", vbTab, StringUtil.FormatDate(_starting))
        _log.Info(String.Empty)

        For Each e As FeeEvent In _intervals.GetValueList
            _log.InfoFormat("{0} interval: {1} {2,12} {3} {4,12}", vbTab, StringUtil.FormatDate(e.eventDate), StringUtil.FormatCurrency(e.feeAmount), e.days, StringUtil.FormatCurrency(e.amount))
        Next

        _log.Info(String.Empty)
        _log.InfoFormat("{0} Procedure ending (db)  :  {1}", vbTab, StringUtil.FormatDate(_ending))
        _log.InfoFormat("{0} Procedure ending (plan):  {1}", vbTab, StringUtil.FormatDate(_endingPlan))
        _log.InfoFormat("{0} Entered   calc  date   :  {1}", vbTab, StringUtil.FormatDate(_toDate))
        _log.Info(String.Empty)
        _log.InfoFormat("{0} Planned manager fee    :  {1}", vbTab, StringUtil.FormatCurrency(_total))
    End Sub

End Class

End Namespace
