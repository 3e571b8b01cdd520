Imports System.Globalization

Namespace Common
    ''' <summary>Parsing and formatting of plain values.</summary>
    Public Class StringUtil
        ''' <summary>The integer in s, or 0 when s holds none.</summary>
        Public Shared Function ParseInt(ByVal s As String) As Integer
            Dim result As Integer
            If Integer.TryParse(If(s, "").Trim(), result) Then Return result
            Return 0
        End Function

        ''' <summary>The Long in s, or 0 when s holds none.</summary>
        Public Shared Function CastStrToLong(ByVal s As String) As Long
            Dim result As Long
            If Long.TryParse(If(s, "").Trim(), result) Then Return result
            Return 0
        End Function

        Public Shared Function FormatDate(ByVal d As Date) As String
            Return d.ToString("dd.MM.yyyy", CultureInfo.InvariantCulture)
        End Function

        Public Shared Function FormatCurrency(ByVal value As Decimal) As String
            Return AMA.Common.StringUtils.FormatCurrency(value)
        End Function
    End Class
End Namespace
