Imports System.Drawing

Namespace Global.GALRIRIX.AMA.Reports.CS.ReportLib

    ''' <summary>
    ''' One cell of a document letterhead: its text, font, weight and slant flags (1 = on),
    ''' alignment, and whether a rule is drawn below or above it.
    ''' </summary>
    Public Class CellRow
        Public ReadOnly Property Text As String
        Public ReadOnly Property Font As Font
        Public ReadOnly Property Bold As Integer
        Public ReadOnly Property Italic As Integer
        Public ReadOnly Property Alignment As ContentAlignment
        Public ReadOnly Property LineBelow As Boolean
        Public ReadOnly Property LineAbove As Boolean

        Public Sub New(text As String, font As Font, bold As Integer, italic As Integer, alignment As ContentAlignment,
                       Optional lineBelow As Boolean = False, Optional lineAbove As Boolean = False)
            Me.Text = text
            Me.Font = font
            Me.Bold = bold
            Me.Italic = italic
            Me.Alignment = alignment
            Me.LineBelow = lineBelow
            Me.LineAbove = lineAbove
        End Sub
    End Class

    ''' <summary>A letterhead laid out as rows of cells; Columns is the number of cells per row.</summary>
    Public Class DataTable
        Public ReadOnly Property Rows As New List(Of List(Of CellRow))
        Public Property Columns As Integer
    End Class

End Namespace
