Imports System.Net.Sockets

''' <summary>
''' A job test behind the licence check with the stand-in site running on a free port of this machine
''' (started from its build output, stopped at the end).
''' </summary>
Public Class SiteFixture
    Inherits MainFormFixture

    Public ReadOnly Port As Integer
    Private ReadOnly _site As Process

    Public Sub New()
        Dim probe As New TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(dir, "stubs"))
            dir = Path.GetDirectoryName(dir.TrimEnd(Path.DirectorySeparatorChar))
        End While
        Dim exe As String = Path.Combine(dir, "stubs", "Site", "bin", "Debug", "net48", "Site.exe")
        _site = Process.Start(New ProcessStartInfo("mono", """" & exe & """ " & Port) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        For i As Integer = 1 To 100
            Try
                Using client As New TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Logs the shown MainForm in on the stand-in site as on a later start: the account's row with the program's proxy
    ''' setting at the stand-in (as SettingsForm stores it), then ShowLoginDialog's flow with LoginForm confirmed as the
    ''' program fills it from that row.
    ''' </summary>
    Public Sub LogIn(email As String, password As String)
        AddAccount(email, password)
        Dim shown As MainForm = Form
        Using OnNextDialog(Sub(f) CType(f, LoginForm).btnContinue.PerformClick())
            GetType(MainForm).GetMethod("ShowLoginDialog", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(shown, New Object() {False})
        End Using
    End Sub

    ''' <summary>The account's row with the program's proxy setting at the stand-in site, as SettingsForm stores it.</summary>
    Public Sub AddAccount(email As String, password As String)
        Execute("INSERT INTO accounts (username, password, ProxyEnabled, Proxy, ProxyPort) VALUES (@p0, @p1, '1', '127.0.0.1', @p2)", email, password, Port.ToString())
    End Sub

    ''' <summary>The account signs in on the stand-in site and follows the blog through the site's follow frame.</summary>
    Public Sub FollowOnSite(email As String, password As String, blog As String)
        Dim jar As New Net.CookieContainer()
        For Each address As String In {"http://www.tumblr.com/login", "http://www.tumblr.com/dashboard/iframe?post_id=" & blog & "&action=follow"}
            Dim request As Net.HttpWebRequest = CType(Net.WebRequest.Create(address), Net.HttpWebRequest)
            request.Proxy = New Net.WebProxy("127.0.0.1", Port)
            request.CookieContainer = jar
            If address.EndsWith("login") Then
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                Using body As New StreamWriter(request.GetRequestStream())
                    body.Write("email=" & Uri.EscapeDataString(email) & "&password=" & Uri.EscapeDataString(password))
                End Using
            End If
            request.GetResponse().Close()
        Next
    End Sub

    Public Overrides Sub Dispose()
        Try
            _site.Kill()
        Catch
        End Try
        MyBase.Dispose()
    End Sub
End Class
