Imports System.Collections.Specialized
Imports System.IO
Imports System.Net
Imports Gibraltar.Agent
Imports Nevron.UI.WinForm.Controls

Partial Public Class MainForm
    Inherits Form

    Private Const BACKPAGE_PAGE As String = "findvalueoftext"
    Private Const CLOUDFLARE_ERROR As String = "The request failed."
    Private Const COL_ERROR As String = "Error"
    Private Const COL_RESULT As String = "is_following"
    Private Const COL_SUCCESS As String = "No"
    Private Const HTTP_HEADER_ANSIPC As String = "X-AnsiPC"
    Private Const JAVASCRIPT_UNFOLLOW_STATUS As String = "document.getElementById('unfollow_status') ? document.getElementById('unfollow_status').textContent : 'ready: waiting for post or answer'"
    Private Const LINK_HTTP As String = "http://www.tumblr.com/dashboard/iframe?url=%2Fsvc%2Fpost%2Ftinyfollow&post_id="
    Private Const SQL_AND_FOLLOWING As String = "' AND is_following = '"
    Private Const STOR_FOLLOW As String = "Follow"
    Private Const STOR_FOLLOWED As String = "WHERE is_following = '"
    Private Const UPLOAD_PHOTO_URL As String = "http://www.tumblr.com/svc/post/upload_photo"
    Private Const WEBCLIENT_DOWNLOAD_FILE As String = "WebClientDownloadFile"
    Private Const WEBCLIENT_POST_ARRAY As String = "WebClientPostArray"
    Private Const btnStartButtonText As String = "stop"
    Private Const eHTMLAGILITY As String = "HtmlAgility"
    Private Const eREADY As String = "ready"
    Private Const eURL_QUERY_CHECK As String = "UrlQueryCheck"
    Private Const UPLOAD_FIELD_NAME As String = "data"
    Private Const sBACKUP As String = "ErrorReport"
    Private Const sBACKUP_EXT As String = ".glp"
    Private Const sLog As String = "error.log"
    Private Const sTUMBLENINJA_PREFIX As String = "errorreport"
    Private Const sUNFOLLOWED As String = "unfollowed"
    Private Const strDefaultUnfollowDays As String = "7"
    Private Const strFollowingPageEnd As String = "%26action%3Dunfollow"
    Private Const strFollowingPageStart As String = "&can_reblog=1&in_reply_to=&state=all&action=unfollow&t_url=%2Fsvc%2Fpost%2Ftinyfollow%3Fpost_id%3D"

