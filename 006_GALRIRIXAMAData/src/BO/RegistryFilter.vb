' Filter for registry rows. All is zero and so is the default.
Namespace BO
Public Enum RegistryFilter
    All = 0
    ActiveOnly = 1
    ExcludeArchive = 2
End Enum
End Namespace
