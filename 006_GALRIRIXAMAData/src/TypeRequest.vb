' Kinds of request, numbered from zero so EGRUL is the default. Each has a lowercase code and a
' short label, and the three AFF kinds share one label.
Imports GALRIRIX.AMA.Common.CS.DataMap

Public Enum TypeRequest
    <CodeAndDescription("egrul", "ЕГРЮЛ")> EGRUL = 0
    <CodeAndDescription("egrip", "ЕГРИП")> EGRIP = 1
    <CodeAndDescription("bs", "БС")> BS = 2
    <CodeAndDescription("bbo", "ББО")> BBO = 3
    <CodeAndDescription("aff_fl", "АФФ")> AFF_FL = 4
    <CodeAndDescription("vf", "ВФ")> VF = 5
    <CodeAndDescription("aff_ul", "АФФ")> AFF_UL = 6
    <CodeAndDescription("aff_ip", "АФФ")> AFF_IP = 7
End Enum
