' Request progress states, each with a string code equal to its number; zero matches no member.
Imports GALRIRIX.AMA.Common.CS.DataMap

Public Enum StatusRequest
    <CodeAndDescription("1", "Готово")> SUCCESS = 1 'завершён
    <CodeAndDescription("2", "Выполняется")> PROCESSING = 2 'в процессе
    <CodeAndDescription("3", "Не найдено")> NOT_FOUND = 3 'не найдены
End Enum
