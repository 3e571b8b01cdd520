' Holds count and sum totals for a building registry. The two sums are exposed as currency
' strings, formatted on each read so they follow later changes to SumPaid and SumRest.
Imports GALRIRIX.AMA.Common

Public Class BuildingRegistrySummary
    Public CreditorCount As Integer
    Public ClaimCount As Integer
    Public SumPaid As Decimal
    Public SumRest As Decimal
    Public ExcludedClaimCount As Integer
    Public PaidOffClaimCount As Integer


    Public ReadOnly Property SumPaidStr As String
        Get
            Return Util.FormatCurrency(Me.SumPaid)
        End Get
    End Property

    Public ReadOnly Property SumRestStr As String
        Get
            Return Util.FormatCurrency(Me.SumRest)
        End Get
    End Property

End Class
