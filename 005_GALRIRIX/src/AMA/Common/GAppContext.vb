' Exposes one shared WinForms ApplicationContext. The private constructor prevents instances, so
' all code reaches the context through Instance.
Imports System.Windows.Forms

Namespace AMA.Common
Public Class GAppContext

    Private Sub New()
    End Sub

    Private Shared s_Instance As New ApplicationContext()

    Public Shared ReadOnly Property Instance() As ApplicationContext
        Get
            Return s_Instance
        End Get
    End Property

End Class
End Namespace
