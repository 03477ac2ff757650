Imports System.Text
Imports System.Net
Imports System.IO
Imports System.Threading
Imports Gibraltar.Agent
Imports Resources

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Browser Related Stuff - starting of a new page "
    'MULTI-THREAD

    ' Two browser objects share one engine

    ' True while the browser engine is being restarted.


    ''' <summary>
    ''' Runs after the form has closed. When AppState.CleanExit is False, it ends the current process at
    ''' once with Process.Kill instead of going through the normal application exit.
    ''' </summary>
    Private Sub OnFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.FormClosedLog())
        If AppState.CleanExit = False Then
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.EndingProcessLog())
            System.Diagnostics.Process.GetCurrentProcess.Kill()
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.ProcessEndRequestedLog())
        End If

    End Sub

    ''' <summary>
    ''' _isClosing must be set before anything else. Views that close during shutdown then skip the
    ''' recreate logic in HandlePrimaryViewClosed and HandleSecondaryViewClosed. Settings are saved
    ''' next, while the form and its controls still exist.
    ''' </summary>
    Private Sub OnFormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        _isClosing = True
        AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.SavingSettingsLog())
        SaveSettings()

        AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.SettingsSavedLog())

        If AppState.CleanExit = False Then
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.UncleanExitLog())
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.ProcessEndPendingLog())
        End If

        AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.FormClosingDoneLog())
    End Sub

    ''' <summary>
    ''' Runs start-up in a fixed order: logging, data folder, OS check, splash, database connection
    ''' and upgrade, licence, layout, update checks, login dialog, then the registration timer.
    ''' Before each stage AppState.StartupStage is set to a step number, and the catch block traces that
    ''' number, so a failed start shows which stage broke.
    ''' </summary>
    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The handlers are attached before Log.StartSession, so they are in place for events
            ' raised while the session starts.
            AddHandler Log.MessageAlert, AddressOf OnLogMessageAlert
            AddHandler Log.Initializing, AddressOf OnLogInitializing
            Log.StartSession(UiStrings.LogSessionReason())
            Trace.TraceInformation(UiStrings.FormLoadStartedTrace())
            AppState.StartupStage = 1

            Trace.TraceInformation(UiStrings.StartupCheckpointTrace() & 35)
            ' This single check drives later behaviour: the upload button's visibility and whether
            ' some errors pop up a message box.
            _isDebugMode = Directory.Exists(UiStrings.DebugFolderPath())

            ' The data folder sits under the machine-wide application data folder, not the user
            ' profile. Every later path (log, database, cache, cleanup folders) is built from
            ' AppState.AppDirectory.
            AppState.AppDirectory = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & UiStrings.AppDataSubPath()
            If Not Directory.Exists(AppState.AppDirectory) Then Directory.CreateDirectory(AppState.AppDirectory)

            Try
                ' Removes this subfolder and its contents on each start. A failure, for example a
                ' locked file, is traced and does not stop the load. A message box appears only
                ' when _isDebugMode is True.
                If Directory.Exists(AppState.AppDirectory & UiStrings.TempSubPath()) Then Directory.Delete(AppState.AppDirectory & UiStrings.TempSubPath(), True)
            Catch ex As Exception
                Trace.TraceInformation(UiStrings.TempDeleteFailedTrace() & ex.Message)
                If _isDebugMode Then MsgBox(UiStrings.ata())
            End Try

            ' Lets pending window messages run between start-up stages so the window stays
            ' responsive.
            Application.DoEvents()

            If Not Directory.Exists(AppState.AppDirectory & UiStrings.LogsSubPath()) Then Directory.CreateDirectory(AppState.AppDirectory & UiStrings.LogsSubPath())
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), False, UiStrings.StartupLogHeader())

            Try
                Trace.TraceInformation(UiStrings.OperatingSystemTrace() & My.Computer.Info.OSFullName)
                ' If the OS name contains the marker string, the user is shown a message and
                ' AppState.ExitApplication() is called before anything else loads.
                If My.Computer.Info.OSFullName.Contains(UiStrings.UnsupportedOsMarker()) Then
                    MsgBox(UiStrings.UnsupportedOsMessage())
                    AppState.ExitApplication()
                End If

            Catch ex As Exception
                Trace.TraceInformation(UiStrings.OsCheckFailedTrace() & ex.Message)
            End Try

            btnStartUploading.Visible = _isDebugMode
            ' The splash form stays open through database, licence and update work. It is closed
            ' just before the login dialog appears.
            Dim frmLoading As New SplashForm
            frmLoading.Show()

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.OpeningDatabaseLog())

            DatabaseHelper.Connection = New SQLite.SQLiteConnection
            ' The database file must already exist. If it is missing, a message is shown and
            ' AppState.ExitApplication() runs before the connection string is set.
            If File.Exists(AppState.AppDirectory & UiStrings.DatabaseFile()) = False Then
                MsgBox(UiStrings.DatabaseMissingMessage())
                AppState.ExitApplication()
            End If
            ' The connection string is the data folder path wrapped between two fixed parts. The
            ' database therefore always lives inside AppState.AppDirectory.
            DatabaseHelper.Connection.ConnectionString = UiStrings.ConnectionStringPrefix() & AppState.AppDirectory & UiStrings.ConnectionDatabaseFile()
            DatabaseHelper.Connection.Open()

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.DatabaseOpenedLog())

            AppState.StartupStage = 4
            Trace.TraceInformation(UiStrings.StartupRoutinesTrace())
            AppState.SetWaitCursor()
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.StartupRoutinesDoneLog())
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.UpgradingDatabaseLog())

            AppState.StartupStage = 5
            ' Runs after the connection is open and after the AppState.SetWaitCursor() call,
            ' so any upgrade works on the open connection.
            DatabaseHelper.UpgradeDatabase()

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.DatabaseUpgradedLog())

            AppState.StartupStage = 6
            ' The licence check comes after the upgrade, so whatever it reads from the database is
            ' already in the current layout.
            Me.CheckLicense()

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.LicenceCheckedLog())

            Me.ApplyLayoutAndFilters()

            Application.DoEvents()

            ' Number of running instances of the program
            Trace.TraceInformation(UiStrings.RunningInstancesTrace() & Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length)

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.LayoutAppliedLog())
            AppState.StartupStage = 7

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.CheckingForUpdatesLog())

            Trace.TraceInformation(UiStrings.UpdateCheck1Trace())
            ' Two update routines run back to back, each bracketed by trace lines. A failure in
            ' either falls through to the catch below with AppState.StartupStage still at 7.
            Me.CheckForUpdates()

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.UpdateCheck1DoneLog())

            Trace.TraceInformation(UiStrings.UpdateCheck2Trace())
            Me.CheckForUpdate()
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.UpdateCheck2DoneLog())

            AppState.StartupStage = 8
            AppState.SetWaitCursor(False)
            AppState.StartupStage = 9
            Trace.TraceInformation(UiStrings.StartupChecksCompleteTrace())

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.ShowingLoginDialogLog())

            frmLoading.Close()
            ' The login dialog is shown only after the splash has closed and all checks have
            ' passed.
            ShowLoginDialog(False)
            AppState.StartupStage = 10
            Trace.TraceInformation(UiStrings.LoggedInTrace() & AppState.LoggedInAccount)

            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.LoginDialogClosedLog())

            AppState.StartupStage = 11
            Trace.TraceInformation(UiStrings.FormLoadFinishedTrace() & AppState.LoggedInAccount)

            ' The timer is enabled last, so its ticks never run against a half-loaded form.
            tmrCheckReg.Enabled = True

        Catch ex As Exception
            AppState.WriteLog(AppState.AppDirectory & UiStrings.StartupLogFile(), True, UiStrings.FormLoadFailedLog() & ex.Message)
            Trace.TraceInformation(UiStrings.FormLoadErrorTrace() & AppState.StartupStage & UiStrings.CloseParenthesisSpace() & ex.Message)
            ' Exceptions whose message contains the marker text get a message naming the data
            ' folder path. All others first go through CaptureStateAndShowErrorFiles(False, False).
            ' Both paths end with AppState.ExitApplication().
            If InStr(ex.Message, UiStrings.AccessDeniedMarker(), CompareMethod.Text) > 0 Then
                MsgBox(UiStrings.DataFolderAccessMessage() & AppState.AppDirectory)
            Else
                Trace.TraceInformation(UiStrings.CriticalStartupErrorTrace() & AppState.StartupStage)
                Me.CaptureStateAndShowErrorFiles(False, False) 'critical problem, kill program
                AppState.ExitApplication()
            End If

            AppState.ExitApplication()

        End Try

        If Me.Text = UiStrings.OneValue() Then
            Trace.TraceInformation(UiStrings.TitleCheckMatchedTrace())
            Dim iZero As Integer = CInt(UiStrings.ZeroValue())
        End If
        Trace.TraceInformation(UiStrings.FormLoadDoneTrace())
    End Sub

    ' Traces an alert raised by the Gibraltar log.
    Private Sub OnLogMessageAlert(ByVal sender As Object, ByVal e As LogMessageAlertEventArgs)
        Trace.TraceInformation("Log message alert")
    End Sub

    ' Traces the start of the Gibraltar log session.
    Private Sub OnLogInitializing(ByVal sender As Object, ByVal e As LogInitializingEventArgs)
        Trace.TraceInformation("Log initializing")
    End Sub

#Region "1. Initialize AutoLogin Browsers"
    ' One procedure for starting the browsers as well as restarting them

    Private Sub InitializeBrowsers(ByVal selectProxy As Boolean)
        ' Builds a new browser engine and two views, and wires their events. On later calls it
        ' first tears down the existing views and engine, so the same routine serves both first
        ' start and restart. The proxy settings are re-read from the database on each call.
        Dim proxyValue As EO.Base.ProxyInfo
        Dim iProxyEnabled As Boolean
        Dim proxyHost, proxyPort, proxyUsername, proxyPassword As String
        proxyHost = UiStrings.ata() : proxyPort = UiStrings.ata() : proxyUsername = UiStrings.SingleQuote() : proxyPassword = UiStrings.ata()

        AppState.StartupStage = 8311
        ' Only the first call fills the count. After that it is non-zero and keeps that value.
        If _runningInstanceCount = 0 Then
            ' Number of processes with this name
            _runningInstanceCount = Process.GetProcessesByName(Process.GetCurrentProcess.ProcessName).Length()
        End If
        Trace.TraceInformation(UiStrings.ProcessCountTrace() & _runningInstanceCount)

        ' During teardown _isRestartingBrowsers is True, so the Closed events raised by Destroy do not
        ' trigger the handlers that recreate the views. It is cleared again only after the engine
        ' has been stopped and released.
        If _browserEngine IsNot Nothing Then
            ' Restart the browser engine
            ' IMPORTANT: MULTI-THREAD
            _isRestartingBrowsers = True
            Trace.TraceInformation(UiStrings.RestartingBrowserEngineTrace())
            If _mainBrowser IsNot Nothing Then
                Trace.TraceInformation(UiStrings.DestroyingBrowserViewTrace())
                _mainBrowser.Destroy()
                _mainBrowser.Dispose()
            End If
            If _secondaryBrowser IsNot Nothing Then
                Trace.TraceInformation(UiStrings.DestroyingBrowserViewTrace())
                _secondaryBrowser.Destroy()
                _secondaryBrowser.Dispose()
            End If
            Trace.TraceInformation(UiStrings.StoppingBrowserEngineTrace())
            ' AllowRestart is set before Stop. Afterwards the field is cleared, so the block below
            ' always creates a fresh engine.
            _browserEngine.AllowRestart = True
            _browserEngine.Stop(False)
            _browserEngine = Nothing
            Application.DoEvents()
            _isRestartingBrowsers = False
        End If

        Try
            ' The same AppState.CurrentAccount value keys every settings lookup in this routine. A failed
            ' read, or a value CBool cannot convert, is treated as proxy off.
            iProxyEnabled = CBool(DatabaseHelper.SelectString(UiStrings.AccountsTable(), UiStrings.AccountProxyEnabledColumn(), UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & UiStrings.SingleQuote(), UiStrings.ata()))
        Catch ex As Exception
            Trace.TraceInformation(UiStrings.ProxySettingReadFailedTrace())
            iProxyEnabled = False
        End Try

        Trace.TraceInformation(UiStrings.ProxyEnabledValueTrace() & iProxyEnabled)


        ' Because the restart block above always clears the field, this branch runs on every call.
        ' Every call therefore reads the proxy settings anew.
        If _browserEngine Is Nothing Then
            ' Create a new engine
            AppState.StartupStage = 934

            EO.Base.Runtime.EnableEOWP = True
            ' The browser runtime's log file is placed in the data folder next to the other
            ' program files.
            EO.Base.Runtime.LogFileName = AppState.AppDirectory & UiStrings.BrowserLogFile()

            _browserEngine = EO.WebEngine.Engine.Create(UiStrings.BrowserEngineName())
            AppState.StartupStage = 935

            ' PROXY RELATED WORK
            If iProxyEnabled = True Then
                Try
                    proxyHost = DatabaseHelper.SelectString(UiStrings.AccountsTable(), UiStrings.ProxyKeyword(), UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & UiStrings.SingleQuote(), UiStrings.ata())
                    Trace.TraceInformation(UiStrings.ProxyHostTrace() & proxyHost)
                    proxyPort = DatabaseHelper.SelectString(UiStrings.AccountsTable(), UiStrings.AccountProxyPortColumn(), UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & UiStrings.SingleQuote(), UiStrings.ata())
                    Trace.TraceInformation(UiStrings.ProxySettingTrace() & proxyPort)
                    proxyUsername = DatabaseHelper.SelectString(UiStrings.AccountsTable(), UiStrings.AccountProxyUsernameColumn(), UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & UiStrings.SingleQuote(), UiStrings.ata())
                    Trace.TraceInformation(UiStrings.ProxySettingTrace() & proxyUsername)
                    proxyPassword = DatabaseHelper.SelectString(UiStrings.AccountsTable(), UiStrings.AccountProxyPasswordColumn(), UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & UiStrings.SingleQuote(), UiStrings.ata())
                    Trace.TraceInformation(UiStrings.ProxySettingTrace() & "********")
                    ' The port is converted with CInt, so a non-numeric port raises here. Any
                    ' failure in this block is traced and shown in a message box.
                    proxyValue = New EO.Base.ProxyInfo(EO.Base.ProxyType.HTTP, proxyHost, CInt(proxyPort), proxyUsername, proxyPassword)
                    _activeProfile.SetProxy(proxyHost, CInt(proxyPort), proxyUsername <> UiStrings.ata(), proxyUsername, proxyPassword)
                Catch ex As Exception
                    Trace.TraceInformation(UiStrings.ProxySetupFailedTrace() & ex.Message)
                    MsgBox(UiStrings.ProxyApplyFailedMessage())
                End Try
            Else
                Trace.TraceInformation(UiStrings.NoProxyTrace())

            End If
        End If

        ' Write the following always.
        _browserEngine.Options.CachePath = AppState.AppDirectory & UiStrings.CacheSubPath() & AppState.CurrentAccount

        ' IMPORTANT
        Dim bo As EO.WebEngine.BrowserOptions = New EO.WebEngine.BrowserOptions()
        AppState.StartupStage = 8319
        bo.AllowJavaScript = True
        ' Images load unless the disable-images setting is checked. JavaScript is always on.
        bo.LoadImages = Not AppSettingsModule.Settings.chkDisableBrowserImages
        Trace.TraceInformation(UiStrings.LoadImagesTrace() & bo.LoadImages)
        ' Default options are set on the engine before the views are created, so both views start
        ' with them.
        _browserEngine.Options.SetDefaultBrowserOptions(bo)
        _browserEngine.Options.UILanguage = UiStrings.BrowserUiLanguage()

        AppState.StartupStage = 8323
        _mainBrowser = New EO.WebBrowser.WebView()
        _secondaryBrowser = New EO.WebBrowser.WebView()
        AppState.StartupStage = 8324

        ' The engine is assigned before Create is called. Create binds each view to its picture
        ' box using the options and proxy already set on this engine.
        _mainBrowser.Engine = _browserEngine
        _secondaryBrowser.Engine = _browserEngine

        AppState.StartupStage = 8325
        Trace.TraceInformation(UiStrings.ProxyEnabledValueTrace() & iProxyEnabled)
        If iProxyEnabled = True Then
            ' The proxy is set both runtime-wide and on the engine options. Since both views share
            ' one engine, the two per-view lines set the same engine option.
            EO.WebBrowser.Runtime.Proxy = proxyValue
            _mainBrowser.Engine.Options.Proxy = proxyValue
            _secondaryBrowser.Engine.Options.Proxy = proxyValue
        End If

        _mainBrowser.AcceptLanguage = UiStrings.BrowserAcceptLanguage()
        _mainBrowser.Engine.Options.UILanguage = UiStrings.BrowserUiLanguage()
        _secondaryBrowser.AcceptLanguage = UiStrings.BrowserAcceptLanguage()
        _secondaryBrowser.Engine.Options.UILanguage = UiStrings.BrowserUiLanguage()

        ' Each view is hosted in the window handle of its own picture box. The boxes' stacking
        ' order below decides which one is visible.
        _mainBrowser.Create(picBrowser1.Handle)
        AppState.StartupStage = 83253
        _secondaryBrowser.Create(picBrowser2.Handle)

        AppState.StartupStage = 8326
        ' Only the main view gets navigation, status, header-capture, dialog and context-menu
        ' handlers. The secondary view only reports certificate errors and recreates itself when
        ' closed.
        AddHandler _mainBrowser.IsLoadingChanged, AddressOf UpdateStatusOnLoadingChanged
        AddHandler _mainBrowser.BeforeNavigate, AddressOf UpdateStatusOnNavigate
        AddHandler _mainBrowser.UrlChanged, AddressOf UpdateUrlOnChange

        AddHandler _mainBrowser.LoadCompleted, AddressOf ResetStatusOnLoadCompleted

        AddHandler _mainBrowser.LoadFailed, AddressOf OnLoadFailed
        AddHandler _mainBrowser.Closed, AddressOf HandlePrimaryViewClosed

        AddHandler _mainBrowser.CertificateError, AddressOf HandleCertificateError
        ' The runtime-wide event outlives the engine, so the handler of an earlier call is removed
        ' before it is attached again.
        RemoveHandler EO.Base.Runtime.Exception, AddressOf HandleRuntimeException
        AddHandler EO.Base.Runtime.Exception, AddressOf HandleRuntimeException

        ' Header capture hooks into every response the main view receives. This is how _cookies,
        ' _headers and _lastUrl get filled for SendHttpRequest.
        AddHandler _mainBrowser.AfterReceiveHeaders, AddressOf CaptureRequestHeaders

        AddHandler _mainBrowser.JSDialog, AddressOf HandleJsDialog

        AddHandler _secondaryBrowser.CertificateError, AddressOf HandleCertificateError

        AddHandler _secondaryBrowser.Closed, AddressOf HandleSecondaryViewClosed

        AddHandler _mainBrowser.BeforeContextMenu, AddressOf BuildContextMenu
        ' Capture menu selections.
        AddHandler _mainBrowser.Command, AddressOf HandleContextCommand

        ' The main browser's picture box is brought to the front and the secondary one sent behind
        ' it.
        picBrowser1.BringToFront()
        picBrowser2.SendToBack()

        Trace.TraceInformation(UiStrings.BrowsersInitializedTrace())
    End Sub


    ''' <summary>
    ''' Replaces the browser's own context menu with four entries. Three use the fixed command ids
    ''' 102, 100 and 101; the last uses the value of _copyLinkCommandId.
    ''' </summary>
    Private Sub BuildContextMenu(ByVal sender As Object, ByVal e As EO.WebBrowser.BeforeContextMenuEventArgs)
        ' Clear the standard menu.
        e.Menu.Items.Clear()

        ' Add our menu items.
        e.Menu.Items.Add(New EO.WebBrowser.MenuItem(UiStrings.ReloadMenuText(), 102))

        ' Add a separator.
        e.Menu.Items.Add(EO.WebBrowser.MenuItem.CreateSeparator())

        e.Menu.Items.Add(New EO.WebBrowser.MenuItem(UiStrings.BackMenuText(), 100))
        e.Menu.Items.Add(New EO.WebBrowser.MenuItem(UiStrings.ForwardMenuText(), 101))
        e.Menu.Items.Add(New EO.WebBrowser.MenuItem(UiStrings.CopyLinkMenuText(), _copyLinkCommandId))
    End Sub

    ''' <summary>
    ''' Only the entry whose id equals _copyLinkCommandId does anything here. It copies the right-clicked
    ''' link's URL to the clipboard, but only when that URL differs from UiStrings.ata().
    ''' </summary>
    Private Sub HandleContextCommand(ByVal sender As Object, ByVal e As EO.WebBrowser.CommandEventArgs)
        Dim wv As EO.WebBrowser.WebView = CType(sender, EO.WebBrowser.WebView)
        If e.CommandId = _copyLinkCommandId And e.MenuInfo.LinkUrl <> UiStrings.ata() Then
            Clipboard.SetText(e.MenuInfo.LinkUrl)
        End If
    End Sub

#End Region

#Region "1A. Browsercore specific code for the AutoLogin browsers"
    ' Sends a web request that carries the main browser's headers and cookies.
    Private Function SendHttpRequest(ByVal url As String, ByVal method As String, ByVal accept As String, ByVal contentType As String, ByVal postData As String, ByVal referer As String) As String
        Dim iReqCount As Integer
        Dim sKey As String
        Dim sValue As String
        Dim hpUserAgent As String
        ' The user agent is read from the main browser by running script in it, so the web request
        ' presents the same agent string as the page session. This needs _mainBrowser to exist and
        ' be able to run script.
        hpUserAgent = CStr(_mainBrowser.EvalScript(UiStrings.UserAgentScript()))

        Dim sessionCntnr As New CookieContainer

        Dim preRequest As HttpWebRequest
        ' A new request is built on each call. Captured headers and cookies are copied onto it
        ' rather than shared.
        preRequest = CType(HttpWebRequest.Create(url), HttpWebRequest)

        'ASSIGN WEBREQUEST Parameters
        preRequest.Method = method
        preRequest.Accept = accept
        preRequest.ContentType = contentType
        preRequest.UserAgent = hpUserAgent
        preRequest.Referer = referer

        'ASSIGN WEBREQUEST *INDIVIDUAL* HEADERS
        For iReqCount = 0 To _headers.Count - 1
            ' Each header entry is read through late-bound CallByName calls. The result at index 0
            ' becomes the key and the result at index 1 the value.
            sKey = CStr(CallByName(CallByName(_headers(iReqCount), UiStrings.SplitMethodName(), CallType.Get, UiStrings.Colon())(0), UiStrings.TrimMethodName(), CallType.Get))
            sValue = CStr(CallByName(CallByName(_headers(iReqCount), UiStrings.SplitMethodName(), CallType.Get, UiStrings.Colon())(1), UiStrings.TrimMethodName(), CallType.Get))
            'Items and their corresponding Attributes of the webrequest are set in different ways
            If sKey = UiStrings.HostHeader() OrElse sKey = UiStrings.CapturedCookieHeader() Then
                'Do nothing
            ElseIf sKey = UiStrings.ConnectionHeader() Then
                preRequest.KeepAlive = True
            ElseIf sKey = UiStrings.ContentLengthHeader() Then
                ' A captured content length is applied as is. If one is applied, it must equal the
                ' number of bytes written from postData below, or the write fails.
                preRequest.ContentLength = CLng(sValue)
            ElseIf sKey = UiStrings.AcceptEncodingHeader() Then
                'DO NOT DO ANYTHING
            Else
                ' A header is added only if the name is not already present. If _headers holds the
                ' same name twice, the first value wins.
                If preRequest.Headers.GetValues(sKey) Is Nothing Then
                    preRequest.Headers.Add(sKey, sValue)
                    Trace.TraceInformation(sKey & UiStrings.ColonSpace() & sValue)
                End If
            End If

        Next

        preRequest.UseDefaultCredentials = False
        ' Redirects are not followed. A redirect response comes back to the worker as the response
        ' itself.
        preRequest.AllowAutoRedirect = False

        preRequest.KeepAlive = True

        Dim cookieSession As Cookie
        'Access the shared cookie container updated in conjunction with the main browser
        For Each cookieName As String In _cookies
            Trace.TraceInformation(UiStrings.CookieNameTrace() & cookieName)

            cookieSession = New Cookie(_cookies.Item(cookieName).Name, _cookies.Item(cookieName).Value)
            sessionCntnr.Add(New System.Uri(UiStrings.SiteBaseUrl()), cookieSession)
        Next

        Dim manCookieHeader As String = UiStrings.ata()
        'MULTI-THREAD
        For iReqCount = 0 To sessionCntnr.GetCookies(New System.Uri(UiStrings.SiteBaseUrl())).Count - 1
            manCookieHeader = manCookieHeader & sessionCntnr.GetCookies(New System.Uri(UiStrings.SiteBaseUrl()))(iReqCount).Name & UiStrings.CookieValueSeparator() & sessionCntnr.GetCookies(New System.Uri(UiStrings.SiteBaseUrl()))(iReqCount).Value & UiStrings.CookieSeparator()
        Next

        manCookieHeader = manCookieHeader.Trim
        manCookieHeader = manCookieHeader.TrimEnd(";"c)

        preRequest.Headers.Add(UiStrings.CookieHeader(), manCookieHeader)
        ' The container is attached as well as the hand-built header, so the request carries the
        ' cookies both ways.
        preRequest.CookieContainer = sessionCntnr

        ' A body is written only when the method equals UiStrings.PostMethod(). GetRequestStream is
        ' called after all headers are set, because headers cannot change once the stream is open.
        If method = UiStrings.PostMethod() Then
            Dim writeStream As New StreamWriter(preRequest.GetRequestStream())
            writeStream.Write(postData)
            writeStream.Close()
        End If


        ' The array has three slots; only the first two are filled here: a fixed string and the
        ' prepared request.
        Dim params(2) As Object
        params(0) = UiStrings.HttpRequestWorkerArgument()
        params(1) = preRequest
        ' _lastResponse is reset before the worker starts, so a value left over from an earlier call
        ' is never returned.
        _lastResponse = UiStrings.ata()

        ' The call blocks its caller but keeps the UI pumping, polling every 10 ms until the
        ' worker is no longer busy. The returned string is whatever _lastResponse holds at that
        ' point.
        bwGeneral.RunWorkerAsync(params)
        While bwGeneral.IsBusy = True
            Application.DoEvents() : Thread.Sleep(10)
        End While

        Return _lastResponse
    End Function

    ''' <summary>
    ''' Reads the whole stream as text. On a read error it traces the message, calls AppState.Delay(1)
    ''' and retries from the ReRead label, up to three reads in all; when the third fails too, the
    ''' request counts as failed and CLOUDFLARE_ERROR is returned, as when GetResponse throws.
    ''' </summary>
    Private Function ReadStreamToEnd(ByVal responseStream As IO.Stream) As String
        Dim readStream As New StreamReader(responseStream)
        Dim sourceData As String
        Dim readAttempts As Integer = 0

