' Stand-in for the blogging site: an HTTP server on 127.0.0.1 that answers proxy-style requests for the site's hosts and serves its own files folder.
Module Program
    Public FilesFolder As String

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8080)
        FilesFolder = FindFilesFolder()
        SiteState.Seed()
        ' The stub listens for plain HTTP on the loopback address only, while the real site is
        ' served over HTTPS on public hosts, so a client reaches it only by using this port as its
        ' HTTP proxy.
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("Stand-in site on 127.0.0.1:" & port & " (set it as the HTTP proxy); files from " & FilesFolder)
        For Each a As Account In SiteState.Accounts.Values
            Console.WriteLine("  account " & a.Email & "  password " & a.Password & "  blog " & a.Blogs(0))
        Next
        While True
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(AddressOf Serve)
            worker.IsBackground = True
            worker.Start(client)
        End While
    End Sub

    ' The files folder beside Site.vbproj (found from the build output upwards), else the copy in the output.
    Private Function FindFilesFolder() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While dir IsNot Nothing
            If File.Exists(Path.Combine(dir, "Site.vbproj")) Then Return Path.Combine(dir, "files")
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "files")
    End Function

    Private Sub Serve(state As Object)
        Dim client As TcpClient = CType(state, TcpClient)
        Try
            client.ReceiveTimeout = 60000
            Dim raw As NetworkStream = client.GetStream()
            Dim input As New BufferedStream(raw)
            Do
                Dim req As Request = Request.Read(input, raw)
                If req Is Nothing Then Exit Do
                Dim resp As Response
                Try
                    resp = Pages.Handle(req)
                Catch ex As Exception
                    Console.WriteLine(ex.ToString())
                    resp = Response.Text(500, "Server error: " & ex.Message)
                End Try
                resp.Write(raw, req.Method = "HEAD", req.KeepAlive)
                Console.WriteLine(req.Method & " " & req.Url & " -> " & resp.Status)
                If Not req.KeepAlive Then Exit Do
            Loop
        Catch ex As Exception
            If Not TypeOf ex Is IOException Then Console.WriteLine("Connection error: " & ex.Message)
        Finally
            client.Close()
        End Try
    End Sub
End Module

