''' <summary>
''' Registry parts and queues use separate ranges: registry queues 1–3 and 10, current queues 11–15
''' and out-of-registry queues 41–44, so no two queue values collide.
''' </summary>
Public Enum PartRegistry
    First = 1
    Second = 2
    Third = 3
    Fourth = 4
End Enum
Public Enum QueueRegistry
    First = 1
    Second = 2
    ThirdOrFourth = 3
    ThirdBuilding = 10
End Enum

Public Enum QueueOutOfRegistry
    First = 41
    Second = 42
    Third = 43
    Fourth = 44
End Enum

Public Enum QueueRegistryCur
    First = 11
    Second = 12
    Third = 13
    Fourth = 14
    Fifth = 15
End Enum
