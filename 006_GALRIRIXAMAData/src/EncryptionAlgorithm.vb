''' <summary>
''' Four symmetric cipher choices, visible only inside this assembly and numbered from one, so zero
''' matches no member.
''' </summary>
Friend Enum EncryptionAlgorithm
    Des = 1
    Rc2 = 2
    Rijndael = 3
    TripleDes = 4
End Enum
