Namespace DS
    ''' <summary>Register queues by purpose; ResultCreditor is the current-payments queue 11.</summary>
    Public Enum RegistryQueueEnum As Byte
        ResultCreditor = 11
    End Enum

    ''' <summary>Register parts by purpose; CreditorRegistry is the creditor entry itself (part 0).</summary>
    Public Enum RegistryPartEnum As Byte
        CreditorRegistry = 0
    End Enum
End Namespace
