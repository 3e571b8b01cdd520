Imports System.Text.RegularExpressions

Namespace AMA.Common
    ''' <summary>Program version read from a version string such as "6.400.3" or "2.3.11 beta".</summary>
    Public Class AMAVersion
        ''' <summary>The leading 2 to 4 numbers of the string, or Nothing when it starts with none.</summary>
        Public ReadOnly Version As Version

        Public Sub New(ByVal text As String)
            Dim m As Match = Regex.Match(If(text, ""), "^\s*\d+(\.\d+){1,3}")
            If m.Success Then Version = New Version(m.Value.Trim())
        End Sub
    End Class
End Namespace
