' States a registry row can be in, each tagged with a string code equal to its number and a
' Russian description.
Imports GALRIRIX.AMA.Common.CS.DataMap

Namespace BO
Public Enum RegistryRowState
    ''' <summary>
    ''' None is zero, so it is the default, and its description is only a dash.
    ''' </summary>
    <CodeAndDescriptionAttribute("0", "-")> None = 0
    <CodeAndDescriptionAttribute("1", "нет включенных требований")> NotIncluded = 1
    <CodeAndDescriptionAttribute("2", "все требования исключены")> Excluded = 2
    <CodeAndDescriptionAttribute("3", "архивная запись")> Archive = 3
    <CodeAndDescriptionAttribute("4", "перенесенная запись")> Moved = 4
End Enum
End Namespace
