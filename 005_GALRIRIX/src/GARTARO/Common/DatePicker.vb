Namespace GARTARO.Common

Public Class DatePicker

    Private WithEvents m_Popup As MonthCalendarPopup
    Private m_DateFormat As Util.DateFormat = Util.DateFormat.ShortDate
    Public Event InsertDate(ByVal sdate As String, ByRef insert As Boolean)

    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.FixedHeight, False)
        ' The control may be sized freely, and the picker itself never takes focus.
        SetStyle(ControlStyles.FixedWidth, False)
        SetStyle(ControlStyles.Selectable, False)
    End Sub

    Private Sub ResizeImage()
        ' The icon is scaled to the picture box only on Load. Nearest-neighbour keeps its pixel
        ' edges sharp.
        Using bmp As Bitmap = CType(New Resources.ResourceManager(GetType(DatePicker)).GetObject("PictureBox1.Image"), Bitmap)
            Dim newBmp As Bitmap = New Bitmap(PictureBox1.Width, PictureBox1.Height)
            Using g As Graphics = Graphics.FromImage(newBmp)
                g.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                g.DrawImage(bmp, New Rectangle(Point.Empty, newBmp.Size))
                PictureBox1.Image = newBmp
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Targets the control one picker-width to the left, at mid height, in screen coordinates.
    ''' Returns Nothing when no child of the container is at that point.
    ''' </summary>
    Private Function GetAdjustableControl() As Control
        Dim p As Point = Me.PointToScreen(New Point(-Me.Width, Me.Height \ 2))
        If Me.Parent Is Nothing Then
            'GetChildAtPoint can only get direct descendants of the form
            Return Me.ParentForm.GetChildAtPoint(Me.ParentForm.PointToClient(p))
        Else
            Return Me.Parent.GetChildAtPoint(Me.Parent.PointToClient(p))
        End If
    End Function

    Private Shadows Function CanEditControl(ByVal c As Control) As Boolean
        If TypeOf c Is TextBox Then
            Return (Not CType(c, TextBox).ReadOnly) AndAlso c.Enabled
        Else
            Return c.Enabled
        End If
    End Function

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        'Only interact with the control if it is enabled and not readonly if 
        'it is a textbox.
        Dim c As Control = Me.GetAdjustableControl
        ' Nothing opens for an empty spot, a disabled control or a read-only TextBox.
        If c Is Nothing OrElse Not Me.CanEditControl(c) Then
            Return
        End If

        ' A second click while the popup is open closes it instead of opening another.
        If m_Popup Is Nothing Then
            ' Display month calendar
            m_Popup = New MonthCalendarPopup()
            ' The popup opens at the target's bottom-right corner.
            m_Popup.DesktopLocation = c.PointToScreen(New Point(c.DisplayRectangle.Width, c.DisplayRectangle.Height))
            m_Popup.Visible = True
            m_Popup.Font = New Font(c.Font, FontStyle.Regular)
            ' Text that does not parse in the current format leaves the calendar on its default
            ' date.
            If Util.IsDateString(c.Text, m_DateFormat) Then
                m_Popup.Value = Util.ParseDate(c.Text, m_DateFormat)
            End If
            m_Popup.Activate()
        Else
            m_Popup.Close()
        End If
    End Sub

    Private Sub m_Popup_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles m_Popup.FormClosed
        ' The target is looked up again, because it can change while the popup is open.
        If Not m_Popup Is Nothing AndAlso m_Popup.DialogResult = DialogResult.OK Then
            Dim c As Control = Me.GetAdjustableControl

            'Only interact with the control if it is enabled and not readonly if 
            'it is a textbox.
            If c IsNot Nothing AndAlso Me.CanEditControl(c) Then
                Dim sdate As String = Util.GetDate(m_Popup.Value, m_DateFormat), insert = True
                ' Handlers may set insert to False to keep the target's text unchanged. The date
                ' string follows m_DateFormat.
                RaiseEvent InsertDate(sdate, insert)
                If insert Then
                    c.Text = sdate
                End If

                c.Focus()
            End If
        End If
        ' Always cleared, so the next click opens a fresh popup.
        m_Popup = Nothing
    End Sub

    ' Свойство DateFormat, устанавливается из конструктора ОО
    ' Задает формат даты, который будет устанавливаться этой 
    ' функцией, {по формату, указанное в этом свойстве}
    Public Property DateFormat() As Util.DateFormat
        Get
            Return m_DateFormat
        End Get
        Set(ByVal Value As Util.DateFormat)
            m_DateFormat = Value
        End Set
    End Property

    Private Sub DatePicker1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ResizeImage()
    End Sub

End Class

End Namespace
