' Shows a MonthCalendar in a borderless form kept out of the taskbar, which the caller positions
' and reads back through Value. Picking a date or pressing Enter sets DialogResult to OK and
' closes the form. Escape or losing activation only closes it, so callers check DialogResult in
' FormClosed before reading Value.
Namespace GARTARO.Common

Friend Class MonthCalendarPopup
    Inherits Form

    Friend WithEvents m_Calendar As New System.Windows.Forms.MonthCalendar

    Public Sub New()
        Me.AutoScaleMode = Windows.Forms.AutoScaleMode.Inherit
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Me.FormBorderStyle = FormBorderStyle.None
        ControlBox = False
        Me.Controls.Add(m_Calendar)
        ' The form is sized to the calendar here and again on every calendar resize, because it
        ' has no border of its own.
        Me.Width = m_Calendar.Width
        Me.Height = m_Calendar.Height
        ' A one-day limit keeps SelectionStart as the single date that Value returns.
        m_Calendar.MaxSelectionCount = 1
    End Sub

    ''' <summary>
    ''' Clicking elsewhere deactivates the popup and closes it, acting as a cancel.
    ''' </summary>
    Protected Overrides Sub OnDeactivate(ByVal e As EventArgs)
        Me.Close()
    End Sub

    Private Sub m_Calendar_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_Calendar.SizeChanged
        Me.Width = m_Calendar.Width
        Me.Height = m_Calendar.Height
    End Sub

    ''' <summary>
    ''' Дата выбрана - сохраняем правильность её выбора
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub m_Calendar_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles m_Calendar.DateSelected
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Обращаем внимание на вводимый символ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub m_Calendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles m_Calendar.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

    Public Property Value() As Date
        Get
            Return m_Calendar.SelectionStart.Date
        End Get
        Set(ByVal value As Date)
            ' Setting both ends collapses the selection to the given day.
            m_Calendar.SelectionStart = value
            m_Calendar.SelectionEnd = value
        End Set
    End Property

End Class

End Namespace
