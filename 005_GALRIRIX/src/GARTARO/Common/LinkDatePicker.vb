Imports System.Globalization

Namespace GARTARO.Common

Public Class LinkDatePicker
    Inherits LinkLabel

    ' Private controls members
    Private WithEvents m_Popup As MonthCalendarPopup
    ' Private class members
    Private m_tDateTimeStyle As DateTimeStyles = DateTimeStyles.None
    ''' <summary>
    ''' Parsing in the Text setter uses this culture and DateFormat, so every text assigned must
    ''' match the format exactly.
    ''' </summary>
    Private m_cFormatProvider As CultureInfo = CultureInfo.InvariantCulture
    Private m_sDateFormat As String = "dd.MM.yyyy"
    ' Public class members
    Private m_sPrefixText As String = String.Empty
    Private m_sPostfixText As String = String.Empty
    ''' <summary>
    ''' Starts as today, with no time part.
    ''' </summary>
    Private m_dDateTime As Date = Date.Now.Date

    ''' <summary>
    ''' Формат даты при отображении в контроле LinkDatePicker
    ''' </summary>
    Public Property DateFormat() As String
        Get
            Return m_sDateFormat
        End Get
        Set(ByVal value As String)
            m_sDateFormat = value
        End Set
    End Property

    ''' <summary>
    ''' Текст (префикс), отображаемый перед датой
    ''' </summary>
    Public Property PrefixText() As String
        Get
            Return m_sPrefixText
        End Get
        Set(ByVal value As String)
            m_sPrefixText = value
            Update()
        End Set
    End Property

    ''' <summary>
    ''' Текст (постфикс) отображаемый после даты
    ''' </summary>
    Public Property PostfixText() As String
        Get
            Return m_sPostfixText
        End Get
        Set(ByVal value As String)
            m_sPostfixText = value
            Update()
        End Set
    End Property

    ''' <summary>
    ''' Дата из контрола
    ''' </summary>
    Public Property DateTimeVal() As Date
        Get
            ' The time part is always dropped.
            Return m_dDateTime.Date
        End Get
        Set(ByVal value As Date)
            m_dDateTime = value
            Update()
        End Set
    End Property

    ''' <summary>
    ''' Текст в контроле, состоящий из префикса, даты постфикса
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            ' The base text is never set directly. The date is parsed into DateTimeVal, whose
            ' setter rebuilds the text; text that holds no date leaves the date as it was.
            Dim parsed As Date
            If Date.TryParseExact(value, DateFormat, m_cFormatProvider, m_tDateTimeStyle, parsed) Then DateTimeVal = parsed
        End Set
    End Property

    Protected Overrides Sub OnLinkClicked(ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        MyBase.OnLinkClicked(e)
        dateEditClick()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        ' When the text no longer holds the formatted date, it is rebuilt. Update sets
        ' MyBase.Text, which comes back here with the date present and passes to the base handler.
        If Not Me.Text.Contains(DateTimeVal.ToString(DateFormat)) Then
            ' Date Changed to another date
            Update()
        Else
            MyBase.OnTextChanged(e)
        End If
    End Sub

    ''' <summary>
    ''' Inside this class Update names this method, not Control.Update.
    ''' </summary>
    Private Sub Update()
        MyBase.Text = String.Format("{0}{1}{2}", PrefixText, DateTimeVal.ToString(DateFormat), PostfixText)
        ' Only the date is clickable. Example: a 5-character prefix and "dd.MM.yyyy" give
        ' LinkArea(5, 10).
        Me.LinkArea = New LinkArea(PrefixText.Length, DateTimeVal.ToString(DateFormat).Length)
    End Sub

    Private Sub m_Popup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_Popup.FormClosed
        If Not m_Popup Is Nothing AndAlso m_Popup.DialogResult = DialogResult.OK Then
            ' Goes through the Text setter, so the date round-trips through DateFormat.
            Me.Text = m_Popup.Value.ToString(DateFormat)
        End If
        m_Popup = Nothing
    End Sub

    Private Sub dateEditClick()
        If m_Popup Is Nothing Then
            ' Display month calendar
            m_Popup = New MonthCalendarPopup
            ' Opens just below the label's left edge.
            m_Popup.DesktopLocation = Me.PointToScreen(New Point(0, Me.DisplayRectangle.Height))
            m_Popup.Visible = True
            m_Popup.Font = New Font(Me.Font, FontStyle.Regular)
            m_Popup.Value = Me.DateTimeVal
            m_Popup.Activate()
        Else
            m_Popup.Close()
        End If
    End Sub

End Class

End Namespace
