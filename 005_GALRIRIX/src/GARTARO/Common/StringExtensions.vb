' Appends a period unless the string already ends with one; null and empty strings come back
' unchanged.
Imports System.Runtime.CompilerServices

Namespace GARTARO.Common

Public Module StringExtensions
    <Extension()>
    Public Function EndWithDot(ByVal text As String) As String
        If String.IsNullOrEmpty(text) Then Return text
        If text.EndsWith(".") Then Return text
        Return text & "."
    End Function

End Module

End Namespace
