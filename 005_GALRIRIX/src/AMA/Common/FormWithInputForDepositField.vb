' Dialog that asks for a deposit amount against a known sale total. OK is enabled only while the
' entered amount passes validation, and the accepted value is exposed in SummDeposit after OK.
Namespace AMA.Common
Public Class FormWithInputForDepositField

    Public SummDeposit As Double = 0
    Private _sumSale As Double = 0

    Sub New(ByVal sumSale As Double)
        Me.InitializeComponent()
        _sumSale = sumSale
    End Sub

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        Try
            Me.btnOk.Enabled = ValidateControls()
            Me.ActiveControl = tbSumm
        Catch ex As Exception
            Alert.ShowErrorBox(ex, Nothing)
            Me.Close()
            Return
        End Try

    End Sub

    Private Sub tbSumm_TextChanged(sender As Object, e As EventArgs) Handles tbSumm.TextChanged
        Me.btnOk.Enabled = ValidateControls()
    End Sub

    Public Function ValidateControls() As Boolean
        Dim vx As Validation.ValidationContext
        vx = New Validation.ValidationContext(Me.tipValidation)
        ' The accepted range runs from 0.1 to one cent below the sale total. With sumSale 100 the
        ' largest deposit is 99.99, so a full payment is refused.
        vx.ValidateCurrency(Me.tbSumm, 0.1, _sumSale - 0.01)
        Return vx.Validated
    End Function

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click

        ' An empty box leaves SummDeposit at 0.
        If Not String.IsNullOrEmpty(Me.tbSumm.Text) Then
            Me.SummDeposit = Convert.ToDouble(Me.tbSumm.Text)
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
End Class
End Namespace
