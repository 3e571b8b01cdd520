' Exception subclass that adds no members, so only its type distinguishes it when caught.
Namespace BO
    Public Class DeptorInfoEmptyException
        Inherits Exception
    End Class
End Namespace
