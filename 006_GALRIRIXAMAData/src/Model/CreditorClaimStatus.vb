Namespace Model
    ''' <summary>
    ''' Статусы требований кредитора
    ''' </summary>
    <Flags()>
    Public Enum CreditorClaimStatus

        ''' <summary>
        ''' Нет статуса
        ''' </summary>
        None = 0

        ''' <summary>
        ''' Перенесено
        ''' </summary>
        Moved = 1

        ''' <summary>
        ''' Снято
        ''' </summary>
        Archive = 2

        ''' <summary>
        ''' Исключено
        ''' </summary>
        Excluded = 4

    End Enum
End Namespace
