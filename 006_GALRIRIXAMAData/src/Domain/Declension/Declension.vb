Namespace Global.GALRIRIX.AMA.Domain.Declension

    ''' <summary>A value in the six Russian cases (Ablative: творительный).</summary>
    Public Class Declension(Of T)
        Public Property Nominative As T
        Public Property Genitive As T
        Public Property Dative As T
        Public Property Accusative As T
        Public Property Ablative As T
        Public Property Prepositional As T
    End Class

    ''' <summary>A person's last, first and middle name in one case.</summary>
    Public Class DeclensionFIO
        Public Property Lastname As String
        Public Property Firstname As String
        Public Property Middlename As String
    End Class

    ''' <summary>A person's name in all cases.</summary>
    Public Class DeclensionFIOInfo
        Inherits Declension(Of DeclensionFIO)
    End Class

End Namespace
