''' <summary> Параметры подключения к базе данных PostgreSQL </summary>
Public Class PGDBConnectionParams
    Inherits BaseDBConnectionParams

    ''' <summary>
    ''' DataBaseName, Server and Port are plain strings, and nothing here checks them for Nothing or
    ''' empty values.
    ''' </summary>
    Private _DataBaseName As String

    Public Property DataBaseName() As String
        Get
            Return _DataBaseName
        End Get
        Set(ByVal value As String)
            _DataBaseName = value
        End Set
    End Property

    Private _Server As String

    Public Property Server() As String
        Get
            Return _Server
        End Get
        Set(ByVal value As String)
            _Server = value
        End Set
    End Property

    ''' <summary>
    ''' Port is text as well, so no numeric parse or range check happens when it is set.
    ''' </summary>
    Private _Port As String
    Public Property Port() As String
        Get
            Return Me._Port
        End Get
        Set(ByVal value As String)
            Me._Port = value
        End Set
    End Property
End Class
