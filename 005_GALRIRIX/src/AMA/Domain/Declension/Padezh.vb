Namespace AMA.Domain.Declension
    ''' <summary>
    ''' Grammatical case. Callers spell the cases in several ways; each spelling is an alias of
    ''' one value (VB names are case-insensitive, so GENITIVE is Genitive).
    ''' </summary>
    Public Enum Padezh
        Undefined = 0

        Nominative = 1
        Именительный = Nominative
        ИменнойПадеж = Nominative
        Imenitelniy = Nominative
        Imenitelny = Nominative
        VoprosIsportitelj = Nominative

        Genitive = 2
        Родительный = Genitive
        РодительныйПадеж = Genitive
        Rodit = Genitive
        Roditelny = Genitive
        RoditelnoePadej = Genitive

        Dative = 3
        ДательныйПадеж = Dative
        Datel = Dative
        DativnoePadej = Dative

        Accusative = 4
        ВинительныйПадеж = Accusative

        Instrumental = 5
        Творительный = Instrumental
        ТворительныйПадеж = Instrumental
        TvoritelnyjPadej = Instrumental

        ''' <summary>Prepositional case with its preposition.</summary>
        Ablative = 6
        PREDLOJ = Ablative

        ''' <summary>Prepositional case without the preposition.</summary>
        AblativeWithoutPreposition = 7
    End Enum
End Namespace
