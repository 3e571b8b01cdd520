' Statuses for a representative, each tagged with a string code identical to the member name and a
' Russian description.
Imports GALRIRIX.AMA.Common.CS.DataMap

Namespace BO
Public Enum StatusRepr
    ''' <summary>
    ''' custom is zero, so an unset value reads as the user-defined status.
    ''' </summary>
    <CodeAndDescriptionAttribute("custom", "Пользовательский статус")> custom = 0
    <CodeAndDescriptionAttribute("competitive_creditor", "Конкурсный кредитор")> competitive_creditor = 1
    <CodeAndDescriptionAttribute("authorized_body", "Уполномоченный орган")> authorized_body = 2
    <CodeAndDescriptionAttribute("party_debtor", "Представитель учредителей (участников) должника")> party_debtor = 3
    <CodeAndDescriptionAttribute("owner_debtor", "Представитель собственника имущества должника – унитарного предприятия")> owner_debtor = 4
    <CodeAndDescriptionAttribute("worker_debtor", "Представитель работников должника")> worker_debtor = 5
    <CodeAndDescriptionAttribute("SRO", "Представитель СРО")> SRO = 6
    <CodeAndDescriptionAttribute("body_control", "Представитель органа по контролю")> body_control = 7
    <CodeAndDescriptionAttribute("party_building", "Участник строительства")> party_building = 8
    <CodeAndDescriptionAttribute("creditor_assembly", "Представитель собрания кредиторов")> creditor_assembly = 9
    ''' <summary>
    ''' debtor_heir is last at 10, and the values run from 0 with no gaps, so a member added after
    ''' it would take 11.
    ''' </summary>
    <CodeAndDescriptionAttribute("debtor_heir", "Наследник")> debtor_heir = 10
End Enum
End Namespace
