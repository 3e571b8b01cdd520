' Kinds of assembly, numbered from zero in declaration order.
Namespace BO
Public Enum AssemblyType
    Creditors = 0
    Builders = 1
    Committee = 2
    Worker = 3
    Developers = 4
End Enum
End Namespace
