Imports System.IO
Imports System.Globalization

Namespace Global.GALRIRIX.AMA.SharpUtils.Actions

    ''' <summary>
    ''' The production calendar: which days are work days. Saturdays and Sundays are days off;
    ''' the file work_calendar.txt in the given folder lists, per line, "yyyy-MM-dd H" for a holiday
    ''' on a weekday and "yyyy-MM-dd W" for a working weekend day, and "yyyy" alone for each year
    ''' it covers. For a year the file does not cover the answer is Nothing (Date.MinValue), and the
    ''' callers fall back to calendar days.
    ''' </summary>
    Public Class WorkCalendarManager
        Public Const CalendarFileName As String = "work_calendar.txt"

        Private ReadOnly _folder As String
        Private _loaded As Boolean
        Private ReadOnly _years As New HashSet(Of Integer)
        Private ReadOnly _holidays As New HashSet(Of Date)
        Private ReadOnly _workdays As New HashSet(Of Date)

        Public Sub New(folder As String)
            _folder = folder
        End Sub

        Private Sub Load()
            If _loaded Then Return
            _loaded = True
            If String.IsNullOrEmpty(_folder) Then Return
            Dim path = IO.Path.Combine(_folder, CalendarFileName)
            If Not File.Exists(path) Then Return
            For Each raw In File.ReadAllLines(path)
                Dim parts = raw.Trim().Split({" "c, vbTab(0)}, StringSplitOptions.RemoveEmptyEntries)
                If parts.Length = 0 OrElse parts(0).StartsWith("#") Then Continue For
                Dim year As Integer
                If parts.Length = 1 AndAlso Integer.TryParse(parts(0), year) Then
                    _years.Add(year)
                    Continue For
                End If
                Dim d As Date
                If parts.Length < 2 OrElse Not Date.TryParseExact(parts(0), "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, d) Then Continue For
                If parts(1).ToUpperInvariant() = "H" Then _holidays.Add(d) Else If parts(1).ToUpperInvariant() = "W" Then _workdays.Add(d)
            Next
        End Sub

        Private Function IsWorkDay(d As Date) As Boolean
            If _workdays.Contains(d) Then Return True
            If _holidays.Contains(d) Then Return False
            Return d.DayOfWeek <> DayOfWeek.Saturday AndAlso d.DayOfWeek <> DayOfWeek.Sunday
        End Function

        ''' <summary>The date count work days after (count &lt; 0: before) the given date.</summary>
        Private Function Shift(start As Date, count As Integer) As Date
            Load()
            Dim d = start.Date
            Dim stepDays = If(count < 0, -1, 1)
            Dim left = Math.Abs(count)
            While left > 0
                d = d.AddDays(stepDays)
                If Not _years.Contains(d.Year) Then Return Nothing
                If IsWorkDay(d) Then left -= 1
            End While
            If Not _years.Contains(d.Year) Then Return Nothing
            Return d
        End Function

        ''' <summary>
        ''' The first day of a period of work days that ends at the given date: with a negative
        ''' count, the work day that many work days before it.
        ''' </summary>
        Public Function GetFirstWorkDateForPeriod(start As Date, count As Integer) As Date
            Return Shift(start, count)
        End Function

        ''' <summary>The last day of a period of count work days that starts after the given date.</summary>
        Public Function GetLastWorkDateForPeriod(start As Date, count As Integer) As Date
            Return Shift(start, count)
        End Function
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.SharpUtils

    Public NotInheritable Class QuarterHelper
        Private Sub New()
        End Sub

        ''' <summary>
        ''' True while the reporting period that ends on periodEnd is still running (today is not
        ''' past its end), so its report is not due yet.
        ''' </summary>
        Public Shared Function IsDeadline(periodEnd As Date) As Boolean
            Return Date.Today <= periodEnd.Date
        End Function
    End Class

End Namespace
