' Stores application settings as XML in a file under the user's roaming application-data folder,
' for the .NET settings framework. Initialize loads that file into an in-memory document, or
' creates and saves an empty one. GetPropertyValues reads each setting from a child element of the
' root, and SetPropertyValues writes values back and saves. Both use the document that Initialize
' creates, so Initialize must run first.
Imports System.Configuration
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms

Namespace AMA.Common
Public Class AMASettingsProvider
    Inherits SettingsProvider

    ''' <summary>
    ''' In-memory copy of the settings file, shared by reads and writes; each save rewrites the
    ''' whole file from it.
    ''' </summary>
    Private xmlDoc As XmlDocument

    Public Overrides Property ApplicationName() As String
        Get
            ' Reports the running application's product name; assigned values are ignored.
            Return Application.ProductName
        End Get
        Set(ByVal value As String)
            'nop
        End Set
    End Property

    Public Shared ReadOnly Property SettingsFileName() As String
        Get
            Return Path.Combine(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA\settings.config")
        End Get
    End Property

    Public Overrides Sub Initialize(ByVal name As String, ByVal config As System.Collections.Specialized.NameValueCollection)

        ' The name argument is ignored; the provider always registers under its own fixed name.
        MyBase.Initialize("AMASettingsProvider", config)

        xmlDoc = New XmlDocument()

        If Not Directory.Exists(Path.GetDirectoryName(SettingsFileName)) Then
            Directory.CreateDirectory(Path.GetDirectoryName(SettingsFileName))
        End If

        ' Any load failure, such as a missing or malformed file, replaces the file with an empty
        ' document whose root is configuration.
        Try
            xmlDoc.Load(SettingsFileName)
        Catch ex As Exception
            xmlDoc = New XmlDocument()
            Dim xmlDec As XmlDeclaration = xmlDoc.CreateXmlDeclaration("1.0", "utf-8", String.Empty)
            xmlDoc.AppendChild(xmlDec)

            Dim root As XmlElement = xmlDoc.CreateElement("configuration")
            xmlDoc.AppendChild(root)
            xmlDoc.Save(SettingsFileName)
        End Try

    End Sub

    Public Overrides Function GetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal collection As System.Configuration.SettingsPropertyCollection) As System.Configuration.SettingsPropertyValueCollection

        Dim settingsPropertyValueCollection As New SettingsPropertyValueCollection()

        For Each settingProperty As SettingsProperty In collection

            Dim pValue As New SettingsPropertyValue(settingProperty)
            ' The property name serves both as the XPath step and as the element name, so it must
            ' be a valid XML name.
            Dim node As XmlNode = xmlDoc.DocumentElement.SelectSingleNode(settingProperty.Name)
            Dim storedValue As String = Nothing
            ' A setting with no element keeps a serialized value of Nothing.
            If Not node Is Nothing Then
                storedValue = node.InnerText
            End If

            pValue.IsDirty = False
            pValue.SerializedValue = storedValue
            settingsPropertyValueCollection.Add(pValue)

        Next

        Return settingsPropertyValueCollection

    End Function

    Public Overrides Sub SetPropertyValues(ByVal context As System.Configuration.SettingsContext, ByVal collection As System.Configuration.SettingsPropertyValueCollection)

        For Each propertyValue As SettingsPropertyValue In collection

            ' Values with no serialized form leave their element in the file unchanged.
            If propertyValue.SerializedValue Is Nothing Then
                Continue For
            End If
            Dim node As XmlNode = xmlDoc.DocumentElement.SelectSingleNode(propertyValue.Name)

            If node Is Nothing Then
                node = xmlDoc.CreateElement(propertyValue.Name)
            End If
            node.InnerText = propertyValue.SerializedValue.ToString()
            ' For an element already in the tree, AppendChild moves it to the end rather than
            ' adding a second copy.
            xmlDoc.DocumentElement.AppendChild(node)

        Next

        xmlDoc.Save(SettingsFileName)

    End Sub


End Class
End Namespace
