Namespace BO
    ''' <summary>An outcome booked from an EFRSB message: its payment date and sum.</summary>
    Public Class OutcomeAddedEventArgs
        Inherits EventArgs

        Public ReadOnly Property PaymentDate As Date
        Public ReadOnly Property Sum As Decimal

        Public Sub New(paymentDate As Date, sum As Decimal)
            Me.PaymentDate = paymentDate
            Me.Sum = sum
        End Sub
    End Class
End Namespace
