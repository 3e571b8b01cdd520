' Shows an error dialog with the caller's message, the inner exception's message and a collapsible
' details box holding the time, the exception, and the app, OS and CLR versions, and writes that
' details text to the log when the form loads. The constructor shrinks the form by the details
' area's height, and the details checkbox adds or removes that same height. Closing returns OK
' when the send checkbox is ticked and Cancel otherwise.
Namespace AMA.Common
Public Class FormError
    Private Shared log As log4net.ILog = log4net.LogManager.GetLogger(GetType(FormError))
#Region " Конструкторы "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
#End Region

#Region " Создание окна ошибок "
    Dim exError As Exception
    Dim sError As String
    Dim detailsHeight As Integer
    Public Sub New(ByVal message As String, ByVal ex As Exception)
        Me.New()
        sError = message
        exError = ex
        Me.Text = "Ошибка — " & Application.ProductName
        ' Everything below the main panel plus an 8-pixel margin counts as details: a 400-pixel
        ' client area with a 200-pixel panel gives 192, so the form opens collapsed.
        detailsHeight = Me.ClientSize.Height - 8 - pnlMain.Height
        Me.Height = Me.Height - detailsHeight
    End Sub
#End Region

#Region " Закрытие окна "
    Private Sub CloseWithResult()
        ' A form shown with ShowDialog hands this result back to its caller.
        DialogResult = CType(IIf(cbSendError.Checked, Windows.Forms.DialogResult.OK, DialogResult.Cancel), DialogResult)
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        CloseWithResult()
    End Sub
#End Region

#Region " Показ ошибки "
    Private Sub frmError_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.Text = sError
        ' ex must not be Nothing, because Load reads it here and below.
        If (exError.InnerException IsNot Nothing) Then
            lblInnerMsg.Text = exError.InnerException.Message
        End If
        txtDetail.Text &= Now.ToString & ControlChars.NewLine
        txtDetail.Text &= exError.ToString & ControlChars.NewLine
        txtDetail.Text &= "App: " & Application.ProductName & " " & _
            Application.ProductVersion & ControlChars.NewLine
        txtDetail.Text &= "OS:  " & System.Environment.OSVersion.ToString() & ControlChars.NewLine
        txtDetail.Text &= "CLR: " & System.Environment.Version.ToString()
        ' The whole details text is logged, not only the exception.
        If log.IsErrorEnabled Then log.Error(Me.txtDetail.Text)

        Beep()
    End Sub
#End Region

#Region " Обеспечение анимации окна сведений "
    Private Sub chkDetails_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDetails.CheckedChanged
        ' Expanding gives back the height the constructor took away, so the details show whole;
        ' collapsing takes it again.
        Dim dY As Integer = detailsHeight
        If Not chkDetails.Checked Then dY = -dY
        Me.Height = Me.Height + dY
    End Sub
#End Region

End Class
End Namespace
