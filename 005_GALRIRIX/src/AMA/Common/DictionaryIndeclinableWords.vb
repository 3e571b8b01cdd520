' Holds a fixed list of words and phrases that are to stay unchanged, filled once per instance in
' the constructor.
Namespace AMA.Common
''' <summary>
''' Класс словаря неизменяемых слов
''' </summary>
Public Class DictionaryIndeclinableWords

    ''' <summary>
    ''' The array is public and writable, so callers can edit it. Entries mix upper case,
    ''' capitalised and lowercase words, plus one two-word phrase.
    ''' </summary>
    Public indeclinableWords() As String

    Public Sub New()
        ' An upper bound of 29 gives 30 slots, indices 0 to 29. A new entry needs this bound
        ' raised first, or assigning its index throws IndexOutOfRangeException.
        ReDim indeclinableWords(29)
        indeclinableWords(0) = "АС"
        indeclinableWords(1) = "ГИБДД"
        indeclinableWords(2) = "ГИМС"
        indeclinableWords(3) = "ИП"
        indeclinableWords(4) = "ИФНС"
        indeclinableWords(5) = "МИФНС"
        indeclinableWords(6) = "МВД"
        indeclinableWords(7) = "ОССП"
        indeclinableWords(8) = "ОУССП"
        indeclinableWords(9) = "ОУФССП"
        indeclinableWords(10) = "РАЙОНА"
        indeclinableWords(11) = "России"
        indeclinableWords(12) = "РТИ"
        indeclinableWords(13) = "ССП"
        indeclinableWords(14) = "УГИБДД"
        indeclinableWords(15) = "УМВД"
        indeclinableWords(16) = "УНЦУКУЛЬСКОГО"
        indeclinableWords(17) = "УССП"
        indeclinableWords(18) = "УФССП"
        indeclinableWords(19) = "ФССП"
        indeclinableWords(20) = "югра"
        indeclinableWords(21) = "югры"
        indeclinableWords(22) = "ЦККИ"
        indeclinableWords(23) = "ОГИБДД"
        indeclinableWords(24) = "Почта банк"
        indeclinableWords(25) = "ОСП"
        indeclinableWords(26) = "Чувашии"
        indeclinableWords(27) = "УФНС"
        indeclinableWords(28) = "Ведущих"
        indeclinableWords(29) = "ОСФР"
    End Sub

End Class
End Namespace
