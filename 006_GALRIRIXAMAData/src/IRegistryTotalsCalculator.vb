''' <summary>
''' Claim totals as of ToDate; Double sums can carry rounding error.
''' </summary>
Public Interface IRegistryTotalsCalculator
    Function GetTotalClaimSumOneCreditor(ByVal CreditorId As Guid, ByVal ToDate As DateTime) As Double
    Function GetTotalClaimSumAllCreditor(ByVal ToDate As DateTime) As Double
End Interface
