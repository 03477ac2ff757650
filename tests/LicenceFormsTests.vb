Imports System.Net
Imports System.Reflection

''' <summary>
''' The licence windows, the update check and the error report, each driven from its control. Modal windows
''' are answered by a timer (Modals); message boxes are closed and their text kept. The licence server is the site
''' stand-in (it refuses /licence/*); the update server is a local HttpListener (Server), as the site's files folder
''' holds no release record or download; the machine's opener is a recording xdg-open put first on PATH (Opener).
''' </summary>
Public Class LicenceFormsTests
    Inherits SiteFixture

    <Fact>
    Public Sub ActivationSendsThePastedKeyCleanedAndShowsTheRefusal()
        Using ui As New Modals()
            Settings.LicenceServerUrl = "http://127.0.0.1:" & Port & "/licence/"
            Dim trial As New TrialExpiredForm()
            trial.Show()
            ' The clipboard text is padded with spaces and carries a label and a '?'. Paste is
            ' expected to trim only the spaces, and Activate to reduce it to "ABCD-1234" before
            ' sending.
            Clipboard.SetText("  Licence Key: ABCD-?1234 ")
            Dim pasted As String = Nothing, sent As String = Nothing, stayedOpen As Boolean
            ' The step runs on the activation window opened by the trial window's Activate button.
            ' Values are read inside the step because the window is modal and is gone once Cancel
            ' closes it.
            ui.When(Of ActivationForm)(Sub(f)
                                           f.btnPaste.PerformClick()
                                           pasted = f.txtLicenceKey.Text
                                           f.btnActivate.PerformClick()
                                           sent = f.txtLicenceKey.Text
                                           stayedOpen = f.Visible
                                           f.btnCancel.PerformClick()
                                       End Sub)
            trial.btnActivate.PerformClick()

            Assert.Equal("Licence Key: ABCD-?1234", pasted)
            Assert.Equal("ABCD-1234", sent)
            ' The refusal arrives as one message box. The activation window stays open, no key is
            ' saved, and the trial window is left showing.
            Assert.Equal({"Unable to retrieve the licence details from the licence server."}, ui.Messages)
            Assert.True(stayedOpen)
            Assert.Equal(String.Empty, Settings.strLicenceKey)
            Assert.True(trial.Visible)
            trial.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ActivationRefusesARejectedFragmentWithoutAskingTheServer()
        Using ui As New Modals()
            Settings.LicenceServerUrl = "http://127.0.0.1:" & Port & "/licence/"
            ui.When(Of ActivationForm)(Sub(f)
                                           ' A key holding this fragment with other text around it
                                           ' is refused with its own message; the single recorded
                                           ' message means no second box followed.
                                           f.txtLicenceKey.Text = "abc[REJECTED-KEY-3]def"
                                           f.btnActivate.PerformClick()
                                           f.btnCancel.PerformClick()
                                       End Sub)
            Using trial As New TrialExpiredForm()
                trial.Show()
                trial.btnActivate.PerformClick()
            End Using
            Assert.Equal({"This licence key cannot be used."}, ui.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ActivationCtrlBPackagesTheSessionLogAndShowsWhereItIs()
        ' A log session is started and a marker traced so the packaged error report has a known
        ' line to look for.
        Gibraltar.Agent.Log.StartSession(Resources.UiStrings.LogSessionReason())
        Trace.TraceInformation("error report marker line")
        Using ui As New Modals()
            Dim header As String = Nothing, where As String = Nothing
            ' Control.OnKeyDown is protected, so it is invoked by reflection to deliver Ctrl+B to
            ' the activation window as if typed.
            ui.When(Of ActivationForm)(Sub(f) GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(Keys.Control Or Keys.B)}))
            ' Steps run strictly in queue order. The final Cancel step also matches the still-open
            ' activation window, but it waits behind this dialog step until the dialog has been
            ' handled.
            ui.When(Of ErrorFilesDialog)(Sub(d)
                                             header = d.lblHeader1.Text
                                             where = d.lblErrorFiles.Text
                                             d.btnOK.PerformClick()
                                         End Sub)
            ui.When(Of ActivationForm)(Sub(f) f.btnCancel.PerformClick())
            Using trial As New TrialExpiredForm()
                trial.Show()
                trial.btnActivate.PerformClick()
            End Using
            ' The package is written under the fixture's Folder as ErrorReport.glp. The dialog
            ' shows the alternate header and a line naming that file and its folder.
            Assert.Contains("error report marker line", File.ReadAllText(Path.Combine(Folder, "ErrorReport.glp")))
            Assert.Equal(Resources.UiStrings.AlternateHeader1Text(), header)
            Assert.StartsWith(Path.Combine(Folder, "ErrorReport.glp") & " was saved in " & Folder, where)
        End Using
    End Sub

    <Fact>
    Public Sub LicenseInformationShowsTheStatusAndCopiesTheKey()
        ' The displayed status comes from AppState.LicenseOver and the key from the licence
        ' object's stored keys; Finally clears the stored keys so later tests start without one.
        AppState.LicenseOver = Resources.UiStrings.TrialStatus()
        AppState.License.QlmLicenseObject.StoreKeys("TEST-KEY-NOT-VALID", String.Empty)
        Try
            Using ui As New Modals()
                Dim status As String = Nothing, shown As String = Nothing
                ui.When(Of LicenceKeyForm)(Sub(f)
                                               status = f.lblSubscriptionExpiry.Text
                                               shown = f.txtLicenceKey.Text
                                               ' The clipboard is set to other text first, so
                                               ' finding the key there afterwards proves btnPaste
                                               ' copied it during this step.
                                               Clipboard.SetText("before")
                                               f.btnPaste.PerformClick()
                                               f.btnOK.PerformClick()
                                           End Sub)
                Form.LicenseInformationToolStripMenuItem.PerformClick()
                Assert.Equal(Resources.UiStrings.TrialStatus(), status)
                Assert.Equal("TEST-KEY-NOT-VALID", shown)
                Assert.Equal("TEST-KEY-NOT-VALID", Clipboard.GetText())
            End Using
        Finally
            AppState.License.QlmLicenseObject.StoreKeys(String.Empty, String.Empty)
        End Try
    End Sub

    <Fact>
    Public Sub BuyNowOpensThePurchaseAddressWithTheMachinesOpener()
        ' The opener is installed before the menu click, so the program's launch of the purchase
        ' address runs the recording script, and Opened waits for its record.
        Using opener As New Opener(), ui As New Modals()
            ui.When(Of PurchaseForm)(Sub(f)
                                         f.btnBuyUnlimited.PerformClick()
                                         f.NButton3.PerformClick()
                                     End Sub)
            Form.BuyNowToolStripMenuItem.PerformClick()
            Assert.Equal({Resources.UiStrings.dgh()}, opener.Opened())
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesReportsTheNewerVersionAndDownloadsItWithProgress()
        ' Payload(40000) holds 40001 bytes, filled from a fixed seed so each run serves the same
        ' data. The expected bar maximum is 40001 \ 1024 = 39.
        Dim payload(40000) As Byte
        Call New Random(8).NextBytes(payload)
        Using update As New Server(), ui As New Modals()
            ' The release record advertises a higher build, a download address on this server and
            ' a file name. The licence object's web service address is pointed here so the update
            ' check fetches this record.
            update.Files("/latestversion.xml") = Text.Encoding.UTF8.GetBytes("<Build>10.0.0.0</Build><DownloadUrl>" & update.Url & "UpdateSetup.exe</DownloadUrl><FileName>UpdateSetup.exe</FileName>")
            update.Files("/UpdateSetup.exe") = payload
            AppState.License.QlmLicenseObject.DefaultWebServiceUrl = update.Url
            Dim offer As String = Nothing, maximum As Integer, progress As Integer
            Dim target As String = Path.Combine(Folder, "UpdateSetup.exe")
            ' The first step waits until the window offers the update and keeps the offer text. It
            ' then clicks the label through the protected OnClick, since a Label has no
            ' PerformClick, to start the download, and reads the bar's maximum.
            ui.When(Of UpdateForm)(Sub(f)
                                       offer = f.lblProgress.Text
                                       GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.lblProgress, {EventArgs.Empty})
                                       maximum = f.ProgressBar1.Maximum
                                   End Sub, Function(f) f.lblProgress.Text.Contains(" is available"))
            ' The second step's ready test runs on each tick while no box is open and records the
            ' highest bar value seen. It turns true once the completion box has been closed and
            ' recorded, and the step then closes the window with OK.
            ui.When(Of UpdateForm)(Sub(f) f.btnOK.PerformClick(), Function(f)
                                                                      progress = Math.Max(progress, f.ProgressBar1.Value)
                                                                      Return ui.Messages.Count > 0
                                                                  End Function)
            Form.CheckForUpdatesToolStripMenuItem.PerformClick()

            Assert.Equal("Version 10.0.0.0 is available. Click here to download and install it.", offer)
            Assert.Equal(payload.Length \ 1024, maximum)
            Assert.True(progress > 0)
            Assert.Equal(payload, File.ReadAllBytes(target))
            Assert.Single(ui.Messages)
            ' Requests are logged in arrival order, so this also fixes the release record being
            ' read before either download request.
            Assert.Equal({"/latestversion.xml", "/UpdateSetup.exe", "/UpdateSetup.exe"}, update.Requests)
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesSaysSoWhenTheServedVersionIsTheRunningOneOrOlder()
        Using update As New Server(), ui As New Modals()
            AppState.License.QlmLicenseObject.DefaultWebServiceUrl = update.Url
            ' One served build equals the running version and one is older, and both must give the
            ' no-new-version text. Each step waits until the label no longer starts with
            ' "Checking".
            For Each served As String In {"1.0.0.0", "0.9.12.0"}
                update.Files("/latestversion.xml") = Text.Encoding.UTF8.GetBytes("<Build>" & served & "</Build>")
                Dim answer As String = Nothing
                ui.When(Of UpdateForm)(Sub(f)
                                           answer = f.lblProgress.Text
                                           f.btnOK.PerformClick()
                                       End Sub, Function(f) Not f.lblProgress.Text.StartsWith("Checking"))
                Form.CheckForUpdatesToolStripMenuItem.PerformClick()
                Assert.Equal(Resources.UiStrings.Update_NoNewVersionAvailable(), answer)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub CheckForUpdatesReportsAFailedDownloadAndReleasesTheFile()
        Using update As New Server(), ui As New Modals()
            update.Files("/latestversion.xml") = Text.Encoding.UTF8.GetBytes("<Build>1.0.0.1</Build><DownloadUrl>" & update.Url & "UpdateSetup.exe</DownloadUrl><FileName>UpdateSetup.exe</FileName>")
            update.Files("/UpdateSetup.exe") = New Byte(40000) {}
            ' The download's file is the full device, so writing it fails as on a full disk.
            Process.Start("ln", "-s /dev/full """ & Path.Combine(Folder, "UpdateSetup.exe") & """").WaitForExit()
            AppState.License.QlmLicenseObject.DefaultWebServiceUrl = update.Url
            ui.When(Of UpdateForm)(Sub(f) GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.lblProgress, {EventArgs.Empty}),
                                   Function(f) f.lblProgress.Text.Contains(" is available"))
            ' The second step waits for the failure box to have been closed and recorded before
            ' closing the update window.
            ui.When(Of UpdateForm)(Sub(f) f.btnOK.PerformClick(), Function(f) ui.Messages.Count > 0)
            Form.CheckForUpdatesToolStripMenuItem.PerformClick()

            Assert.StartsWith("Disk full", Assert.Single(ui.Messages))
            ' Opening the path with FileShare.None fails while another handle on it remains, so
            ' this line passes only if the failed download released the file.
            File.Open(Path.Combine(Folder, "UpdateSetup.exe"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        End Using
    End Sub

    <Fact>
    Public Sub HomeOffersTheUpdateOnlyWhenTheServedVersionIsNewer()
        ' The second server takes the fixed port 8080, the program's own version-file address, so
        ' both the release record and version.txt are served locally.
        Using update As New Server(), versionFile As New Server(8080)
            AppState.License.QlmLicenseObject.DefaultWebServiceUrl = update.Url
            update.Files("/latestversion.xml") = Text.Encoding.UTF8.GetBytes("<Build>0.9.12.0</Build>")
            ' With an older build served, Home must leave the new-version flag unset.
            Form.btnNavHome.PerformClick()
            Assert.False(AppState.TotalNewVersionAvailable)

            update.Files("/latestversion.xml") = Text.Encoding.UTF8.GetBytes("<Build>1.0.0.1</Build>")
            versionFile.Files("/version.txt") = Text.Encoding.UTF8.GetBytes("1.0.0.1")
            Dim asked As String = Nothing, offer As String = Nothing
            ' Two dialogs follow one Home click. The update prompt box is answered OK; then the
            ' update window is polled for up to 20 seconds until it offers the newer build, and OK
            ' closes it.
            Using OnNextDialog(Sub(box)
                                   asked = MessageText(box)
                                   Answer(box, "OK")
                               End Sub, Sub(f)
                                            Dim until As Date = Now.AddSeconds(20)
                                            Do Until DirectCast(f, UpdateForm).lblProgress.Text.Contains(" is available") Or Now > until
                                                Pump(0.1)
                                            Loop
                                            offer = DirectCast(f, UpdateForm).lblProgress.Text
                                            DirectCast(f, UpdateForm).btnOK.PerformClick()
                                        End Sub)
                Form.btnNavHome.PerformClick()
            End Using
            Assert.Equal(Resources.UiStrings.UpdatePromptText(), asked)
            Assert.Equal("Version 1.0.0.1 is available. Click here to download and install it.", offer)
        End Using
    End Sub

    <Fact>
    Public Sub SendErrorReportWritesThePackageShowsItAndOpensItsFolder()
        ' The marker traced after the session starts must appear in the package file named by
        ' g_sLastSentEmailFile.
        Gibraltar.Agent.Log.StartSession(Resources.UiStrings.LogSessionReason())
        Trace.TraceInformation("error report package line")
        Using opener As New Opener(), ui As New Modals()
            Dim where As String = Nothing
            ui.When(Of ErrorFilesDialog)(Sub(d)
                                             where = d.lblErrorFiles.Text
                                             ' The folder link is clicked through the protected
                                             ' OnClick, and the recording opener must then hold
                                             ' exactly the report folder.
                                             GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(d.lnlOpenFolder, {EventArgs.Empty})
                                             d.btnOK.PerformClick()
                                         End Sub)
            Form.SendErrorReportToolStripMenuItem.PerformClick()

            Dim package As String = AppState.g_sLastSentEmailFile
            Assert.StartsWith(package & " was saved in " & Folder, where)
            Assert.Contains("error report package line", File.ReadAllText(package))
            ' Backslashes become slashes before resolving, so a stored path with backslash
            ' separators still yields the report folder as its directory here.
            Assert.Equal(Folder, Path.GetDirectoryName(Path.GetFullPath(package.Replace("\", "/"))))
            Assert.Equal({Folder}, opener.Opened())
        End Using
    End Sub

    <Fact>
    Public Sub ErrorReportWithThePumpWorkerStartedStillOpensTheDialog()
        Using ui As New Modals()
            Dim shown As Boolean
            ui.When(Of ErrorFilesDialog)(Sub(d)
                                             shown = True
                                             d.btnOK.PerformClick()
                                         End Sub)
            ' CaptureStateAndShowErrorFiles is non-public, so it is called by reflection on the
            ' fixture's form with False and True. The dialog step sets shown, proving the dialog
            ' opened.
            GetType(MainForm).GetMethod("CaptureStateAndShowErrorFiles", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, {False, True})
            Assert.True(shown)
        End Using
    End Sub

    ''' <summary>
    ''' Settings.Reload discards settings the tests changed, such as the licence server address, and
    ''' the licence status override is cleared before the base fixture is disposed.
    ''' </summary>
    Public Overrides Sub Dispose()
        Settings.Reload()
        AppState.LicenseOver = String.Empty
        MyBase.Dispose()
    End Sub

    ''' <summary>Runs each queued step once on the first open form it accepts (posted, so a step may open a modal window);
    ''' closes message boxes, keeping their text, and runs no step while one is open.</summary>
    Private Class Modals
        Implements IDisposable
        ''' <summary>
        ''' Text of each message box seen, in the order its close was posted.
        ''' </summary>
        Public ReadOnly Messages As New List(Of String)
        ''' <summary>
        ''' Each step pairs an acceptance test with its action. Only the head of the queue is ever
        ''' tested, so steps run strictly in the order they were added.
        ''' </summary>
        Private ReadOnly _steps As New Queue(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
        Private ReadOnly _timer As New Timer With {.Interval = 100}
        ''' <summary>
        ''' Fixed at construction. After 60 seconds, each tick closes every open form other than the
        ''' main form, so a step that never matches cannot leave a modal window blocking the test.
        ''' </summary>
        Private ReadOnly _until As Date = Now.AddSeconds(60)
        ''' <summary>
        ''' Boxes whose close was already posted. A box stays in OpenForms until the posted Close
        ''' runs, and this set stops its text from being recorded twice.
        ''' </summary>
        Private ReadOnly _closing As New HashSet(Of Form)

        Public Sub New()
            AddHandler _timer.Tick, AddressOf OnTick
            _timer.Start()
        End Sub

        ''' <summary>
        ''' Type, visibility and the optional ready test are checked on every tick; the casts run
        ''' only after the type check passes, as AndAlso short-circuits.
        ''' </summary>
        Public Sub [When](Of T As Form)(action As Action(Of T), Optional ready As Func(Of T, Boolean) = Nothing)
            _steps.Enqueue(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(
                Function(f) TypeOf f Is T AndAlso f.Visible AndAlso (ready Is Nothing OrElse ready(DirectCast(f, T))),
                Sub(f) action(DirectCast(f, T))))
        End Sub

        Private Sub OnTick(sender As Object, e As EventArgs)
            Dim boxOpen As Boolean
            ' A copy of OpenForms is walked because Close below can change the collection during
            ' the loop.
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                ' Message boxes are recognised by their form type's name.
                If f.GetType().Name = "MessageBoxForm" Then
                    boxOpen = True
                    If _closing.Add(f) Then
                        Messages.Add(MainFormFixture.MessageText(f))
                        ' Close is posted rather than called, so it runs on the box's own message
                        ' loop after this tick returns.
                        f.BeginInvoke(New MethodInvoker(AddressOf f.Close))
                    End If
                ElseIf Now > _until AndAlso Not TypeOf f Is MainForm Then
                    f.Close()
                End If
            Next
            ' No step runs while a box is open, so a step never acts on a window covered by a
            ' message box.
            If _steps.Count = 0 Or boxOpen Then Return
            For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                If _steps.Count > 0 AndAlso _steps.Peek().Key(f) Then
                    Dim run As Action(Of Form) = _steps.Dequeue().Value
                    ' The action is posted so it runs after the tick handler returns, and a step
                    ' may open a modal window without stalling the timer; at most one step starts
                    ' per tick.
                    f.BeginInvoke(New MethodInvoker(Sub() run(f)))
                    Return
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _timer.Dispose()
        End Sub
    End Class

    ''' <summary>A local HTTP server: known paths get their bytes in 4 KB pieces, anything else 404.</summary>
    Private Class Server
        Implements IDisposable
        ''' <summary>
        ''' Raw request URLs in arrival order, appended under a lock because each request is
        ''' answered on a pool thread.
        ''' </summary>
        Public ReadOnly Requests As New List(Of String)
        ''' <summary>
        ''' Keyed by absolute path without the query; tests replace entries between checks.
        ''' </summary>
        Public ReadOnly Files As New Dictionary(Of String, Byte())
        Public ReadOnly Url As String
        Private ReadOnly _listener As New HttpListener()

        ''' <param name="port">A fixed port (the program's own version-file address); 0 takes a free one.</param>
        Public Sub New(Optional port As Integer = 0)
            ' A TcpListener on the requested port finds the real port, with 0 letting the system
            ' choose one, and is stopped again before HttpListener claims that address.
            Dim probe As New Sockets.TcpListener(IPAddress.Loopback, port)
            probe.Start()
            Url = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
            probe.Stop()
            _listener.Prefixes.Add(Url)
            _listener.Start()
            ' Serving runs on a background thread so it never keeps the process alive.
            Call New Threading.Thread(AddressOf Serve) With {.IsBackground = True}.Start()
        End Sub

        Private Sub Serve()
            ' GetContext throws once Dispose closes the listener, and the Catch ends the loop and
            ' the thread.
            While _listener.IsListening
                Try
                    Dim ctx As HttpListenerContext = _listener.GetContext()
                    ' Each request is answered on the pool, so a slow, paced download does not
                    ' hold up the next request.
                    Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(ctx))
                Catch
                    Return
                End Try
            End While
        End Sub

        Private Sub Answer(ctx As HttpListenerContext)
            SyncLock Requests
                Requests.Add(ctx.Request.RawUrl)
            End SyncLock
            Try
                Dim body As Byte() = Nothing
                ' Unknown paths get 404 with no body.
                If Not Files.TryGetValue(ctx.Request.Url.AbsolutePath, body) Then
                    ctx.Response.StatusCode = 404
                    ctx.Response.Close()
                    Return
                End If
                ctx.Response.ContentLength64 = body.Length
                ' Bytes are sent in 4096-byte pieces with a flush and a 50 ms pause after each, so
                ' a client sees progress. 40001 bytes go as nine full pieces and one of 3137
                ' bytes, about half a second in all.
                For i As Integer = 0 To body.Length - 1 Step 4096
                    ctx.Response.OutputStream.Write(body, i, Math.Min(4096, body.Length - i))
                    ctx.Response.OutputStream.Flush()
                    Threading.Thread.Sleep(50)
                Next
                ctx.Response.Close()
            Catch
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Close()
        End Sub
    End Class

    ''' <summary>A recording xdg-open first on PATH; Opened lists what it was asked to open.</summary>
    Private Class Opener
        Implements IDisposable
        ''' <summary>
        ''' A fresh folder per instance under the temp directory holds the script and its record.
        ''' </summary>
        Private ReadOnly _folder As String = Path.Combine(Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))
        ''' <summary>
        ''' PATH as it was before this opener, restored by Dispose.
        ''' </summary>
        Private ReadOnly _path As String = Environment.GetEnvironmentVariable("PATH")

        Public Sub New()
            Directory.CreateDirectory(_folder)
            ' The script appends its first argument as one line to the record file in the same
            ' folder.
            File.WriteAllText(Path.Combine(_folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" >> """ & _folder & "/opened""" & vbLf)
            Process.Start("chmod", "+x """ & Path.Combine(_folder, "xdg-open") & """").WaitForExit()
            ' With the folder first, a program started afterwards that looks up xdg-open on PATH
            ' finds this script.
            Environment.SetEnvironmentVariable("PATH", _folder & ":" & _path)
        End Sub

        Public Function Opened() As String()
            Dim record As String = Path.Combine(_folder, "opened")
            ' The script runs as a separate process, so its record may appear late. Up to 50 pumps
            ' of 0.1 are spent waiting for it, and an empty array is returned if it never appears.
            For i As Integer = 1 To 50
                If File.Exists(record) Then Exit For
                MainFormFixture.Pump(0.1)
            Next
            Return If(File.Exists(record), File.ReadAllLines(record), New String() {})
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Environment.SetEnvironmentVariable("PATH", _path)
            Directory.Delete(_folder, True)
        End Sub
    End Class
End Class
