' Draws small anti-aliased filled circles, from an HTML colour string or a Color, and loads images
' embedded as resources in a given type's assembly.
Imports System.IO, System.Reflection, System.Drawing, System.Drawing.Drawing2D

Namespace AMA.Common
''' <summary>
''' Загрузка и обработка изображений.
''' </summary>
Public Class ImageHelper

    Public Shared Function DrawCirle(ByVal fillColorHex As String, Optional ByVal radius As Integer = 8, Optional ByVal borderThickness As Integer = 1) As Image
        ' The string is parsed into a Color, then the Color overload does the drawing.
        Dim fillColor As Color = ColorTranslator.FromHtml(fillColorHex)
        Return DrawCirle(fillColor, radius, borderThickness)
    End Function
    Public Shared Function DrawCirle(ByVal fillColor As Color, Optional ByVal radius As Integer = 8, Optional ByVal borderThickness As Integer = 1) As Image
        ' The bitmap side is the diameter, so radius 8 gives a 16x16 image.
        Dim sizeImage As Integer = radius * 2
        Dim bitmap As New Bitmap(sizeImage, sizeImage)
        Using gr As Graphics = Graphics.FromImage(bitmap)
            gr.SmoothingMode = SmoothingMode.AntiAlias
            Dim brush As Brush = New SolidBrush(fillColor)
            Dim myPen As New Pen(Color.Gray, borderThickness)
            ' With zero thickness the gray pen is replaced by a transparent one, so no outline
            ' shows.
            If borderThickness = 0 Then
                myPen.Dispose()
                myPen = New Pen(Color.Transparent, borderThickness)
            End If
            ' The circle shrinks by twice the thickness: 16 - 2 = 14 pixels for radius 8 and
            ' thickness 1.
            gr.FillEllipse(brush, 0, 0,
                    sizeImage - borderThickness * 2, sizeImage - borderThickness * 2)
            gr.DrawEllipse(myPen, 0, 0, sizeImage - borderThickness * 2, sizeImage - borderThickness * 2)
            myPen.Dispose()
            brush.Dispose()
        End Using
        Return bitmap
    End Function

    Public Shared Function LoadImageFromResource(ByVal t As Type, ByVal name As String) As Image
        ' The name is looked up relative to the namespace of t, and the lookup returns Nothing
        ' when no such resource exists.
        Dim imageStream As Stream = t.Assembly.GetManifestResourceStream(t, name)
        If IsNothing(imageStream) Then
            Return Nothing
        End If
        Return Image.FromStream(imageStream)
    End Function
End Class
End Namespace
