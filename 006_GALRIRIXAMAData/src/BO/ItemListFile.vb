' Represents an attachment file by its folder and name, classifies it as an image or a plain file
' from its extension, and loads images into memory on construction. The constructor splits the
' path into FilePath and FileName, then asks FileType, which caches its result. Only for images
' does it read the bytes into an Image. Save copies the file to another folder and then repoints
' FilePath and FileName at the copy, so FullFilePath afterwards gives the new location.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Namespace BO
Namespace Mail
''' <summary>
''' Класс содержит информацию о файле вложения
''' </summary>
Public Class ItemListFile
    Inherits Object
    Private Shared ReadOnly Log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ItemListFile))

    ''' <summary>
    ''' Built on first read and shared by all instances. It is separate from the checks in FileType,
    ''' so ".tiff" and ".tga" appear here but FileType classifies them as plain files.
    ''' </summary>
    Public Shared ReadOnly Property GetFileExtensions As List(Of String)
        Get
            If _fileExtensions Is Nothing Then
                _fileExtensions = New List(Of String)(New String() {".bmp", ".jpg", ".jpeg", ".png", ".gif", ".tiff", ".tga"})
            End If
            Return _fileExtensions
        End Get
    End Property

    Private Shared _fileExtensions As List(Of String)

    Public Sub Save(ByVal pathToSave As String)
        Dim newFileName As String = Me.FileName
        ' A suffix is added only when the target name is taken. For example, "report.png" becomes
        ' "report_<date>_<time>.png", with slashes, backslashes and colons turned into dots.
        If System.IO.File.Exists(System.IO.Path.Combine(pathToSave, Me.FileName)) Then
            newFileName = System.IO.Path.GetFileNameWithoutExtension(Me.FileName) + "_" + DateTime.Now.ToShortDateString.Replace("/", ".").Replace("\", ".") + "_" + DateTime.Now.ToLongTimeString.Replace(":", ".") + (System.IO.Path.GetExtension(Me.FileName))
        End If
        File.Copy(FullFilePath, System.IO.Path.Combine(pathToSave, newFileName))
        ' These fields are updated only after the copy succeeds, so a failed Copy leaves the
        ' object pointing at the source.
        Me.FilePath = pathToSave
        Me.FileName = newFileName
    End Sub
    Public ReadOnly Property FullFilePath() As String
        Get
            Return System.IO.Path.Combine(Me.FilePath, Me.FileName)
        End Get
    End Property
    Public FileName As String
    Public FilePath As String
    Private Property _FileType() As FileTypes
        Get
            Return __FileType
        End Get
        Set(ByVal value As FileTypes)
            __FileType = value
        End Set
    End Property
    Private __FileType As FileTypes
    Public ReadOnly Property FileType As FileTypes
        Get
            ' Zero means not yet classified, since the enum starts at 1.
            If _FileType <> 0 Then
                Return _FileType
            Else
                Dim ext As String
                ' For example, "Photo.JPEG" yields "jpeg", which matches ImageFormat.Jpeg. "jpg"
                ' is tested on its own because no ImageFormat has that name.
                ext = System.IO.Path.GetExtension(FileName).Replace(".", "").ToLower
                If ext = "jpg" OrElse ext = ImageFormat.Bmp.ToString.ToLower OrElse ext = ImageFormat.Emf.ToString.ToLower OrElse ext = ImageFormat.Exif.ToString.ToLower OrElse ext = ImageFormat.Gif.ToString.ToLower OrElse ext = ImageFormat.Icon.ToString.ToLower OrElse ext = ImageFormat.Jpeg.ToString.ToLower OrElse ext = ImageFormat.MemoryBmp.ToString.ToLower OrElse ext = ImageFormat.Png.ToString.ToLower OrElse ext = ImageFormat.Wmf.ToString.ToLower Then
                    _FileType = FileTypes.ImageType
                    Return FileTypes.ImageType
                Else
                    _FileType = FileTypes.File
                    Return FileTypes.File
                End If
            End If
        End Get
    End Property
    Private Property _File() As Image
        Get
            Return __File
        End Get
        Set(ByVal value As Image)
            __File = value
        End Set
    End Property
    Private __File As Image
    Public ReadOnly Property AFile() As Image
        Get
            ' Nothing for non-images or when loading failed.
            If Not _File Is Nothing Then
                Return _File
            Else
                Return Nothing
            End If
        End Get
    End Property
    Enum FileTypes
        ImageType = 1
        File = 2
    End Enum
    Public Overrides Function ToString() As String
        Return Me.FileName
    End Function
    Public Sub New(ByVal pathToFile As String)
        Dim fsICDoc As System.IO.FileStream = Nothing
        Try
            FileName = System.IO.Path.GetFileName(pathToFile)
            FilePath = System.IO.Path.GetDirectoryName(pathToFile)
            If Me.FileType = FileTypes.ImageType Then
                fsICDoc = New System.IO.FileStream(pathToFile, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' Image.FromStream needs its stream kept alive for the image's lifetime, so the
                ' image is decoded from a memory copy and the file can be closed.
                Dim ms As New System.IO.MemoryStream()
                fsICDoc.CopyTo(ms)
                ms.Position = 0
                Me._File = Image.FromStream(ms)
                fsICDoc.Close()
            End If
        Catch ex As Exception
            ' Any failure is swallowed, such as a missing file or undecodable data; only the path
            ' is logged and AFile stays Nothing.
            Log.Debug("Путь до файла: " & pathToFile)
        Finally
            ' Disposes the stream even when an exception skipped Close.
            If Not fsICDoc Is Nothing Then
                If fsICDoc.CanRead = False Then
                    fsICDoc.Dispose()
                Else
                    fsICDoc.Close()
                    fsICDoc.Dispose()
                End If
            End If
        End Try
    End Sub
End Class
End Namespace
End Namespace
