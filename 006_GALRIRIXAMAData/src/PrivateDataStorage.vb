' Stores small application records as encrypted files: a storage record holding a version, a
' manager set and a flag set, a license JSON string, a contract number, and per-session marker
' files naming the machine and user. Each is UTF-8 text passed through Encryptor or Decryptor with
' TripleDes and the shared IV and KEY constants, then kept as Base64. Most paths sit under the
' user's application-data folder; the session markers sit in a session_access_db folder beside the
' configured ADBPath. A PrivateDataStorage instance loads on construction through InitStorage and
' saves through WriteStorage, and ToString and FromString define the XML layout both sides share.
' The other classes build a CRC32 support key from a name and date numbers, and gather BIOS,
' fixed-disk and OS details through WMI, with the detail and case depending on a MachineInfoLevel
' number.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Configuration
Imports System.Security.Cryptography
Imports System.Text
Imports System.Reflection
Imports log4net
Imports AMA.ServerLicense

''' <summary>
''' Instance members hold the decoded storage record; the Shared members read and write the separate
''' license, contract and session files.
''' </summary>
Friend Class PrivateDataStorage

    Private Shared _log As ILog = log4net.LogManager.GetLogger(GetType(PrivateDataStorage))

    ''' <summary>
    ''' Defaults here match ClearStorage, so a missing or unreadable storage file leaves version 0
    ''' and empty sets.
    ''' </summary>
    Private _Version As Integer = 0
    Private _Managers As ManagerSet = New ManagerSet
    Private _Flags As FlagSet = New FlagSet

    Private Const FILE_NAME As String = "info.txt"
    Private Const FILE_NAME_LICENSE As String = "info.dat"
    Private Const FILE_NAME_CONTRACT As String = "contract.txt"

    ''' <summary>
    ''' Every encrypting and decrypting method turns this same pair into UTF-8 bytes, so a file can
    ''' only be read back with the pair it was written with.
    ''' </summary>
    Private Const IV As String = "IV_VALUE"
    Private Const KEY As String = "KEY_PLACEHOLDER_24_BYTES"

    ''' <summary>
    ''' Shared, so one marker name serves the whole process. While it is empty,
    ''' StorageFileNameAccessDB combines the folder with an empty name and returns the folder path
    ''' itself.
    ''' </summary>
    Private Shared access_db_file As String = String.Empty

    Public Shared ReadOnly Property StorageFileNameOld As String
        Get
            ' Sits beside the running assembly rather than in the application-data folder.
            Return Path.Combine(Path.GetDirectoryName(GetType(PrivateDataStorage).Assembly.Location), FILE_NAME)
        End Get
    End Property

    Public Shared ReadOnly Property StorageFileName As String
        Get
            ' Only builds the path; the folder is not created here, so File.CreateText in the
            ' writers needs it to exist already.
            Return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA"),
                                FILE_NAME)
        End Get
    End Property

    Public Shared ReadOnly Property StorageDirectoryUpdate As String
        Get
            ' Reading this property creates the folder as a side effect.
            Dim dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA\Update")
            If Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
            Return dir
        End Get
    End Property

    Public Shared ReadOnly Property StorageFileNameContract As String
        Get
            Return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA"),
                                FILE_NAME_CONTRACT)
        End Get
    End Property

    Public Shared ReadOnly Property StorageFileNameLicense As String
        Get
            Return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA"),
                                FILE_NAME_LICENSE)
        End Get
    End Property

    Public Shared ReadOnly Property StorageFileNameAccessDB As String
        Get
            ' The session folder follows the database location. For an ADBPath of C:\data\base.mdb
            ' the marker path becomes C:\data\session_access_db\ followed by the GUID-based name.
            Dim session_dir As String = Path.GetDirectoryName(Global.GALRIRIX.AMA.Common.Settings.Instance.ADBPath) & "\session_access_db\"

            Dim s_access_db_file As String = Path.Combine(session_dir, access_db_file)

            If Not Directory.Exists(session_dir) Then Directory.CreateDirectory(session_dir)

            Return s_access_db_file
        End Get
    End Property

    ''' <summary>
    ''' Writes this process's marker holding MachineName and UserName as encrypted JSON. The name is
    ''' chosen once, so repeated calls overwrite the same file. Failures are only logged.
    ''' </summary>
    Public Shared Sub createSessionAccessDB()
        Try
            If access_db_file = String.Empty Then
                ' A random GUID keeps markers from different processes sharing one folder from
                ' colliding.
                access_db_file = String.Format("{0}.{1}", Guid.NewGuid(), "txt")
            End If

            'записываем информацию о компе
            Dim swSessionNameFile As StreamWriter
            ' CreateText truncates an existing marker of the same name.
            swSessionNameFile = File.CreateText(StorageFileNameAccessDB)
            Dim pc As String = Models.JsonFunctions.WriteToString(New Models.session_access_db() With {.pc_name = Environment.MachineName, .user_name = Environment.UserName})
            Dim fileEncrypt As Encryptor = New Encryptor(EncryptionAlgorithm.TripleDes)
            fileEncrypt.IV = Encoding.UTF8.GetBytes(IV)
            swSessionNameFile.Write(Convert.ToBase64String(fileEncrypt.Encrypt(Encoding.UTF8.GetBytes(pc), Encoding.UTF8.GetBytes(KEY))))

            swSessionNameFile.Flush()
            swSessionNameFile.Close()
        Catch ex As Exception
            _log.ErrorFormat("Ошибка при создании файла сессии бд: {0}", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads every file in the session folder, including markers written by other processes, and
    ''' returns one entry per file that decrypts and parses. The folder listing runs before the Try,
    ''' so an error there reaches the caller.
    ''' </summary>
    Public Shared Function readSessionAccessDB() As List(Of Models.session_access_db)
        Dim di = New DirectoryInfo(Path.GetDirectoryName(StorageFileNameAccessDB))
        Dim files = di.GetFiles()


        Dim strAccessDB As New List(Of Models.session_access_db)


        Try
            If files.Count > 0 Then
                For Each file As FileInfo In files
                    ' A per-file Try means one unreadable file is logged and skipped without
                    ' losing the entries from the others.
                    Try
                    Dim acs_db As New Models.session_access_db
                    'Читаем информацию из файла
                    Dim sr As StreamReader = file.OpenText
                    Dim data As String = sr.ReadToEnd()
                    sr.Close()
                    Dim fileEnc As Decryptor = New Decryptor(EncryptionAlgorithm.TripleDes)
                    fileEnc.IV = Encoding.UTF8.GetBytes(IV)
                    acs_db = Models.JsonFunctions.ReadFromString(Of Models.session_access_db)(Encoding.UTF8.GetString(fileEnc.Decrypt(Convert.FromBase64String(data), Encoding.UTF8.GetBytes(KEY))))

                    strAccessDB.Add(acs_db)
                    Catch ex As Exception
                        _log.ErrorFormat("Ошибка при чтении файла сессии бд {0}: {1}", file.Name, ex.Message)
                    End Try
                Next
            End If

        Catch ex As Exception
            _log.ErrorFormat("Ошибка при чтении файлов сессии бд: {0}", ex.Message)
        End Try

        Return strAccessDB
    End Function

    ''' <summary>
    ''' Removes only the marker named by this process's access_db_file. Before createSessionAccessDB
    ''' has run, the path is the folder, which File.Exists does not report as a file, so nothing is
    ''' deleted.
    ''' </summary>
    Public Shared Sub deleteCurrentSessionAccessDB()
        Try
            If File.Exists(StorageFileNameAccessDB) Then
                File.Delete(StorageFileNameAccessDB)
            End If
        Catch ex As Exception
            _log.ErrorFormat("Ошибка при удалении файла сессии бд: {0}", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the license file with the encrypted JSON. There is no Catch, so I/O errors go to
    ''' the caller, and the Using block disposes the writer even then.
    ''' </summary>
    Public Shared Sub writeLicenseToFile(ByVal json As String)

        Using swLicenseFile As StreamWriter = File.CreateText(StorageFileNameLicense)
            Dim fileEncrypt As Encryptor = New Encryptor(EncryptionAlgorithm.TripleDes)
            fileEncrypt.IV = Encoding.UTF8.GetBytes(IV)
            swLicenseFile.Write(Convert.ToBase64String(fileEncrypt.Encrypt(Encoding.UTF8.GetBytes(json), Encoding.UTF8.GetBytes(KEY))))
        End Using

    End Sub

    ''' <summary>
    ''' Returns the decrypted license text. With no Catch, a missing file or content that does not
    ''' decode as Base64 throws to the caller.
    ''' </summary>
    Public Shared Function readLicenseFromFile() As String
        Dim res As String = String.Empty
        Using sr As StreamReader = File.OpenText(StorageFileNameLicense)
            Dim data As String = sr.ReadToEnd()
            Dim fileEnc As Decryptor = New Decryptor(EncryptionAlgorithm.TripleDes)
            fileEnc.IV = Encoding.UTF8.GetBytes(IV)
            res = Encoding.UTF8.GetString(fileEnc.Decrypt(Convert.FromBase64String(data), Encoding.UTF8.GetBytes(KEY)))
        End Using
        Return res
    End Function

    ''' <summary>
    ''' Overwrites the contract file. Errors propagate to the caller.
    ''' </summary>
    Public Shared Sub writeContractNumber(ByVal contract As String)

        Dim swContractFile As StreamWriter
        swContractFile = File.CreateText(StorageFileNameContract)
        Dim fileEncrypt As Encryptor = New Encryptor(EncryptionAlgorithm.TripleDes)
        fileEncrypt.IV = Encoding.UTF8.GetBytes(IV)
        swContractFile.Write(Convert.ToBase64String(fileEncrypt.Encrypt(Encoding.UTF8.GetBytes(contract), Encoding.UTF8.GetBytes(KEY))))

        swContractFile.Flush()
        swContractFile.Close()

    End Sub
    ''' <summary>
    ''' Any failure, including a missing file, yields an empty string, so callers cannot tell an
    ''' absent file from an unreadable one.
    ''' </summary>
    Public Shared Function readContractNumber() As String
        Dim res As String = String.Empty
        Try
            Dim sr As StreamReader = File.OpenText(StorageFileNameContract)
            Dim data As String = sr.ReadToEnd()
            sr.Close()
            Dim fileEnc As Decryptor = New Decryptor(EncryptionAlgorithm.TripleDes)
            fileEnc.IV = Encoding.UTF8.GetBytes(IV)
            res = Encoding.UTF8.GetString(fileEnc.Decrypt(Convert.FromBase64String(data), Encoding.UTF8.GetBytes(KEY)))
        Catch ex As Exception

        End Try
        Return res
    End Function

    ''' <summary>
    ''' Deletes the storage, contract and license files in that order inside one Try, so an error on
    ''' one skips the remaining deletions without any report.
    ''' </summary>
    Public Shared Sub deleteLicenseFiles()
        Try
            If My.Computer.FileSystem.FileExists(StorageFileName) Then
                My.Computer.FileSystem.DeleteFile(StorageFileName)
            End If
            If My.Computer.FileSystem.FileExists(StorageFileNameContract) Then
                My.Computer.FileSystem.DeleteFile(StorageFileNameContract)
            End If
            If My.Computer.FileSystem.FileExists(StorageFileNameLicense) Then
                My.Computer.FileSystem.DeleteFile(StorageFileNameLicense)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public ReadOnly Property Version As Integer
        Get
            Return _Version
        End Get
    End Property

    Public ReadOnly Property Managers As ManagerSet
        Get
            Return _Managers
        End Get
    End Property

    Public ReadOnly Property Flags As FlagSet
        Get
            Return _Flags
        End Get
    End Property

    ''' <summary>
    ''' Loads from disk right away, so the file is read again each time an instance is built.
    ''' </summary>
    Public Sub New()
        InitStorage()
    End Sub

    ''' <summary>
    ''' Resets first so that, when the file is absent, the instance holds version 0 and empty sets.
    ''' </summary>
    Public Sub InitStorage()
        ClearStorage()
        Try
            If File.Exists(StorageFileName) Then
                Dim sr As StreamReader
                sr = File.OpenText(StorageFileName)
                Dim data As String
                data = sr.ReadToEnd()
                sr.Close()
                Dim fileEnc As Decryptor = New Decryptor(EncryptionAlgorithm.TripleDes)
                fileEnc.IV = Encoding.UTF8.GetBytes(IV)
                FromString(Encoding.UTF8.GetString(fileEnc.Decrypt(Convert.FromBase64String(data), Encoding.UTF8.GetBytes(KEY))))
            End If
        Catch ex As Exception
            ' Configuration errors pass through to the caller; every other failure falls back to
            ' an empty state.
            If TypeOf ex Is ConfigurationErrorsException Then Throw ex
            ClearStorage()
        End Try
    End Sub

    ''' <summary>
    ''' Encrypts the XML produced by ToString and overwrites the storage file. Errors propagate to
    ''' the caller.
    ''' </summary>
    Public Sub WriteStorage()

        Dim swStorageFile As StreamWriter
        swStorageFile = File.CreateText(StorageFileName)
        Dim fileEncrypt As Encryptor = New Encryptor(EncryptionAlgorithm.TripleDes)
        fileEncrypt.IV = Encoding.UTF8.GetBytes(IV)
        swStorageFile.Write(Convert.ToBase64String(fileEncrypt.Encrypt(Encoding.UTF8.GetBytes(ToString()), Encoding.UTF8.GetBytes(KEY))))

        swStorageFile.Flush()
        swStorageFile.Close()

    End Sub

    ''' <summary>
    ''' New set instances replace the old ones, so references earlier obtained from Managers or
    ''' Flags stop reflecting this storage.
    ''' </summary>
    Public Sub ClearStorage()
        _Version = 0
        _Managers = New ManagerSet
        _Flags = New FlagSet

    End Sub

    ''' <summary>
    ''' Produces the layout p containing v (the version), m (the manager XML) and f (the flag text).
    ''' With version 3 the output starts with &lt;p&gt;&lt;v&gt;3&lt;/v&gt;&lt;m&gt;. FromString
    ''' reads these elements back in the same order.
    ''' </summary>
    Public Overrides Function ToString() As String
        Try

            Dim memBuff As StringWriter = New StringWriter
            Dim xmlWriter As XmlTextWriter = New XmlTextWriter(memBuff)
            xmlWriter.WriteStartElement("p")
            xmlWriter.WriteElementString("v", CStr(_Version))
            xmlWriter.WriteStartElement("m")
            ' WriteRaw inserts the manager text unescaped, so it must already be well-formed XML
            ' for FromString to parse it.
            xmlWriter.WriteRaw(_Managers.ToString)
            xmlWriter.WriteEndElement()
            xmlWriter.WriteElementString("f", _Flags.ToString)
            xmlWriter.WriteEndElement()

            xmlWriter.Close()

            Return memBuff.ToString

        Catch ex As Exception
            ' On error the user sees a message box and an empty string is returned.
            DBCommon.ShowErrorBox(ex)
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Each read step expects the next element in the exact order ToString writes it. Any mismatch
    ''' drops into the Catch and empties the storage.
    ''' </summary>
    Private Sub FromString(ByVal s As String)
        Try

            Dim fm As New ManagerSet

            ' The Element fragment context lets the string be parsed as a bare fragment without an
            ' XML declaration.
            Dim xmlReader As XmlTextReader = New XmlTextReader(s, XmlNodeType.Element, Nothing)
            xmlReader.ReadStartElement("p")
            _Version = CInt(xmlReader.ReadElementString("v"))
            xmlReader.ReadStartElement("m")
            ' ReadOuterXml consumes one node and its subtree, so m must hold a single element for
            ' the following ReadEndElement to find the closing m tag.
            _Managers = ManagerSet.FromString(xmlReader.ReadOuterXml)
            xmlReader.ReadEndElement()
            _Flags = FlagSet.FromString(xmlReader.ReadElementString("f"))
            xmlReader.ReadEndElement()
            xmlReader.Close()

        Catch ex As Exception
            If TypeOf ex Is ConfigurationErrorsException Then Throw ex
            ClearStorage()
        End Try
    End Sub

End Class

Friend Class SupportKeyGen

    ''' <summary>
    ''' Uppercases the three names and joins them with D, M and Y markers; the Month argument
    ''' precedes Year in the text even though Year precedes Month in the parameters. Day 5, names
    ''' ab, cd and ef, Month 3 and Year 7 give "D5 AB CD EF M3 Y7". Encoding.Default is the system
    ''' ANSI code page, so keys for non-ASCII names depend on the machine's settings.
    ''' </summary>
    Public Shared Function Create(ByVal Day As Integer, ByVal LastName As String, ByVal FirstName As String, ByVal MiddleName As String, ByVal Year As Integer, ByVal Month As Integer) As String

        Dim s As String

        s = String.Format("D{0} {1} {2} {3} M{4} Y{5}", CStr(Day), LastName.ToUpper, FirstName.ToUpper, MiddleName.ToUpper, CStr(Month), CStr(Year))

        Dim Crc32 As New ICSharpCode.SharpZipLib.Checksum.Crc32
        Crc32.Update(System.Text.Encoding.Default.GetBytes(s))

        ' CRC32 is at most 4294967295, ten digits, so left padding with zeros always yields
        ' exactly ten characters.
        Return (Crc32.Value.ToString.PadLeft(10, "0"c))

    End Function

    Public Shared Function Format(ByVal key As String) As String
        ' Splits a ten-character key into 3-3-4 groups, so 0123456789 becomes 012-345-6789. A key
        ' shorter than ten characters makes Substring throw ArgumentOutOfRangeException.
        Return String.Format("{0}-{1}-{2}", key.Substring(0, 3), key.Substring(3, 3), key.Substring(6, 4))
    End Function

End Class

Friend Class WMI_BIOSInfo

    Private _Name As String = String.Empty
    Private _Caption As String = String.Empty
    Private _SerialNumber As String = String.Empty
    Private _SMBIOSBIOSVersion As String = String.Empty
    Private _SMBIOSMajorVersion As String = String.Empty
    Private _SMBIOSMinorVersion As String = String.Empty
    Private _Version As String = String.Empty

    ''' <summary>
    ''' If Win32_BIOS returns several instances, the last non-null value of each property wins, and
    ''' a property that is always null stays empty.
    ''' </summary>
    Public Sub New(ByVal MachineInfoLevel As Integer)
        Dim moSearcher As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_BIOS")
        Dim moOS As System.Management.ManagementObject
        For Each moOS In moSearcher.Get()
            If moOS("Name") IsNot Nothing Then _Name = moOS("Name").ToString()
            If moOS("Caption") IsNot Nothing Then _Caption = moOS("Caption").ToString()
            If moOS("SerialNumber") IsNot Nothing Then _SerialNumber = moOS("SerialNumber").ToString()
            If moOS("SMBIOSBIOSVersion") IsNot Nothing Then _SMBIOSBIOSVersion = moOS("SMBIOSBIOSVersion").ToString()
            If moOS("SMBIOSMajorVersion") IsNot Nothing Then _SMBIOSMajorVersion = moOS("SMBIOSMajorVersion").ToString()
            If moOS("SMBIOSMinorVersion") IsNot Nothing Then _SMBIOSMinorVersion = moOS("SMBIOSMinorVersion").ToString()
            If moOS("Version") IsNot Nothing Then _Version = moOS("Version").ToString()
        Next

        If MachineInfoLevel > 2 Then
            ' Above level 2, an empty serial or the placeholder text "System Serial Number" is
            ' replaced by the first non-null Win32_BaseBoard serial.
            If (String.IsNullOrEmpty(_SerialNumber)) Or (_SerialNumber = "System Serial Number") Then
                moSearcher = New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_BaseBoard")
                For Each moOS In moSearcher.Get()
                    If (moOS("SerialNumber") IsNot Nothing) AndAlso ((String.IsNullOrEmpty(_SerialNumber)) Or (_SerialNumber = "System Serial Number")) Then _SerialNumber = moOS("SerialNumber").ToString()
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the object from given values with no WMI query.
    ''' </summary>
    Public Sub New(ByVal AName As String, ByVal ACaption As String, ByVal ASerialNumber As String, ByVal ASMBIOSBIOSVersion As String, ByVal ASMBIOSMajorVersion As String, ByVal ASMBIOSMinorVersion As String, ByVal AVersion As String)
        _Name = AName
        _Caption = ACaption
        _SerialNumber = ASerialNumber
        _SMBIOSBIOSVersion = ASMBIOSBIOSVersion
        _SMBIOSMajorVersion = ASMBIOSMajorVersion
        _SMBIOSMinorVersion = ASMBIOSMinorVersion
        _Version = AVersion
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property Caption() As String
        Get
            Return _Caption
        End Get
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return _SerialNumber
        End Get
    End Property

    Public ReadOnly Property SMBIOSBIOSVersion() As String
        Get
            Return _SMBIOSBIOSVersion
        End Get
    End Property

    Public ReadOnly Property SMBIOSMajorVersion() As String
        Get
            Return _SMBIOSMajorVersion
        End Get
    End Property

    Public ReadOnly Property SMBIOSMinorVersion() As String
        Get
            Return _SMBIOSMinorVersion
        End Get
    End Property

    Public ReadOnly Property Version() As String
        Get
            Return _Version
        End Get
    End Property
