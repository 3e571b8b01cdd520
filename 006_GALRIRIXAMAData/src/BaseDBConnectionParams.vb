''' <summary>
''' Holds a user name and password as plain read-write strings with no checks; MADBConnectionParams
''' and PGDBConnectionParams inherit them and add where to connect.
''' </summary>
Public MustInherit Class BaseDBConnectionParams
    Private _Username As String
    Public Property Username() As String
        Get
            Return _Username
        End Get
        Set(ByVal value As String)
            _Username = value
        End Set
    End Property

    Private _Password As String

    Public Property Password() As String
        Get
            Return _Password
        End Get
        Set(ByVal value As String)
            _Password = value
        End Set
    End Property
End Class
