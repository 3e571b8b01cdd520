' Exception type that wraps a lower-level error with a business-layer message.
Imports GALRIRIX.AMA.Domain

Public Class BOException
    Inherits System.Exception

    Public Sub New(ByVal message As String, ByVal innerException As System.Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
