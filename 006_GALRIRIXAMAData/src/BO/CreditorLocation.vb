' Where a creditor is listed. All is zero, so it is also the default value.
Namespace BO
Public Enum CreditorLocation
    All = 0
    LivingQuarters = 1
    CurrentClaim = 2
    CreditorRegistry = 3
End Enum
End Namespace