End Class

''' <summary>
''' The two lists are filled together from Win32_DiskDrive, and indexers read them by position.
''' </summary>
Friend Class WMI_DiskDriveInfo

    Private _Models As New ArrayList
    Private _DeviceIDs As New ArrayList

    Public Sub New(ByVal MachineInfoLevel As Integer)
        ' Level 3 and above collects nothing, so DiskDriveCount is 0.
        If MachineInfoLevel < 3 Then
            Dim moSearcher As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            For Each mo As System.Management.ManagementObject In moSearcher.Get()
                If mo("MediaType") IsNot Nothing Then
                    ' Only drives whose MediaType contains "Fixed" are recorded.
                    If mo("MediaType").ToString().IndexOf("Fixed") >= 0 Then
                        ' From level 1 upward, models containing "USB" or "Removable" are left out
                        ' of the model list; level 0 records every model, with an empty string
                        ' when none is reported.
                        If MachineInfoLevel >= 1 Then
                            Dim S = mo("Model")
                            If S IsNot Nothing Then
                                If (S.ToString().IndexOf("USB") = -1) AndAlso (S.ToString().IndexOf("Removable") = -1) Then _Models.Add(S.ToString())
                            Else
                                _Models.Add(String.Empty)
                            End If
                        Else
                            _Models.Add(IIf(mo("Model") IsNot Nothing, mo("Model").ToString(), String.Empty))
                        End If
                        _DeviceIDs.Add(IIf(mo("DeviceID") IsNot Nothing, mo("DeviceID").ToString(), String.Empty))
                    End If
                End If
            Next
        End If
    End Sub

    Public Sub New(ByVal AModels As ArrayList, ByVal ADeviceIDs As ArrayList)
        _Models.AddRange(AModels)
        _DeviceIDs.AddRange(ADeviceIDs)
    End Sub

    Public ReadOnly Property DiskDriveCount As Integer
        Get
            ' The count comes from the model list alone.
            Return _Models.Count
        End Get
    End Property

    Default Public ReadOnly Property Model(ByVal i As Integer) As String
        Get
            Return CStr(_Models(i))
        End Get
    End Property

    Public ReadOnly Property DeviceID(ByVal i As Integer) As String
        Get
            Return CStr(_DeviceIDs(i))
        End Get
    End Property

End Class

Friend Class WMI_OSInfo

    Private _BootDevice As String = String.Empty
    Private _Name As String = String.Empty
    Private _InstallDate As DateTime
    Private _RegisteredUser As String = String.Empty
    Private _SerialNumber As String = String.Empty
    Private _SystemDirectory As String = String.Empty

    ''' <summary>
    ''' Name from Win32_OperatingSystem is pipe-separated. "Windows
    ''' X|C:\WINDOWS|\Device\Harddisk0\Partition1" with CSDVersion "SP1" becomes "Windows X
    ''' SP1|C:\WINDOWS|\Device\Harddisk0\Partition1", and from level 1 it is cut at the second pipe
    ''' to "Windows X SP1|C:\WINDOWS". Boot device is read only at level 0, install date, registered
    ''' user and system directory only below level 3, and from level 2 name, serial and system
    ''' directory are uppercased.
    ''' </summary>
    Public Sub New(ByVal MachineInfoLevel As Integer)
        Dim moSearcher As New System.Management.ManagementObjectSearcher("SELECT * FROM Win32_OperatingSystem")
        Dim moOS As System.Management.ManagementObject
        For Each moOS In moSearcher.Get()
            If moOS("Name") IsNot Nothing Then _Name = moOS("Name").ToString()
            If (moOS("CSDVersion") IsNot Nothing) AndAlso (moOS("CSDVersion").ToString() <> String.Empty) Then
                Dim i = _Name.IndexOf("|"c)
                ' The service-pack text goes before the first pipe so it joins the product name
                ' part.
                If i > -1 Then _Name = _Name.Insert(i, " " & moOS("CSDVersion").ToString())
            End If
            If MachineInfoLevel >= 1 Then
                Dim i = _Name.IndexOf("|"c)
                If (i > -1) AndAlso (i + 1 < _Name.Length) Then
                    Dim j = _Name.IndexOf("|"c, i + 1)
                    If j > -1 Then _Name = _Name.Substring(0, j)
                End If
            End If
            If moOS("SerialNumber") IsNot Nothing Then _SerialNumber = moOS("SerialNumber").ToString()
            If MachineInfoLevel < 3 Then
                If MachineInfoLevel < 1 Then
                    If moOS("BootDevice") IsNot Nothing Then _BootDevice = moOS("BootDevice").ToString()
                End If
                _InstallDate = DMTFtoDate(moOS("InstallDate").ToString())
                If moOS("RegisteredUser") IsNot Nothing Then _RegisteredUser = moOS("RegisteredUser").ToString()
                If moOS("SystemDirectory") IsNot Nothing Then _SystemDirectory = moOS("SystemDirectory").ToString()
            End If
            If MachineInfoLevel >= 2 Then
                _Name = _Name.ToUpper()
                _SerialNumber = _SerialNumber.ToUpper()
                _SystemDirectory = _SystemDirectory.ToUpper()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds the object from given values with no WMI query.
    ''' </summary>
    Public Sub New(ByVal ABootDevice As String, ByVal AName As String, ByVal AInstallDate As DateTime, ByVal ARegisteredUser As String, ByVal ASerialNumber As String, ByVal ASystemDirectory As String)
        _BootDevice = ABootDevice
        _Name = AName
        _InstallDate = AInstallDate
        _RegisteredUser = ARegisteredUser
        _SerialNumber = ASerialNumber
        _SystemDirectory = ASystemDirectory
    End Sub

    Public ReadOnly Property BootDevice() As String
        Get
            Return _BootDevice
        End Get
    End Property

    Public ReadOnly Property Name() As String
        Get
            Return _Name
        End Get
    End Property

    Public ReadOnly Property InstallDate() As DateTime
        Get
            Return _InstallDate
        End Get
    End Property

    Public ReadOnly Property RegisteredUser() As String
        Get
            Return _RegisteredUser
        End Get
    End Property

    Public ReadOnly Property SerialNumber() As String
        Get
            Return _SerialNumber
        End Get
    End Property

    Public ReadOnly Property SystemDirectory() As String
        Get
            Return _SystemDirectory
        End Get
    End Property

End Class

Friend Module WMIUtils

    ''' <summary>
    ''' DMTF datetimes begin with yyyyMMddHHmmss, followed by fractional seconds and a UTC offset.
    ''' Only the first 14 characters are parsed, so the offset is dropped, and a Nothing provider
    ''' means the current culture is used.
    ''' </summary>
    Public Function DMTFtoDate(ByVal s As String) As DateTime
        Return DateTime.ParseExact(s.Substring(0, 14), "yyyyMMddHHmmss", Nothing)
    End Function

End Module
