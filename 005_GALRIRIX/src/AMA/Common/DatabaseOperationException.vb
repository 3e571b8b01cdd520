' Application-level exception for database operations that passes its message and optional inner
' exception straight to ApplicationException.
Namespace AMA.Common
Public Class DatabaseOperationException
    Inherits ApplicationException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
End Namespace
