' Kinds of person a request can be made for. Each member carries a string code equal to its
' number.
Imports GALRIRIX.AMA.Common.CS.DataMap

Public Enum AccessRequest
    <CodeAndDescription("1", "ЮЛ")> LegalPerson = 1
    <CodeAndDescription("2", "ИП")> Proprietorship = 2
    <CodeAndDescription("3", "ФЛ")> NaturalPerson = 3
End Enum
