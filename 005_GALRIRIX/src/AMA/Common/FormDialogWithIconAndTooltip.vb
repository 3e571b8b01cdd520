' A fixed Yes/No/Cancel question dialog. It shows the given message, the system question icon and
' an explanatory tooltip on that icon. The result property starts as Cancel and each button's
' click handler overwrites it, so the caller reads Cancel unless Yes or No was clicked. The icon
' is stored at construction and painted onto PictureBox1 whenever that box repaints.
Namespace AMA.Common
Public Class FormDialogWithIconAndTooltip

    Private _formResults As DialogWithIconAndTooltipResults
    Private ReadOnly _icon As Icon

    Public Enum DialogWithIconAndTooltipResults
        ButtonYes
        ButtonNo
        Cancel
    End Enum

    Public Property DialogWithIconAndTooltipResult As DialogWithIconAndTooltipResults
        Get
            Return _formResults
        End Get
        Set(value As DialogWithIconAndTooltipResults)
            _formResults = value
        End Set
    End Property

    Public Sub New(messageText As String)

        InitializeComponent()

        Me.lblMessageInfo.Text = messageText
        Me._icon = SystemIcons.Question
        ' The box is sized to the icon because the Paint handler draws the icon unscaled at the
        ' origin.
        Me.PictureBox1.Size = _icon.Size
        ' The tooltip text is split across lines with CR LF pairs built from Chr(13) and Chr(10).
        Me.tooltipInfo.SetToolTip(Me.PictureBox1, "При расчете, сумма требований за каждый " & Chr(13) & Chr(10) & "месяц будет пропорциональна дням " & Chr(13) & Chr(10) & "действия договора в этих месяцах." & Chr(13) & Chr(10) & "Без расчета, сумма требований за каждый " & Chr(13) & Chr(10) & "месяц будет равна сумме вознаграждения.")
        DialogWithIconAndTooltipResult = DialogWithIconAndTooltipResults.Cancel

    End Sub

    Private Sub btnYes_Click(sender As System.Object, e As System.EventArgs) Handles btnYes.Click
        DialogWithIconAndTooltipResult = DialogWithIconAndTooltipResults.ButtonYes
    End Sub

    Private Sub btnNo_Click(sender As System.Object, e As System.EventArgs) Handles btnNo.Click
        DialogWithIconAndTooltipResult = DialogWithIconAndTooltipResults.ButtonNo
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        DialogWithIconAndTooltipResult = DialogWithIconAndTooltipResults.Cancel
    End Sub

    ''' <summary>
    ''' Вывод иконки предупреждения на форму(correct only for icons with w/h 40x40)
    ''' </summary>
    Private Sub DrawDialogIcon(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        e.Graphics.DrawIcon(_icon, 0, 0)
    End Sub

End Class
End Namespace
