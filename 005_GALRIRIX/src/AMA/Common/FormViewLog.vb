' Displays a log file's text in a window titled after the log, lets the user copy the file
' elsewhere, and deletes it when the window closes. The path and encoding choice are set by the
' second constructor and used by the Load handler. Save As must come before closing, because
' OnClosed removes the file.
Imports System.IO

Namespace AMA.Common
Public Class FormViewLog

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private _fileName As String
    Private _isdefaultencoding As Boolean = False

    ''' <summary>
    ''' When isdefaultencoding is True, the file is decoded with the system's ANSI code page.
    ''' Otherwise StreamReader's UTF-8 default with byte-order-mark detection applies.
    ''' </summary>
    Public Sub New(ByVal logTitle As String, ByVal fileName As String, Optional ByVal isdefaultencoding As Boolean = False)
        MyClass.New()
        _fileName = fileName
        _isdefaultencoding = isdefaultencoding

        Me.Text = "Протокол — " + logTitle
    End Sub

    Private Sub FormViewLog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim fs As FileStream = File.OpenRead(_fileName)
            Dim sr As StreamReader
            If _isdefaultencoding Then
                sr = New StreamReader(fs, System.Text.Encoding.Default)
            Else
                sr = New StreamReader(fs)
            End If
            ctlText.Text = sr.ReadToEnd
            fs.Close()
        Catch ex As Exception
            Alert.ShowErrorBox(ex, Nothing)
        End Try
        ' Puts the caret at the start with nothing selected.
        ctlText.SelectionStart = 0
        ctlText.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' The file is deleted on close whether or not it was saved.
    ''' </summary>
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        If File.Exists(_fileName) Then
            File.Delete(_fileName)
        End If
        MyBase.OnClosed(e)
    End Sub

    Private Sub mnuClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuClose.Click
        Me.Close()
    End Sub

    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Dim dlg As SaveFileDialog = New SaveFileDialog()
        dlg.Filter = "Текстовые файлы (*.txt)|*.txt|Все файлы (*.*)|*.*"
        dlg.DefaultExt = "txt"
        dlg.Title = "Сохранить протокол"
        If dlg.ShowDialog(Me) = DialogResult.Cancel Then
            Return
        End If

        Dim sFileName As String = dlg.FileName
        Try
            ' Copies the file itself rather than the text box contents, and overwrites any
            ' existing target.
            File.Copy(_fileName, sFileName, True)
        Catch ex As SystemException
            Alert.Warning(Me, ex.Message)
        End Try
    End Sub

End Class
End Namespace
