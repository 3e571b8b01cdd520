' Filter kinds, one per section of the data, numbered from zero without gaps.
Namespace BO
Public Enum AMAFilterTypes
    Deptors = 0
    Procedures = 1
    Activities = 2
    Contacts = 3
    ''' <summary>
    ''' The mail kinds take 4 through 9 and the registry kinds take 19 through 25, so related
    ''' filters sit in runs of consecutive values.
    ''' </summary>
    MailOut = 4
    MailRegistry = 5
    MailIn = 6
    MailAgreement = 7
    MailOrder = 8
    MailOther = 9
    MassaGroups = 10
    MassaAll = 11
    MassaDeptorsDebt = 12
    MassaDeptorsProperty = 13
    Finanaliz = 14
    AccountingAll = 15
    AccountingIncome = 16
    AccountingOutcome = 17
    AccountingSummary = 18
    RegistryClaim = 19
    RegistryCreditor = 20
    RegistryCurClaim = 21
    RegistryCurCreditor = 22
    RegistryBuildClaim = 23
    RegistryBuildCreditor = 24
    RegistryBuildObj = 25
    Assembly = 26
End Enum

End Namespace
