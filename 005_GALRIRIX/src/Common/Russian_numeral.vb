Namespace Common
    ''' <summary>
    ''' A Russian noun with its three plural forms (1 аргумент, 2 аргумента, 5 аргументов).
    ''' </summary>
    Public Class Russian_numeral
        Private ReadOnly _one As String
        Private ReadOnly _few As String
        Private ReadOnly _many As String

        Public Sub New(ByVal one As String, ByVal few As String, ByVal many As String)
            _one = one
            _few = few
            _many = many
        End Sub

        ''' <summary>The form that goes with the number n.</summary>
        Public Function numeral(ByVal n As Integer) As String
            Return AMA.Common.StringUtils.GetWordEnding(n, _one, _few, _many)
        End Function
    End Class
End Namespace
