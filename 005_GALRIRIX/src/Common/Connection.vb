' Reaches web services over HTTP through one shared instance. Every request is built by
' CreateRequest, a body is written by WriteBody (which also switches the request to POST), and
' reply text is read by ReadText. Each public method catches all exceptions, logs them and returns
' a fallback (False, "" or Nothing), so callers never see network errors.
Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports System.Text

Namespace Common
    ''' <summary>HTTP access to the services: reachability checks, text and image downloads.</summary>
    Public Class Connection
        Private Shared ReadOnly log As log4net.ILog = log4net.LogManager.GetLogger(GetType(Connection))
        ''' <summary>
        ''' The single instance is created when the type is first used. The class has no instance
        ''' fields, so all callers share it without carrying any state.
        ''' </summary>
        Private Shared ReadOnly _instance As New Connection()
        Private Const DefaultTimeout As Integer = 30000

        Public Shared ReadOnly Property Instance As Connection
            Get
                Return _instance
            End Get
        End Property

        ''' <summary>
        ''' Credentials are attached only when login is non-empty; otherwise the proxy uses its
        ''' default credentials.
        ''' </summary>
        Public Function GetProxy(ByVal server As String, ByVal port As Integer, ByVal login As String, ByVal password As String) As WebProxy
            Dim proxy As New WebProxy(server, port)
            If Not String.IsNullOrEmpty(login) Then proxy.Credentials = New NetworkCredential(login, password)
            Return proxy
        End Function

        ''' <summary>True when url answers with a success status within timeout ms; postData, when
        ''' given, is sent as the body of a POST.</summary>
        Public Function IsAvailable(ByVal url As String, ByVal timeout As Integer, ByVal postData As String, Optional ByVal proxy As WebProxy = Nothing) As Boolean
            Try
                Dim request As HttpWebRequest = CreateRequest(url, timeout, proxy)
                ' A Nothing postData sends a GET. An empty string still sends a POST, with a
                ' zero-length body.
                If postData IsNot Nothing Then
                    WriteBody(request, "application/x-www-form-urlencoded", Encoding.UTF8.GetBytes(postData))
                End If
                Using response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                    ' HttpWebRequest normally throws WebException for 4xx and 5xx replies, which
                    ' the catch turns into False; this check covers any other reply at 400 or
                    ' above.
                    Return CInt(response.StatusCode) < 400
                End Using
            Catch ex As Exception
                log.InfoFormat("{0} is not available: {1}", url, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>Whether the network can be reached: through the proxy when one is used, else any
        ''' network interface that is up.</summary>
        Public Function IsAvailable(ByVal useProxy As Boolean, ByVal proxyServer As String, ByVal proxyLogin As String, ByVal proxyPassword As String) As Boolean
            ' Without a proxy, this only checks that some network interface is up; no host is
            ' contacted.
            If Not useProxy Then Return NetworkInformation.NetworkInterface.GetIsNetworkAvailable()
            Try
                Dim address As Uri = New WebProxy(proxyServer).Address
                Using client As New Sockets.TcpClient()
                    ' Wait gives False if the TCP connect to the proxy has not finished within 30
                    ' seconds. A refused connection makes Wait throw, and the catch turns that
                    ' into False. Login and password are not used for this check.
                    Return client.ConnectAsync(address.Host, address.Port).Wait(DefaultTimeout)
                End Using
            Catch ex As Exception
                log.InfoFormat("Proxy {0} is not available: {1}", proxyServer, ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>The text at url, or "" when it cannot be had.</summary>
        Public Function GetString(ByVal url As String) As String
            Try
                Return ReadText(CreateRequest(url, DefaultTimeout, Nothing))
            Catch ex As Exception
                log.ErrorFormat("GET {0}: {1}", url, ex.Message)
                Return String.Empty
            End Try
        End Function

        ''' <summary>Posts the fields and files as multipart/form-data; the reply text, or "".</summary>
        Public Function GetString(ByVal url As String, ByVal fields As NameValueCollection, ByVal files As String()) As String
            Try
                ' A new random boundary is made for each call and used both between the parts and
                ' in the Content-Type header.
                Dim boundary As String = "----" & Guid.NewGuid().ToString("N")
                Dim body As New MemoryStream()
                Dim put = Sub(s As String)
                              Dim b As Byte() = Encoding.UTF8.GetBytes(s)
                              body.Write(b, 0, b.Length)
                          End Sub
                If fields IsNot Nothing Then
                    For Each name As String In fields.AllKeys
                        ' Each field part is the boundary line, a disposition header, a blank
                        ' line, the value and a CRLF.
                        put(String.Format("--{0}" & vbCrLf & "Content-Disposition: form-data; name=""{1}""" & vbCrLf & vbCrLf & "{2}" & vbCrLf, boundary, name, fields(name)))
                    Next
                End If
                If files IsNot Nothing Then
                    For Each file As String In files
                        ' Every file part uses the form field name "file" and sends only the file
                        ' name, not its full path.
                        put(String.Format("--{0}" & vbCrLf & "Content-Disposition: form-data; name=""file""; filename=""{1}""" & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & vbCrLf, boundary, Path.GetFileName(file)))
                        ' The whole file is read into memory. A missing file throws, and the
                        ' request ends with "".
                        Dim data As Byte() = System.IO.File.ReadAllBytes(file)
                        body.Write(data, 0, data.Length)
                        put(vbCrLf)
                    Next
                End If
                ' The boundary followed by "--" closes the multipart body.
                put("--" & boundary & "--" & vbCrLf)
                Dim request As HttpWebRequest = CreateRequest(url, DefaultTimeout, Nothing)
                WriteBody(request, "multipart/form-data; boundary=" & boundary, body.ToArray())
                Return ReadText(request)
            Catch ex As Exception
                log.ErrorFormat("POST {0}: {1}", url, ex.Message)
                Return String.Empty
            End Try
        End Function

        ''' <summary>The image at url, or Nothing when it cannot be had.</summary>
        Public Function GetImage(ByVal url As String) As Image
            Try
                Using response As WebResponse = CreateRequest(url, DefaultTimeout, Nothing).GetResponse()
                    ' The reply is copied into a stream that is left open, because
                    ' Image.FromStream needs its stream for as long as the image lives.
                    Dim buffer As New MemoryStream()
                    response.GetResponseStream().CopyTo(buffer)
                    buffer.Position = 0
                    Return Image.FromStream(buffer)
                End Using
            Catch ex As Exception
                log.ErrorFormat("Image {0}: {1}", url, ex.Message)
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' The timeout in milliseconds applies to GetRequestStream and GetResponse. When proxy is
        ''' Nothing, the request keeps the system's default proxy.
        ''' </summary>
        Private Shared Function CreateRequest(ByVal url As String, ByVal timeout As Integer, ByVal proxy As WebProxy) As HttpWebRequest
            Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            request.Timeout = timeout
            If proxy IsNot Nothing Then request.Proxy = proxy
            Return request
        End Function

        ''' <summary>
        ''' This must run before GetResponse, because the method, content type and length can no
        ''' longer change once the request stream is written.
        ''' </summary>
        Private Shared Sub WriteBody(ByVal request As HttpWebRequest, ByVal contentType As String, ByVal data As Byte())
            request.Method = "POST"
            request.ContentType = contentType
            request.ContentLength = data.Length
            Using s As Stream = request.GetRequestStream()
                s.Write(data, 0, data.Length)
            End Using
        End Sub

        Private Shared Function ReadText(ByVal request As HttpWebRequest) As String
            Using response As WebResponse = request.GetResponse()
                ' The reply is always decoded as UTF-8, whatever charset the server declares.
                Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                    Return reader.ReadToEnd()
                End Using
            End Using
        End Function
    End Class
End Namespace
