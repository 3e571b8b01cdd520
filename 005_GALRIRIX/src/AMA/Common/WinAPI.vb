' Declares Win32 constants, structures and P/Invoke entry points for windows, files, the shell,
' help, process tokens and stock icons, plus two small Shared helpers. The class cannot be
' instantiated and holds only Shared members, constants and nested types. WinAPIWrapper builds its
' operations on these declarations: it fills the structures, calls the imports and releases the
' handles they return. Callers must follow the native ownership rules, which means closing find
' handles with FindClose and destroying shell icon handles with DestroyIcon.
Imports System.Text
Imports System.Runtime.InteropServices

Namespace AMA.Common
	Public NotInheritable Class WinAPI

		''' <summary>
		''' Message numbers for SendMessage's msg argument; the MK_ values below are the button and
		''' key flags that mouse messages carry in wParam.
		''' </summary>
		Public Const WM_TIMECHANGE As Integer = &H1E
		Public Const WM_LBUTTONDOWN As Integer = &H201
		Public Const WM_LBUTTONUP As Integer = &H202

		Public Const MK_LBUTTON As Integer = &H1
		Public Const MK_RBUTTON As Integer = &H2
		Public Const MK_SHIFT As Integer = &H4
		Public Const MK_CONTROL As Integer = &H8

		''' <summary>
		''' Show commands for ShowWindow's nCmdShow; SW_NORMAL, SW_MAXIMIZE and SW_MAX are
		''' equal-valued aliases of SW_SHOWNORMAL, SW_SHOWMAXIMIZED and SW_FORCEMINIMIZE.
		''' </summary>
		Public Const SW_HIDE As Integer = 0
		Public Const SW_SHOWNORMAL As Integer = 1
		Public Const SW_NORMAL As Integer = 1
		Public Const SW_SHOWMINIMIZED As Integer = 2
		Public Const SW_SHOWMAXIMIZED As Integer = 3
		Public Const SW_MAXIMIZE As Integer = 3
		Public Const SW_SHOWNOACTIVATE As Integer = 4
		Public Const SW_SHOW As Integer = 5
		Public Const SW_MINIMIZE As Integer = 6
		Public Const SW_SHOWMINNOACTIVE As Integer = 7
		Public Const SW_SHOWNA As Integer = 8
		Public Const SW_RESTORE As Integer = 9
		Public Const SW_SHOWDEFAULT As Integer = 10
		Public Const SW_FORCEMINIMIZE As Integer = 11
		Public Const SW_MAX As Integer = 11

		''' <summary>
		''' Attribute bits are combined with Or and tested with And, as HasSubfolders tests
		''' FILE_ATTRIBUTE_DIRECTORY.
		''' </summary>
		Public Const FILE_ATTRIBUTE_READONLY = &H1

		Public Const FILE_ATTRIBUTE_HIDDEN = &H2

		Public Const FILE_ATTRIBUTE_SYSTEM = &H4

		Public Const FILE_ATTRIBUTE_DIRECTORY = &H10

		Public Const FILE_ATTRIBUTE_ARCHIVE = &H20

		Public Const FILE_ATTRIBUTE_ENCRYPTED = &H4000

		Public Const FILE_ATTRIBUTE_NORMAL = &H80

		Public Const FILE_ATTRIBUTE_TEMPORARY = &H100

		Public Const FILE_ATTRIBUTE_SPARSE_FILE = &H200

		Public Const FILE_ATTRIBUTE_REPARSE_POINT = &H400

		Public Const FILE_ATTRIBUTE_COMPRESSED = &H800

		Public Const FILE_ATTRIBUTE_OFFLINE = &H1000

		Public Const FILE_ATTRIBUTE_NOT_CONTENT_INDEXED = &H2000

		''' <summary>
		''' SHGFI_LARGEICON is zero, so SHGetFileInfo returns a large icon unless SHGFI_SMALLICON is
		''' Or'ed in; an icon handle obtained with SHGFI_ICON must be freed with DestroyIcon.
		''' </summary>
		Public Const SHGFI_ICON = &H100

		Public Const SHGFI_SMALLICON = &H1

		Public Const SHGFI_LARGEICON = &H0

		''' <summary>
		''' Operation codes for SHFILEOPSTRUCT.wFunc.
		''' </summary>
		Public Const FO_COPY = &H2

		Public Const FO_DELETE = &H3

		Public Const FO_MOVE = &H1

		Public Const FO_RENAME = &H4

		''' <summary>
		''' Flags for SHFILEOPSTRUCT.fFlags; FOF_NOCONFIRMATION is written in decimal, 16 being
		''' &amp;H10.
		''' </summary>
		Public Const FOF_ALLOWUNDO = &H40

		Public Const FOF_FILESONLY = &H80

		Public Const FOF_NOCONFIRMATION = 16

		Public Const FOF_SILENT = &H4

		Public Const FOF_SIMPLEPROGRESS = &H100

		Private Const OS_ANYSERVER As Integer = 29

		<DllImport("USER32.DLL", EntryPoint:="SetForegroundWindow")>
		Public Shared Function SetForegroundWindow(ByVal hWnd As IntPtr) As Integer
		End Function

		<DllImport("USER32.DLL", EntryPoint:="ShowWindow")>
		Public Shared Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
		End Function

		<DllImport("USER32.DLL", EntryPoint:="BringWindowToTop")>
		Public Shared Function BringWindowToTop(ByVal hWnd As IntPtr) As Boolean
		End Function

		<DllImport("USER32.DLL", EntryPoint:="MessageBeep")>
		Public Shared Function MessageBeep(ByVal n As Integer) As Integer
		End Function

		<DllImport("kernel32.dll", EntryPoint:="GetVersionEx")>
		Public Shared Function GetVersionEx(ByRef osvi As OSVERSIONINFOEX) As Boolean
		End Function

		<DllImport("KERNEL32.DLL", EntryPoint:="GetUserDefaultLCID")>
		Public Shared Function GetUserDefaultLCID() As Integer
		End Function

		''' <summary>
		''' ExactSpelling binds the export name exactly as written, without trying A or W suffixes;
		''' each length argument is the character capacity of the StringBuilder before it.
		''' </summary>
		<DllImport("UXTHEME.DLL", EntryPoint:="GetCurrentThemeName", ExactSpelling:=True, CharSet:=CharSet.Unicode)>
		Public Shared Function GetCurrentThemeName(ByVal stringThemeName As StringBuilder, ByVal lengthThemeName As Integer, ByVal stringColorName As StringBuilder, ByVal lengthColorName As Integer, ByVal stringSizeName As StringBuilder, ByVal lengthSizeName As Integer) As Integer
		End Function

		''' <summary>
		''' EnumWindows calls the callback once per top-level window, passing the lParam given here,
		''' and stops as soon as the callback returns zero. Keep the delegate referenced until the
		''' call returns.
		''' </summary>
		<DllImport("USER32.DLL", EntryPoint:="EnumWindows")>
		Public Shared Function EnumWindows(ByVal lpEnumFunc As EnumWindowsCallback, ByVal lParam As Integer) As Integer
		End Function

		Public Delegate Function EnumWindowsCallback(ByVal hWnd As IntPtr, ByVal lParam As Integer) As Integer

		''' <summary>
		''' cch is the buffer size in characters, so create the StringBuilder with at least that
		''' capacity.
		''' </summary>
		<DllImport("USER32.DLL", EntryPoint:="GetClassName")>
		Public Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpString As StringBuilder, ByVal cch As Integer) As Integer
		End Function

		<DllImport("USER32.DLL", EntryPoint:="SendMessage")>
		Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Boolean
		End Function

		''' <summary>
		''' Icon.FromHandle does not take ownership of a shell icon handle, so the caller must still
		''' release it here, as GetSystemIcon does.
		''' </summary>
		<DllImport("USER32.DLL", EntryPoint:="DestroyIcon")>
		Public Shared Function DestroyIcon(ByVal hIcon As IntPtr) As Integer
		End Function

		<DllImport("hhctrl.ocx", EntryPoint:="HtmlHelp", CharSet:=CharSet.Auto)>
		Public Shared Function HTMLHelp(ByVal hWndCaller As IntPtr, ByVal pszFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
		End Function

		Public Enum HTMLHelpCommand As Integer
			HH_DISPLAY_TOPIC = &H0
			HH_DISPLAY_TOC = &H1
			HH_DISPLAY_INDEX = &H2
			HH_DISPLAY_SEARCH = &H3
			HH_HELP_CONTEXT = &HF
			HH_CLOSE_ALL = &H12
		End Enum

		''' <summary>
		''' Returns New IntPtr(-1) on failure; any other handle must be closed with FindClose once
		''' the FindNextFile loop ends.
		''' </summary>
		<DllImport("kernel32.dll", EntryPoint:="FindFirstFile", CharSet:=CharSet.Auto)>
		Public Shared Function FindFirstFile(ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As IntPtr
		End Function

		''' <summary>
		''' lpFindFileData is a raw pointer here, so the caller must supply unmanaged memory large
		''' enough for a WIN32_FIND_DATA.
		''' </summary>
		<DllImport("kernel32.dll", EntryPoint:="FindFirstFileEx")>
		Public Shared Function FindFirstFileEx(ByVal lpFileName As String, ByVal fInfoLevelId As FINDEX_INFO_LEVELS, ByVal lpFindFileData As IntPtr, ByVal fSearchOp As FINDEX_SEARCH_OPS, ByVal lpSearchFilter As IntPtr, _
		 ByVal dwAdditionalFlags As Integer) As IntPtr
		End Function

		Public Enum FINDEX_INFO_LEVELS As Integer
			FindExInfoStandard = 0
		End Enum

		Public Enum FINDEX_SEARCH_OPS As Integer
			FindExSearchNameMatch = 0
			FindExSearchLimitToDirectories = 1
			FindExSearchLimitToDevices = 2
		End Enum

		<DllImport("kernel32.dll", EntryPoint:="FindNextFile", CharSet:=CharSet.Auto)>
		Public Shared Function FindNextFile(ByVal hFindFile As IntPtr, ByRef lpFindFileData As WIN32_FIND_DATA) As Boolean
		End Function

		<DllImport("kernel32.dll", EntryPoint:="FindClose")>
		Public Shared Function FindClose(ByVal hFindFile As IntPtr) As Boolean
		End Function

		''' <summary>
		''' A nonzero return means success, and the three ByRef values then hold byte counts.
		''' </summary>
		<DllImport("kernel32.dll", EntryPoint:="GetDiskFreeSpaceEx")>
		Public Shared Function GetDiskFreeSpaceEx(ByVal lpDirectoryName As String, ByRef lpFreeBytesAvailable As Long, ByRef lpTotalNumberOfBytes As Long, ByRef lpTotalNumberOfFreeBytes As Long) As Integer
		End Function

		''' <summary>
		''' Declare Auto chooses the ANSI or Unicode export, whereas the plain Declare below
		''' marshals SHFileOperation's strings as ANSI.
		''' </summary>
		Public Declare Auto Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr
		Public Declare Function SHFileOperation Lib "shell32.dll" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

		<DllImport("shfolder.dll", EntryPoint:="SHGetFolderPath", CharSet:=CharSet.Auto)>
		Friend Shared Function SHGetFolderPath(ByVal hwndOwner As IntPtr, ByVal nFolder As Integer, ByVal hToken As IntPtr, ByVal dwFlags As Integer, ByVal pszPath As StringBuilder) As Integer
		End Function

		''' <summary>
		''' tokenInformation is a single ByRef Integer, so these two imports can only read or write
		''' information that fits in four bytes.
		''' </summary>
		<DllImport("advapi32.dll", EntryPoint:="GetTokenInformation")>
		Friend Shared Function GetTokenInformation(ByVal tokenHandle As IntPtr, ByVal tokenInformationClass As Integer, ByRef tokenInformation As Integer, ByVal tokenInformationLength As Integer, ByRef returnLength As Integer) As Boolean
		End Function

		<DllImport("advapi32.dll", EntryPoint:="SetTokenInformation")>
		Friend Shared Function SetTokenInformation(ByVal tokenHandle As IntPtr, ByVal tokenInformationClass As UInteger, ByRef tokenInformation As Integer, ByVal tokenInformationLength As Integer) As Boolean
		End Function

		<DllImport("advapi32", EntryPoint:="OpenProcessToken")>
		Friend Shared Function OpenProcessToken(ByVal processHandle As IntPtr, ByVal desiredAccess As Integer, ByRef tokenHandle As IntPtr) As Boolean
		End Function

		<DllImport("kernel32.dll", EntryPoint:="GetCurrentProcess")>
		Friend Shared Function GetCurrentProcess() As IntPtr
		End Function

		<DllImport("shell32.dll", EntryPoint:="SHGetStockIconInfo")>
		Friend Shared Function SHGetStockIconInfo(ByVal siid As StockIconId, ByVal uFlags As StockIconFlags, ByRef psii As SHSTOCKICONINFO) As Integer
		End Function

		''' <summary>
		''' Bound by export ordinal rather than by name; if the ordinal is missing, the first call
		''' throws, and IsServerOS catches that.
		''' </summary>
		<DllImport("shlwapi.dll", EntryPoint:="#437", SetLastError:=True)>
		Private Shared Function IsOS(ByVal dwOS As Integer) As Boolean
		End Function

		Private Sub New()
		End Sub

		''' <summary>
		''' Packs two 16-bit halves into one Integer; for example, MakeLong(3, 2) = 2 * 65536 + 3 =
		''' 131075.
		''' </summary>
		Public Shared Function MakeLong(ByVal LoWord As Integer, ByVal HiWord As Integer) As Integer
			Return HiWord * 65536 + LoWord
		End Function

		''' <summary>
		''' Uses a 260-character buffer with no owner window, token or flags; the HRESULT is
		''' ignored, so the caller receives whatever the buffer holds.
		''' </summary>
		Public Shared Function GetFolderPath(ByVal folder As Integer) As String
			Dim path As New StringBuilder(260)
			SHGetFolderPath(IntPtr.Zero, folder, IntPtr.Zero, 0, path)
			Return path.ToString()
		End Function

		''' <summary>
		''' Any exception from the native call turns into False, so a failed check reads as not a
		''' server.
		''' </summary>
		Friend Shared Function IsServerOS() As Boolean
			Try
				Return IsOS(OS_ANYSERVER)
			Catch ex As Exception
				Return False
			End Try
		End Function

		''' <summary>
		''' SHGSI_ICONLOCATION and SHGSI_LARGEICON are zero and add nothing when Or'ed, so large is
		''' the default size.
		''' </summary>
		Friend Enum StockIconFlags As UInteger
			SHGSI_ICONLOCATION = 0
			SHGSI_ICON = &H100
			SHGSI_SYSICONINDEX = &H4000
			SHGSI_LINKOVERLAY = &H8000
			SHGSI_SELECTED = &H10000
			SHGSI_LARGEICON = &H0
			SHGSI_SMALLICON = &H1
			SHGSI_SHELLICONSIZE = &H4
		End Enum

		''' <summary>
		''' cbSize must hold Marshal.SizeOf of this structure before the call; szPath is an inline
		''' 260-character buffer.
		''' </summary>
		<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)>
		Friend Structure SHSTOCKICONINFO
			Public cbSize As UInteger
			Public hIcon As IntPtr
			Public iSysImageIndex As Integer
			Public iIcon As Integer
			<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public szPath As String
		End Structure

		''' <summary>
		''' dwOSVersionInfoSize must be set to the structure's marshaled size before GetVersionEx;
		''' the fields stay in declaration order because VB structures are sequential by default.
		''' </summary>
		Public Structure OSVERSIONINFOEX
			Public dwOSVersionInfoSize As Integer
			Public dwMajorVersion As Integer
			Public dwMinorVersion As Integer
			Public dwBuildNumber As Integer
			Public dwPlatformId As Integer
			<MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> Public szCSDVersion As String
			Public wServicePackMajor As Short
			Public wServicePackMinor As Short
			Public wSuiteMask As Short
			Public wProductType As Byte
			Public wReserved As Byte
		End Structure

		Public Structure SHFILEINFO
			Public hIcon As IntPtr
			Public iIcon As Integer
			Public dwAttributes As Integer
			<MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=260)> Public szDisplayName As String
			<MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=80)> Public szTypeName As String
		End Structure

		''' <summary>
		''' pFrom and pTo are null-separated path lists that end with an extra null, which is why
		''' DeleteToRecycleBin appends vbNullChar.
		''' </summary>
		Public Structure SHFILEOPSTRUCT
			Public hWnd As IntPtr
			Public wFunc As Integer
			Public pFrom As String
			Public pTo As String
			Public fFlags As Integer
			Public fAnyOperationsAborted As Integer
			Public hNameMappings As IntPtr
			Public lpszProgressTitle As String
		End Structure

		<Serializable()>
		<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
		Public Structure WIN32_FIND_DATA
			Public dwFileAttributes As Integer
			Public ftCreationTime As System.Runtime.InteropServices.ComTypes.FILETIME
			Public ftLastAccessTime As System.Runtime.InteropServices.ComTypes.FILETIME
			Public ftLastWriteTime As System.Runtime.InteropServices.ComTypes.FILETIME
			Public nFileSizeHigh As Integer
			Public nFileSizeLow As Integer
			Public dwReserved0 As Integer
			Public dwReserved1 As Integer
			''' <summary>
			''' VBFixedString affects only VB file I/O; MarshalAs sets the inline sizes used for
			''' interop.
			''' </summary>
			<VBFixedString(260), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)> Public cFileName As String
			<VBFixedString(14), MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14)> Public cAlternate As String
		End Structure

		''' <summary>
		''' One stock icon for each MessageBoxIcon that GetSystemIcon supports.
		''' </summary>
		Friend Enum StockIconId As UInteger
			SIID_HELP = 23
			SIID_WARNING = 78
			SIID_INFO = 79
			SIID_ERROR = 80
		End Enum
	End Class
End Namespace
