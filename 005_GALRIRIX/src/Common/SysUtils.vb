Imports Microsoft.Win32

Namespace Common
    ''' <summary>Values kept under HKEY_CURRENT_USER.</summary>
    Public Class SysUtils
        ''' <summary>The value as text, or "" when the key or the value is absent.</summary>
        Public Shared Function ReadFromHKCU(ByVal keyPath As String, ByVal name As String) As String
            Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyPath)
                If key Is Nothing Then Return ""
                Dim value As Object = key.GetValue(name)
                Return If(value Is Nothing, "", value.ToString())
            End Using
        End Function

        Public Shared Sub WriteToHKCU(ByVal keyPath As String, ByVal name As String, ByVal value As String)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyPath)
                key.SetValue(name, value)
            End Using
        End Sub
    End Class
End Namespace
