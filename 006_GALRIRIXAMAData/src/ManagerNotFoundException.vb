''' <summary>
''' Raised by the ManagerSet name indexer when no RegistrarName matches.
''' </summary>
Public Class ManagerNotFoundException
    Inherits Exception

End Class
