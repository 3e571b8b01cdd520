' Fetches an EGRUL extract as HTML from the analytics service, saves it as a numbered file in the
' procedure folder, then opens it with the shell. GenerateExtract stores the INN and OGRN in
' shared fields, and GetExtractFromEGRUL reads them to build the query, so they must be set before
' the request runs. Control passes from GenerateExtract to SaveExtractFromEGRUL to
' GetExtractFromEGRUL. The file is opened only after it has been saved. Errors in each step are
' rethrown, wrapped with a Russian message.
Imports System.Text
Imports System.Net
Imports GALRIRIX.AMA.Common

Namespace AMA.Common
Public Class ExtractFromEGRUL
    ''' <summary>
    ''' Shared by all callers and overwritten on every GenerateExtract call, so the request always
    ''' uses the values from the latest call.
    ''' </summary>
    Private Shared s_inn As String
    Private Shared s_ogrn As String
    Private Shared ReadOnly ApiEndpoint As String = "request/egrul"

    Private Shared log As log4net.ILog = log4net.LogManager.GetLogger(GetType(ExtractFromEGRUL))

    ''' <summary>
    ''' Returns False when the service reply is not usable HTML, and True once the file is written
    ''' and the open has been requested.
    ''' </summary>
    Public Shared Function GenerateExtract(ByVal inn As String, ByVal ogrn As String, ByVal procedureFolder As String, contactName As String) As Boolean
        s_inn = inn
        s_ogrn = ogrn

        Dim extractFromEGRULFolder As String = System.IO.Path.Combine(procedureFolder, "Выписки из ЕГРЮЛ")
        If Not System.IO.Directory.Exists(extractFromEGRULFolder) Then
            System.IO.Directory.CreateDirectory(extractFromEGRULFolder)
        End If

        ' The name goes into the file name, so a percent sign is replaced by an underscore after
        ' normalization.
        Dim normalizedContactName As String = Util.NormalizeFileName(contactName).Replace("%"c, "_"c)

        Dim currentDateStr As String = DateAndTime.Now.ToString("yyyyMMdd")
        ' Numbering counts the existing .html files. With two files present, the new one gets the
        ' prefix 003.
        Dim nAppearance As Integer = System.IO.Directory.GetFiles(extractFromEGRULFolder, "*.html").Length
        Dim sExtractFromEGRUL As String = System.IO.Path.Combine(extractFromEGRULFolder,
                                            (nAppearance + 1).ToString("000") & "_Выписка из ЕГРЮЛ " & normalizedContactName & "_" & currentDateStr)
        sExtractFromEGRUL &= ".html"

        If Not SaveExtractFromEGRUL(sExtractFromEGRUL) Then
            Return False
        End If

        ' Открываем ответ в браузере
        OpenExtractFromEGRUL(sExtractFromEGRUL)
        Return True
    End Function

    ''' <summary>
    ''' Получение выписки из ЕГРЮЛ в виде строки с html-кодом.
    ''' </summary>
    Private Shared Function GetExtractFromEGRUL() As String
        Dim content As String = String.Empty

        Try
            Dim uriBuilder As New StringBuilder
            ' Produces base/request/egrul/?, followed by the inn and ogrn parameters that are
            ' present.
            uriBuilder.AppendFormat("{0}/{1}/", Settings.Instance.ALinkAnalytics, ApiEndpoint)
            uriBuilder.Append("?")
            If Not String.IsNullOrEmpty(s_inn) Then uriBuilder.AppendFormat("inn={0}", s_inn)
            If Not String.IsNullOrEmpty(s_ogrn) Then
                ' The ampersand is added only when inn was already appended. With just an OGRN,
                ' the query starts directly with ogrn=.
                If Not String.IsNullOrEmpty(s_inn) Then uriBuilder.Append("&")
                uriBuilder.AppendFormat("ogrn={0}", s_ogrn)
            End If

            uriBuilder.Append("&token=API_TOKEN")

            Try
                Dim requestUri As String = uriBuilder.ToString
                Dim request As HttpWebRequest = CType(WebRequest.Create(requestUri), HttpWebRequest)
                request.Method = "GET"
                request.ContentType = "text/html; Charset=Windows-1251"

                Using response As WebResponse = request.GetResponse()
                    Using oStreamReader As New System.IO.StreamReader(response.GetResponseStream())
                        content = oStreamReader.ReadToEnd
                    End Using
                End Using

            Catch ex As WebException
                ' Only HTTP status errors are logged. For any WebException, content stays empty
                ' and no exception reaches the caller.
                If ex.Status = WebExceptionStatus.ProtocolError Then
                    Dim response As HttpWebResponse = CType(ex.Response, HttpWebResponse)
                    log.ErrorFormat("Статусный код ошибки: {0} - {1}", CInt(response.StatusCode), response.StatusCode)
                    response.Close()
                End If
            End Try
        Catch ex As Exception
            Throw New Exception("Ошибка при получении выписки из ЕГРЮЛ", ex)
        End Try

        Return content
    End Function

    ''' <summary>
    ''' Сохранение ответа в файл.
    ''' </summary>
    Private Shared Function SaveExtractFromEGRUL(ByVal fileName As String) As Boolean
        Dim bRet As Boolean

        Try
            Dim response As String = GetExtractFromEGRUL()
            ' A literal false, or a body without an html tag (including the empty result of a
            ' failed request), counts as no extract. The reply is logged and nothing is written.
            If response = "false" OrElse Not response.Contains("<html>") Then
                log.InfoFormat("При получении выписки из ЕГРЮЛ получен ответ: {0}", response)
                Return False
            End If
            ' FileMode.Create truncates an existing file with the same name instead of failing.
            Dim txtFile As New System.IO.FileStream(fileName, IO.FileMode.Create, IO.FileAccess.Write)
            Using sw As New System.IO.StreamWriter(txtFile)
                sw.Write(response)
            End Using
            txtFile.Close()
            bRet = True
        Catch ex As Exception
            Throw New Exception("Ошибка при сохранении выписки из ЕГРЮЛ", ex)
        End Try

        Return bRet
    End Function

    ''' <summary>
    ''' Открытие выписки из ЕГРЮЛ в браузере.
    ''' </summary>
    Private Shared Sub OpenExtractFromEGRUL(ByVal fileName As String)
        Try
            WinAPIWrapper.ShellExecute(fileName)
        Catch ex As Exception
            Throw New Exception("Ошибка при открытии выписки в браузере", ex)
        End Try
    End Sub

End Class
End Namespace
