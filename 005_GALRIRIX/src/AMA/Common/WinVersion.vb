' Identifies the running Windows release in two independent ways. GetWindowsVersion maps the
' platform, major, minor and build numbers from Environment.OSVersion onto the WindowsVersion enum
' and returns the value as an Integer. IsServer asks WMI for the operating system name and looks
' for the word for server in English or Russian.
Imports System.Management

Namespace AMA.Common
	Public Module WinVersion

		Public Function GetWindowsVersion() As Integer
			Dim osInfo As OperatingSystem = Environment.OSVersion
			Select Case osInfo.Platform
				Case PlatformID.Win32Windows
					' Version 4.10 with build 2222 gives Windows98SE (2); any other 4.10 build
					' gives Windows98 (1).
					Select Case osInfo.Version.Minor
						Case 0
							Return WindowsVersion.Windows95
						Case 10
							If osInfo.Version.Build = 2222 Then
								Return WindowsVersion.Windows98SE
							Else
								Return WindowsVersion.Windows98
							End If
						Case 90
							Return WindowsVersion.WindowsMe
					End Select
				Case PlatformID.Win32NT
					' A major version of 7 or above, such as 10, throws; an unlisted minor under
					' major 5 or 6, such as 6.3, falls through to the final Return.
					Select Case osInfo.Version.Major
						Case 3
							Return WindowsVersion.WindowsNT351
						Case 4
							Return WindowsVersion.WindowsNT40
						Case 5
							Select Case osInfo.Version.Minor
								Case 0
									Return WindowsVersion.Windows2000
								Case 1
									Return WindowsVersion.WindowsXP
								Case 2
									Return WindowsVersion.Windows2003
							End Select
						Case 6
							Select Case osInfo.Version.Minor
								Case 0
									Return WindowsVersion.WindowsVista
								Case 1
									Return WindowsVersion.WindowsSeven
								Case 2
									Return WindowsVersion.Windows8
							End Select
						Case Else
							Throw New Exception("Failed to determine Windows version")
					End Select
			End Select
			' Every case not matched above ends here with 0, which is also the number of
			' WindowsVersion.Windows95.
			osInfo = Nothing
			Return 0
		End Function

		Public Function IsServer() As Boolean
			' Each ManagementObject is disposed by its own Using. The first lower-cased name that
			' contains either word returns True; no results or no match return False.
			Using searcher As New ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
				Using results As ManagementObjectCollection = searcher.Get()
					For Each os As ManagementObject In results
						Using os
							Dim name As Object = os("Name")
							If name IsNot Nothing Then
								Dim text As String = name.ToString().ToLower()
								If text.Contains("server") Or text.Contains("сервер") Then
									Return True
								End If
							End If
						End Using
					Next
				End Using
			End Using
			Return False
		End Function

		Public Enum WindowsVersion As Integer
			Windows95 = 0
			Windows98 = 1
			Windows98SE = 2
			WindowsMe = 3
			WindowsNT351 = 4
			WindowsNT40 = 5
			Windows2000 = 6
			WindowsXP = 7
			Windows2003 = 8
			WindowsVista = 9
			WindowsSeven = 10
			Windows8 = 11
		End Enum
	End Module
End Namespace