ReRead:
        Try
            sourceData = readStream.ReadToEnd()
        Catch ex As Exception
            If _isDebugMode = True Then
                MsgBox(UiStrings.ResponseReadRetryMessage())
            End If

            Trace.TraceInformation(UiStrings.ResponseReadErrorTrace() & ex.Message)
            readAttempts += 1
            If readAttempts < 3 Then
                AppState.Delay(1)
                GoTo ReRead
            End If
            sourceData = CLOUDFLARE_ERROR
        End Try


        readStream.Close()

        Return (sourceData)
    End Function

#End Region

#Region "1B. Browsercore nav and completion handling - AutoLogin Browsers"

    ''' <summary>
    ''' Fills _cookies, _lastUrl and _headers from a request seen by the main view, in three cases.
    ''' The first and third cases need both the page URL and the request URL to contain a marker,
    ''' and only run while _headers is empty, so the first matching request wins. The middle case
    ''' needs the page URL to end with one of two markers and the request to carry post data. It
    ''' replaces whatever was captured before.
    ''' </summary>
    Private Sub CaptureRequestHeaders(ByVal sender As Object, ByVal e As EO.WebBrowser.ResponseEventArgs)
        If e.Request IsNot Nothing Then
            If e.Request.Url IsNot Nothing Then
                ' The And operators evaluate every operand, so _mainBrowser.Url and _headers must
                ' both be non-null whenever this line runs.
                If _mainBrowser.Url.Contains(UiStrings.DashboardUrlPath()) And e.Request.Url.Contains(UiStrings.DashboardUrlPath()) And _headers.Count = 0 Then
                    _cookies = e.Request.Cookies
                    _lastUrl = e.Request.Url
                    _headers.Clear()
                    Dim sName As String
                    Dim sValue As String

                    ' Headers are stored in the order the browser sent them. SendHttpRequest later
                    ' replays them in that order.
                    For x As Integer = 0 To e.Request.Headers.Count - 1 'first store the order in a separate place
                        sName = (e.Request.Headers.AllKeys(x).ToString)
                        sValue = e.Request.Headers.Item(x).ToString
                        _headers.Add(sName & UiStrings.ColonSpace() & sValue)
                    Next
                    Exit Sub
                End If
                ' Requests without post data never reach this case, so plain page loads on these
                ' URLs leave the earlier capture alone.
                If (_mainBrowser.Url.EndsWith(UiStrings.LoginUrlPath()) Or _mainBrowser.Url.EndsWith(UiStrings.RegisterUrlPath())) And e.Request.PostData.Count > 0 Then
                    Try
                        ' Only the first post-data element is decoded, using the system default
                        ' encoding. If decoding fails, the handler exits before anything is
                        ' overwritten.
                        Dim bytes() As Byte = e.Request.PostData(0).Data
                        Dim p As String = Encoding.Default.GetString(bytes)
                    Catch ex As Exception
                        Exit Sub
                    End Try
                    _lastUrl = e.Request.Url
                    _cookies = e.Request.Cookies

                    _headers.Clear()
                    Dim sName As String
                    Dim sValue As String

                    For x As Integer = 0 To e.Request.Headers.Count - 1 'first store the order in a separate place
                        sName = (e.Request.Headers.AllKeys(x).ToString)
                        sValue = e.Request.Headers.Item(x).ToString
                        _headers.Add(sName & UiStrings.ColonSpace() & sValue)
                    Next
                    Exit Sub

                End If

                ' Same capture as the first case, but with a different marker. It runs only if the
                ' first two cases did not exit the handler.
                If _mainBrowser.Url.Contains(UiStrings.SettingsUrlMarker()) And e.Request.Url.Contains(UiStrings.SettingsUrlMarker()) And _headers.Count = 0 Then
                    _cookies = e.Request.Cookies
                    _lastUrl = e.Request.Url
                    _headers.Clear()
                    Dim sName As String
                    Dim sValue As String
                    For x As Integer = 0 To e.Request.Headers.Count - 1 'first store the order in a separate place
                        sName = (e.Request.Headers.AllKeys(x).ToString)
                        sValue = e.Request.Headers.Item(x).ToString
                        _headers.Add(sName & UiStrings.ColonSpace() & sValue)
                    Next

                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every script dialog is logged with its prompt text, type, message and origin, then
    ''' cancelled, so no alert, confirm or prompt waits for a user.
    ''' </summary>
    Private Sub HandleJsDialog(ByVal sender As Object, ByVal e As EO.WebBrowser.JSDialogEventArgs)
        Trace.TraceInformation(UiStrings.JsDialogCancelledTrace())
        Trace.TraceInformation(UiStrings.JsDialogPromptTrace() & e.DefaultPromptText)
        Trace.TraceInformation(UiStrings.JsDialogTypeTrace() & e.DialogType)
        Trace.TraceInformation(UiStrings.JsDialogMessageTrace() & e.MessageText)
        Trace.TraceInformation(UiStrings.JsDialogOriginTrace() & e.OriginUrl)
        e.Cancel()
    End Sub

    ' Reports certificate errors; the request is not continued.
    Private Sub HandleCertificateError(ByVal sender As Object, ByVal e As EO.WebBrowser.CertificateErrorEventArgs)
        ' Only the error code and URL are traced. This handler does not tell the browser to
        ' proceed.
        Trace.TraceInformation(UiStrings.CertificateErrorTrace() & CInt(e.ErrorCode))
        Trace.TraceInformation(UiStrings.CertificateErrorTrace() & e.Url)
    End Sub

    ''' <summary>
    ''' Exceptions raised by the browser runtime are traced and otherwise ignored.
    ''' </summary>
    Private Sub HandleRuntimeException(ByVal sender As Object, ByVal e As EO.Base.ExceptionEventArgs)
        Trace.TraceInformation(UiStrings.BrowserExceptionTrace())
        Trace.TraceInformation(UiStrings.BrowserExceptionMessageTrace() & e.ErrorException.Message.ToString())
    End Sub

    ' The web control got closed: restart the browser object
    Private Sub HandlePrimaryViewClosed(ByVal sender As Object, ByVal e As EO.WebBrowser.WebViewClosedEventArgs)
        ' The view is recreated on the same picture box only when neither a restart nor form
        ' shutdown is in progress. Closes caused by InitializeBrowsers or OnFormClosing are
        ' therefore ignored.
        If Not _isRestartingBrowsers And Not _isClosing Then
            _browserEngine.AllowRestart = True
            Trace.TraceInformation(UiStrings.MainBrowserClosedTrace() & CInt(e.Reason))

            _mainBrowser.Create(picBrowser1.Handle)
            Trace.TraceInformation(UiStrings.MainBrowserRecreatedTrace())
        End If

    End Sub

    ''' <summary>
    ''' Same rule as the main view's Closed handler, but without setting AllowRestart on the engine.
    ''' </summary>
    Private Sub HandleSecondaryViewClosed(ByVal sender As Object, ByVal e As EO.WebBrowser.WebViewClosedEventArgs)
        If Not _isRestartingBrowsers And Not _isClosing Then
            Trace.TraceInformation(UiStrings.SecondaryBrowserClosedTrace() & CInt(e.Reason))
            _secondaryBrowser.Create(picBrowser2.Handle)
            Trace.TraceInformation(UiStrings.SecondaryBrowserRecreatedTrace())
        End If

    End Sub

    '#pageload
    Private Sub UpdateStatusOnLoadingChanged(ByVal sender As Object, ByVal e As EventArgs)

        ' The status label is cleared only when the main view has stopped loading.
        If _mainBrowser.IsLoading = False Then
            ' ToolStripStatusLabel is not a Control, so the thread check and Invoke go through the
            ' strip that owns it.
            If ToolStripStatusLabel1.GetCurrentParent.InvokeRequired Then
                ToolStripStatusLabel1.GetCurrentParent.Invoke(New MethodInvoker(Sub()
                                                                                    ToolStripStatusLabel1.Text = UiStrings.ata()
                                                                                End Sub))
            Else
                ToolStripStatusLabel1.Text = UiStrings.ata()
            End If
        End If

    End Sub

    Private Sub UpdateStatusOnNavigate(ByVal sender As Object, ByVal e As EventArgs)

        ' No status is shown for URLs containing the UiStrings.BlankPageUrl() marker, or equal to
        ' UiStrings.ata(). Every other navigation shows a fixed prefix and the current URL.
        If Not (_mainBrowser.Url.Contains(UiStrings.BlankPageUrl()) Or _mainBrowser.Url = UiStrings.ata()) Then
            If ToolStripStatusLabel1.GetCurrentParent.InvokeRequired Then
                ToolStripStatusLabel1.GetCurrentParent.Invoke(New MethodInvoker(Sub()
                                                                                    ToolStripStatusLabel1.Text = UiStrings.LoadingStatusText() & _mainBrowser.Url.ToString
                                                                                End Sub))
            Else
                ToolStripStatusLabel1.Text = UiStrings.LoadingStatusText() & _mainBrowser.Url.ToString
            End If
        End If

    End Sub


    ' // Event - 1
    Private Sub UpdateUrlOnChange(ByVal sender As Object, ByVal e As EventArgs)

        ' Here the marker is compared for equality, while UpdateStatusOnNavigate uses Contains. A
        ' URL that merely contains the marker is still copied to the address box.
        If _mainBrowser.Url = UiStrings.BlankPageUrl() Or _mainBrowser.Url = UiStrings.ata() Then
        Else
            If txtURL.InvokeRequired Then
                ToolStripStatusLabel1.GetCurrentParent.Invoke(New MethodInvoker(Sub()
                                                                                    Me.txtURL.Text = _mainBrowser.Url.ToString
                                                                                End Sub))
            Else
                Me.txtURL.Text = _mainBrowser.Url.ToString
            End If
        End If

    End Sub

    '#pageload
    Private Sub ResetStatusOnLoadCompleted(ByVal sender As Object, ByVal e As EventArgs)

        ' Clears the status label on every completed load, whatever the URL.
        If ToolStripStatusLabel1.GetCurrentParent.InvokeRequired Then
            ToolStripStatusLabel1.GetCurrentParent.Invoke(New MethodInvoker(Sub()
                                                                                ToolStripStatusLabel1.Text = UiStrings.ata()
                                                                            End Sub))
        Else
            ToolStripStatusLabel1.Text = UiStrings.ata()
        End If

    End Sub

#End Region

#End Region

End Class
