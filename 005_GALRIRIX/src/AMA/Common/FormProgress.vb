' Shows a progress dialog that mirrors the state a background procedure reports through its
' argument object. The constructor that takes a procedure hands it to SetThreadProc, which sets
' the cancel button from the procedure's cancel permission and subscribes ChangeState to its
' Change event. ChangeState refreshes the bar, label and button on each report. On a canceled,
' complete or failed state it drops the procedure, re-enables the button and closes the form. The
' Closing handler uses the button's enabled state as permission to close, and while a procedure is
' still attached it requests cancellation instead of closing.
Imports System.ComponentModel
Imports GALRIRIX.AMA.Common.CS

Namespace AMA.Common
Public Class FormProgress

#Region " Declare "

    Dim ThreadProc As Sys.ThreadProc = Nothing
    Dim _exception As Exception = Nothing

#End Region

#Region " Constructor "

    Public Sub New(ByVal title As String, ByVal proc As Sys.ThreadProc)
        MyBase.New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()

        Me.Text = title
        Me.SetThreadProc(proc)
    End Sub

    Public Sub New(ByVal title As String)
        MyBase.New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()

        Me.Text = title
    End Sub

#End Region

#Region " Methods "

    Private Sub SetThreadProc(ByVal proc As Sys.ThreadProc)
        Me.ThreadProc = proc
        ' The button's enabled state also decides whether the form may close; see the Closing
        ' handler.
        Me.ButtonCancel.Enabled = Me.ThreadProc.ProcArgs.CanCanceled
        AddHandler Me.ThreadProc.ProcArgs.Change, AddressOf ChangeState
    End Sub

#End Region

#Region " Handlers "

    Private Sub FormProgress_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        e.Cancel = Not Me.ButtonCancel.Enabled
        If Not e.Cancel And Not Me.ThreadProc Is Nothing Then
            ' After cancellation is requested, the form stays open while ThreadProc is still set.
            ' ChangeState clears it on a terminal state, and its own Close call then gets past
            ' this check.
            Me.ThreadProc.Cancel(Me)
            e.Cancel = Not Me.ThreadProc Is Nothing
        End If
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub ChangeState(ByVal sender As Object, ByVal e As Sys.ThreadProcEventArgs)
        Me.ProgressBar.Maximum = e.Count
        ' Clamps an overshooting position and writes it back into the arguments; for example,
        ' Count 10 with Position 12 becomes 10.
        If e.Count < e.Position Then
            e.Position = e.Count
        End If
        ' The assignment can still fail for other out-of-range values, and such failures are
        ' ignored.
        Try
            Me.ProgressBar.Value = e.Position
        Catch
        End Try
        Me.LabelInfo.Text = e.Message
        Me.ButtonCancel.Enabled = e.CanCanceled

        Select Case e.State
            Case Sys.State.CANCELED
                Me.ThreadProc = Nothing
                ' The button is re-enabled and ThreadProc cleared before Close, so the Closing
                ' handler lets the form close without calling Cancel.
                Me.ButtonCancel.Enabled = True
                Me.Close()
            Case Sys.State.COMPLETE
                Me.ThreadProc = Nothing
                Me.ButtonCancel.Enabled = True
                Me.Close()
            Case Sys.State.EXCEPTION
                ' The exception is read through ThreadProc, so this must happen before the field
                ' is cleared.
                Me._exception = Me.ThreadProc.ThreadException
                Me.ButtonCancel.Enabled = True
                Me.ThreadProc = Nothing
                Me.Close()
        End Select


    End Sub

#End Region

End Class
End Namespace
