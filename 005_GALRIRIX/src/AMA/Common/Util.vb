' Static helpers that turn dates, GUIDs and objects into text and back, hash bytes, and protect
' strings in a reversible way. The date methods all go through Pattern, so formatting and parsing
' with the same DateFormat use the same layout. The parsing and decrypting methods return a fixed
' fallback (MinDate, Guid.Empty, "") instead of throwing. EncriptString and DecriptString work as
' a pair through a shared byte layout in which the IV comes first. The DPAPI pair only works for
' the Windows user who protected the string.
Imports System.Globalization
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml.Serialization

Namespace AMA.Common
    ''' <summary>Formatting, parsing, GUID, serialisation and string protection helpers.</summary>
    Public Class Util
        ''' <summary>Date layouts: 0 = dd.MM.yyyy.</summary>
        Public Enum DateFormat
            DDMMYYYY = 0
            DDMMYY = 1
            ShortDate = 2
            enLong = 3
        End Enum

        ''' <summary>"No date" sentinel.</summary>
        Public Shared ReadOnly MinDate As Date = New Date(1900, 1, 1)

        ' Key of EncriptString/DecriptString (reversible storage of the proxy password).
        Private Shared ReadOnly StringKey As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(GetType(Util).FullName))

        ''' <summary>
        ''' Unlisted values, including DDMMYYYY, fall through to Case Else and give "dd.MM.yyyy".
        ''' ShortDate and enLong follow the current culture, so their output differs between
        ''' machines.
        ''' </summary>
        Private Shared Function Pattern(ByVal format As DateFormat) As String
            Select Case format
                Case DateFormat.DDMMYY : Return "dd.MM.yy"
                Case DateFormat.ShortDate : Return CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
                Case DateFormat.enLong : Return CultureInfo.CurrentCulture.DateTimeFormat.LongDatePattern
                Case Else : Return "dd.MM.yyyy"
            End Select
        End Function

        Public Shared Function FormatCurrency(ByVal value As Decimal) As String
            Return StringUtils.FormatCurrency(value)
        End Function

        Public Shared Function GetDate(ByVal value As Date, Optional ByVal format As DateFormat = DateFormat.DDMMYYYY) As String
            Return value.ToString(Pattern(format))
        End Function

        Public Shared Function GetTime(ByVal value As Date) As String
            Return value.ToString("HH:mm")
        End Function

        ''' <summary>
        ''' A Nothing input becomes "", which never parses. Leading and trailing spaces are trimmed
        ''' before the exact match against the layout.
        ''' </summary>
        Public Shared Function IsDateString(ByVal s As String, Optional ByVal format As DateFormat = DateFormat.DDMMYYYY) As Boolean
            Dim d As Date
            Return Date.TryParseExact(If(s, "").Trim(), Pattern(format), CultureInfo.CurrentCulture, DateTimeStyles.None, d)
        End Function

        ''' <summary>The date in s, or MinDate when s holds none in that layout.</summary>
        Public Shared Function ParseDate(ByVal s As String, Optional ByVal format As DateFormat = DateFormat.DDMMYYYY) As Date
            Dim d As Date
            ' A string that really holds 01.01.1900 comes back the same as a failed parse, because
            ' both give MinDate.
            If Date.TryParseExact(If(s, "").Trim(), Pattern(format), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return d
            Return MinDate
        End Function

        ''' <summary>The name with the characters a file name may not hold replaced by "_".</summary>
        Public Shared Function NormalizeFileName(ByVal name As String) As String
            Dim sb As New StringBuilder(If(name, "").Trim())
            ' The extra separator and wildcard characters are replaced even where the platform
            ' list already has them; replacing one twice does no harm. Trimming happens first, so
            ' "  a:b?.txt " gives "a_b_.txt".
            For Each c As Char In Path.GetInvalidFileNameChars().Concat({"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c})
                sb.Replace(c, "_"c)
            Next
            Return sb.ToString()
        End Function

        Public Shared Function FormatGuid(ByVal value As Guid) As String
            ' The "B" format puts braces around the hyphenated form, for example
            ' {000000FF-0000-0000-0000-000000000000}.
            Return value.ToString("B").ToUpperInvariant()
        End Function

        ''' <summary>The GUID in s, or Guid.Empty.</summary>
        Public Shared Function ParseGuid(ByVal s As String) As Guid
            Dim g As Guid
            If Guid.TryParse(If(s, ""), g) Then Return g
            Return Guid.Empty
        End Function

        ''' <summary>1 gives {00000001-0000-0000-0000-000000000000}.</summary>
        Public Shared Function ConvertLongToGuid(ByVal value As Long) As Guid
            ' X8 pads to at least eight hex digits but does not cut longer values. 255 gives
            ' 000000FF. A negative value or one above &HFFFFFFFF gives more than eight digits, and
            ' then the Guid constructor throws.
            Return New Guid(String.Format("{0:X8}-0000-0000-0000-000000000000", value))
        End Function

        Public Shared Function ConvertGuidToInt(ByVal value As Guid) As Integer
            ' This reverses ConvertLongToGuid by reading the first eight hex digits as an Int32.
            ' Values above 7FFFFFFF wrap around to negative, so FFFFFFFF gives -1.
            Return Convert.ToInt32(value.ToString("N").Substring(0, 8), 16)
        End Function

        ''' <summary>MD5 of the bytes as lower-case hex.</summary>
        Public Shared Function MD5SUM(ByVal data As Byte()) As String
            Using md5 As MD5 = System.Security.Cryptography.MD5.Create()
                ' Each byte becomes two lower-case hex digits, so the 16-byte hash is 32
                ' characters long.
                Return String.Concat(md5.ComputeHash(data).Select(Function(b) b.ToString("x2")))
            End Using
        End Function

        Public Shared Function Object2String(ByVal value As Object, ByVal type As Type) As String
            Using w As New StringWriter()
                ' A new serializer is built for the given type on every call. The value must be of
                ' that type, or Serialize throws.
                Dim x As New XmlSerializer(type)
                x.Serialize(w, value)
                Return w.ToString()
            End Using
        End Function

        ''' <summary>
        ''' There is no catch here: malformed XML or XML of a different type reaches the caller as
        ''' an exception.
        ''' </summary>
        Public Shared Function String2Object(ByVal s As String, ByVal type As Type) As Object
            Using r As New StringReader(s)
                Return New XmlSerializer(type).Deserialize(r)
            End Using
        End Function

        Public Shared Function EncriptString(ByVal s As String) As String
            ' An empty input is returned as "" without encrypting it, and DecriptString also
            ' returns "" for it.
            If String.IsNullOrEmpty(s) Then Return ""
            Using aes As Aes = System.Security.Cryptography.Aes.Create()
                aes.Key = StringKey
                ' A fresh IV on each call means the same input gives different text every time.
                ' The 16-byte IV is stored at the front of the output so DecriptString can read it
                ' back.
                aes.GenerateIV()
                Dim plain As Byte() = Encoding.UTF8.GetBytes(s)
                Dim cipher As Byte() = aes.CreateEncryptor().TransformFinalBlock(plain, 0, plain.Length)
                Return Convert.ToBase64String(aes.IV.Concat(cipher).ToArray())
            End Using
        End Function

        ''' <summary>The string EncriptString protected, or "" when s is not such a string.</summary>
        Public Shared Function DecriptString(ByVal s As String) As String
            Try
                ' Bad Base64, data shorter than 16 bytes or a padding error all end in the catch
                ' below. Because of this, "" means either an empty original string or a failure.
                Dim data As Byte() = Convert.FromBase64String(s)
                Using aes As Aes = System.Security.Cryptography.Aes.Create()
                    aes.Key = StringKey
                    aes.IV = data.Take(16).ToArray()
                    Return Encoding.UTF8.GetString(aes.CreateDecryptor().TransformFinalBlock(data, 16, data.Length - 16))
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>Protects s for the current user (DPAPI).</summary>
        Public Shared Function EncriptionStringDPAPI(ByVal s As String) As String
            If String.IsNullOrEmpty(s) Then Return ""
            ' Scope is CurrentUser with no extra entropy, so only the same Windows user profile
            ' can unprotect the result.
            Return Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(s), Nothing, DataProtectionScope.CurrentUser))
        End Function

        Public Shared Function DecriptStringDPAPI(ByVal s As String) As String
            Try
                ' Bad Base64, or data protected by another user, is caught and gives "".
                Return Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(s), Nothing, DataProtectionScope.CurrentUser))
            Catch ex As Exception
                Return ""
            End Try
        End Function
    End Class
End Namespace
