' A message dialog with an icon, a message and up to three buttons; the caller reads which button
' was chosen from CustomDialogResult. The constructor sizes the form, limits the message label's
' width, centres the label and icon vertically in Panel1, and lays out the two text buttons
' depending on whether Cancel is shown. Each click handler overwrites the stored result. The
' result starts as Cancel, so it still reads Cancel if no button was clicked. The icon is kept in
' a field and painted onto pictureCustom on each Paint.
Namespace AMA.Common
Public Class FormCustomDialog

    Private _formResults As CustomDialogResults
    Private ReadOnly _icon As Icon

    Public Enum CustomDialogResults
        Button1
        Button2
        Cancel
    End Enum

    Public Property CustomDialogResult As CustomDialogResults
        Get
            Return _formResults
        End Get
        Set(value As CustomDialogResults)
            _formResults = value
        End Set
    End Property

    ''' <summary>
    ''' ctor
    ''' </summary>
    ''' <param name="formText">заголовок формы</param>
    ''' <param name="messageText">сообщение на форме</param>
    ''' <param name="button1Text">Текст на кнопке1</param>
    ''' <param name="button2Text">Текст на кнопке2</param>
    ''' <param name="icon">Иконка предупреждения</param>
    ''' <param name="formWidth">Ширина формы</param>
    ''' <param name="formHeight">Высота формы</param>
    ''' <param name="showCancelButton">Флаг для отображения кнопки Отмена</param>
    ''' <param name="showButton1Text">Флаг для отображения кнопки текст1(отключать если нужно ровно по центру кнопку)</param>
    Public Sub New(formText As String, messageText As String, button1Text As String, button2Text As String, icon As Icon, Optional formWidth As Int32 = 0, Optional formHeight As Int32 = 0, Optional showCancelButton As Boolean = True, Optional showButton1Text As Boolean = True)

        InitializeComponent()

        Me.Text = formText
        ' A width or height of 0 (the default) or less keeps the designer size.
        If formWidth > 0 Then
            Me.Width = formWidth
        End If

        If formHeight > 0 Then
            Me.Height = formHeight
        End If

        ' The label may be at most as wide as the form minus the icon and a 45 px margin. A
        ' maximum height of 0 leaves the height unlimited. This must come after the form is
        ' resized so that the width is based on the final form width.
        lblCustomMessageText.MaximumSize = New Size(Me.Width - pictureCustom.Width - 45, 0)
        AutoScaleDimensions = New SizeF(96.0!, 96.0!)
        AutoScaleMode = AutoScaleMode.Dpi

        lblCustomMessageText.Text = messageText

        ' This must follow setting the text so the label's new height is used. For example, Panel1
        ' is 100 high and the label 30, so Y = 35.
        lblCustomMessageText.Location = New Point(lblCustomMessageText.Location.X, (Panel1.Height - lblCustomMessageText.Height) \ 2)

        btnText1.Text = button1Text
        btnText2.Text = button2Text

        _icon = icon

        ' The picture box takes the icon's own size because DrawDialogIcon paints the icon
        ' unscaled at the box origin.
        pictureCustom.Size = _icon.Size
        pictureCustom.Location = New Point(pictureCustom.Location.X, (Panel1.Height - pictureCustom.Height) \ 2)

        btnCancel.Visible = showCancelButton
        btnText1.Visible = showButton1Text

        If Not showCancelButton Then
            ' Without Cancel, btnText2 is set 12 px in from the panel's right edge and btnText1 12
            ' px to its left. With a 300 px panel and 75 px buttons, btnText2.X is 213 and
            ' btnText1.X is 126.
            Dim center As Integer = (panelWithButtons.Width - btnText2.Width - 12)
            btnText2.Location = New Point(center, btnText2.Location.Y)
            btnText1.Location = New Point(center - btnText1.Width - 12, btnText1.Location.Y)
        Else
            ' Otherwise btnText2 is placed 12 px to the right of btnText1's right edge.
            btnText2.Location = New Point(btnText1.Location.X + btnText1.Width + 12, btnText2.Location.Y)
        End If

        CustomDialogResult = CustomDialogResults.Cancel

    End Sub

    ''' <summary>
    ''' Converts a width given at 96 DPI into the control's current horizontal DPI. For example, at
    ''' DpiX 144 a width of 200 becomes 300. The Graphics object is disposed when the Using block
    ''' ends.
    ''' </summary>
    Public Shared Function GetMaxWidth(control As Control, width As Int32) As Int32

        Using graphics = control.CreateGraphics()
            Return CInt((graphics.DpiX / 96.0F) * CDbl(width))
        End Using

    End Function

    Public Sub SetButtonSelected(Optional selectedButton As CustomDialogResults = CustomDialogResults.Cancel)

        ' Button1 and Button2 move the focus to their button. Cancel, the default, leaves the
        ' focus unchanged.
        Select Case selectedButton
            Case CustomDialogResults.Button1
                btnText1.Select()
            Case CustomDialogResults.Button2
                btnText2.Select()
            Case Else

        End Select

    End Sub

    Private Sub btnText1_Click(sender As Object, e As EventArgs) Handles btnText1.Click
        CustomDialogResult = CustomDialogResults.Button1
    End Sub

    Private Sub btnText2_Click(sender As Object, e As EventArgs) Handles btnText2.Click
        CustomDialogResult = CustomDialogResults.Button2
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        CustomDialogResult = CustomDialogResults.Cancel
    End Sub

    ''' <summary>
    ''' Вывод иконки предупреждения на форму(correct only for icons with w/h 40x40)
    ''' </summary>
    Private Sub DrawDialogIcon(sender As Object, e As PaintEventArgs) Handles pictureCustom.Paint
        e.Graphics.DrawIcon(_icon, 0, 0)
    End Sub

End Class
End Namespace
