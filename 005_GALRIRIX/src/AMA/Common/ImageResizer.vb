' Shrinks images that exceed a maximum width or height while keeping the aspect ratio, either in
' place on disk or as a new in-memory image. Both Resize overloads express each side as a
' percentage of its limit, then fit the image to whichever side overshoots more. They redraw it
' with bicubic interpolation onto a new bitmap. Images already within both limits are not resized.
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Namespace AMA.Common
Public Class ImageResizer

    ''' <summary>
    ''' The limits are fixed for the life of the instance and serve as divisors in GetTargetPercent.
    ''' </summary>
    Public Sub New(ByVal maxWidth As Integer, ByVal maxHeight As Integer)
        ' set maximum size of image
        _maxWidth = maxWidth
        _maxHeight = maxHeight
    End Sub

#Region "Properties"

    Private _maxWidth As Integer
    Public ReadOnly Property MaxWidth() As Integer
        Get
            Return _maxWidth
        End Get
    End Property

    Private _maxHeight As Integer
    Public ReadOnly Property MaxHeight() As Integer
        Get
            Return _maxHeight
        End Get
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Replaces the file at imageFilePath with a downscaled copy in the image's original format; an
    ''' unreadable file, or one within both limits, is left as it is.
    ''' </summary>
    Public Sub Resize(ByVal imageFilePath As String)

        Dim W As Image = GetImageFromFile(imageFilePath)

        If W Is Nothing Then Exit Sub

        If W.Width <= MaxWidth AndAlso W.Height <= MaxHeight Then
            W.Dispose()
            Exit Sub
        End If


        '-------------------------------------------
        '  Set new width if image is larger than
        '  maximum allowable width
        '-------------------------------------------
        Dim iFormat As ImageFormat = W.RawFormat

        ' Get the new image‘s width and height.
        Dim scaleW As Double = GetTargetPercent(MaxWidth, W.Width)
        Dim scaleH As Double = GetTargetPercent(MaxHeight, W.Height)

        Dim newH As Integer = 0
        Dim newW As Integer = 0

        ' Example with limits 800x600: a 1600x900 image gives scaleW 200 and scaleH 150, so the
        ' width branch runs, wPercent is 50 and the result is 800x450. Equal percentages also take
        ' the width branch.
        If scaleH > scaleW Then
            ' Scale by height.
            Dim hPercent As Double = (100 / scaleH) * 100.0
            newW = Convert.ToInt32(W.Width / 100.0 * hPercent)
            newH = MaxHeight
        Else
            ' Scale by width.
            Dim wPercent As Double = (100 / scaleW) * 100.0
            newH = Convert.ToInt32(W.Height / 100.0 * wPercent)
            newW = MaxWidth
        End If

        Dim bmpNew As System.Drawing.Bitmap = New Bitmap(newW, newH)
        bmpNew.MakeTransparent()

        Dim bmpGraphics As Graphics = Graphics.FromImage(bmpNew)
        bmpGraphics.CompositingQuality = CompositingQuality.HighQuality
        bmpGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        bmpGraphics.DrawImage(W, 0, 0, newW, newH)
        bmpGraphics.Flush()
        bmpGraphics.Dispose()

        ' The image was decoded from a memory copy, so once it is disposed the file can be deleted
        ' and recreated; iFormat was read beforehand so the new file keeps the source encoding.
        W.Dispose()
        System.IO.File.Delete(imageFilePath)
        Dim stream As New FileStream(imageFilePath, FileMode.Create)

        bmpNew.Save(stream, iFormat)
        stream.Close()
        bmpNew.Dispose()
    End Sub

    ''' <summary>
    ''' Returns a new downscaled bitmap and disposes the passed image; returns Nothing, leaving the
    ''' input undisposed, when it already fits within both limits.
    ''' </summary>
    Public Function Resize(ByVal imageImage As System.Drawing.Image) As System.Drawing.Image
        Dim W As Image = imageImage
        If W Is Nothing Then Return Nothing

        If W.Width <= MaxWidth AndAlso W.Height <= MaxHeight Then Return Nothing

        '-------------------------------------------
        '  Set new width if image is larger than
        '  maximum allowable width
        '-------------------------------------------
        Dim iFormat As ImageFormat = W.RawFormat

        ' Get the new image‘s width and height.
        Dim scaleW As Double = GetTargetPercent(MaxWidth, W.Width)
        Dim scaleH As Double = GetTargetPercent(MaxHeight, W.Height)

        Dim newH As Integer = 0
        Dim newW As Integer = 0

        ' Example with limits 800x600: a 1000x1200 image gives scaleW 125 and scaleH 200, so
        ' hPercent is 50 and the result is 500x600.
        If scaleH > scaleW Then
            ' Scale by height.
            Dim hPercent As Double = (100 / scaleH) * 100.0
            newW = Convert.ToInt32(W.Width / 100.0 * hPercent)
            newH = MaxHeight
        Else
            ' Scale by width.
            Dim wPercent As Double = (100 / scaleW) * 100.0
            newH = Convert.ToInt32(W.Height / 100.0 * wPercent)
            newW = MaxWidth
        End If

        Dim bmpNew As System.Drawing.Bitmap = New Bitmap(newW, newH)
        bmpNew.MakeTransparent()

        Dim bmpGraphics As Graphics = Graphics.FromImage(bmpNew)
        bmpGraphics.CompositingQuality = CompositingQuality.HighQuality
        bmpGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
        bmpGraphics.DrawImage(W, 0, 0, newW, newH)
        bmpGraphics.Flush()
        bmpGraphics.Dispose()

        W.Dispose()

        Return bmpNew

    End Function

    ''' <summary>
    ''' Reads the whole file into memory and decodes from there, so the file is closed when this
    ''' returns; any read or decode failure yields Nothing.
    ''' </summary>
    Private Function GetImageFromFile(ByVal fileName As String) As Image
        Dim result As Image = Nothing
        Try
            Dim fs As New System.IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
            ' VB arrays are declared by upper bound, so b holds one byte more than the file;
            ' writing b.Length - 1 bytes below copies exactly the file's contents.
            Dim b(CInt(fs.Length)) As Byte
            Dim ms As New System.IO.MemoryStream(CInt(fs.Length))
            Dim br As New IO.BinaryReader(fs)
            br.Read(b, 0, CInt(fs.Length))
            br.Close()
            fs.Close()
            ms.Write(b, 0, b.Length - 1)
            ms.Position = 0
            result = Image.FromStream(ms)
        Catch
            Return Nothing
        End Try
        Return result
    End Function

    Private Function GetTargetPercent( _
        ByVal maxValue As Integer, _
        ByVal actualValue As Integer _
        ) As Double
        ' Size of actualValue relative to maxValue as a percentage, e.g. 1600 against 800 gives
        ' 200.
        Return actualValue / Convert.ToDouble(maxValue) * 100.0
    End Function

#End Region


End Class
End Namespace
