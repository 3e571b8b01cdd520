Imports System.IO
Imports System.IO.Compression
Imports System.Xml

Namespace Global.AMA.Filters.Core

    ''' <summary>
    ''' The filters users save for themselves, kept as one XML document that is stored zipped
    ''' (gzip) in the database. FillStreamFromZippedBytes loads it; ZippedBuffer gives it back.
    ''' </summary>
    Public Class UserFilter
        ''' <summary>The application the filters belong to (root element attribute).</summary>
        Public Shared ApplicationName As String = String.Empty
        ''' <summary>The enum whose members name the filter lists (one per screen).</summary>
        Public Shared UserFilterTypeEnum As Type

        Private Shared _instance As UserFilter
        Private _document As XmlDocument

        Public Shared ReadOnly Property Instance As UserFilter
            Get
                If _instance Is Nothing Then _instance = New UserFilter()
                Return _instance
            End Get
        End Property

        Private Sub New()
            _document = NewDocument()
        End Sub

        Private Shared Function NewDocument() As XmlDocument
            Dim doc As New XmlDocument()
            Dim root = doc.CreateElement("UserFilters")
            root.SetAttribute("application", ApplicationName)
            doc.AppendChild(root)
            If UserFilterTypeEnum IsNot Nothing Then
                For Each name In [Enum].GetNames(UserFilterTypeEnum)
                    Dim list = doc.CreateElement("FilterList")
                    list.SetAttribute("type", name)
                    root.AppendChild(list)
                Next
            End If
            Return doc
        End Function

        ''' <summary>
        ''' Loads the saved filters. False when there is nothing to load (the caller then saves
        ''' the current ones); a damaged buffer throws.
        ''' </summary>
        Public Function FillStreamFromZippedBytes(data As Byte()) As Boolean
            If data Is Nothing OrElse data.Length = 0 Then
                _document = NewDocument()
                Return False
            End If
            Dim doc As New XmlDocument()
            Using ms As New MemoryStream(data), gz As New GZipStream(ms, CompressionMode.Decompress)
                doc.Load(gz)
            End Using
            If doc.DocumentElement Is Nothing OrElse doc.DocumentElement.Name <> "UserFilters" Then Return False
            _document = doc
            Return True
        End Function

        ''' <summary>The filters as zipped XML, ready to store.</summary>
        Public ReadOnly Property ZippedBuffer As Byte()
            Get
                Using ms As New MemoryStream()
                    Using gz As New GZipStream(ms, CompressionMode.Compress, True)
                        _document.Save(gz)
                    End Using
                    Return ms.ToArray()
                End Using
            End Get
        End Property
    End Class

End Namespace
