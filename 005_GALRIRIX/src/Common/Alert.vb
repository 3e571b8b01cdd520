Imports GALRIRIX.AMA.Common

Namespace Common
    ''' <summary>Message boxes shown to the user, through the library's own dialogs.</summary>
    Public Class Alert
        Public Shared Sub Warning(ByVal owner As IWin32Window, ByVal text As String)
            MessageBox.Show(owner, text, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub

        ''' <summary>True when the user answers Yes.</summary>
        Public Shared Function YesNo(ByVal owner As IWin32Window, ByVal text As String) As Boolean
            Using f As New FormMessageBox(Application.ProductName, text)
                Return f.ShowDialog(owner) = DialogResult.Yes
            End Using
        End Function

        ''' <summary>Shows the error window; OK means the user asked to send a report.</summary>
        Public Shared Function ShowErrorBox(ByVal ex As Exception, ByVal owner As IWin32Window) As DialogResult
            Using f As New FormError(ex.Message, ex)
                Return f.ShowDialog(owner)
            End Using
        End Function

        Public Shared Function ShowErrorBox(ByVal owner As IWin32Window, ByVal ex As Exception) As DialogResult
            Return ShowErrorBox(ex, owner)
        End Function

        ''' <summary>Shows the error window (which logs the error) with no owner.</summary>
        Public Shared Sub [Error](ByVal ex As Exception)
            ShowErrorBox(ex, Nothing)
        End Sub
    End Class
End Namespace
