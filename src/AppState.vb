Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' Program-wide shared state lives here as public fields that any form can read or set.
''' </summary>
Module AppState

    ''' <summary>
    ''' One validator instance shared by the whole program. Its key properties query the licensing
    ''' library on every read.
    ''' </summary>
    Public ReadOnly License As New LicenseValidator()
    Public LicenseOver As String = String.Empty
    Public TrialOverLicense As String = String.Empty
    Public PaidOrSerialKey As Boolean
    Public bDemoMode As Boolean

    Public CurrentAccount As String = String.Empty
    Public CurrentBlog As String = String.Empty
    Public CurrentTarget As String = String.Empty
    Public LastUsernameToParse As String = String.Empty
    Public myFormKey As String = String.Empty
    Public strComputerName As String = String.Empty
    Public StatusText As String = String.Empty
    Public ErrorURL As String = String.Empty
    Public g_sLastSentEmailFile As String = String.Empty
    Public LoggedInAccount As String = String.Empty
    Public OriginUrl As String = "https://www.tumblr.com"
    Public YES As String = "Yes"

    ''' <summary>
    ''' The stop flags are plain fields with no locking. isKilled is polled by StartBlogging between
    ''' posts and set by PostBlog when a block marker comes back.
    ''' </summary>
    Public StartupStage As Integer
    Public ExitRequested As Boolean
    Public TotalNewVersionAvailable As Boolean
    Public StopRequested As Boolean
    Public StopThread As Boolean
    Public AlarmCancelled As Boolean
    Public isKilled As Boolean
    Public StopScraping As Boolean
    Public CleanExit As Boolean

    Public GibraltarDir As String = "/Gibraltar/Logs"
    Public strErrorLatest As String = "/ErrorReport.glp"
    Public strErrorZipped As String = "/LastErrorLog.txt"
    Public strCriticalError As String = "The error log package could not be created."

    ''' <summary>
    ''' A single Random shared by RandomSeconds, so calls in quick succession do not repeat the same
    ''' seed.
    ''' </summary>
    Private ReadOnly _random As New Random()
    ''' <summary>
    ''' Lock object for the file form of WriteLog, so two threads appending at once cannot
    ''' interleave their text.
    ''' </summary>
    Private ReadOnly _logLock As New Object()
    Private _appDirectory As String = String.Empty

    Public Property AppDirectory As String
        Get
            Return _appDirectory
        End Get
        Set(value As String)
            ' Paths under the all-users data folder are probed by creating the directory and
            ' writing and deleting a randomly named file. On any failure, the all-users root is
            ' swapped for the per-user roaming data folder and the relative tail is kept, so a
            ' folder name under the shared root becomes the same folder name under roaming data.
            Dim common As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            If value.StartsWith(common) Then
                Try
                    Directory.CreateDirectory(value)
                    Dim probe As String = Path.Combine(value, Path.GetRandomFileName())
                    File.WriteAllText(probe, String.Empty)
                    File.Delete(probe)
                Catch ex As Exception
                    value = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & value.Substring(common.Length)
                End Try
            End If
            _appDirectory = value
        End Set
    End Property

    Public ReadOnly Property settingLogDirectory As String
        Get
            ' Built by plain concatenation, so AppDirectory and the logs subpath must already fit
            ' together. The result always ends in a directory separator, so callers append a file
            ' name directly.
            Return AppDirectory & Resources.UiStrings.LogsSubPath() & Path.DirectorySeparatorChar
        End Get
    End Property

    Public ReadOnly Property LogPrefix As String
        Get
            ' Invariant culture keeps the stamp format identical on every locale, and the trailing
            ' space separates it from the message text.
            Return Now.ToString("yyyy-MM-dd HH:mm:ss ", CultureInfo.InvariantCulture)
        End Get
    End Property

    Public Sub WriteLog(ByVal text As String)
        Trace.TraceInformation(text)
    End Sub

    Public Sub WriteLog(ByVal path As String, ByVal append As Boolean, ByVal text As String)
        Try
            ' Errors are traced, not thrown, so a locked or missing log file never stops the
            ' caller. Every line written gets a newline appended.
            SyncLock _logLock
                If append Then
                    File.AppendAllText(path, text & Environment.NewLine)
                Else
                    File.WriteAllText(path, text & Environment.NewLine)
                End If
            End SyncLock
        Catch ex As Exception
            Trace.TraceInformation(ex.Message)
        End Try
    End Sub

    Public Function DownloadText(ByVal source As String, ByVal flag As Boolean) As String
        Try
            ' Only http and https sources, matched case-insensitively, are fetched over the
            ' network, with a 15000 ms timeout. Anything else is treated as a local path.
            If source.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Or source.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                Dim request As HttpWebRequest = CType(WebRequest.Create(source), HttpWebRequest)
                request.Timeout = 15000
                Using response As WebResponse = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    Return reader.ReadToEnd()
                End Using
            End If
            If File.Exists(source) Then Return File.ReadAllText(source)
        Catch ex As Exception
            Trace.TraceInformation(ex.Message)
        End Try
        ' Returns empty text for a failed fetch, a missing file or an unsupported source, so
        ' callers cannot tell an empty resource from a failure.
        Return String.Empty
    End Function

    Public Sub AppProcessStart(ByVal path As String)
        Try
            ' On Unix, xdg-open opens the path with its associated program, and the path is quoted
            ' so spaces survive. Elsewhere, Process.Start relies on shell association.
            If Environment.OSVersion.Platform = PlatformID.Unix Then
                Process.Start("xdg-open", """" & path & """")
            Else
                Process.Start(path)
            End If
        Catch ex As Exception
            Trace.TraceInformation(ex.Message)
        End Try
    End Sub

    Public Function GetBetween(ByVal text As String, ByVal startText As String, ByVal endText As String, ByVal includeDelimiters As Boolean) As String
        If String.IsNullOrEmpty(text) Then Return String.Empty
        ' A null startText searches for empty text, which matches at 0 with length 0. For text
        ' a[x]b, start [ and end ] give first 1, inner 2 and last 3, returning x, or [x] when
        ' delimiters are included. An empty endText takes everything to the end. A missing start
        ' or end gives empty text.
        Dim first As Integer = text.IndexOf(If(startText, String.Empty), StringComparison.Ordinal)
        If first < 0 Then Return String.Empty
        Dim inner As Integer = first + Len(startText)
        Dim last As Integer = If(String.IsNullOrEmpty(endText), text.Length, text.IndexOf(endText, inner, StringComparison.Ordinal))
        If last < 0 Then Return String.Empty
        If includeDelimiters Then Return text.Substring(first, last + Len(endText) - first)
        Return text.Substring(inner, last - inner)
    End Function

    Public Function GetVersionInfo(ByVal text As String, ByVal startText As String, ByVal endText As String, ByVal includeDelimiters As Boolean) As Object
        Return New With {.LatestVersion = GetBetween(text, startText, endText, includeDelimiters)}
    End Function

    Public Function CountOccurrences(ByVal text As String, ByVal marker As String) As Integer
        If String.IsNullOrEmpty(text) Or String.IsNullOrEmpty(marker) Then Return 0
        ' Counts non-overlapping matches by measuring how much text Replace removes. For abab and
        ' ab the result is (4-0)\2=2, and for aaa and aa it is (3-1)\2=1.
        Return (text.Length - text.Replace(marker, String.Empty).Length) \ marker.Length
    End Function

    Public Sub SetWaitCursor(Optional ByVal busy As Boolean = True)
        Application.UseWaitCursor = busy
    End Sub

    Public Function InString(ByVal text As String, ByVal find As String) As Integer
        Return InStr(text, find)
    End Function

    Public Function ConvertDate(ByVal value As String, ByVal inFormat As String, ByVal outFormat As String, ByVal strict As Boolean) As String
        Dim parsed As Date
        ' Parses with the invariant culture first. In strict mode a mismatch yields empty text.
        ' Otherwise CDate tries the current culture and throws if the value is not a date.
        If Not Date.TryParseExact(value, inFormat, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
            If strict Then Return String.Empty
            parsed = CDate(value)
        End If
        Return parsed.ToString(outFormat, CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertMarkup(ByVal text As String) As String
        ' Handles the named form first, turning [url=X]T[/url] into a link with text T. The second
        ' pass then turns bare [url]X[/url] into a link whose text is X. Lazy matching keeps two
        ' links in one string separate.
        text = Regex.Replace(text, "\[url=([^\]]+)\](.*?)\[/url\]", "<a href=""$1"">$2</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
        Return Regex.Replace(text, "\[url\](.*?)\[/url\]", "<a href=""$1"">$1</a>", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function

    Public Sub Delay(ByVal seconds As Double)
        Dim until As Date = Now.AddSeconds(seconds)
        ' Busy-waits while pumping messages every 10 ms so the window stays responsive. Event
        ' handlers can therefore run, and re-enter code, during the delay.
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    Public Function GetTimeTaken(ByVal started As Date) As Long
        Return DateDiff(DateInterval.Second, started, Now)
    End Function

    Public Function RandomSeconds(ByVal fromSeconds As Integer, ByVal toSeconds As Integer) As Integer
        ' Random.Next excludes its upper bound, so (5, 10) yields 5 to 9. A range that is empty or
        ' reversed returns fromSeconds.
        If toSeconds <= fromSeconds Then Return fromSeconds
        Return _random.Next(fromSeconds, toSeconds)
    End Function

    Public Function GetComputerName() As String
        Return Environment.MachineName
    End Function

    Public Sub CenterForm(ByVal frm As Form)
        Dim owner As Form = frm.Owner
        ' Falls back to the first open form as owner unless that form is frm itself. With no
        ' visible owner, centres on the working area of frm's screen. For an area of 1000x800 and
        ' a 400x300 form, the location is (300, 250) from the area's corner.
        If owner Is Nothing AndAlso Application.OpenForms.Count > 0 AndAlso Application.OpenForms(0) IsNot frm Then owner = Application.OpenForms(0)
        Dim area As Rectangle = If(owner IsNot Nothing AndAlso owner.Visible, owner.Bounds, Screen.FromControl(frm).WorkingArea)
        frm.StartPosition = FormStartPosition.Manual
        frm.Location = New Point(area.Left + (area.Width - frm.Width) \ 2, area.Top + (area.Height - frm.Height) \ 2)
    End Sub

    Public Sub InitialiseReblogScheduleScreen()
        Settings.LastBlogPostID = String.Empty
        Settings.Save()
    End Sub

    Public Function IsFreeTrialUsed() As Boolean
        ' True only while the license object reports an evaluation and EvaluationRemainingDays is
        ' zero or less.
        Return License.IsEvaluation AndAlso License.EvaluationRemainingDays <= 0
    End Function

    Public Sub ResetTrialTimer()
        ExitApplication()
    End Sub

    Public Sub RestartApplication()
        ' Application.Restart launches a new instance, and Environment.Exit then ends this one at
        ' once with code 0, without closing forms normally.
        Application.Restart()
        Environment.Exit(0)
    End Sub

    Public Sub ExitApplication()
        Environment.Exit(0)
    End Sub

End Module
