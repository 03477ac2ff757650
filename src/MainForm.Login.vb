Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Builds the running version string, downloads the latest version text for it, and compares
    ''' the two. On a newer one the user gets an OK/Cancel prompt: Cancel ends the process and OK opens
    ''' the update dialog. blnReturn is never set to True here, so callers get False on every path
    ''' that returns.
    ''' </summary>
    Private Function CheckForUpdate() As Boolean
        Trace.TraceInformation(UiStrings.UpdateCheckStartedText())
        Dim blnReturn As Boolean
        Dim versionLocal As New Version(Application.ProductVersion)
        Dim versionLatest As Version = Nothing
        _currentVersion = versionLocal.Major & UiStrings.VersionSeparator() & versionLocal.Minor & UiStrings.VersionSeparator() & versionLocal.Build & UiStrings.VersionSeparator() & versionLocal.Revision
        Trace.TraceInformation(UiStrings.CurrentVersionLabel() & _currentVersion)
        ' The current version is appended to the base address, so the request tells the server
        ' which version is asking.
        _latestVersionText = AppState.DownloadText(UiStrings.UpdateCheckUrl() & _currentVersion, False)
        Trace.TraceInformation(UiStrings.LatestVersionLabel() & _latestVersionText)
        ' Text that is not a version, such as the empty text of a failed download, skips the
        ' prompt.
        If Version.TryParse(_latestVersionText, versionLatest) AndAlso versionLatest > versionLocal Then
            ' The End statement stops the process at once, so no later code in this method or its
            ' caller runs and form closing events are not raised.
            If MsgBox(UiStrings.UpdatePromptText(), MsgBoxStyle.OkCancel, UiStrings.UpdatePromptTitle()) = MsgBoxResult.Cancel Then
                End
            Else
                Dim frmUpdate As New UpdateForm
                frmUpdate.AutoStart = True
                frmUpdate.ShowDialog()
            End If
        Else
            blnReturn = False
        End If
        Return blnReturn
    End Function

    ''' <summary>
    ''' Copies every task setting from the controls into AppSettingsModule.Settings and saves them
    ''' to disk. It does nothing while pnlLogin is visible, which is true from the start of login
    ''' until ShowLoginDialog hides the panel, so values not yet loaded cannot overwrite saved ones.
    ''' </summary>
    Private Sub SaveSettings()
        If pnlLogin.Visible = False Then 'if login panel is visible, form is still initializing, don't save settings, they are not loaded yet
            'save any changes in settings
            AppSettingsModule.Settings.txtFollowSendAmount = txtFollowSendAmount.Text
            ' SelectedItem.ToString needs every combobox to have a selection, or it throws a
            ' NullReferenceException; LoadSettings always sets a SelectedIndex for each one, which
            ' meets this requirement.
            AppSettingsModule.Settings.cboFollowGatherFrom = cboFollowGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.txtFollowTarget = txtFollowTarget.Text
            AppSettingsModule.Settings.txtUnfollowSendAmount = txtUnfollowSendAmount.Text
            AppSettingsModule.Settings.chkOnlyUnfollowNonFollowers = chkOnlyUnfollowNonFollowers.Checked
            AppSettingsModule.Settings.chkUnfollowExclude = chkUnfollowExclude.Checked
            AppSettingsModule.Settings.txtUnfollowExcludeDays = txtUnfollowExcludeDays.Text
            AppSettingsModule.Settings.txtBlogTotalPosts = txtBlogTotalPosts.Text
            AppSettingsModule.Settings.cboReblogGatherFrom = cboReblogGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.txtReblogTarget = txtReblogTarget.Text
            AppSettingsModule.Settings.txtReblogSendAmount = txtReblogSendAmount.Text
            AppSettingsModule.Settings.chkReblogMonitor = chkReblogMonitor.Checked
            AppSettingsModule.Settings.chkOnlyReblogPhotos = chkOnlyReblogPhotos.Checked
            AppSettingsModule.Settings.txtReblogSource = txtReblogSource.Text
            AppSettingsModule.Settings.txtMessageSendAmount = txtMessageSendAmount.Text
            AppSettingsModule.Settings.cboMessageGatherFrom = cboMessageGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.txtMessageTarget = txtMessageTarget.Text
            AppSettingsModule.Settings.txtLikeSendAmount = txtLikeSendAmount.Text
            AppSettingsModule.Settings.txtLikeTarget = txtLikeTarget.Text
            AppSettingsModule.Settings.chkLikeMonitor = chkLikeMonitor.Checked
            AppSettingsModule.Settings.cboLikeGatherFrom = cboLikeGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.txtCommentsSendAmount = txtCommentsSendAmount.Text
            AppSettingsModule.Settings.txtCommentTarget = txtCommentTarget.Text
            AppSettingsModule.Settings.cboCommentGatherFrom = cboCommentGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.txtMultiActionPostsFile = txtMultiActionPostsFile.Text
            AppSettingsModule.Settings.chkMultiActionDeleteWhenProcessed = chkMultiActionDeleteWhenProcessed.Checked
            AppSettingsModule.Settings.txtScrapeAmount = txtScrapeAmount.Text
            AppSettingsModule.Settings.txtScrapeSaveToFile = txtScrapeSaveToFile.Text
            AppSettingsModule.Settings.txtScrapeTarget = txtScrapeTarget.Text
            AppSettingsModule.Settings.cboScrapeGatherFrom = cboScrapeGatherFrom.SelectedItem.ToString
            AppSettingsModule.Settings.radScrapePosts = radScrapePosts.Checked
            AppSettingsModule.Settings.radScrapeUsernames = radScrapeUsernames.Checked
            'save settings to disk
            AppSettingsModule.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Fills the controls from saved settings, applies the account's proxy settings to
    ''' _activeProfile, repairs the two login intervals and saves any repair. ShowLoginDialog calls
    ''' it before any login attempt, so the controls hold real values before SaveSettings is allowed
    ''' to run.
    ''' </summary>
    Private Sub LoadSettings()

        ' Starts on the first navigation page; ShowLoginDialog later switches away and back to it
        ' after login.
        NNavigationPane1.SelectedIndex = 0

        'load settings
        txtFollowSendAmount.Text = AppSettingsModule.Settings.txtFollowSendAmount
        ' A saved value that is no longer one of the items, or an empty saved value, falls back to
        ' index 0. That requires each combobox to have at least one item, or setting SelectedIndex
        ' throws. The same pattern repeats for every gather-from combobox below.
        If cboFollowGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboFollowGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboFollowGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboFollowGatherFrom.SelectedIndex = cboFollowGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboFollowGatherFrom)
        End If

        txtFollowTarget.Text = AppSettingsModule.Settings.txtFollowTarget
        txtUnfollowSendAmount.Text = AppSettingsModule.Settings.txtUnfollowSendAmount
        chkOnlyUnfollowNonFollowers.Checked = AppSettingsModule.Settings.chkOnlyUnfollowNonFollowers
        chkUnfollowExclude.Checked = AppSettingsModule.Settings.chkUnfollowExclude
        txtUnfollowExcludeDays.Text = AppSettingsModule.Settings.txtUnfollowExcludeDays
        txtBlogTotalPosts.Text = AppSettingsModule.Settings.txtBlogTotalPosts
        If cboReblogGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboReblogGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboReblogGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboReblogGatherFrom.SelectedIndex = cboReblogGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboReblogGatherFrom)
        End If
        txtReblogTarget.Text = AppSettingsModule.Settings.txtReblogTarget
        txtReblogSendAmount.Text = AppSettingsModule.Settings.txtReblogSendAmount
        chkReblogMonitor.Checked = AppSettingsModule.Settings.chkReblogMonitor
        chkOnlyReblogPhotos.Checked = AppSettingsModule.Settings.chkOnlyReblogPhotos
        txtReblogSource.Text = AppSettingsModule.Settings.txtReblogSource
        txtMessageSendAmount.Text = AppSettingsModule.Settings.txtMessageSendAmount
        If cboMessageGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboMessageGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboMessageGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboMessageGatherFrom.SelectedIndex = cboMessageGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboMessageGatherFrom)
        End If
        txtMessageTarget.Text = AppSettingsModule.Settings.txtMessageTarget
        If cboLikeGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboLikeGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboLikeGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboLikeGatherFrom.SelectedIndex = cboLikeGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboLikeGatherFrom)
        End If
        txtLikeSendAmount.Text = AppSettingsModule.Settings.txtLikeSendAmount
        txtLikeTarget.Text = AppSettingsModule.Settings.txtLikeTarget
        chkLikeMonitor.Checked = AppSettingsModule.Settings.chkLikeMonitor
        If cboCommentGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboCommentGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboCommentGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboCommentGatherFrom.SelectedIndex = cboCommentGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboCommentGatherFrom)
        End If
        txtCommentsSendAmount.Text = AppSettingsModule.Settings.txtCommentsSendAmount
        txtCommentTarget.Text = AppSettingsModule.Settings.txtCommentTarget
        txtMultiActionPostsFile.Text = AppSettingsModule.Settings.txtMultiActionPostsFile
        chkMultiActionDeleteWhenProcessed.Checked = AppSettingsModule.Settings.chkMultiActionDeleteWhenProcessed
        txtScrapeAmount.Text = AppSettingsModule.Settings.txtScrapeAmount
        txtScrapeSaveToFile.Text = AppSettingsModule.Settings.txtScrapeSaveToFile
        txtScrapeTarget.Text = AppSettingsModule.Settings.txtScrapeTarget
        If cboScrapeGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboScrapeGatherFrom) = -1 Then
            'setting not available in combobox, set to first item
            cboScrapeGatherFrom.SelectedIndex = 0
        Else
            'setting previous setting
            cboScrapeGatherFrom.SelectedIndex = cboScrapeGatherFrom.Items.IndexOf(AppSettingsModule.Settings.cboScrapeGatherFrom)
        End If
        radScrapePosts.Checked = AppSettingsModule.Settings.radScrapePosts
        radScrapeUsernames.Checked = AppSettingsModule.Settings.radScrapeUsernames

        ' Any failure in the three lookups or conversions below, such as a missing row, text that
        ' CBool cannot read, or a port that CInt cannot read, falls through to the Catch, which
        ' leaves the session with no proxy.
        Try
            ' CBool on the stored text: an empty string throws InvalidCastException, and the Catch
            ' then clears the proxy.
            If CBool(DatabaseHelper.SelectString(UiStrings.ProxySettingsTable(), UiStrings.ProxyEnabledColumn(), UiStrings.AccountFilterPrefix() & DatabaseHelper.EscapeText(AppState.CurrentAccount) & UiStrings.AccountFilterSuffix(), UiStrings.EmptyText())) Then
                Trace.TraceInformation(UiStrings.ProxyEnabledTrace())
                ' Host and port come from the same account row as the enabled flag, and the port
                ' text must convert with CInt. The remaining arguments are passed as False,
                ' Nothing and Nothing.
                _activeProfile.SetProxy(DatabaseHelper.SelectString(UiStrings.ProxySettingsTable(), UiStrings.ProxyHostColumn(), UiStrings.AccountFilterPrefix() & DatabaseHelper.EscapeText(AppState.CurrentAccount) & UiStrings.AccountFilterSuffix(), UiStrings.EmptyText()), CInt(DatabaseHelper.SelectString(UiStrings.ProxySettingsTable(), UiStrings.ProxyPortColumn(), UiStrings.AccountFilterPrefix() & DatabaseHelper.EscapeText(AppState.CurrentAccount) & UiStrings.AccountFilterSuffix(), UiStrings.EmptyText())), False, Nothing, Nothing)
            Else
                Trace.TraceInformation(UiStrings.ProxyDisabledTrace())
                _activeProfile.ClearProxy()
            End If
        Catch ex As Exception
            ' A failed lookup is treated like a disabled proxy, so login continues with a direct
            ' connection.
            Trace.TraceInformation(UiStrings.ProxyLookupFailedTrace())
            _activeProfile.ClearProxy()
        End Try

        Trace.TraceInformation(UiStrings.CheckingIntervalsTrace())

#Region "sanity checks on variables specific to login"
        ' A non-numeric first interval is replaced by the default, and a non-numeric second one by
        ' the first, each saved at once, so the CInt comparisons below can run without a conversion
        ' error.
        If Not IsNumeric(AppSettingsModule.Settings.txtInterval) Then
            AppSettingsModule.Settings.txtInterval = UiStrings.DefaultInterval()
            AppSettingsModule.Settings.Save()
        End If
        If Not IsNumeric(AppSettingsModule.Settings.txtInterval2) Then
            AppSettingsModule.Settings.txtInterval2 = AppSettingsModule.Settings.txtInterval
            AppSettingsModule.Settings.Save()
        End If
        'handle case where interval 1 has been defined but interval 2 is not
        If Not IsNumeric(AppSettingsModule.Settings.txtInterval2) Then
            AppSettingsModule.Settings.txtInterval2 = AppSettingsModule.Settings.txtInterval
            AppSettingsModule.Settings.Save()
        End If
        'handle case where interval 2 is less than interval 1, assume that interval 1 is the correct value
        If CInt(AppSettingsModule.Settings.txtInterval2) < CInt(AppSettingsModule.Settings.txtInterval) Then
            AppSettingsModule.Settings.txtInterval2 = AppSettingsModule.Settings.txtInterval
            AppSettingsModule.Settings.Save()
        End If
#End Region

        'disable process preview
        AppSettingsModule.Settings.chkDisablePreview = True
        ' The preview setting is forced on and saved on every load, whatever value was stored
        ' before.
        AppSettingsModule.Settings.Save()

        Trace.TraceInformation(UiStrings.SettingsLoadedTrace())
        ' LoadSettings sets this stage value last; ShowLoginDialog then moves it on to 91 right
        ' after the call returns.
        AppState.StartupStage = 99
    End Sub

    ''' <summary>
    ''' Runs the login loop. It shows LoginForm modally, initializes the browsers, and on success
    ''' sets up the window and runs RunBrowserFlow until it is told to stop. A cancelled dialog ends
    ''' the application, or, when reconnect is True, just returns. The loop repeats until
    ''' RunBrowserFlow reports the login complete.
    ''' </summary>
    Private Sub ShowLoginDialog(ByVal reconnect As Boolean)
        Trace.TraceInformation(UiStrings.LoginStartedTrace())

        'populate controls with saved settings
        LoadSettings()

        Trace.TraceInformation(UiStrings.LoginSettingsLoadedTrace())
        AppState.StartupStage = 91

        'let user configure settings and wait for login completion
        Dim blnLoginComplete As Boolean = False
        ' One LoginForm instance is reused for every retry, so values set on it before the loop
        ' carry over to later attempts.
        Dim frmLogin As New LoginForm
        frmLogin.UseProxy = _activeProfile.ProxyEnabled
        frmLogin.IsReconnect = reconnect
        ' The stored account (on a reconnect the current one) fills the dialog.
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT username, password FROM " & UiStrings.AccountsTableName() & " WHERE username = @username OR coalesce(@username, '') = '' ORDER BY rowid LIMIT 1"
            command.Parameters.AddWithValue("@username", DatabaseHelper.EscapeText(AppState.CurrentAccount))
            Using reader As System.Data.SQLite.SQLiteDataReader = command.ExecuteReader()
                If reader.Read() Then
                    frmLogin.SavedUsername = DatabaseHelper.UnescapeText(Convert.ToString(reader(0)))
                    frmLogin.SavedPassword = DatabaseHelper.UnescapeText(Convert.ToString(reader(1)))
                End If
            End Using
        End Using
        AppState.ExitRequested = False
        ' tmrLogin stays enabled for the whole loop and is disabled only at the normal exit below;
        ' the early Return on a cancelled reconnect leaves it enabled.
        tmrLogin.Enabled = True
        AppState.WriteLog(AppState.AppDirectory & UiStrings.SessionLogFileName(), True, UiStrings.LoginDialogOpeningLog())
        While blnLoginComplete = False
            AppState.StartupStage = 92
            ' The account is cleared before each dialog, so after ShowDialog it holds only what
            ' the login form set, and the trace line shows that value.
            AppState.CurrentAccount = UiStrings.EmptyText()
            Trace.TraceInformation(UiStrings.ShowingLoginDialogTrace())
            frmLogin.ShowDialog()
            Trace.TraceInformation(UiStrings.LoginDialogClosedTrace() & AppState.CurrentAccount)
            AppState.StartupStage = 93
            AppState.StatusText = UiStrings.InitializingBrowsersStatus()
            AppState.WriteLog(AppState.AppDirectory & UiStrings.SessionLogFileName(), True, UiStrings.InitializingBrowsersLog())
            ' Browsers are initialized even when the dialog was cancelled, because this call comes
            ' before the Cancelled check.
            InitializeBrowsers(reconnect)
            AppState.WriteLog(AppState.AppDirectory & UiStrings.SessionLogFileName(), True, UiStrings.BrowsersInitializedLog())
            If Not frmLogin.Cancelled Then
                ' On a reconnect the panel is still visible from the earlier session setup, so
                ' this branch shows the failure message and exits the application.
                If reconnect And pnlLogin.Visible Then
                    MsgBox(UiStrings.ReconnectFailedMessage(), MsgBoxStyle.OkOnly)
                    AppState.ExitApplication()
                End If
                WindowState = FormWindowState.Maximized
                pnlLogin.BringToFront()
                pnlLogin.Visible = True
                lblSettingsHeader.Text = UiStrings.EmptyText()
                Dim versionLocal As New Version(Application.ProductVersion)
                ' The title is built from the same four version parts as CheckForUpdate, then an
                ' edition word chosen by IIf from AppState.PaidOrSerialKey, and the account name is
                ' appended on the next line.
                Text = UiStrings.TitlePrefix() & versionLocal.Major & UiStrings.VersionSeparator() & versionLocal.Minor & UiStrings.VersionSeparator() & versionLocal.Build & UiStrings.VersionSeparator() & versionLocal.Revision & UiStrings.TitleEditionSeparator() & IIf(AppState.PaidOrSerialKey, UiStrings.LicensedEditionText(), UiStrings.TrialEditionText())
                Text = Text & UiStrings.TitleAccountPrefix() & AppState.CurrentAccount & UiStrings.TitleAccountSuffix()
                AppState.StartupStage = 100
                AppState.StartupStage = 101
                If reconnect Then
                    ' Only a reconnect drops the session's cookies, so the next browser flow does
                    ' not reuse the previous session state.
                    _activeProfile.ResetCookies()
                End If
                _dialogConfirmed = True
                ' The loop ends only when _dialogConfirmed turns False or ExitRequested turns
                ' True. blnLoginComplete keeps the last RunBrowserFlow result, and a False result
                ' sends the outer loop back to the login dialog.
                While _dialogConfirmed And Not AppState.ExitRequested
                    blnLoginComplete = RunBrowserFlow()
                End While
                ' A session record built from CurrentBlog is inserted after every pass through the
                ' flow loop, including one that ends because an exit was requested.
                DatabaseHelper.UpdateDelimitedRecords(UiStrings.SessionTableName(), UiStrings.SessionColumns(), AppState.CurrentBlog, UiStrings.SessionDelimiter(), Nothing, Nothing)
                If AppState.ExitRequested Then
                    AppState.ExitApplication()
                End If
                ' Hiding the panel is what lets SaveSettings write settings to disk from this
                ' point on.
                pnlLogin.Visible = False
                ' Switching to page 1 and back makes the pane change selection and end on the
                ' first page, even though LoadSettings already selected it.
                NNavigationPane1.SelectedIndex = 1
                NNavigationPane1.SelectedIndex = 0
            Else
                ' A cancelled reconnect closes the dialog and returns to the caller, leaving the
                ' current application running instead of exiting it.
                If reconnect Then
                    frmLogin.Close()
                    Return
                End If
                AppState.ExitApplication()
            End If
        End While
        tmrLogin.Enabled = False
    End Sub

    ''' <summary>
    ''' Signs the account in through the main view: the login form gets the account's e-mail and
    ''' saved password and is submitted, then the page that loads must be the dashboard. On success
    ''' the blog name and form key are read from the dashboard and its stats parsed. It always
    ''' clears _dialogConfirmed, so a failed sign-in goes back to the login dialog.
    ''' </summary>
    Private Function RunBrowserFlow() As Boolean
        _dialogConfirmed = False
        Dim password As String
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT password FROM " & UiStrings.AccountsTableName() & " WHERE username = @username"
            command.Parameters.AddWithValue("@username", DatabaseHelper.EscapeText(AppState.CurrentAccount))
            password = DatabaseHelper.UnescapeText(Convert.ToString(command.ExecuteScalar()))
        End Using

        _mainBrowser.LoadUrl(UiStrings.SiteBaseUrl & UiStrings.LoginUrlPath()).WaitOne()
        If Not _mainBrowser.Url.Contains(UiStrings.DashboardUrlPath()) Then
            Try
                _mainBrowser.EvalScript("document.getElementById('signup_email').value = " & System.Web.HttpUtility.JavaScriptStringEncode(AppState.CurrentAccount, True), False)
                _mainBrowser.EvalScript("document.getElementById('signup_password').value = " & System.Web.HttpUtility.JavaScriptStringEncode(password, True), False)
                _mainBrowser.EvalScript("document.getElementById('signup_forms_submit').click()", False)
            Catch ex As Exception
                Trace.TraceInformation("Login form: " & ex.Message)
            End Try
            WaitWhileLoading()
        End If
        If Not _mainBrowser.Url.Contains(UiStrings.DashboardUrlPath()) Then
            MsgBox(UiStrings.NotLoggedInStatus())
            Return False
        End If

        _lastResponse = If(CStr(_mainBrowser.EvalScript(UiStrings.PageHtmlScript, False)), UiStrings.EmptyText())
        Dim doc As New HtmlAgilityPack.HtmlDocument
        doc.LoadHtml(_lastResponse)
        Dim node As HtmlAgilityPack.HtmlNode = doc.DocumentNode.SelectSingleNode("//meta[@id='tumblr_form_key']")
        If node IsNot Nothing Then AppState.myFormKey = node.GetAttributeValue("content", UiStrings.EmptyText())
        node = doc.DocumentNode.SelectSingleNode("//a[@class='posts']")
        If node IsNot Nothing Then AppState.CurrentBlog = node.GetAttributeValue("data-blog", UiStrings.EmptyText())
        ParseBlogStats()
        AppState.LoggedInAccount = AppState.CurrentAccount
        _isLoggedIn = True
        Return True
    End Function

    ''' <summary>
    ''' Reads the post, following, likes and followers counts from the HTML in _lastResponse. It
    ''' stores a stats row for the account when the last saved date is a valid date other than
    ''' today, then copies the numeric following and followers counts into _followingCount and
    ''' _followersCount. If the blog's stats node is missing, nothing is parsed or logged.
    ''' </summary>
    Private Sub ParseBlogStats()
        Dim doc As New HtmlAgilityPack.HtmlDocument
        doc.LoadHtml(_lastResponse)
        Dim articleNum As String
        Dim following As String
        Dim followers As String

        ' The XPath includes CurrentBlog, so this node, and so all of the parsing, is found only
        ' on a page for the current blog.
        If doc.DocumentNode.SelectNodes(UiStrings.BlogStatsXPathPrefix() & AppState.CurrentBlog & UiStrings.BlogStatsXPathSuffix()) IsNot Nothing Then
            Try
                'finish parsing blog statistics
                articleNum = Replace(Replace(doc.DocumentNode.SelectNodes(UiStrings.BlogStatsXPathPrefix() & AppState.CurrentBlog & UiStrings.BlogStatsXPathSuffix())(0).InnerText.Trim, UiStrings.DoubleSpace(), UiStrings.EmptyText()), UiStrings.PostsLabelText(), UiStrings.EmptyText(), 1, -1, CompareMethod.Text).Trim
                Trace.TraceInformation(UiStrings.PostsCountTrace() & articleNum)
                following = Replace(Replace(doc.DocumentNode.SelectNodes(UiStrings.FollowingXPath())(0).InnerText.Trim, UiStrings.DoubleSpace(), UiStrings.EmptyText()), UiStrings.FollowingLabelText(), UiStrings.EmptyText(), 1, -1, CompareMethod.Text).Trim
                Trace.TraceInformation(UiStrings.FollowingCountTrace() & following)
                ' Mid keeps text up to and including the first separator. If the separator is the
                ' 5th character, characters 1 to 5 are kept; if it is absent, InStr returns 0 and
                ' the result is an empty string.
                following = Mid(following, 1, InStr(following, UiStrings.CountSeparator())).Trim
                Trace.TraceInformation(UiStrings.FollowingCountTrace() & following)

                ' The likes text is parsed the same way but is not cut at the separator, so it
                ' goes into the stats row as it stands.
                Dim likestring As String = Replace(Replace(doc.DocumentNode.SelectNodes(UiStrings.LikesXPath())(0).InnerText.Trim, UiStrings.DoubleSpace(), UiStrings.EmptyText()), UiStrings.LikesLabelText(), UiStrings.EmptyText(), 1, -1, CompareMethod.Text).Trim
                Trace.TraceInformation(UiStrings.LikesCountTrace() & likestring)

                followers = Replace(Replace(doc.DocumentNode.SelectNodes(UiStrings.FollowersXPath())(0).InnerText.Trim, UiStrings.DoubleSpace(), UiStrings.EmptyText()), UiStrings.FollowersLabelText(), UiStrings.EmptyText(), 1, -1, CompareMethod.Text).Trim
                Trace.TraceInformation(UiStrings.FollowersCountTrace() & followers)
                followers = Mid(followers, 1, InStr(followers, UiStrings.CountSeparator())).Trim
                Trace.TraceInformation(UiStrings.FollowersCountTrace() & followers)

                ' Reads the date of the account's last saved stats; the empty-text argument is
                ' passed in the same position as in every other SelectString call.
                Dim lastSaved As String = DatabaseHelper.SelectString(UiStrings.StatsTableName(), UiStrings.StatsDateColumn(), UiStrings.StatsAccountFilterPrefix() & DatabaseHelper.EscapeText(AppState.CurrentAccount) & UiStrings.AccountFilterSuffix(), UiStrings.EmptyText())
                Trace.TraceInformation(UiStrings.LastStatsDateTrace() & lastSaved)
                ' When no valid date comes back, for example when there is no saved row yet,
                ' nothing is inserted here.
                If IsDate(lastSaved) Then
                    ' Comparing only the date part gives at most one new row per calendar day,
                    ' however often this runs.
                    If CDate(lastSaved).Date <> Today Then
                        ' The four counts are escaped and joined with the value separator, then
                        ' the escaped account name is added. The result is passed into the stats
                        ' insert statement.
                        DatabaseHelper.ExecuteWithBlobs(UiStrings.StatsTableName(), UiStrings.StatsInsertColumns(), DatabaseHelper.EscapeText(articleNum) & UiStrings.StatsValueSeparator() & DatabaseHelper.EscapeText(following) & UiStrings.StatsValueSeparator() & DatabaseHelper.EscapeText(likestring) & UiStrings.StatsValueSeparator() & DatabaseHelper.EscapeText(followers) & UiStrings.StatsAccountValuePrefix() & DatabaseHelper.EscapeText(AppState.CurrentAccount) & UiStrings.AccountFilterSuffix(), Nothing, Nothing, False)
                    End If
                End If
            Catch ex As Exception
                ' A missing node or a failed insert lands here; the whole page is traced as well
                ' so the markup can be checked.
                Trace.TraceInformation(UiStrings.BlogStatsErrorTrace() & ex.Message)
                Trace.TraceInformation(UiStrings.BlogStatsPageTrace() & _lastResponse)
            End Try
            ' If parsing failed before this value was set, it is still Nothing, IsNumeric returns
            ' False, and the field keeps its previous value.
            If IsNumeric(following) Then
                _followingCount = CInt(following)
            End If
            ' Same rule for followers: only numeric text overwrites _followersCount.
            If IsNumeric(followers) Then
                _followersCount = CInt(followers)
            End If
            Trace.TraceInformation(UiStrings.BlogStatsCollectedTrace())
            AppState.WriteLog(AppState.AppDirectory & UiStrings.SessionLogFileName(), True, UiStrings.BlogStatsCollectedLog())
        End If
        ' Drops the reference to the parsed document as soon as the counts have been read.
        doc = Nothing
    End Sub

End Class
