' Card states numbered from zero, so an unset value reads as Active.
Namespace BO
Public Enum CardStatus
    Active = 0
    Closed = 1
    Blocked = 2
End Enum
End Namespace
