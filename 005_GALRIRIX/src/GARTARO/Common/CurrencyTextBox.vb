' Reformats typed amounts into digit groups on every text change and then puts the caret back
' beside the same digits. TextChanged parses the text, rewrites it under the updatingText guard,
' and rebuilds the caret position by counting the groups it passes. The moving flag makes the
' first click after focus select everything, until LostFocus clears it.
Imports System.Text.RegularExpressions

Namespace GARTARO.Common

''' <summary>
''' Textbox c форматированием ввода денежной суммы.
''' Разделяет триады пробелами (3 000 000 000), дробная часть отделяется точкой (1 000.99)
''' </summary>
Public Class CurrencyTextBox
    Inherits TextBox

    ''' <summary>
    ''' Set by the first click after focus and cleared only by LostFocus.
    ''' </summary>
    Private moving As Boolean = False
    ''' <summary>
    ''' Assigning Text inside TextChanged raises TextChanged again, so this flag stops that
    ''' re-entry.
    ''' </summary>
    Private updatingText As Boolean = False

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns the parsed decimal through Decimal.ToString, or the raw text if parsing fails.
    ''' </summary>
    Public ReadOnly Property GetValue As String
        Get
            Dim decValue As Decimal
            If Decimal.TryParse(Me.Text, decValue) Then
                Return decValue.ToString()
            Else
                Return Me.Text
            End If
        End Get
    End Property

    Private Sub CurrencyTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.TextChanged
        If updatingText Then Return
        Dim inputText = Me.Text.Replace(".", ","), result As Decimal
        If Decimal.TryParse(inputText.Replace(" ", ""), result) Then
            ' i is the count of characters left of the caret, with group spaces removed.
            Dim caretPos = Me.SelectionStart, leftPart As String = Mid(inputText, 1, caretPos).Replace(" ", ""), i As Integer = leftPart.Length, formattedText As String
            If inputText.Contains(",") OrElse inputText.Contains(".") Then
                formattedText = Format$(result, "#,###,###,###,##0.00")
            Else
                formattedText = Format$(result, "#,###,###,###,##0")
            End If

            updatingText = True
            Me.Text = formattedText
            updatingText = False

            caretPos = i
            Dim parts As String() = formattedText.Split()
            Dim acc = 0, leftLen = leftPart.Length

            ' Each group removed from leftPart adds one position for its separator. For example,
            ' typing 12345 with the caret at 5 gives 12 345; both groups are consumed, so caretPos
            ' becomes 7.
            For Each part As String In parts
                If String.IsNullOrEmpty(leftPart) OrElse (acc > leftLen) Then
                    Exit For
                End If

                acc += part.Length

                Dim partRegex As New Regex(part)
                leftPart = partRegex.Replace(leftPart, "", 1)
                caretPos += 1
            Next

            ' The minus one drops the count for the last group, which has no separator after it,
            ' so 7 becomes 6, the end of 12 345.
            Me.SelectionStart = CInt(IIf(caretPos > 0, caretPos - 1, 0))
            Me.SelectionLength = 0
        End If
    End Sub

    Private Sub CurrencyTextBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        If String.IsNullOrEmpty(Me.Text) Then
            Me.SelectionStart = 0
            Me.SelectionLength = 0
        Else
            If Not moving Then
                Me.SelectionStart = 0
                Me.SelectionLength = Me.Text.Length
            End If
        End If

        moving = True
    End Sub

    Private Sub CurrencyTextBox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        moving = False
    End Sub
End Class

End Namespace
