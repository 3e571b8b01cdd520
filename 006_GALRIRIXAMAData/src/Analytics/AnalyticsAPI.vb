Imports System.IO
Imports System.Net
Imports System.Text
Imports Newtonsoft.Json
Imports GALRIRIX.AMA.Common

Namespace Global.GALRIRIX.AMA.Analytics.Serialization

    ''' <summary>A request (extract, report…) ordered on the Analytics service.</summary>
    Public Class Request
        Public Property code As String
        Public Property type As String
        Public Property status As Integer
        Public Property inn As String
        Public Property ogrn As String
        Public Property name As String
        Public Property date_start As String
        Public Property access As Integer
    End Class

    ''' <summary>The requests of an account; id is the account's id on the service.</summary>
    Public Class StatusRequests
        Public Property id As String
        Public Property requests As List(Of Request)
    End Class

    Public Class RequestResultData
        Public Property message As String
    End Class

    ''' <summary>The result of a request; status False when the service has none to give.</summary>
    Public Class RequestResult
        Public Property status As Boolean
        Public Property data As RequestResultData
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Analytics.API

    ''' <summary>Which requests to list: all, or only those whose result is not taken yet.</summary>
    Public Enum RequestAccessType
        All = 0
        Awaiting = 1
    End Enum

    Public Enum RequestStatus
        Processing = 0
        Completed = 1
    End Enum

    ''' <summary>
    ''' Client of the Analytics service (HTTP, JSON) at Settings.ALinkAnalytics:
    ''' GET api/account, api/requests?email=&amp;access=, api/requests/codes?email=&amp;access=,
    ''' api/requests/{code}?email=, api/requests/{code}/result?id=&amp;type=&amp;format=.
    ''' </summary>
    Public Class AnalyticsAPI
        Private Shared ReadOnly _instance As New AnalyticsAPI

        Public Shared ReadOnly Property Instance As AnalyticsAPI
            Get
                Return _instance
            End Get
        End Property

        Private Function GetJson(Of T)(path As String) As T
            Dim baseUrl = Global.GALRIRIX.AMA.Common.Settings.Instance.ALinkAnalytics.TrimEnd("/"c)
            Using client As New WebClient()
                client.Encoding = Encoding.UTF8
                Return JsonConvert.DeserializeObject(Of T)(client.DownloadString(baseUrl & "/" & path))
            End Using
        End Function

        Private Shared Function Access(kind As RequestAccessType) As String
            Return If(kind = RequestAccessType.Awaiting, "awaiting", "all")
        End Function

        Private Class Account
            Public Property email As String
        End Class

        ''' <summary>The e-mail of the account signed in to the service.</summary>
        Public Function GetCurrentEmail() As String
            Return GetJson(Of Account)("api/account").email
        End Function

        Public Function GetAllRequestByEmail(email As String, kind As RequestAccessType) As Serialization.StatusRequests
            Return GetJson(Of Serialization.StatusRequests)("api/requests?email=" & Uri.EscapeDataString(email) & "&access=" & Access(kind))
        End Function

        ''' <summary>Like GetAllRequestByEmail, but the requests carry only their codes.</summary>
        Public Function GetCodesByEmail(email As String, kind As RequestAccessType) As Serialization.StatusRequests
            Return GetJson(Of Serialization.StatusRequests)("api/requests/codes?email=" & Uri.EscapeDataString(email) & "&access=" & Access(kind))
        End Function

        Public Function GetRequestByCode(email As String, code As String) As Serialization.StatusRequests
            Return GetJson(Of Serialization.StatusRequests)("api/requests/" & Uri.EscapeDataString(code) & "?email=" & Uri.EscapeDataString(email))
        End Function

        Public Function GetRequestResult(code As String, id As String, type As String, format As String) As Serialization.RequestResult
            Return GetJson(Of Serialization.RequestResult)("api/requests/" & Uri.EscapeDataString(code) & "/result?id=" & Uri.EscapeDataString(id) &
                                                           "&type=" & Uri.EscapeDataString(type) & "&format=" & Uri.EscapeDataString(format))
        End Function
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Analytics

    ''' <summary>The local copies of request results, in the Analytics folder of the file store.</summary>
    Public NotInheritable Class AnalyticsFM
        Public Const FolderName As String = "Аналитикс"

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Saves a result as "{code}_{type description} {name}_{yyyyMMdd}.html" in the folder of
        ''' the account's e-mail and returns the file's path.
        ''' </summary>
        Public Shared Function SaveRequestResult(name As String, access As String, typeDescription As String, content As String,
                                                 email As String, code As String, type As String, dateComplete As String) As String
            Dim folder = Path.Combine(Global.GALRIRIX.AMA.Common.Settings.Instance.AConnectedFMRoot, FolderName, Global.GALRIRIX.AMA.Common.Util.NormalizeFileName(email))
            Directory.CreateDirectory(folder)
            Dim completed As Date
            If Not Date.TryParse(dateComplete, completed) Then completed = Date.Now
            Dim fileName = Global.GALRIRIX.AMA.Common.Util.NormalizeFileName(String.Format("{0}_{1} {2}_{3:yyyyMMdd}.html", code, typeDescription, name, completed))
            Dim filePath = Path.Combine(folder, fileName)
            File.WriteAllText(filePath, content, Encoding.UTF8)
            Return filePath
        End Function
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Analytics.Forms
    Public NotInheritable Class Browser
        Private Sub New()
        End Sub

        ''' <summary>The text with its HTML character references turned back into characters.</summary>
        Public Shared Function HtmlDecode(text As String) As String
            Return WebUtility.HtmlDecode(text)
        End Function
    End Class
End Namespace
