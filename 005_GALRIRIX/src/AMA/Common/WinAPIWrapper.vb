' Turns the WinAPI declarations into single calls: deleting to the Recycle Bin, checking a folder
' for subfolders, opening a file through its association, reading and enabling UAC virtualization
' on a process token, and fetching stock icons with a System.Drawing fallback. Every native handle
' these methods open is released in a Finally block, so early returns and exceptions do not leak
' it.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Drawing
Imports System.Windows.Forms

Namespace AMA.Common
	Public NotInheritable Class WinAPIWrapper

		''' <summary>
		''' Success means only that SHFileOperation returned zero; fAnyOperationsAborted is not
		''' read.
		''' </summary>
		Public Shared Function DeleteToRecycleBin(ByVal FileName As String) As Boolean
			Dim fileOp As New WinAPI.SHFILEOPSTRUCT
			fileOp.hWnd = IntPtr.Zero
			fileOp.wFunc = WinAPI.FO_DELETE
			' This vbNullChar plus the terminator added by marshaling form the double null that
			' ends the pFrom list.
			fileOp.pFrom = FileName & vbNullChar
			fileOp.pTo = vbNullChar
			fileOp.fFlags = WinAPI.FOF_ALLOWUNDO Or WinAPI.FOF_NOCONFIRMATION
			fileOp.hNameMappings = IntPtr.Zero
			fileOp.lpszProgressTitle = Nothing
			Return WinAPI.SHFileOperation(fileOp) = 0
		End Function

		''' <summary>
		''' Returns True at the first directory entry other than . or ..; a missing folder makes
		''' FindFirstFile fail, and a folder holding only files ends the loop, both giving False.
		''' </summary>
		Public Shared Function HasSubfolders(ByVal FolderName As String) As Boolean
			Dim findData As New WinAPI.WIN32_FIND_DATA
			Dim handle As IntPtr = WinAPI.FindFirstFile(Path.Combine(FolderName, "*.*"), findData)
			If Not handle.Equals(New IntPtr(-1)) Then
				Try
					Do
						If findData.cFileName <> "." AndAlso findData.cFileName <> ".." AndAlso (findData.dwFileAttributes And WinAPI.FILE_ATTRIBUTE_DIRECTORY) <> 0 Then
							Return True
						End If
					Loop While WinAPI.FindNextFile(handle, findData)
					Return False
				Finally
					WinAPI.FindClose(handle)
				End Try
			Else
				Return False
			End If
		End Function

		Public Shared Sub ShellExecute(ByVal FileName As String)
			' Mono on Linux hands no file or address to the desktop; xdg-open does there.
			If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("xdg-open", """" & FileName & """") : Return
			' UseShellExecute is set explicitly so the file opens through its associated program
			' instead of being started as an executable.
			Process.Start(New ProcessStartInfo(FileName) With {.UseShellExecute = True})
		End Sub

		''' <summary>
		''' Reads one four-byte value for information class 24, with length serving as both buffer
		''' size and returned length; a nonzero value gives True, and a failed call throws with the
		''' last Win32 error code.
		''' </summary>
		Public Shared Function IsUACVirtualized(ByVal token As IntPtr) As Boolean
			Dim result As Boolean = False
			Dim length As Integer = 4
			Dim value As Integer = 0
			If Not WinAPI.GetTokenInformation(token, 24, value, length, length) Then
				Throw New Exception("Win32 error " & Marshal.GetLastWin32Error().ToString())
			End If
			If value <> 0 Then
				result = True
			End If
			Return result
		End Function

		''' <summary>
		''' Opens the current process token with access mask &amp;H2000000 and writes 1 for class
		''' 24. Returns False when the token cannot be opened; otherwise it returns
		''' SetTokenInformation's result and closes the token.
		''' </summary>
		Public Shared Function EnableUACVirtualized() As Boolean
			Dim token As IntPtr = IntPtr.Zero
			Dim value As Integer = 1
			If WinAPI.OpenProcessToken(WinAPI.GetCurrentProcess(), &H2000000, token) Then
				Try
					Return WinAPI.SetTokenInformation(token, 24UI, value, Marshal.SizeOf(value))
				Finally
					CloseHandle(token)
				End Try
			Else
				Return False
			End If
		End Function

		''' <summary>
		''' Covers Error, Warning, Information and Question, plus the MessageBoxIcon aliases that
		''' share their values. Any failure falls back to GetFallbackIcon, including a shell32
		''' without SHGetStockIconInfo. Any other value, such as None, throws inside the Try, is
		''' caught, and is thrown again by GetFallbackIcon.
		''' </summary>
		Public Shared Function GetSystemIcon(ByVal systemIcon As MessageBoxIcon) As Icon
			Try
				Dim info As New WinAPI.SHSTOCKICONINFO
				info.cbSize = CUInt(Marshal.SizeOf(GetType(WinAPI.SHSTOCKICONINFO)))
				Dim iconId As WinAPI.StockIconId = WinAPI.StockIconId.SIID_INFO
				Select Case systemIcon
					Case MessageBoxIcon.Error
						iconId = WinAPI.StockIconId.SIID_ERROR
					Case MessageBoxIcon.Warning
						iconId = WinAPI.StockIconId.SIID_WARNING
					Case MessageBoxIcon.Information
						iconId = WinAPI.StockIconId.SIID_INFO
					Case MessageBoxIcon.Question
						iconId = WinAPI.StockIconId.SIID_HELP
					Case Else
						Throw New NotSupportedException("Заданная иконка не поддерживается")
				End Select
				WinAPI.SHGetStockIconInfo(iconId, WinAPI.StockIconFlags.SHGSI_ICON, info)
				Try
					' Cloning gives the returned Icon its own copy, so destroying the shell's
					' handle in Finally leaves that copy usable.
					Return CType(Icon.FromHandle(info.hIcon).Clone(), Icon)
				Finally
					If Not info.hIcon.Equals(IntPtr.Zero) Then
						WinAPI.DestroyIcon(info.hIcon)
					End If
				End Try
			Catch ex As Exception
				Return GetFallbackIcon(systemIcon)
			End Try
		End Function

		''' <summary>
		''' Covers the same four cases with framework icons and throws for anything else.
		''' </summary>
		Private Shared Function GetFallbackIcon(ByVal systemIcon As MessageBoxIcon) As Icon
			Select Case systemIcon
				Case MessageBoxIcon.Error
					Return SystemIcons.Error
				Case MessageBoxIcon.Question
					Return SystemIcons.Question
				Case MessageBoxIcon.Warning
					Return SystemIcons.Warning
				Case MessageBoxIcon.Information
					Return SystemIcons.Information
				Case Else
					Throw New NotSupportedException("Заданная иконка не поддерживается")
			End Select
		End Function

		''' <summary>
		''' Inherits IsServerOS's rule that any failure reads as False.
		''' </summary>
		Public Shared Function IsWindowsServer() As Boolean
			Return WinAPI.IsServerOS()
		End Function

		<DllImport("kernel32.dll", SetLastError:=True)>
		Private Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
		End Function

		Private Sub New()
		End Sub
	End Class
End Namespace