#Region "AutoUnfollow"

    ''' <summary>
    ''' Runs one unfollow session. It builds the candidate list from local storage, then visits each
    ''' user's page in _secondaryBrowser and polls an injected script until it answers. Each outcome
    ''' is recorded as COL_SUCCESS or COL_ERROR, with paced pauses in between.
    ''' AppState.StopRequested and _itemSkipped are shared with the skip button and the popup
    ''' watcher, so those handlers can end the wait or the session from outside.
    ''' </summary>
    Private Sub RunUnfollowing()

        ' Candidate user names, first loaded from storage and then trimmed by the non-follower
        ' pass and FilterList.
        Dim arrUnfollowList As New ArrayList
        ' Counts only successful unfollows. It drives the progress bar, the break schedule and the
        ' stop test at the end of each pass.
        Dim lngCurrent As Long
        Dim arrNonFollowersList As New ArrayList
        Dim strCurrentUser As String
        Dim strUnFollowCount As String
        Dim intUnFollowCount As Integer
        Dim strResults As String
        ' Start of the current wait for a script response. It is reset on every restart at
        ' unfollow_start, so the 15-second limit applies per attempt.
        Dim startTime2 As Date

        Trace.TraceInformation("auto unfollow - exclude followers = " & chkUnfollowExclude.Checked)
        Trace.TraceInformation("auto unfollow - only unfollow non-followers = " & chkOnlyUnfollowNonFollowers.Checked)
        Trace.TraceInformation("auto unfollow - days to consider follow expired = " & txtUnfollowExcludeDays.Text)

        'Set current page flag and enable/disable controls
        LockPanel(pnlAutoUnfollow, btnStartUnfollowing)

        ' The inputs are trimmed in place so the numeric checks below and the "max" test see the
        ' same text the user sees.
        txtUnfollowSendAmount.Text = Trim(txtUnfollowSendAmount.Text)
        txtUnfollowExcludeDays.Text = Trim(txtUnfollowExcludeDays.Text)

        ' A non-numeric day count falls back to strDefaultUnfollowDays. The check below then
        ' forces 0 only if that value is still non-numeric and excluding is on.
        If Not IsNumeric(txtUnfollowExcludeDays.Text) Then
            txtUnfollowExcludeDays.Text = strDefaultUnfollowDays
        End If

        'If the exclude checkbox is checked and the number of days is not numeric, 
        'then make it zero
        If chkUnfollowExclude.Checked Then
            If Not IsNumeric(txtUnfollowExcludeDays.Text) Then
                txtUnfollowExcludeDays.Text = 0
            End If
        End If

        NProgressBar1.Visible = True
        NProgressBar1.Properties.Value = 0
        NProgressBar1.Properties.Text = "Starting..."

        '*******************
        'get currently following up to the unfollow amount
        '*******************
        'Assign the maximum number of unfollows to a variable.  
        'If "max" is selected, the maximum is read from the browser page
        If Trim(txtUnfollowSendAmount.Text) = "max" Then
            ' In "max" mode the limit comes from the page: text before the first "|" is taken as
            ' the count, so a result of "250|..." gives 250.
            strUnFollowCount = ReadFollowCounts(_secondaryBrowser)

            ' Returns directly rather than jumping to Cancel_Unfollow, so the progress bar keeps
            ' its "Starting..." text.
            If AppState.StopRequested Then Exit Sub

            Trace.TraceInformation("strUnFollowCount = " & strUnFollowCount)
            intUnFollowCount = strUnFollowCount.Split("|")(0)
        Else
            If Not IsNumeric(txtUnfollowSendAmount.Text) Then
                ' Non-numeric input such as an empty box acts as an effectively unlimited ceiling.
                ' The count is later lowered to the list size.
                intUnFollowCount = 999999
            Else
                intUnFollowCount = txtUnfollowSendAmount.Text
            End If
        End If

        Trace.TraceInformation("intUnFollowCount = " & intUnFollowCount)

        NProgressBar1.Properties.Maximum = intUnFollowCount

        ' Lets a pending stop click be processed before the storage read begins.
        Application.DoEvents()

        If AppState.StopRequested Then GoTo Cancel_Unfollow

        'Get currently following from storage
        arrUnfollowList = DatabaseHelper.SelectList(UiStrings.FollowsTable(), UiStrings.FollowsUsernameColumn(), STOR_FOLLOWED & AppState.YES & UiStrings.SingleQuote())

        Trace.TraceInformation("arrUnfollowList count = " & arrNonFollowersList.Count)

        'Get all non-followers
        If chkOnlyUnfollowNonFollowers.Checked Then
            arrNonFollowersList.Clear()
            ' Collects names from the LINK_NONFOLLOWERS_LIST page into arrNonFollowersList,
            ' passing 99999 as the item limit.
            GatherItems(UiStrings.UnfollowType(), False, arrNonFollowersList, UiStrings.FollowersSource(), UiStrings.UsersGatherMode(), AppState.CurrentBlog, 99999, UiStrings.ata())

            If AppState.StopRequested Then Exit Sub

            Trace.TraceInformation("arrNonFollowersList count = " & arrNonFollowersList.Count)
            Trace.TraceInformation("arrNonFollowersList count = " & arrNonFollowersList.Count)
            Trace.TraceInformation("arrUnfollowList count = " & arrUnfollowList.Count)

            ' Each gathered name removes only its first matching entry from the candidate list. A
            ' name with no match is ignored.
            For intIndex As Integer = 0 To arrNonFollowersList.Count - 1
                If arrUnfollowList.IndexOf(arrNonFollowersList.Item(intIndex)) > -1 Then
                    arrUnfollowList.RemoveAt(arrUnfollowList.IndexOf(arrNonFollowersList.Item(intIndex)))
                End If
            Next
            Trace.TraceInformation("arrUnfollowList count = " & arrNonFollowersList.Count)

            Trace.TraceInformation("arrUnfollowList count = " & arrUnfollowList.Count)
        End If

        ' The flag is cleared so that FilterList and the checks after it start from a clean state.
        ' Any stop during gathering has already returned above.
        AppState.StopRequested = False

        Trace.TraceInformation("arrUnfollowList count = " & arrUnfollowList.Count)
        ' The list and the requested count go to FilterList together with UnfollowsGet. Only the
        ' stop flag is checked afterwards.
        FilterList(arrUnfollowList, UiStrings.UnfollowType(), intUnFollowCount, UiStrings.ata())
        Trace.TraceInformation("Done updating unfollow list")

        If AppState.StopRequested Then GoTo Cancel_Unfollow

        If intUnFollowCount = 99999999 Then  'Unfollowing all
            intUnFollowCount = arrUnfollowList.Count
        End If

        ' An empty list still passes through Cancel_Unfollow, so the bar ends full and reads
        ' "Complete!" unless a stop was pressed.
        If arrUnfollowList.Count = 0 Then
            Trace.TraceInformation("arrUnfollowList count = 0")
            MsgBox("No users were available to unfollow.")
            GoTo Cancel_Unfollow
        Else
            Trace.TraceInformation("arrUnfollowList count > 0")
            ' The target is capped at the list size. For example, a limit of 999999 with 40
            ' candidates gives 40, so the bar and the "of N" text match reality.
            If arrUnfollowList.Count < intUnFollowCount Then
                intUnFollowCount = arrUnfollowList.Count
            End If

            Application.DoEvents()

            Trace.TraceInformation("Starting unfollow process...")
            NProgressBar1.Properties.Maximum = intUnFollowCount

            For intIndex As Integer = 0 To arrUnfollowList.Count - 1

                If AppState.StopRequested Then
                    Exit For
                End If

                strCurrentUser = arrUnfollowList.Item(intIndex).ToString
                Trace.TraceInformation("strCurrentUser = " & strCurrentUser)
                ' The number shown is the next success, not the loop index. After two successes it
                ' reads "#3 of 40" even if earlier users failed.
                NProgressBar1.Properties.Text = "Unfollowing " & strCurrentUser & " - #" & lngCurrent + 1 & " of " & intUnFollowCount & "..."

                ' _itemSkipped is reset for each user and set when the outcome is not a success or
                ' when skip is pressed.
                _itemSkipped = False

' A timed-out wait jumps back here, which reloads the blank page and the user's page and restarts
' the timer.
unfollow_start:

                Trace.TraceInformation(strCurrentUser & " - starting unfollow")
                ' Loading a blank page first means the script below cannot read a result left over
                ' from the previous user's page.
                _secondaryBrowser.LoadUrl(UiStrings.BlankPageUrl()).WaitOne()
                _secondaryBrowser.LoadUrl(LINK_HTTP + strCurrentUser + strFollowingPageStart + strCurrentUser + strFollowingPageEnd).WaitOne()

                AppState.Delay(1)

                startTime2 = Now

                'This loop will wait for function execute to complete unless
                'we've stopped the program or 15 seconds has passed
                Do

                    'If pause/stop button was pressed
                    If (AppState.StopRequested) Then
                        ' A stop during the wait leaves the whole routine without reaching
                        ' Cancel_Unfollow. The progress bar keeps its current text.
                        Exit Sub
                    End If

                    ' Polls the page script on every pass. The returned text decides whether to
                    ' keep waiting, leave the loop or restart.
                    strResults = CStr(_secondaryBrowser.EvalScript(JAVASCRIPT_UNFOLLOW_STATUS, False))

                    Trace.TraceInformation("script eval results = " & strResults)

                    'If we got a "ready" response and not a post or ans
                    If strResults.StartsWith(eREADY) Then
                        ' A ready answer that mentions "post or ans" means the page is not
                        ' finished. The loop pauses and polls again instead of leaving.
                        If Not LCase(strResults).Contains("post or ans") Then
                            'If we got a "ready" response and there was no "post or ans" message
                            'then get out and continue
                            Trace.TraceInformation("Got 'ready' response with no post/ans message")
                            Exit Do
                        End If
                        AppState.Delay(1)
                    End If

                    'If > 15 seconds elapsed, start over for this user
                    If GetTimeTaken(startTime2) > 15 Then
                        Trace.TraceInformation("15 seconds elapsed with no 'ready' response.  Exiting wait loop.")
                        GoTo unfollow_start
                    End If

                Loop While strResults.StartsWith(eREADY)

                ' The loop also ends on any answer not starting with eREADY, so strResults here
                ' holds either that answer or a clean ready answer.
                AppState.Delay(1)
                _secondaryBrowser.LoadUrl(UiStrings.BlankPageUrl())

                ' Only an answer exactly equal to sUNFOLLOWED leaves _itemSkipped False. Any
                ' other answer, including a clean ready one, is recorded as an error below and not
                ' counted.
                If strResults <> sUNFOLLOWED Then
                    Trace.TraceInformation("Error checking for continue.  Avoiding dialog popup and going to next user w/o incrementing # unfollows. " & _lastResponse)
                    _itemSkipped = True
                End If

                'If the stop all button has been pressed, get out and clean up
                If AppState.StopRequested Then Exit For

                If AppState.StopRequested And _itemSkipped Then
                    AppState.StopRequested = False
                End If

                ' Success path: advance the count, update the all-time total kept as text in
                ' Settings, and mark the user COL_SUCCESS in storage.
                If Not AppState.StopRequested And Not _itemSkipped Then
                    lngCurrent += 1
                    ' The bar's maximum may be lower than the success count, so an out-of-range
                    ' value is ignored rather than stopping the session.
                    Try
                        NProgressBar1.Properties.Value = CInt(lngCurrent)
                    Catch ex As Exception
                        'just taking care of the value exceeds max error
                    End Try

                    Settings.lngUnfollowsAllTime = CStr(CLng(Settings.lngUnfollowsAllTime) + 1)
                    Settings.Save()
                    'Add to storage for user
                    DatabaseHelper.UpdateDelimitedRecords(UiStrings.FollowsTable(), COL_RESULT, COL_SUCCESS, UiStrings.ExistingNameFilterStart() & Replace(strCurrentUser, "'", "''") & SQL_AND_FOLLOWING & AppState.YES & UiStrings.SqlQuote(), Nothing, Nothing)

                    ' No pause follows the last unfollow, since the loop ends immediately
                    ' afterwards.
                    If lngCurrent < intUnFollowCount Then
                        ' With breaks every 10 actions, the 10th, 20th and later successes trigger
                        ' a fixed break. Both bounds are txtBreakMinutes converted to seconds by
                        ' multiplying by 60.
                        If Settings.chkTakeBreaks And lngCurrent Mod CDbl(Settings.txtBreakActions) = 0 Then
                            'amount of unfollows = within break #
                            RunCountdown(True, "Unfollowed " & lngCurrent & " of " & intUnFollowCount & " - taking break...",
                                             STOR_FOLLOW,
                                             CInt(Settings.txtBreakMinutes) * 60,
                                             CInt(Settings.txtBreakMinutes) * 60,
                                             NProgressBar1)
                        Else
                            ' Between ordinary unfollows the countdown gets txtInterval and
                            ' txtInterval2 as its two bounds.
                            RunCountdown(True, "Unfollowed " & lngCurrent & " of " & intUnFollowCount & " - between pauses...",
                                                STOR_FOLLOW,
                                                CInt(Settings.txtInterval),
                                                CInt(Settings.txtInterval2),
                                                NProgressBar1)
                        End If
                    End If
                ElseIf Not AppState.StopRequested And _itemSkipped Then
                    ' A user not counted is still marked COL_ERROR in storage, so the stored
                    ' result reflects this attempt.
                    DatabaseHelper.UpdateDelimitedRecords(UiStrings.FollowsTable(), COL_RESULT, COL_ERROR, UiStrings.ExistingNameFilterStart() & Replace(strCurrentUser, "'", "''") & SQL_AND_FOLLOWING & AppState.YES & UiStrings.SqlQuote(), Nothing, Nothing)
                End If

                ' Ends the session once the target number of successes is reached, even if
                ' candidates remain.
                If lngCurrent >= intUnFollowCount Then
                    Exit For
                End If

            Next

        End If

' Every normal exit and every GoTo lands here. The bar is filled, and its text shows whether the
' session was stopped.
Cancel_Unfollow:
        NProgressBar1.Properties.Value = NProgressBar1.Properties.Maximum
        If Not AppState.StopRequested Then
            NProgressBar1.Properties.Text = "Complete!"
        Else
            NProgressBar1.Properties.Text = "Stopped!"
        End If

    End Sub

#End Region

#Region "Other Items"

    ''' <summary>
    ''' Opens the account dialog
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ShowAccountDialog(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelectMessages.Click
        ' Opens the account dialog modally with a fixed SiteName.
        Dim frm As AccountDialog
        frm = New AccountDialog
        frm.SiteName = "Diggnation"
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets both shared flags. An active unfollow wait then returns at once, and a finished user is
    ''' neither counted nor marked in storage.
    ''' </summary>
    Private Sub OnStopClicked(ByVal sender As Object, ByVal e As EventArgs) Handles btnNavSkip.Click
        AppState.StopRequested = True
        _itemSkipped = True
        Trace.TraceInformation("skip button pressed")
    End Sub

    Private Sub OpenLink(ByVal sender As Object, ByVal e As EventArgs) Handles AffiliatesToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://affiliates.example/courses/program")
    End Sub

    Private Sub OnClearCookiesClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ClearCookiesAndTemporaryFilesToolStripMenuItem.Click
        _activeProfile.ResetCookies()
    End Sub

    ''' <summary>
    ''' Menu entry that opens the settings dialog on its GENERAL tab.
    ''' </summary>
    Private Sub OpenBrowserSettings(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsToolStripMenuItem.Click
        ShowSettingsDialog(UiStrings.GeneralTabName())
    End Sub

    ''' <summary>
    ''' Shows the settings dialog on the given tab, then applies its side effects. The proxy flag
    ''' and the image flag are captured before the dialog so changes can be detected after it
    ''' closes.
    ''' </summary>
    Private Sub ShowSettingsDialog(ByVal strTabName As String)

        Dim blnImagesDisabled As Boolean
        Dim blnProxyWasEnabled As Boolean = CBool(DatabaseHelper.SelectString(UiStrings.AccountsTableName(), UiStrings.ProxyEnabledColumn(), UiStrings.AccountWhereUsername() & AppState.CurrentAccount & UiStrings.SqlQuote(), UiStrings.ata()))

        blnImagesDisabled = Settings.chkDisableBrowserImages

        Dim frm As New SettingsForm
        frm.ActiveTabName = strTabName
        frm.ShowDialog()

        ' A proxy enabled after the dialog is always reapplied from the stored host and port,
        ' changed or not. It is cleared only when it was on before and is off now.
        If CBool(DatabaseHelper.SelectString(UiStrings.AccountsTableName(), UiStrings.ProxyEnabledColumn(), UiStrings.AccountWhereUsername() & AppState.CurrentAccount & UiStrings.SqlQuote(), UiStrings.ata())) Then
            _activeProfile.SetProxy(DatabaseHelper.SelectString(UiStrings.AccountsTableName(), UiStrings.ProxyHostColumn(), UiStrings.AccountWhereUsername() & AppState.CurrentAccount & UiStrings.SqlQuote(), UiStrings.ata()), CInt(DatabaseHelper.SelectString(UiStrings.AccountsTableName(), UiStrings.ProxyPortColumn(), UiStrings.AccountWhereUsername() & AppState.CurrentAccount & UiStrings.SqlQuote(), UiStrings.ata())), False, Nothing, Nothing)
        ElseIf blnProxyWasEnabled And Not CBool(DatabaseHelper.SelectString(UiStrings.AccountsTableName(), UiStrings.ProxyEnabledColumn(), UiStrings.AccountWhereUsername() & AppState.CurrentAccount & UiStrings.SqlQuote(), UiStrings.ata())) Then
            _activeProfile.ClearProxy()
        End If

        Dim blnRestart As Boolean
        ' The two branches amount to "the image setting changed in either direction"; only then is
        ' a restart offered.
        If blnImagesDisabled And Not Settings.chkDisableBrowserImages Then
            blnRestart = True
        ElseIf Not blnImagesDisabled And Settings.chkDisableBrowserImages Then
            blnRestart = True
        End If

        If blnRestart AndAlso MsgBox("The browser image setting has changed. Restart now?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            RestartApplication()
        End If

    End Sub

    Private Sub OnGeneralSettingsClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralToolStripMenuItem1.Click
        ShowSettingsDialog(UiStrings.GeneralTabName())
    End Sub

    Private Sub OnProxySettingsClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ProxyToolStripMenuItem2.Click
        ShowSettingsDialog(UiStrings.ProxyTabName())
    End Sub

    Private Sub OnTimeDelaySettingsClicked(ByVal sender As Object, ByVal e As EventArgs) Handles TimeDelayToolStripMenuItem2.Click
        ShowSettingsDialog(UiStrings.IntervalsTabName())
    End Sub

    ''' <summary>
    ''' Shows exactly one task panel, the one whose band is selected. This is skipped while the
    ''' login panel is visible.
    ''' </summary>
    Private Sub OnNavigationPaneSelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles NNavigationPane1.SelectedBandChanged

        If Not pnlLogin.Visible Then
            Dim band As NNavigationPaneBand

            band = NNavigationPane1.Bands.Item(NNavigationPane1.SelectedIndex)
            pnlAutoMessage.Visible = band Is bandAutoMessage
            pnlAutoFollow.Visible = band Is bandAutoFollow
            pnlAutoUnfollow.Visible = band Is bandUnfollow
            pnlAutoLike.Visible = band Is bandAutoLike
            pnlAutoReblog.Visible = band Is bandAutoReblog
            pnlAutoBlog.Visible = band Is bandAutoBlog
            pnlAutoComment.Visible = band Is bandAutoComment
            pnlMultiAction.Visible = band Is bandMultiAction
            pnlScraper.Visible = band Is bandScraper

            ' The shared progress bar is shown when the selected panel's start button text,
            ' lower-cased, equals btnStartButtonText.
            If band Is bandAutoMessage Then
                NProgressBar1.Visible = LCase(btnStartMessaging.Text) = btnStartButtonText
            ElseIf band Is bandAutoReblog Then
                NProgressBar1.Visible = LCase(btnStartReblogging.Text) = btnStartButtonText
            ElseIf band Is bandAutoBlog Then
                NProgressBar1.Visible = LCase(btnStartBlogging.Text) = btnStartButtonText
            ElseIf band Is bandAutoFollow Then
                NProgressBar1.Visible = LCase(btnStartFollowing.Text) = btnStartButtonText
            ElseIf band Is bandUnfollow Then
                NProgressBar1.Visible = LCase(btnStartUnfollowing.Text) = btnStartButtonText
            ElseIf band Is bandAutoLike Then
                NProgressBar1.Visible = LCase(btnStartLiking.Text) = btnStartButtonText
            ElseIf band Is bandAutoComment Then
                NProgressBar1.Visible = LCase(btnStartCommenting.Text) = btnStartButtonText
            ElseIf band Is bandMultiAction Then
                NProgressBar1.Visible = LCase(btnStartMultiAction.Text) = btnStartButtonText
            ElseIf band Is bandScraper Then
                NProgressBar1.Visible = LCase(btnStartScraping.Text) = btnStartButtonText
            End If
            NProgressBar1.BringToFront()

            ' The header takes the band title, trimmed.
            lblSettingsHeader.Text = Trim(band.Text)
        End If

    End Sub

    ''' <summary>
    ''' Opens the welcome dialog in compact mode.
    ''' </summary>
    Private Sub ShowWelcomeDialog(ByVal sender As Object, ByVal e As EventArgs) Handles HowDoesNinjaPinnerWorkToolStripMenuItem.Click
        Dim frm As New WelcomeDialog
        frm.CompactMode = True
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Runs on the bwCheckPopup worker until cancellation is requested. It polls every 10 ms for a
    ''' window found by WindowFinder with "Browser.dll", closes it, and stops the current task
    ''' through the shared flags.
    ''' </summary>
    Private Sub CheckPopupLoop(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwCheckPopup.DoWork

        Trace.TraceInformation("Starting background worker (starting backgroundworker to check for password dialog).")

        Dim currentWindowHWND As Long
        Dim dteStart As Date = Now

        Do While Not bwCheckPopup.CancellationPending
            Application.DoEvents()
            Threading.Thread.Sleep(10)
            ' The search runs while the elapsed count is a nonzero multiple of 3, so it repeats on
            ' each 10 ms pass within that unit rather than once.
            If GetTimeTaken(dteStart) > 0 And GetTimeTaken(dteStart) Mod 3 = 0 Then
                currentWindowHWND = WindowFinder.FindWindowHandle("Browser.dll")
                If Not currentWindowHWND = 0 Then
                    '16 = WM_CLOSE
                    PostMessageA(New IntPtr(currentWindowHWND), 16, IntPtr.Zero, IntPtr.Zero)
                    ' Closing the window also raises both flags, which ends any unfollow wait loop
                    ' in the same way as the skip button.
                    AppState.StopRequested = True
                    _itemSkipped = True
                End If
            End If
        Loop

        Log.TraceInformation("Leaving background worker (starting backgroundworker to check for password dialog).")
    End Sub

    ''' <summary>
    ''' Saves settings, then opens the login dialog with True.
    ''' </summary>
    Private Sub OnSwitchAccountClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem9.Click
        Trace.TraceInformation("clicking History Log")
        SaveSettings()
        ShowLoginDialog(True)
    End Sub

    ''' <summary>
    ''' Imports lines of the form name:value from a chosen text file into APP_DB. Each line is
    ''' trimmed, blank lines are skipped, and the count of inserted rows is reported.
    ''' </summary>
    Private Sub ImportAccountList(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem10.Click

        Dim strFileToOpen As String
        Dim strParam() As String

        If MsgBox("Click Yes to import accounts.txt.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Dim counter As Integer = 0

            OpenFileDialog1.DefaultExt = ".txt"
            OpenFileDialog1.Filter = "Text documents (.txt)|*.txt"
            If OpenFileDialog1.ShowDialog = DialogResult.Cancel Then
                Exit Sub
            End If

            strFileToOpen = OpenFileDialog1.FileName
            Me.Cursor = Cursors.WaitCursor
            Application.UseWaitCursor = True

            ' A missing path is created as an empty file, so reading proceeds and reports 0
            ' records.
            If Not IO.File.Exists(strFileToOpen) Then
                IO.File.CreateText(strFileToOpen).Close()
            End If

            Dim sr As StreamReader
            Dim strInput As String

            sr = New StreamReader(strFileToOpen)
            strInput = sr.ReadLine

            Do Until strInput Is Nothing
                strInput = strInput.Trim
                If strInput.Length > 0 Then
                    strParam = strInput.Split(":")
                    ' A line must split into exactly two parts on ":", so "a:b:c" or a line
                    ' without a colon is skipped. It is also skipped when the SelectInteger lookup
                    ' for that name returns nonzero.
                    If strParam.Length = 2 AndAlso DatabaseHelper.SelectInteger(UiStrings.AccountsTableName(), UiStrings.AccountCountColumn(), UiStrings.AccountWhereUsername() & Replace(strParam(0), "'", "''") & UiStrings.SqlQuote()) = 0 Then
                        ' Both values have single quotes doubled before being placed between
                        ' SQL_QUOTE and SQL_VALUE_SEPARATOR in the insert.
                        DatabaseHelper.ExecuteWithBlobs(UiStrings.AccountsTableName(), UiStrings.AccountInsertColumns(), UiStrings.SqlQuote() & Replace(strParam(0), "'", "''") & UiStrings.AccountInsertPasswordPart() & Replace(strParam(1), "'", "''") & UiStrings.AccountInsertEnd(), Nothing, Nothing, False)
                        counter = counter + 1
                    End If
                End If
                strInput = sr.ReadLine
            Loop

            sr.Close()
            sr = Nothing

            Application.UseWaitCursor = False

            Me.Cursor = Cursors.Default

            MsgBox(counter & " records imported.")

        End If
    End Sub

#End Region

#Region "Async Posting"

    ''' <summary>
    ''' Background dispatcher for bwGeneral. Element 0 of the argument array selects the job, and
    ''' the later elements are its inputs. Results are passed back through the shared fields
    ''' _lastResponse, _pageDocument and _captchaText, which the caller reads after IsBusy turns
    ''' False.
    ''' </summary>
    Private Sub OnWebWorkerDoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwGeneral.DoWork

        If (e.Argument(0) = UiStrings.HttpRequestWorkerArgument()) Then
            Dim request As HttpWebRequest = CType(e.Argument(1), HttpWebRequest)
            Dim response As HttpWebResponse

            Try
                'This "synchronous" (vs. asynchronous) call to HttpWebRequest.GetResponse is called on a background worker thread
                'so the UI will remain responsive while the GetResponse method works asynchronously behind the scenes.
                response = CType(request.GetResponse(), HttpWebResponse)
            Catch ex As Exception
                Trace.TraceInformation("Exception in BWWorkerThread = " & ex.Message)
                ' Any failure of GetResponse leaves CLOUDFLARE_ERROR in _lastResponse, and the body
                ' is not read.
                _lastResponse = CLOUDFLARE_ERROR
                Exit Sub
            End Try

            ' The HTTP_HEADER_ANSIPC header is stored only when _captchaText is empty, so the
            ' first value seen is kept until something else clears it.
            If _captchaText = UiStrings.ata() Then
                Try
                    _captchaText = response.Headers.Get(HTTP_HEADER_ANSIPC)
                Catch exAnsiPC As Exception
                    _captchaText = UiStrings.ata()
                End Try
            End If

            _lastResponse = ReadStreamToEnd(response.GetResponseStream())
        ElseIf e.Argument(0) = UiStrings.SendRequestWorkerArgument() Then
            _lastResponse = _activeProfile.SendRequest(CStr(e.Argument(1)), CStr(e.Argument(2)), True)
        ElseIf e.Argument(0) = BACKPAGE_PAGE Then
            _lastResponse = _activeProfile.GetPage(CStr(e.Argument(1)))
        ElseIf e.Argument(0) = eHTMLAGILITY Then
            Dim tPage As New HtmlAgilityPack.HtmlDocument
            Dim web As New HtmlAgilityPack.HtmlWeb

            ' When a stop is pending the page is not fetched and _pageDocument keeps its previous
            ' value. A failed load sets it to Nothing.
            If Not AppState.StopRequested Then
                Try
                    'Results = Load page with url
                    _pageDocument = web.Load(CStr(e.Argument(1)))
                Catch ex As Exception
                    _pageDocument = Nothing
                End Try
            End If

            web = Nothing
        ElseIf e.Argument(0) = eURL_QUERY_CHECK Then
            _lastResponse = AppState.DownloadText(CStr(e.Argument(1)), False)
        ElseIf e.Argument(0) = WEBCLIENT_DOWNLOAD_FILE Then
            Trace.TraceInformation("strResults_BG = Download file")
            Dim wc As New WebClient

            ' Download errors are only traced. _lastResponse is left untouched, so callers must
            ' check the file itself.
            Try
                wc.DownloadFile(e.Argument(1), e.Argument(2))
            Catch ex As Exception
                Trace.TraceInformation("Error downloading file")
            End Try

            wc.Dispose()
            wc = Nothing

            Trace.TraceInformation("Done downloading file")
        ElseIf e.Argument(0) = WEBCLIENT_POST_ARRAY Then
            _lastResponse = _activeProfile.UploadMultipart(UPLOAD_PHOTO_URL, CStr(e.Argument(1)), UPLOAD_FIELD_NAME, UiStrings.UploadMimeValue(), CType(e.Argument(2), NameValueCollection))
        End If

    End Sub

    ''' <summary>
    ''' Writes the active Loupe session to a package file in aGibraFolder. Any failure is appended
    ''' to the local text log instead of being raised.
    ''' </summary>
    Private Sub ExportSessionLog(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwERROR.DoWork

        Dim strName As String = "Startup error - " & Now.Year & "-" & Now.Month & "-" & Now.Day
        Dim intFileCounter As Integer

        Try
            Dim p As New Packager
            intFileCounter = 1

            AppState.g_sLastSentEmailFile = AppState.AppDirectory & "\" & sBACKUP & "-" & strName & sBACKUP_EXT

            ' If the base name is taken, "-2", then "-3" and so on are appended until a free file
            ' name is found.
            Do While System.IO.File.Exists(AppState.g_sLastSentEmailFile)
                intFileCounter += 1
                AppState.g_sLastSentEmailFile = AppState.AppDirectory & "\" & sBACKUP & "-" & strName & "-" & intFileCounter & sBACKUP_EXT
            Loop

            p.SendToFile(SessionCriteria.ActiveSession, True, AppState.g_sLastSentEmailFile)
        Catch ex As Exception
            WriteLog(AppState.AppDirectory & "\" & sLog, True, "Unable to create ERROR file: " & ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Blocking download through bwGeneral. The message pump keeps running while the worker
    ''' busy-waits. Any existing file is deleted first, so a failed download leaves no file at the
    ''' path.
    ''' </summary>
    Private Sub DownloadFile(ByVal strUrl As String, ByVal strFilePath As String)

        If IO.File.Exists(strFilePath) Then
            IO.File.Delete(strFilePath)
        End If

        ' Clears any running bwGeneral job first, because RunWorkerAsync cannot start while the
        ' worker is busy.
        CancelBackgroundWork()

        Dim arrArguments(2) As String
        arrArguments(0) = WEBCLIENT_DOWNLOAD_FILE
        arrArguments(1) = strUrl
        arrArguments(2) = strFilePath

        bwGeneral.RunWorkerAsync(arrArguments)

        Do While bwGeneral.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop

    End Sub

    ''' <summary>
    ''' Uploads strFilePath with nvcValues through bwGeneral and returns _lastResponse once the worker
    ''' finishes. The UI is pumped every 10 ms meanwhile.
    ''' </summary>
    Private Function RunWebRequest(ByVal strFilePath As String, ByVal nvcValues As NameValueCollection) As String

        CancelBackgroundWork()

        Dim arrArguments(2) As Object
        arrArguments(0) = WEBCLIENT_POST_ARRAY
        arrArguments(1) = strFilePath
        arrArguments(2) = nvcValues

        ' Cleared first so that a job which never sets _lastResponse returns NULLSTRING rather than
        ' the previous request's result.
        _lastResponse = UiStrings.ata()

        bwGeneral.RunWorkerAsync(arrArguments)

        Do While bwGeneral.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop

        Return _lastResponse

    End Function

#End Region

#Region "Get Backup File"

    ''' <summary>
    ''' Returns the file with the latest LastAccessTime whose lower-cased name contains both
    ''' sTUMBLENINJA_PREFIX and sBACKUP_EXT. It returns Nothing when none match, and on equal times
    ''' the first one listed is kept.
    ''' </summary>
    Private Function FindLatestFile(ByVal infFolder As IO.DirectoryInfo) As IO.FileInfo

        Dim finfCurrentFile As IO.FileInfo
        Dim arrFiles() As IO.FileInfo = infFolder.GetFiles()
        Dim dteLatest As DateTime
        Dim finfLatestFile As IO.FileInfo = Nothing

        dteLatest = Date.MinValue

        For Each finfCurrentFile In arrFiles
            If finfCurrentFile.LastAccessTime > dteLatest And LCase(finfCurrentFile.Name).Contains(sTUMBLENINJA_PREFIX) And LCase(finfCurrentFile.Name).Contains(sBACKUP_EXT) Then
                finfLatestFile = finfCurrentFile
                dteLatest = finfCurrentFile.LastAccessTime
            End If
        Next

        Return finfLatestFile

    End Function

#End Region

End Class
