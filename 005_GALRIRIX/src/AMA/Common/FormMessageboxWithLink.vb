' A message dialog that draws the system information icon and closes with OK from its button or
' Ignore from its link, so callers can tell which one the user chose.
Namespace AMA.Common
Public Class FormMessageboxWithLink


    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link click returns Ignore, not OK.
        DialogResult = Windows.Forms.DialogResult.Ignore
        Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub pictureCustom_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictureCustom.Paint
        e.Graphics.DrawIcon(SystemIcons.Information, 0, 0)
    End Sub

End Class
End Namespace
