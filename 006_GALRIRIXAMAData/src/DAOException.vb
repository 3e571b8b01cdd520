''' <summary>
''' Exception that carries a message together with the underlying exception that caused it.
''' </summary>
Public Class DAOException
    Inherits Exception
    Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