Public Class Request
    Public Method As String
    Public Scheme As String = "http"
    Public Host As String = ""
    Public Path As String = "/"
    Public QueryString As String = ""
    Public Headers As New NameValueCollection(StringComparer.OrdinalIgnoreCase)
    Public Body As Byte() = New Byte() {}
    Public Query As NameValueCollection
    Public Form As New NameValueCollection
    Public KeepAlive As Boolean

    Public ReadOnly Property Url As String
        Get
            Return Scheme & "://" & Host & Path & If(QueryString = "", "", "?" & QueryString)
        End Get
    End Property

    Public ReadOnly Property BodyText As String
        Get
            Return Encoding.UTF8.GetString(Body)
        End Get
    End Property

    Public Function Cookie(name As String) As String
        For Each part As String In (Headers("Cookie") & "").Split(";"c)
            Dim kv() As String = part.Split(New Char() {"="c}, 2)
            If kv.Length = 2 AndAlso kv(0).Trim() = name Then Return kv(1).Trim()
        Next
        Return ""
    End Function

    ' Reads one request; Nothing when the connection has closed.
    Public Shared Function Read(s As Stream, output As Stream) As Request
        Dim line As String = ReadLine(s)
        While line = ""
            If line Is Nothing Then Return Nothing
            line = ReadLine(s)
        End While
        Dim parts() As String = line.Split(" "c)
        If parts.Length < 3 Then Return Nothing
        Dim r As New Request With {.Method = parts(0).ToUpperInvariant()}
        Dim target As String = parts(1)
        line = ReadLine(s)
        While Not String.IsNullOrEmpty(line)
            Dim colon As Integer = line.IndexOf(":"c)
            If colon > 0 Then r.Headers.Add(line.Substring(0, colon).Trim(), line.Substring(colon + 1).Trim())
            line = ReadLine(s)
        End While

        Dim rest As String = target
        Dim schemeEnd As Integer = target.IndexOf("://")
        If schemeEnd > 0 Then
            r.Scheme = target.Substring(0, schemeEnd).ToLowerInvariant()
            Dim hostStart As Integer = schemeEnd + 3
            Dim hostEnd As Integer = target.IndexOfAny(New Char() {"/"c, "?"c}, hostStart)
            If hostEnd < 0 Then hostEnd = target.Length
            r.Host = target.Substring(hostStart, hostEnd - hostStart)
            rest = target.Substring(hostEnd)
        ElseIf r.Method = "CONNECT" Then
            r.Host = target
            rest = "/"
        Else
            r.Host = r.Headers("Host") & ""
        End If
        If r.Host.Contains(":") Then r.Host = r.Host.Substring(0, r.Host.IndexOf(":"c))
        r.Host = r.Host.ToLowerInvariant()
        If rest = "" OrElse rest.StartsWith("?") Then rest = "/" & rest
        Dim q As Integer = rest.IndexOf("?"c)
        r.Path = If(q < 0, rest, rest.Substring(0, q))
        r.QueryString = If(q < 0, "", rest.Substring(q + 1))
        r.Query = HttpUtility.ParseQueryString(r.QueryString)

        Dim connection As String = (r.Headers("Connection") & " " & r.Headers("Proxy-Connection")).ToLowerInvariant()
        r.KeepAlive = If(parts(2) = "HTTP/1.0", connection.Contains("keep-alive"), Not connection.Contains("close"))

        If (r.Headers("Expect") & "").ToLowerInvariant() = "100-continue" Then
            Dim cont As Byte() = Encoding.ASCII.GetBytes("HTTP/1.1 100 Continue" & vbCrLf & vbCrLf)
            output.Write(cont, 0, cont.Length)
        End If
        If (r.Headers("Transfer-Encoding") & "").ToLowerInvariant().Contains("chunked") Then
            Dim body As New MemoryStream()
            Do
                Dim size As Integer = Convert.ToInt32(ReadLine(s).Split(";"c)(0).Trim(), 16)
                If size = 0 Then Exit Do
                body.Write(ReadBytes(s, size), 0, size)
                ReadLine(s)
            Loop
            While ReadLine(s) <> ""
            End While
            r.Body = body.ToArray()
        ElseIf r.Headers("Content-Length") IsNot Nothing Then
            r.Body = ReadBytes(s, CInt(r.Headers("Content-Length")))
        End If
        If (r.Headers("Content-Type") & "").StartsWith("application/x-www-form-urlencoded") Then r.Form = HttpUtility.ParseQueryString(r.BodyText)
        Return r
    End Function

    Private Shared Function ReadLine(s As Stream) As String
        Dim bytes As New List(Of Byte)
        Do
            Dim b As Integer = s.ReadByte()
            If b < 0 Then Return If(bytes.Count = 0, Nothing, Encoding.UTF8.GetString(bytes.ToArray()))
            If b = 10 Then Exit Do
            If b <> 13 Then bytes.Add(CByte(b))
        Loop
        Return Encoding.UTF8.GetString(bytes.ToArray())
    End Function

    Private Shared Function ReadBytes(s As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done As Integer = 0
        While done < count
            Dim n As Integer = s.Read(buffer, done, count - done)
            If n <= 0 Then Throw New IOException("connection closed")
            done += n
        End While
        Return buffer
    End Function
End Class

Public Class Response
    Public Status As Integer = 200
    Public ContentType As String = "text/html; charset=utf-8"
    Public Body As Byte() = New Byte() {}
    Public Headers As New List(Of String)

    Public Shared Function Html(text As String, Optional status As Integer = 200) As Response
        Return New Response With {.Status = status, .Body = Encoding.UTF8.GetBytes(text)}
    End Function

    Public Shared Function Text(status As Integer, content As String) As Response
        Return New Response With {.Status = status, .ContentType = "text/plain; charset=utf-8", .Body = Encoding.UTF8.GetBytes(content)}
    End Function

    Public Shared Function Json(status As Integer, content As String) As Response
        Return New Response With {.Status = status, .ContentType = "application/json; charset=utf-8", .Body = Encoding.UTF8.GetBytes(content)}
    End Function

    Public Shared Function Redirect(location As String) As Response
        Dim r As Response = Html("<a href=""" & HttpUtility.HtmlAttributeEncode(location) & """>Moved</a>", 302)
        r.Headers.Add("Location: " & location)
        Return r
    End Function

    Public Sub Write(s As Stream, headOnly As Boolean, keepAlive As Boolean)
        Dim reason As String
        Select Case Status
            Case 200 : reason = "OK"
            Case 302 : reason = "Found"
            Case 400 : reason = "Bad Request"
            Case 403 : reason = "Forbidden"
            Case 404 : reason = "Not Found"
            Case 405 : reason = "Method Not Allowed"
            Case Else : reason = "Internal Server Error"
        End Select
        Dim head As New StringBuilder()
        head.Append("HTTP/1.1 " & Status & " " & reason & vbCrLf)
        head.Append("Content-Type: " & ContentType & vbCrLf)
        head.Append("Content-Length: " & Body.Length & vbCrLf)
        head.Append("Cache-Control: no-store" & vbCrLf)
        head.Append("Connection: " & If(keepAlive, "keep-alive", "close") & vbCrLf)
        For Each h As String In Headers
            head.Append(h & vbCrLf)
        Next
        head.Append(vbCrLf)
        Dim bytes As Byte() = Encoding.UTF8.GetBytes(head.ToString())
        s.Write(bytes, 0, bytes.Length)
        If Not headOnly Then s.Write(Body, 0, Body.Length)
        s.Flush()
    End Sub
End Class
