' Has the same members, values and codes as TypeRequest, but with longer descriptions. The three
' AFF kinds share one description, so only their code or value tells them apart.
Imports GALRIRIX.AMA.Common.CS.DataMap

Public Enum TypeRequestFull
    <CodeAndDescription("egrul", "Выписка ЕГРЮЛ")> EGRUL = 0
    <CodeAndDescription("egrip", "Выписка ЕГРИП")> EGRIP = 1
    <CodeAndDescription("bs", "Бизнес-справка")> BS = 2
    <CodeAndDescription("bbo", "Бухгалтерский баланс")> BBO = 3
    <CodeAndDescription("aff_fl", "Аффилированность")> AFF_FL = 4
    <CodeAndDescription("vf", "Верификация данных")> VF = 5
    <CodeAndDescription("aff_ul", "Аффилированность")> AFF_UL = 6
    <CodeAndDescription("aff_ip", "Аффилированность")> AFF_IP = 7
End Enum
