' A yes/no question dialog that shows the given caption and message beside a painted question
' icon. It enlarges itself when the message is too wide for its label, and the button clicked sets
' DialogResult.
Imports System.Windows.Forms
Imports System.Drawing


Namespace AMA.Common
Public Class FormMessageBox
    Sub New(ByVal _nameForm As String, ByVal _message As String)
        InitializeComponent()
        Me.LblShowMessage.Text = _message
        Me.Text = _nameForm
        Dim g As Graphics = LblShowMessage.CreateGraphics()
        ' Resizing happens only when the unwrapped text is at least as wide as the label; shorter
        ' messages keep the designer layout.
        If CInt(g.MeasureString(LblShowMessage.Text, LblShowMessage.Font).Width) >= LblShowMessage.Width Then
            LblShowMessage.Padding = New Padding(0, 0, 30, 0)
            LblShowMessage.Width = (PnlWithIconAndText.Width) * 0.9
            Me.Width = (PnlWithIconAndText.Width) * 1.1
            ' The added height is the wrapped text's height at the new label width plus 20%, so 50
            ' pixels of text adds 60.
            Me.Height = (PnlWithIconAndText.Height) + CInt((g.MeasureString(LblShowMessage.Text, LblShowMessage.Font, LblShowMessage.Width).Height) * 1.2)
            Me.AutoSize = True
        End If
        g.Dispose()
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    End Sub
    Private Sub PictureBox1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles PctrBoxWithIcon.Paint
        e.Graphics.DrawIconUnstretched(System.Drawing.SystemIcons.Question, New Rectangle(New Point(23, 26), New Size(40, 40)))
    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        ' Setting DialogResult closes a form shown with ShowDialog and returns this value to the
        ' caller.
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        Me.DialogResult = DialogResult.No
    End Sub
End Class
End Namespace
