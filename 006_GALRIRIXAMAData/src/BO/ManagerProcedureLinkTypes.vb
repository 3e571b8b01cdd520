' Link kinds with no explicit values, so LawCourt is 0 and Rosreestr is 4.
Namespace BO
Public Enum ManagerProcedureLinkTypes
    LawCourt
    Newspaper
    RegistryOwner
    Declarant
    Rosreestr
End Enum
End Namespace
