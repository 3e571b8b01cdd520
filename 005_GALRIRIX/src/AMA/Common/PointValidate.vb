' Turns the label green and removes its tooltip when valid, or red with ValidMessage as its
' tooltip; set ValidMessage before passing False.
Namespace AMA.Common
Public Class PointValidate

    Public ValidMessage As String = ""

    Public Sub ControlValidate(ByVal Validated As Boolean)
        If Validated = True Then
            Me.lblNotValid.ForeColor = Color.LimeGreen
            tipValidation.RemoveAll()
        Else
            Me.lblNotValid.ForeColor = Color.Red
            tipValidation.SetToolTip(lblNotValid, ValidMessage)
        End If
    End Sub
End Class
End Namespace
