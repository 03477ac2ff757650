Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Collections.Specialized
Imports Resources

''' <summary>
''' Holds one browsing session: a shared cookie jar, a proxy switch and the last visited URL used as
''' referrer, so requests made in sequence on one instance look like one browser moving between
''' pages. Calls on one instance must not overlap, because each call overwrites the shared request
''' and response fields.
''' </summary>
Public Class HttpSession
    ''' <summary>
    ''' SendRequest and GetPage read this on every call; only when it is True do they attach
    ''' ProxyConfig, otherwise the request is given no proxy at all.
    ''' </summary>
    Public ProxyEnabled As Boolean = False
    Public ProxyConfig As New WebProxy()
    Private userAgent As String = UiStrings.SessionUserAgent()
    ''' <summary>
    ''' Sent as the Referer header and replaced with the URL of each SendRequest or GetPage that
    ''' gets a response, so the next request names the previous page.
    ''' </summary>
    Public Referer As String = UiStrings.ata()
    Private httpRequest As HttpWebRequest
    Private httpResponse As HttpWebResponse
    ''' <summary>
    ''' Attached to every request, uploads included; ResetCookies swaps in an empty container, which
    ''' drops the whole session.
    ''' </summary>
    Public Cookies As New CookieContainer()
    Private proxyUser As String

    Private proxyPassword As String
    Private urlQueue As New List(Of String)
    Public LastBody As String

    Public Sub SetProxy(ByVal host As String, ByVal port As Integer, Optional ByVal useCredentials As Boolean = False, Optional ByVal userName As String = Nothing, Optional ByVal password As String = Nothing)
        Try
            ' Without a login, the proxy is given the default credentials of the running Windows
            ' user instead of an explicit name and password.
            If (useCredentials = False) Then
                'normal connection
                Me.ProxyConfig = New WebProxy(host, port)
                Me.ProxyEnabled = True
                Me.ProxyConfig.Credentials = Nothing
                Me.ProxyConfig.UseDefaultCredentials = True
            Else 'user pass requried
                ' The name and password are kept in fields as well as in the NetworkCredential
                ' that the proxy sends.
                Me.proxyUser = userName
                Me.proxyPassword = password
                Dim apcred As Net.NetworkCredential = New Net.NetworkCredential(userName, password)
                Me.ProxyConfig = New WebProxy(host, port)
                Me.ProxyConfig.UseDefaultCredentials = False
                Me.ProxyEnabled = True
                Me.ProxyConfig.Credentials = apcred
            End If
        Catch ex As Exception
            ' A bad host or port fails while the WebProxy is built, before ProxyConfig and
            ' ProxyEnabled are assigned, so the previous proxy settings stay in force and the
            ' error is only shown, not thrown.
            MsgBox(UiStrings.InvalidProxyMessage(), MsgBoxStyle.Critical)
        End Try
    End Sub

    Public Sub ClearProxy()
        ' ProxyConfig may be Nothing afterwards; the request methods read it only while
        ' ProxyEnabled is True, and SetProxy builds a new one.
        Me.ProxyConfig = Nothing
        Me.ProxyEnabled = False
    End Sub
    Public Sub ResetCookies()
        Me.Cookies = New CookieContainer()
    End Sub
    'send data to destination but wait for response. 
    Public Function SendRequest(ByVal url As String, ByVal data As String, Optional ByVal followRedirects As Boolean = True) As String
        Try
            'Instantiate an object for the HtpwebRequest class
            Me.httpRequest = CType(WebRequest.Create(url), HttpWebRequest)
            Me.httpRequest.UserAgent = Me.userAgent
            Me.httpRequest.ContentType = UiStrings.FormUrlEncodedContentType()
            Me.httpRequest.Method = UiStrings.PostMethod()
            Me.httpRequest.Accept = UiStrings.HtmlAcceptTypes()
            Me.httpRequest.Headers.Add(UiStrings.AcceptLanguageHeader(), UiStrings.AcceptLanguageValue())
            Me.httpRequest.Headers.Add(UiStrings.UpgradeInsecureRequestsHeader(), UiStrings.UpgradeInsecureRequestsValue())
            Me.httpRequest.KeepAlive = True
            Me.httpRequest.Headers.Add(UiStrings.CacheControlHeader(), UiStrings.CacheControlValue())
            Me.httpRequest.Headers.Add(UiStrings.OriginHeader(), AppState.OriginUrl)
            Me.httpRequest.Headers.Add(UiStrings.RequestedWithHeader(), UiStrings.RequestedWithValue())
            ' Sharing the container lets cookies from earlier calls go out with this request.
            Me.httpRequest.CookieContainer = Me.Cookies
            If Me.ProxyEnabled = True Then
                Me.httpRequest.Proxy = Me.ProxyConfig
            Else
                Me.httpRequest.Proxy = Nothing
            End If
            Me.httpRequest.Referer = Me.Referer
            If (followRedirects = True) Then
                Me.httpRequest.AllowAutoRedirect = True
            Else
                ' With redirects off, a redirect reply is returned as it is, so its body and its
                ' cookies are what the caller and the session get.
                Me.httpRequest.AllowAutoRedirect = False
            End If
            ' The body must be written and its stream closed before GetResponse, which sends the
            ' request.
            WriteRequestBody(data)
            Me.httpResponse = CType(Me.httpRequest.GetResponse(), HttpWebResponse)
            'get the cookies that are sent
            Dim apcookie As System.Net.Cookie
            ' Each response cookie is added to the shared container so the next request on this
            ' session carries it.
            For Each apcookie In Me.httpResponse.Cookies
                Me.Cookies.Add(apcookie)
            Next
            Me.Referer = url
            Return ReadStream(Me.httpResponse.GetResponseStream())
        Catch ex As Exception
            ' On any failure, including error status codes that GetResponse raises as exceptions,
            ' the details are traced and the exception message is returned in place of a body, so
            ' callers always get a string.
            Trace.TraceInformation(UiStrings.SendRequestErrorTrace() & ex.Message)
            Trace.TraceInformation(UiStrings.SendRequestUrlTrace() & url)
            Trace.TraceInformation(UiStrings.SendRequestDataTrace() & data)
            Trace.TraceInformation(UiStrings.SendRequestRedirectsTrace() & followRedirects)
            ' An error status's response is closed, so its connection is free for the next request.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            Return ex.Message
        End Try

    End Function

    'Method for sending a webrequest
    Public Function GetPage(ByVal url As String) As String
        Try
            Me.httpRequest = CType(WebRequest.Create(url), HttpWebRequest)
            ' No body or content type is set here, unlike SendRequest; the other headers and the
            ' proxy and cookie handling match it.
            Me.httpRequest.Method = UiStrings.GetMethod()
            Me.httpRequest.Accept = UiStrings.HtmlAcceptTypes()
            Me.httpRequest.Headers.Add(UiStrings.CacheControlHeader(), UiStrings.CacheControlValue())
            Me.httpRequest.Headers.Add(UiStrings.AcceptLanguageHeader(), UiStrings.AcceptLanguageValue())
            Me.httpRequest.Headers.Add(UiStrings.UpgradeInsecureRequestsHeader(), UiStrings.UpgradeInsecureRequestsValue())
            Me.httpRequest.KeepAlive = True
            Me.httpRequest.CookieContainer = Me.Cookies
            Me.httpRequest.UserAgent = Me.userAgent
            Me.httpRequest.Referer = Me.Referer
            If Me.ProxyEnabled = True Then
                Trace.TraceInformation(UiStrings.GetPageProxyTrace())
                Me.httpRequest.Proxy = Me.ProxyConfig
            Else
                Me.httpRequest.Proxy = Nothing
            End If
            Me.httpResponse = CType(Me.httpRequest.GetResponse, HttpWebResponse)
            Dim apcookie As System.Net.Cookie
            For Each apcookie In Me.httpResponse.Cookies
                Me.Cookies.Add(apcookie)
            Next
            ' Referer moves to this URL only after a response arrives; on failure it stays as it
            ' was and the exception message is returned.
            Me.Referer = url
            Return ReadStream(Me.httpResponse.GetResponseStream)
        Catch ex As Exception
            Trace.TraceInformation(UiStrings.GetPageErrorTrace() & ex.Message)
            ' An error status's response is closed, so its connection is free for the next request.
            If TypeOf ex Is WebException AndAlso CType(ex, WebException).Response IsNot Nothing Then CType(ex, WebException).Response.Close()
            Return ex.Message
        End Try

    End Function

    Private Sub WriteRequestBody(ByVal data As String)
        ' StreamWriter encodes the text as UTF-8; closing it also closes the request stream, which
        ' ends the body.
        Dim apstream As New StreamWriter(Me.httpRequest.GetRequestStream())
        apstream.Write(data)
        apstream.Close()
    End Sub

    Private Function ReadStream(ByVal source As IO.Stream) As String
        ' Reads the whole response as text at once; closing the reader closes the response stream
        ' too.
        Dim apstream As New StreamReader(source)
        Dim idata As String = apstream.ReadToEnd
        apstream.Close()
        Return idata
    End Function
    'Upload file
    Public Function UploadMultipart(ByVal url As String, ByVal filePath As String, ByVal fieldName As String, ByVal contentType As String, ByVal values As Specialized.NameValueCollection) As String
        Dim result As String = UiStrings.ata()
        ' The current ticks make the boundary change from one upload to the next.
        Dim boundary As String = UiStrings.BoundaryPrefix() & DateTime.Now.Ticks.ToString(UiStrings.BoundaryTicksFormat())

        Dim newLine As String = Environment.NewLine
        ' Each part opens with a line break, BoundaryDashes(), the boundary and another line break; the
        ' closing delimiter built later differs only by a second BoundaryDashes() after the boundary.
        Dim boundaryBytes() As Byte = Encoding.ASCII.GetBytes(newLine & UiStrings.BoundaryDashes() & boundary & newLine)

        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.ContentType = UiStrings.MultipartContentTypePrefix() & boundary
        request.Method = UiStrings.PostMethod()
        request.KeepAlive = True
        ' The upload shares the session cookies but not its Referer, user agent or proxy settings.
        request.CookieContainer = Me.Cookies
        request.UserAgent = UiStrings.UploadUserAgent()

        Dim response As WebResponse = Nothing
        ' Everything is written inside this Using, so the request stream is closed before
        ' GetResponse below; a failure here, such as a missing file, is not caught and reaches the
        ' caller.
        Using abstream As System.IO.Stream = request.GetRequestStream
            Dim formTemplate As String = UiStrings.FormFieldPartTemplate()
            Dim key As String
            Dim headerBytes As Byte()
            Dim trailerBytes As Byte()

            ' Each form field becomes one part: a boundary, then formTemplate filled with the key,
            ' a line break and the value, encoded as UTF-8.
            For Each key In values.Keys
                abstream.Write(boundaryBytes, 0, boundaryBytes.Length)

                Dim formItem As String = String.Format(formTemplate, key, newLine, values(key))
                Dim formItemBytes As Byte() = Encoding.UTF8.GetBytes(formItem)
                abstream.Write(formItemBytes, 0, formItemBytes.Length)
            Next key

            abstream.Write(boundaryBytes, 0, boundaryBytes.Length)
            ' The file part follows the fields; its header carries the field name, the file path
            ' as given, and the content type.
            headerBytes = Encoding.UTF8.GetBytes(String.Format(UiStrings.FilePartHeaderTemplate(), fieldName, filePath, newLine, contentType))
            abstream.Write(headerBytes, 0, headerBytes.Length)

            Using fstream As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                ' VB array bounds are inclusive, so the buffer holds 4097 bytes; a 10000-byte file
                ' is copied as 4097, 4097 and 1806 bytes, then a read of 0 ends the loop.
                Dim buff(4096) As Byte
                Dim bytesRead As Integer = fstream.Read(buff, 0, buff.Length)
                Do While (bytesRead > 0)
                    abstream.Write(buff, 0, bytesRead)
                    bytesRead = fstream.Read(buff, 0, buff.Length)
                Loop
            End Using
            trailerBytes = Encoding.ASCII.GetBytes(newLine & UiStrings.BoundaryDashes() & boundary & UiStrings.BoundaryDashes() & newLine)
            abstream.Write(trailerBytes, 0, trailerBytes.Length)
        End Using
        Try
            response = request.GetResponse
            Using datastream As System.IO.Stream = response.GetResponseStream
                Using reader As System.IO.StreamReader = New StreamReader(datastream)
                    result = reader.ReadToEnd
                End Using
            End Using
        Catch wex As WebException
            ' An error status still carries a response, whose body is returned like a success;
            ' with no response at all, result keeps its starting ata() value.
            response = wex.Response
            If Not response Is Nothing Then
                Using reader As StreamReader = New StreamReader(response.GetResponseStream)
                    result = reader.ReadToEnd
                End Using
                response.Close()
            End If
        Finally
            request = Nothing
        End Try
        Return result
    End Function

End Class
