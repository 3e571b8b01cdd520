' Builds encrypted licence requests and reads the encrypted licence responses that come back.
' CreateCustomerPackage writes the product code, machine info and manager entries as XML, encrypts
' it with Triple DES under the customer key and returns Base64. ParseDeveloperPackage decrypts a
' response with the trial developer key, falls back to the regular key, and turns the result into
' a chain of LicenceResponse entries. StrongEncrypt then re-encrypts each entry's h payload
' locally and stores it in DevPkg. ValidateDeveloperPackage later undoes both layers of DevPkg and
' compares its hashes with this machine, product and manager, throwing on the first mismatch.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports GALRIRIX.AMA.Common

Friend Class DeveloperSink
  
    ''' <summary>
    ''' Each key and IV string is used directly as UTF-8 bytes, with no key derivation. The customer
    ''' pair encrypts outgoing requests, the developer pairs read responses, and the entropy pair
    ''' backs StrongEncrypt and StrongDecrypt on other OS versions. Changing any value makes data
    ''' written with the old value unreadable, and the byte lengths must fit Triple DES key and
    ''' block sizes.
    ''' </summary>
    Protected Shared ReadOnly Property CustomerKey As String
        Get
            Return "CUSTKEY_PLACEHOLDER_0004"
        End Get
    End Property

    Protected Shared ReadOnly Property CustomerIV As String
        Get
            Return "CUSTIV00"
        End Get
    End Property

    ''' <summary>
    ''' This key is tried second by ParseDeveloperPackage and ValidateDeveloperPackage, after
    ''' DeveloperKeyTrial. EncryptDeveloperPackage uses only this key.
    ''' </summary>
    Protected Friend Shared ReadOnly Property DeveloperKey As String
        Get
            Return "DEVKEY_PLACEHOLDER_00001"
        End Get
    End Property

    Private Shared ReadOnly Property DeveloperKeyTrial As String
        Get
            Return "DEVKEY_PLACEHOLDER_00002"
        End Get
    End Property

    Private Shared ReadOnly Property DeveloperIV As String
        Get
            Return "DEVIV_00"
        End Get
    End Property

    Private Shared ReadOnly Property AdditionalEntropy As String
        Get
            Return "ENTROPY_PLACEHOLDER"
        End Get
    End Property

    Private Shared ReadOnly Property EntropyKey As String
        Get
            Return "ENTKEY_PLACEHOLDER_00003"
        End Get
    End Property

    Private Shared ReadOnly Property EntropyIV As String
        Get
            Return "ENTIV_00"
        End Get
    End Property

    ''' <summary>
    ''' This is the detail level passed to GetMachineInfo for outgoing requests.
    ''' ValidateDeveloperPackage takes its own level argument, which shadows this property. The ci
    ''' check passes only when that level produces the same machine info text that was hashed into
    ''' the package.
    ''' </summary>
    Private Shared ReadOnly Property MachineInfoLevel As Integer
        Get
            Return 3
        End Get
    End Property

    ''' <summary>
    ''' Written as the v element of every customer package.
    ''' </summary>
    Private Shared ReadOnly Property RequestVersion As Integer
        Get
            Return 10
        End Get
    End Property

    ''' <summary>
    ''' With DeveloperKey, this reverses EncryptDeveloperPackage: Base64 decode, Triple DES decrypt
    ''' with DeveloperIV, then UTF-8 decode. A wrong key shows up as an exception here or later when
    ''' the XML is parsed.
    ''' </summary>
    Public Shared Function DecryptDeveloperPackage(ByVal CipherText As String, ByVal DevKey As String) As String
        Dim decryptor As New Decryptor(EncryptionAlgorithm.TripleDes)
        decryptor.IV = Encoding.UTF8.GetBytes(DeveloperIV)
        Return Encoding.UTF8.GetString(decryptor.Decrypt(Convert.FromBase64String(CipherText), Encoding.UTF8.GetBytes(DevKey)))
    End Function

    Public Shared Function StrongDecrypt(ByVal CipherText As String) As String
        Dim result As String
        ' The branch depends on the reported OS version, so a value must be decrypted under the
        ' same branch that encrypted it. Versions 6 through 10 use DataProtector with the machine
        ' store and AdditionalEntropy. Every other version uses Triple DES with the entropy key
        ' pair.
        Select Case WinVersion.GetWindowsVersion()
            Case 6 To 10
                result = Encoding.UTF8.GetString(New DataProtector(DataProtector.StoreKind.USE_MACHINE_STORE).Decrypt(Convert.FromBase64String(CipherText), Encoding.UTF8.GetBytes(AdditionalEntropy)))
            Case Else
                Dim decryptor As New Decryptor(EncryptionAlgorithm.TripleDes)
                decryptor.IV = Encoding.UTF8.GetBytes(EntropyIV)
                result = Encoding.UTF8.GetString(decryptor.Decrypt(Convert.FromBase64String(CipherText), Encoding.UTF8.GetBytes(EntropyKey)))
        End Select
        Return result
    End Function

    Public Shared Function StrongEncrypt(ByVal Value As String) As String
        Dim result As String
        Select Case WinVersion.GetWindowsVersion()
            Case 6 To 10
                result = Convert.ToBase64String(New DataProtector(DataProtector.StoreKind.USE_MACHINE_STORE).Encrypt(Encoding.UTF8.GetBytes(Value), Encoding.ASCII.GetBytes(AdditionalEntropy)))
            Case Else
                Dim enc As New Encryptor(EncryptionAlgorithm.TripleDes)
                enc.IV = Encoding.UTF8.GetBytes(EntropyIV)
                result = Convert.ToBase64String(enc.Encrypt(Encoding.UTF8.GetBytes(Value), Encoding.UTF8.GetBytes(EntropyKey)))
        End Select
        Return result
    End Function

    Public Shared Function CreateCustomerPackage(ByVal mp As ManagerProperties) As String
        ' Wraps a single manager in a one-item list so both overloads produce the same package
        ' layout.
        Return CreateCustomerPackage(New ArrayList() From {mp})
    End Function

    ''' <summary>
    ''' Produces a c-pkg element containing v, pc, ci and an m element. The m element's cnt
    ''' attribute holds the list size, followed by one mi element per manager; for example, two
    ''' managers give cnt 2 and two mi elements. Machine info is written raw, so its text must
    ''' already be valid XML content, while manager entries are escaped by WriteElementString.
    ''' </summary>
    Public Shared Function CreateCustomerPackage(ByVal list As ArrayList) As String
        Dim sWriter As New StringWriter()
        Dim xWriter As New XmlTextWriter(sWriter)

        xWriter.WriteStartElement("c-pkg")
        xWriter.WriteElementString("v", RequestVersion.ToString())
        xWriter.WriteElementString("pc", LicenceContext.GetProductCode())

        xWriter.WriteStartElement("ci")
        xWriter.WriteRaw(LicenceContext.GetMachineInfo(MachineInfoLevel).ToString())
        xWriter.WriteEndElement()

        xWriter.WriteStartElement("m")
        xWriter.WriteAttributeString("cnt", CStr(list.Count))

        For Each mp As ManagerProperties In list
            xWriter.WriteElementString("mi", mp.ToString())
        Next

        xWriter.WriteEndElement()
        xWriter.WriteEndElement()
        ' Closing the writer completes the document in sWriter before it is encrypted.
        xWriter.Close()

        Dim Encryptor As New Encryptor(EncryptionAlgorithm.TripleDes) With {
            .IV = Encoding.UTF8.GetBytes(CustomerIV)
        }
        Return Convert.ToBase64String(Encryptor.Encrypt(Encoding.UTF8.GetBytes(sWriter.ToString()), Encoding.UTF8.GetBytes(CustomerKey)))
    End Function

    ''' <summary>
    ''' Any exception under the trial key, from decryption or from parsing, triggers a second
    ''' attempt with DeveloperKey. If that attempt also fails, its exception reaches the caller.
    ''' </summary>
    Public Shared Function ParseDeveloperPackage(ByVal CipherText As String) As LicenceResponse
        Try
            Return ParseDeveloperPackageInner(CipherText, DeveloperKeyTrial)
        Catch ex As Exception
            Return ParseDeveloperPackageInner(CipherText, DeveloperKey)
        End Try
    End Function

    ''' <summary>
    ''' Returns the head of a linked list: result itself is the first entry and later entries hang
    ''' off NextItem. Version 2 carries one entry directly under d-pkg. Version 3 and above carry an
    ''' ms element whose cnt attribute gives the number of m entries. Lower versions read only v, so
    ''' the rest of d-pkg must be empty.
    ''' </summary>
    Public Shared Function ParseDeveloperPackageInner(ByVal CipherText As String, ByVal DevKey As String) As LicenceResponse
        Dim result As New LicenceResponse

        Dim mainlr As LicenceResponse = Nothing
        Dim reader As New XmlTextReader(DecryptDeveloperPackage(CipherText, DevKey), XmlNodeType.Element, Nothing)

        reader.ReadStartElement("d-pkg")

        Dim ResponseVersion As Integer = CInt(reader.ReadElementString("v"))
        result.ResponseVersion = ResponseVersion

        If result.ResponseVersion = 2 Then
            result.RegistrarName = Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadElementString("n")))
            ' The h payload stays encrypted under the developer key and is wrapped again by
            ' StrongEncrypt. ValidateDeveloperPackage removes the two layers in reverse order.
            result.DevPkg = StrongEncrypt(reader.ReadElementString("h"))

            reader.ReadStartElement("p")
            ' Dates are interpreted as local time.
            result.InitDate = XmlConvert.ToDateTime(reader.ReadElementString("i_d"), XmlDateTimeSerializationMode.Local)
            result.KeyDate = XmlConvert.ToDateTime(reader.ReadElementString("k_d"), XmlDateTimeSerializationMode.Local)
            reader.ReadEndElement()

        ElseIf result.ResponseVersion >= 3 Then

            ' When ms is absent, no entries are read and result carries only ResponseVersion.
            If reader.Name = "ms" Then
                ' cnt is read while still on the start tag. MoveToElement returns the reader to ms
                ' so that ReadStartElement can consume it. A cnt of 0 produces no entries.
                reader.MoveToAttribute("cnt")
                reader.ReadAttributeValue()
                Dim len As Integer = CInt(reader.Value)
                reader.MoveToElement()
                reader.ReadStartElement("ms")

                Dim first As Boolean = True
                ' The first pass fills result itself, and each later pass appends a new
                ' LicenceResponse and moves mainlr to it, so entries keep document order.
                While len > 0
                    If first Then
                        mainlr = result
                        first = False
                    Else
                        mainlr.NextItem = New LicenceResponse()
                        mainlr = mainlr.NextItem
                    End If

                    mainlr.ResponseVersion = ResponseVersion

                    reader.ReadStartElement("m")
                    mainlr.RegistrarName = Encoding.UTF8.GetString(Convert.FromBase64String(reader.ReadElementString("n")))
                    mainlr.DevPkg = StrongEncrypt(reader.ReadElementString("h"))

                    reader.ReadStartElement("p")
                    mainlr.InitDate = XmlConvert.ToDateTime(reader.ReadElementString("i_d"), XmlDateTimeSerializationMode.Local)
                    mainlr.KeyDate = XmlConvert.ToDateTime(reader.ReadElementString("k_d"), XmlDateTimeSerializationMode.Local)
                    ' s_d, m_d, t_c and c_n are optional and must follow k_d in this order. If one
                    ' is missing or cannot be parsed, its exception is swallowed: SupportKeyDate
                    ' falls back to LicenceInfo.Never, and the other fields keep their default
                    ' values.
                    Try
                        mainlr.SupportKeyDate = XmlConvert.ToDateTime(reader.ReadElementString("s_d"), XmlDateTimeSerializationMode.Local)
                    Catch ex As Exception
                        mainlr.SupportKeyDate = LicenceInfo.Never
                    End Try

                    Try
                        mainlr.MaxDeptors = XmlConvert.ToInt32(reader.ReadElementString("m_d"))
                    Catch ex As Exception
                    End Try

                    Try
                        mainlr.TerminalCount = XmlConvert.ToInt32(reader.ReadElementString("t_c"))
                    Catch ex As Exception
                    End Try

                    Try
                        mainlr.ContractNumber = reader.ReadElementString("c_n")
                    Catch ex As Exception
                    End Try

                    reader.ReadEndElement()

                    reader.ReadEndElement()

                    ' Maps the response version to the request version it answers; for example,
                    ' response 6 sets RequestVersion to 8. Versions 3 and above 8 leave
                    ' RequestVersion unchanged. The check reads result's version, which every
                    ' entry shares.
                    If result.ResponseVersion = 4 Then mainlr.RequestVersion = 5
                    If result.ResponseVersion = 5 Then mainlr.RequestVersion = 6
                    If result.ResponseVersion = 6 Then mainlr.RequestVersion = 8
                    If result.ResponseVersion = 7 Then mainlr.RequestVersion = 9
                    If result.ResponseVersion = 8 Then mainlr.RequestVersion = 10

                    len -= 1
                End While

                reader.ReadEndElement()
            End If
        End If

        reader.ReadEndElement()
        reader.Close()

        Return result
    End Function

    ''' <summary>
    ''' Uses the same trial-then-regular key fallback as ParseDeveloperPackage. A mismatch thrown
    ''' under the trial key is retried, and only the regular key's exception reaches the caller.
    ''' </summary>
    Public Shared Sub ValidateDeveloperPackage(ByVal DevPkg As String, ByVal mp As ManagerProperties, ByVal MachineInfoLevel As Integer)
        Try
            ValidateDeveloperPackageInner(DeveloperKeyTrial, DevPkg, mp, MachineInfoLevel)
        Catch ex As Exception
            ValidateDeveloperPackageInner(DeveloperKey, DevPkg, mp, MachineInfoLevel)
        End Try

    End Sub

    Public Shared Sub ValidateDeveloperPackageInner(ByVal DevKey As String, ByVal DevPkg As String, ByVal mp As ManagerProperties, ByVal MachineInfoLevel As Integer)
        ' Reverses how ParseDeveloperPackageInner stored DevPkg: StrongDecrypt runs first, then
        ' developer-key decryption, which yields the h element.
        Dim reader As New XmlTextReader(DecryptDeveloperPackage(StrongDecrypt(DevPkg), DevKey), XmlNodeType.Element, Nothing)
        Try
            reader.ReadStartElement("h")

            ' Each check compares a Base64 hash from the package with one computed locally: MD5 of
            ' the product code, SHA-1 of the machine info at the given level, and SHA-512 of the
            ' manager's RegistrarName. The first mismatch throws with its own code and both hash
            ' values.
            Dim pc As String = reader.ReadElementString("pc")
            Dim LocalPC As String = Convert.ToBase64String((New MD5CryptoServiceProvider()).ComputeHash(Encoding.UTF8.GetBytes(LicenceContext.GetProductCode())))
            If pc <> LocalPC Then
                Throw New Exception("Ошибка при проверке лицензии: код 0x800100" + Environment.NewLine + pc + Environment.NewLine + LocalPC)
            End If

            Dim ci As String = reader.ReadElementString("ci")
            Dim LocalCI As String = Convert.ToBase64String((New SHA1CryptoServiceProvider()).ComputeHash(Encoding.UTF8.GetBytes(LicenceContext.GetMachineInfo(MachineInfoLevel).ToString())))

            If ci <> LocalCI Then
                Throw New Exception("Ошибка при проверке лицензии: код 0x800101" + Environment.NewLine + ci + Environment.NewLine + LocalCI)
            End If

            Dim mi As String = reader.ReadElementString("mi")
            Dim LocalMI As String = Convert.ToBase64String((New SHA512Managed()).ComputeHash(Encoding.UTF8.GetBytes(mp.RegistrarName)))
            If mi <> LocalMI Then
                Throw New Exception("Ошибка при проверке лицензии: код 0x800110" + Environment.NewLine + mi + Environment.NewLine + LocalMI)
            End If

            ' The Finally block closes the reader whether validation passes or throws.
            reader.ReadEndElement()
        Finally
            reader.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Counterpart of DecryptDeveloperPackage under DeveloperKey; returns the Triple DES ciphertext
    ''' as Base64.
    ''' </summary>
    Public Shared Function EncryptDeveloperPackage(ByVal PackageString As String) As String
        Dim Encryptor As New Encryptor(EncryptionAlgorithm.TripleDes) With {
            .IV = Encoding.UTF8.GetBytes(DeveloperIV)
        }
        Return Convert.ToBase64String(Encryptor.Encrypt(Encoding.UTF8.GetBytes(PackageString), Encoding.UTF8.GetBytes(DeveloperKey)))
    End Function
End Class

''' <summary>
''' Holds the IV until Decrypt is called and applies it to the transformer on every call, so IV must
''' be set before Decrypt.
''' </summary>
Friend Class Decryptor
    Private transformer As DecryptTransformer
    Private initVec As Byte()

    Public Sub New(ByVal algId As EncryptionAlgorithm)
        Me.transformer = New DecryptTransformer(algId)
    End Sub

    Public WriteOnly Property IV As Byte()
        Set(value As Byte())
            Me.initVec = value
        End Set
    End Property

    ''' <summary>
    ''' Pushes the ciphertext through a write-mode CryptoStream into memory. FlushFinalBlock handles
    ''' the last block and padding, so a wrong key or IV can throw there instead of inside the Try,
    ''' and that exception is not rewrapped.
    ''' </summary>
    Public Function Decrypt(ByVal bytesData() As Byte, ByVal bytesKey() As Byte) As Byte()
        Dim MemStream As New MemoryStream()
        Me.transformer.IV = Me.initVec
        Dim cryptoProvider As ICryptoTransform = Me.transformer.GetCryptoServiceProvider(bytesKey)
        Dim enStream As New CryptoStream(MemStream, cryptoProvider, CryptoStreamMode.Write)

        Try
            enStream.Write(bytesData, 0, bytesData.Length)
        Catch ex As Exception
            Throw New Exception("Error while writing encrypted data to the stream: \n" & ex.Message)
        End Try

        enStream.FlushFinalBlock()
        enStream.Close()

        Return MemStream.ToArray()
    End Function

End Class
