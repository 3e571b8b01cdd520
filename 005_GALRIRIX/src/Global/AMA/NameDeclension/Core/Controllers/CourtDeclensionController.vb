Imports System.Text.RegularExpressions
Imports GALRIRIX.AMA.Domain.Declension

Namespace Global.AMA.NameDeclension.Core.Controllers
    ''' <summary>
    ''' Declension of court names: one or more adjectives and the word "суд", then the rest of the
    ''' name, which is already in its own case and stays as written ("Арбитражный суд Московской
    ''' области" → "Арбитражного суда Московской области").
    ''' </summary>
    Public Class CourtDeclensionController
        ' A court name in the nominative: adjectives, "суд", then the rest.
        Private Const NominativeCourt As String = "((?:[А-ЯЁа-яё]+(?:ый|ой|ий)\s+)+)суд\b"
        ' A court name already declined into another case, inside a longer text.
        Private Const DeclinedCourt As String = "(?:[А-ЯЁа-яё]+(?:ого|его|ому|ему|ым|им|ом|ем)\s+)+суд(?:а|у|ом|е)\b[^,;]*"

        ''' <summary>True when the whole text is a court name in the nominative.</summary>
        Public Shared Function CheckTextByPatterns(ByVal text As String, ByVal options As RegexOptions) As Boolean
            Return Regex.IsMatch(If(text, ""), "^\s*" & NominativeCourt, options)
        End Function

        ''' <summary>The court name declined into the case; the text after "суд" stays.</summary>
        Public Shared Function GetTextByFullText(ByVal text As String, ByVal p As Padezh) As String
            Return Regex.Replace(text, "^\s*" & NominativeCourt, Function(m) DeclineCourt(m, p), RegexOptions.IgnoreCase)
        End Function

        ''' <summary>
        ''' Puts {n} placeholders in place of the court names that are already declined, so they are
        ''' left as they are, and adds them to exceptions. When the text already holds placeholders
        ''' {0}…{k-1}, exceptions starts with those placeholders themselves, so that filling
        ''' exceptions in first gives them back for the second fill.
        ''' </summary>
        Public Shared Sub CourtExceptionsProcessing(ByRef text As String, ByVal exceptions As List(Of String))
            Dim held As Integer = 0
            While text.Contains("{" & held & "}")
                held += 1
            End While
            Dim found As New List(Of String)
            text = Regex.Replace(text, DeclinedCourt, Function(m)
                                                          found.Add(m.Value)
                                                          Return "{" & (held + found.Count - 1) & "}"
                                                      End Function, RegexOptions.IgnoreCase)
            If found.Count = 0 Then Return
            For i As Integer = 0 To held - 1
                exceptions.Add("{" & i & "}")
            Next
            exceptions.AddRange(found)
        End Sub

        ''' <summary>
        ''' Court names in the nominative inside the original text, if they came through the
        ''' word-by-word declension unchanged, are declined here as a whole. Names in quotes
        ''' (an organisation's own name) are left as they are.
        ''' </summary>
        Public Shared Function CourtCorrectionProcessing(ByVal original As String, ByVal text As String, ByVal p As Padezh) As String
            For Each m As Match In Regex.Matches(original, """[^""]*""|«[^»]*»|" & NominativeCourt, RegexOptions.IgnoreCase)
                If m.Groups(1).Success Then text = text.Replace(m.Value, DeclineCourt(m, p))
            Next
            Return text
        End Function

        Private Shared Function DeclineCourt(ByVal m As Match, ByVal p As Padezh) As String
            Dim adjectives As String = Regex.Replace(m.Groups(1).Value, "([А-ЯЁа-яё]+?)(ый|ой|ий)(\s+)",
                                                     Function(a) a.Groups(1).Value & AdjectiveEnding(a.Groups(2).Value, a.Groups(1).Value, p) & a.Groups(3).Value)
            Return adjectives & "суд" & NounEnding(p)
        End Function

        Private Shared Function NounEnding(ByVal p As Padezh) As String
            Select Case p
                Case Padezh.Genitive : Return "а"
                Case Padezh.Dative : Return "у"
                Case Padezh.Instrumental : Return "ом"
                Case Padezh.Ablative, Padezh.AblativeWithoutPreposition : Return "е"
                Case Else : Return ""
            End Select
        End Function

        ' Hard stems (-ый, -ой) take -ого/-ому/-ым/-ом; soft and hushing stems (-ий) take -его/-ему/-им/-ем,
        ' and after г, к, х -ий is hard (-ого/-ому/-им/-ом).
        Private Shared Function AdjectiveEnding(ByVal ending As String, ByVal stem As String, ByVal p As Padezh) As String
            Dim soft As Boolean = ending.ToLower() = "ий" AndAlso Not "гкх".Contains(Char.ToLower(stem(stem.Length - 1)))
            Dim afterGkh As Boolean = ending.ToLower() = "ий" AndAlso Not soft
            Select Case p
                Case Padezh.Genitive : Return If(soft, "его", "ого")
                Case Padezh.Dative : Return If(soft, "ему", "ому")
                Case Padezh.Instrumental : Return If(soft OrElse afterGkh, "им", "ым")
                Case Padezh.Ablative, Padezh.AblativeWithoutPreposition : Return If(soft, "ем", "ом")
                Case Else : Return ending
            End Select
        End Function
    End Class
End Namespace
