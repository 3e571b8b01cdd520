''' <summary> Параметры подключения к базе данных БД МС Access </summary>
Public Class MADBConnectionParams
    Inherits BaseDBConnectionParams

    Private _FilePath As String

    ''' <summary>
    ''' Path to the Access file; it is not checked or opened when set.
    ''' </summary>
    Public Property FilePath() As String
        Get
            Return _FilePath
        End Get
        Set(ByVal value As String)
            _FilePath = value
        End Set
    End Property
End Class
