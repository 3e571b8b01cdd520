''' <summary>
''' Sums claim amounts up to a date, either for one creditor or for all of them, and repr_status
''' defaults to -1.
''' </summary>
Public Interface IRegistryTotalsCalculator
    Function GetTotalClaimSumOneCreditor(ByVal CreditorId As Guid, ByVal ToDate As DateTime, Optional ByVal repr_status As Long = -1) As Double
    Function GetTotalClaimSumAllCreditor(ByVal ToDate As DateTime, Optional ByVal repr_status As Long = -1) As Double
End Interface
