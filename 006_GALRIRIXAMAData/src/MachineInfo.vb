' Collects a machine description from three WMI-backed parts (BIOS, disk drives, operating system)
' and converts it to and from a compact XML string. ToString builds a root "mi" element and calls
' one helper per part to append a "bi", "dd" and "os" child, each filled through AppendTextNode.
' FromString walks the children of "mi" and hands each one to the matching parser, which rebuilds
' that part from the text it finds. Both directions share the tag names and the date format, so a
' change on one side must be mirrored on the other.
Imports System.Xml

Friend Class MachineInfo
    ''' <summary>
    ''' OStoString writes the install date with this format and OSFromString parses it with the same
    ''' format, so dates written earlier are rejected by ParseExact if the two differ.
    ''' </summary>
    Private Const DATE_EXCHANGE_FORMAT As String = "yyyyMMdd hh:mm:ss"

    ''' <summary>
    ''' Each part is replaced wholesale, either by the level constructor or by its FromString
    ''' parser, and ToString reads all three.
    ''' </summary>
    Protected _BIOS As WMI_BIOSInfo
    Protected _DiskDrives As WMI_DiskDriveInfo
    Protected _OS As WMI_OSInfo

    ''' <summary>
    ''' Gathers live data by passing the same level to each of the three wrappers.
    ''' </summary>
    Public Sub New(ByVal MachineInfoLevel As Int32)
        _BIOS = New WMI_BIOSInfo(MachineInfoLevel)
        _DiskDrives = New WMI_DiskDriveInfo(MachineInfoLevel)
        _OS = New WMI_OSInfo(MachineInfoLevel)
    End Sub

    ''' <summary>
    ''' Rebuilds the parts from XML written by ToString; a section absent from the input leaves its
    ''' field unset, and malformed input surfaces as an exception from this constructor.
    ''' </summary>
    Public Sub New(ByVal s As String)
        FromString(s)
    End Sub

    Public Sub FromString(Value As String)
        Dim xmldom As New XmlDocument
        xmldom.PreserveWhitespace = True

        ' LoadXml throws XmlException on malformed text before any field is touched, but a failure
        ' later in the loop can leave earlier sections already replaced.
        xmldom.LoadXml(Value)

        ' Sections may come in any order, a repeated section replaces the one parsed before it,
        ' and any unknown tag aborts the whole parse.
        If xmldom.DocumentElement.Name = "mi" Then
            For Each elem As XmlElement In xmldom.DocumentElement
                If elem.NodeType = XmlNodeType.Element Then
                    Select Case elem.Name
                        Case "bi"
                            BIOSFromString(elem)
                        Case "dd"
                            DDFromString(elem)
                        Case "os"
                            OSFromString(elem)
                        Case Else
                            Throw New Exception("Failed to parse system information: unknown element """ & elem.Name & """")
                    End Select
                Else
                    Throw New Exception("Failed to parse system information: invalid element type """ & elem.NodeType.ToString & """")
                End If
            Next
        Else
            Throw New Exception(("Failed to parse system information: invalid root element """ & xmldom.DocumentElement.Name & """"))
        End If
    End Sub

    Public Overrides Function ToString() As String
        Dim xmldom As New XmlDocument
        Dim RootElement As XmlElement = xmldom.CreateElement("mi")

        xmldom.AppendChild(RootElement)

        BIOSToString(xmldom, RootElement)
        DDtoString(xmldom, RootElement)
        OStoString(xmldom, RootElement)

        ' For example, a machine with two drives yields mi containing bi, then dd with two drive
        ' children, then os, always in that order.
        Return xmldom.OuterXml.ToString
    End Function

    Private Sub BIOSToString(doc As XmlDocument, element As XmlElement)
        Dim BIOSElement As XmlElement = doc.CreateElement("bi")

        element.AppendChild(BIOSElement)

        With _BIOS
            AppendTextNode(doc, BIOSElement, "name", .Name)
            AppendTextNode(doc, BIOSElement, "caption", .Caption)
            AppendTextNode(doc, BIOSElement, "sernum", .SerialNumber)
            AppendTextNode(doc, BIOSElement, "biosver", .SMBIOSBIOSVersion)
            AppendTextNode(doc, BIOSElement, "biosmaj", .SMBIOSMajorVersion)
            AppendTextNode(doc, BIOSElement, "biosmin", .SMBIOSMinorVersion)
            AppendTextNode(doc, BIOSElement, "ver", .Version)
        End With
    End Sub

    Private Sub DDtoString(doc As XmlDocument, element As XmlElement)
        Dim DDElement As XmlElement = doc.CreateElement("dd")

        element.AppendChild(DDElement)

        ' Index i pairs DeviceID(i) with Model(i), so the wrapper's two lists must be
        ' index-aligned; with zero drives an empty dd element is still written.
        For i As Int32 = 0 To _DiskDrives.DiskDriveCount - 1
            ' Reassigning the parameter only changes the local reference, because dd is already
            ' attached to the root and each drive goes under dd.
            element = doc.CreateElement("drive")

            DDElement.AppendChild(element)

            AppendTextNode(doc, element, "devid", _DiskDrives.DeviceID(i))
            AppendTextNode(doc, element, "mod", _DiskDrives.Model(i))
        Next
    End Sub

    Private Sub OStoString(doc As XmlDocument, element As XmlElement)
        Dim OSElement As XmlElement = doc.CreateElement("os")

        element.AppendChild(OSElement)

        With _OS
            AppendTextNode(doc, OSElement, "boot", .BootDevice)
            AppendTextNode(doc, OSElement, "name", .Name)
            AppendTextNode(doc, OSElement, "instd", .InstallDate.ToString(DATE_EXCHANGE_FORMAT))
            AppendTextNode(doc, OSElement, "regu", .RegisteredUser)
            AppendTextNode(doc, OSElement, "sernum", .SerialNumber)
            AppendTextNode(doc, OSElement, "sysdir", .SystemDirectory)
        End With
    End Sub

    ''' <summary>
    ''' With ValueIsXML false the value is set as InnerText, so characters such as &lt; and &amp;
    ''' are escaped and read back unchanged through InnerText; true would parse the value as markup.
    ''' </summary>
    Private Sub AppendTextNode(xmldom As XmlDocument, element As XmlElement, name As String, value As String, Optional ValueIsXML As Boolean = False)
        Dim SubElement As XmlElement = xmldom.CreateElement(name)

        If ValueIsXML Then
            SubElement.InnerXml = value
        Else
            SubElement.InnerText = value
        End If

        element.AppendChild(SubElement)
    End Sub

    Private Sub BIOSFromString(element As XmlElement)
        ' A tag missing from the XML leaves its value as an empty string when the BIOS object is
        ' rebuilt.
        Dim Name As String = String.Empty,
            Caption As String = String.Empty,
            SN As String = String.Empty,
            SMBIOSBIOSVer As String = String.Empty,
            SMBIOSMajVer As String = String.Empty,
            SMBIOSMinVer As String = String.Empty,
            Ver As String = String.Empty

        For Each biElem As XmlElement In element
            If biElem.NodeType = XmlNodeType.Element Then
                Select Case biElem.Name
                    Case "name"
                        Name = biElem.InnerText
                    Case "caption"
                        Caption = biElem.InnerText
                    Case "sernum"
                        SN = biElem.InnerText
                    Case "biosver"
                        SMBIOSBIOSVer = biElem.InnerText
                    Case "biosmaj"
                        SMBIOSMajVer = biElem.InnerText
                    Case "biosmin"
                        SMBIOSMinVer = biElem.InnerText
                    Case "ver"
                        Ver = biElem.InnerText
                    Case Else
                        Throw New Exception("Failed to parse BIOS information: unknown element """ & biElem.Name & """")
                End Select
            Else
                Throw New Exception("Failed to parse BIOS information: invalid element type """ & biElem.NodeType.ToString & """")
            End If
        Next

        ' Replaces the whole BIOS part; a repeated tag inside bi has already overwritten the
        ' earlier value by this point.
        _BIOS = New WMI_BIOSInfo(Name, Caption, SN, SMBIOSBIOSVer, SMBIOSMajVer, SMBIOSMinVer, Ver)
    End Sub

    Private Sub DDFromString(element As XmlElement)
        Dim ModelList As New ArrayList
        Dim DeviceIDList As New ArrayList
        Dim DD As XmlElement
        Dim NodeList As XmlNodeList                                             ' список узлов

        For Each DD In element
            If DD.NodeType = XmlNodeType.Element Then
                Select Case DD.Name
                    Case "drive"
                        ' GetElementsByTagName searches all descendants of the drive, and exactly
                        ' one devid and exactly one mod are required, so zero or two of either
                        ' throws.
                        NodeList = DD.GetElementsByTagName("devid")

                        If NodeList.Count = 1 Then
                            DeviceIDList.Add(NodeList.Item(0).InnerText)
                        Else
                            Throw New Exception("Failed to parse Disk Drive information: no device ID")
                        End If

                        NodeList = DD.GetElementsByTagName("mod")

                        If NodeList.Count = 1 Then
                            ModelList.Add(NodeList.Item(0).InnerText)
                        Else
                            Throw New Exception("Failed to parse Disk Drive information: no model")
                        End If
                    Case Else
                        Throw New Exception("Failed to parse Disk Drives information: unknown element """ & DD.Name & """")
                End Select
            Else
                Throw New Exception("Failed to parse Disk Drives information: invalid element type """ & DD.NodeType.ToString & """")
            End If
        Next

        ' Both lists grow by one per drive, so index i in each refers to the same drive, matching
        ' the pairing used by DDtoString.
        _DiskDrives = New WMI_DiskDriveInfo(ModelList, DeviceIDList)
    End Sub

    Private Sub OSFromString(element As XmlElement)
        Dim BootDevice As String = String.Empty,
        OsName As String = String.Empty,
        InstallDate As DateTime,
        RegUser As String = String.Empty,
        SN As String = String.Empty,
        SysDir As String = String.Empty

        For Each osElem As XmlElement In element
            If osElem.NodeType = XmlNodeType.Element Then
                Select Case osElem.Name
                    Case "boot"
                        BootDevice = osElem.InnerText
                    Case "name"
                        OsName = osElem.InnerText
                    Case "instd"
                        ' Nothing as the provider means the current culture supplies the format
                        ' details; if instd is absent, InstallDate keeps the default DateTime
                        ' value.
                        InstallDate = DateTime.ParseExact(osElem.InnerText, DATE_EXCHANGE_FORMAT, Nothing)
                    Case "regu"
                        RegUser = osElem.InnerText
                    Case "sernum"
                        SN = osElem.InnerText
                    Case "sysdir"
                        SysDir = osElem.InnerText
                    Case Else
                        Throw New Exception("Failed to parse OS information: unknown element """ & osElem.Name & """")
                End Select
            Else
                Throw New Exception("Failed to parse OS information: invalid element type """ & osElem.NodeType.ToString & """")
            End If
        Next

        _OS = New WMI_OSInfo(BootDevice, OsName, InstallDate, RegUser, SN, SysDir)
    End Sub

End Class
