Imports System.IO
Imports System.Threading
Imports System.Web
Imports EO.WebBrowser
Imports Nevron.UI.WinForm.Controls

Partial Public Class MainForm
    Inherits Form

    'WebView objects

    ''' <summary>
    ''' Create reblog schedule file
    ''' </summary>
    ''' <param name="sender">The sender of the method invocation.</param>
    ''' <param name="e">The <see cref="EventArgs" /> that contains the event data.</param>
    Private Sub ExportReblogSchedule(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        ' Sets the dialog to suggest a .txt name. The chosen file is overwritten because the
        ' StreamWriter is opened with append set to False.
        SaveFileDialog1.DefaultExt = "txt"
        SaveFileDialog1.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        If SaveFileDialog1.ShowDialog() <> DialogResult.Cancel Then
            Dim lPath As String = SaveFileDialog1.FileName
            If Not File.Exists(lPath) Then
                ' Create a file to write to.
                File.CreateText(lPath).Close()
            End If
            Application.UseWaitCursor = True
            Dim sw As New StreamWriter(lPath, False)
            ' The empty third argument is passed as it stands, and each returned item becomes one
            ' line of the file.
            Dim rbl As ArrayList = DatabaseHelper.SelectList(UiStrings.ReblogQueueName, UiStrings.ReblogQueueColumn, "")
            For j As Integer = 0 To rbl.Count - 1
                sw.WriteLine(rbl.Item(j))
            Next
            Application.UseWaitCursor = False
            sw.Flush()
            sw.Close()
            ' The count reported is the number of lines just written, so it is 0 when the queue is
            ' empty.
            MsgBox(rbl.Count & " reblogs gathered")
        End If
    End Sub

    ''' <summary>
    ''' Clear blog reblog schedule
    ''' </summary>
    ''' <param name="sender">The sender of the method invocation.</param>
    ''' <param name="e">The <see cref="EventArgs" /> that contains the event data.</param>
    Private Sub ResetReblogQueue(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        ' Nothing is cleared unless the user answers Yes.
        If MsgBox("Are you sure you want to clear your blog's reblog schedule?", MsgBoxStyle.YesNo, "Clear Scheduled Blog Posts") = MsgBoxResult.Yes Then
            Cursor = Cursors.WaitCursor
            ' Runs the clearing statement against the reblog queue with an empty second argument.
            ' The wait cursor is shown while it runs.
            DatabaseHelper.RunNonQuery(UiStrings.ReblogQueueName, "")
            Cursor = Cursors.Default
            MsgBox("Reblog schedule cleared.")
            ' Refreshes the schedule screen after clearing so it no longer shows the removed
            ' entries.
            Call AppState.InitialiseReblogScheduleScreen()
        End If
    End Sub

    ''' <summary>
    ''' Turns the navigation pane and the menu off while a job runs (enabled False) and back on
    ''' after it (enabled True); turning on also unlocks the options of the panel named
    ''' panelName, if there is one.
    ''' </summary>
    Private Sub EnablePanel(ByVal enabled As Boolean, ByVal panelName As String)
        Trace.TraceInformation("EnablePanel " & panelName & ": " & enabled)
        NNavigationPane1.Enabled = enabled
        MenuStrip1.Enabled = enabled
        If enabled Then
            For Each panel As Control In Controls.Find(panelName, True)
                For Each c As Control In panel.Controls
                    c.Enabled = True
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Start reblogging
    ''' </summary>
    ''' <param name="sender">The sender of the method invocation.</param>
    ''' <param name="e">The <see cref="EventArgs" /> that contains the event data.</param>
    Private Sub ToggleReblogging(sender As Object, e As EventArgs) Handles btnStartReblogging.Click
        ' The button caption acts as the run state. A caption starting with "Start" begins a run,
        ' "Stop" asks for a stop, and any other caption (such as "Stopping reblogs...") only
        ' raises the cancel flag. StartReblogRun runs on the UI thread and pumps messages, so a
        ' second click reaches this handler while the run is still in progress and sees "Stop".
        If btnStartReblogging.Text.StartsWith("Start") Then
            'Start reblogging
            Trace.TraceInformation("Start reblogging. Check target.")
            btnStartReblogging.Text = "Stop"
            ApplyButtonPalette(btnStartReblogging, False)
            ' Disables the reblog panel for the run; it is enabled again once StartReblogRun
            ' returns, whether the run completed or was cancelled.
            EnablePanel(False, "pnlAutoReblog")

            Call StartReblogRun()

            ' The sound plays only when the run ended without cancellation, the setting is on, and
            ' the sound file exists.
            If Not AppState.AlarmCancelled And Settings.chkPlaySound And File.Exists(UiStrings.SoundFile) Then
                My.Computer.Audio.Play(UiStrings.SoundFile)
            End If

            EnablePanel(True, "pnlAutoReblog")
            btnStartReblogging.Text = "Start Reblogging"
            ApplyButtonPalette(btnStartReblogging, True)
        ElseIf btnStartReblogging.Text.StartsWith("Stop") Then
            'Stop reblogging
            Trace.TraceInformation("Stop reblogging")
            ' Changing the caption means any further clicks fall through to the cancel-only branch
            ' instead of destroying the browsers a second time.
            btnStartReblogging.Text = "Stopping reblogs..."
            ' The flag is raised before the browsers are destroyed, so that the polling loops in
            ' StartReblogRun exit at their next check.
            AppState.AlarmCancelled = True
            _mainBrowser.Destroy()
            ' Pumps browser and form messages until WebView.DoEvents reports nothing pending,
            ' letting the first destroy settle before the second browser is destroyed.
            While WebView.DoEvents()
                Application.DoEvents()
                Thread.Sleep(10)
            End While
            _secondaryBrowser.Destroy()
            While WebView.DoEvents()
                Application.DoEvents()
                Thread.Sleep(10)
            End While
        Else
            'Cancel reblogging
            Trace.TraceInformation("Cancel reblogging")
            AppState.AlarmCancelled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the form, then runs a gather-and-process loop. Each pass fills a list of
    ''' "key|permalink" entries, loads each entry's reblog page in _secondaryBrowser, reads the
    ''' post_three field, turns it into a URL that _mainBrowser loads and submits (optionally with a
    ''' schedule date), then counts the result, records history and waits. Only monitored-blog mode
    ''' repeats the pass, after a 120 second pause, until the limit is reached or the run is
    ''' cancelled.
    ''' </summary>
    Private Sub StartReblogRun()
        Dim lastDashboardComponents(2) As String
        Dim reblogcount As Long
        Dim TextReblogsString As String
        Dim fromMonitoredBlogs As Boolean
        Dim ReblogScheduleList As New ArrayList

        'Validate entries
        txtReblogSendAmount.Text = Trim(txtReblogSendAmount.Text)
        txtReblogTarget.Text = Trim(txtReblogTarget.Text)

        'Log current assumptions:
        Trace.TraceInformation("Gather from (combo): " & cboReblogGatherFrom.SelectedItem.ToString)
        Trace.TraceInformation("Target: " & txtReblogTarget.Text)
        Trace.TraceInformation("Amount: " & txtReblogSendAmount.Text)
        Trace.TraceInformation("From Monitored Blogs: " & chkReblogMonitor.Checked)
        Trace.TraceInformation("To Schedule: " & chkReblogSchedule.Checked)

        'Check values
        If (txtReblogTarget.Text = "" Or txtReblogTarget.Text.StartsWith("Type the local path and filename")) And cboReblogGatherFrom.SelectedItem.ToString <> "Schedule" Then
            MsgBox("Please enter a valid blog to gather from or select 'Schedule' in the 'Gather from' drop down", MsgBoxStyle.OkOnly)
            txtReblogTarget.Focus()
            NProgressBar1.Visible = False
        Else
            ' Disable Reblogging options until running completes
            LockPanel(pnlAutoReblog, btnStartReblogging)

            'If the amount is zero, too long or not a number then default it to 100
            If txtReblogSendAmount.Text = "0" Or Len(txtReblogSendAmount.Text) > 8 Then
                txtReblogSendAmount.Text = 100
            Else
                If Not IsNumeric(txtReblogSendAmount.Text) Then
                    txtReblogSendAmount.Text = 100
                End If
            End If

            ' Holds the limit as text, for example "25". Later arithmetic and comparisons convert
            ' it back to a number.
            Dim ReblogNextPostLimit As String = CInt(txtReblogSendAmount.Text)
            Trace.TraceInformation("Limit set")

            'Set up a progress bar to track the reblogging process
            NProgressBar1.Visible = True
            NProgressBar1.Properties.Value = 0
            ' Sets the bar's maximum to the limit, so each counted reblog moves it one step.
            NProgressBar1.Properties.Maximum = CInt(ReblogNextPostLimit)

            Trace.TraceInformation("Load administration variables")

            'Load administration variables:
            If chkReblogMonitor.Checked = True Then
                fromMonitoredBlogs = True
            Else
                fromMonitoredBlogs = False
            End If

            Dim ReblogScheduleNextDate As String
            Dim schedule As Boolean = chkReblogSchedule.Checked

            Settings.LastBlogPostID = ""

            ' The next date is either the StartImmediately marker, resolved to Now at the first
            ' scheduled post, or the configured first date joined with the configured time of day.
            If Settings.radStartImmediately = True Then
                ReblogScheduleNextDate = UiStrings.StartImmediately
            Else
                ReblogScheduleNextDate = Settings.dteBlogFirstPostDate.Date & " " & Settings.dteBlogFirstPostTime.TimeOfDay.ToString
            End If

            Trace.TraceInformation("Next post date:" & ReblogScheduleNextDate)

            reblogcount = 0
            Dim skippedNonPhotos As Integer

            Do
                ' The cancel flag is reset at the start of every pass, so a cancel raised during
                ' the 120 second pause is cleared here and not honoured.
                AppState.AlarmCancelled = False
                skippedNonPhotos = 0

                If fromMonitoredBlogs = True Then
                    'Reblog from the monitored blogs
                    Trace.TraceInformation("Start reblog on radio button = radReblogInstant")

                    If txtReblogTarget.Text = "" Then
                        MsgBox("You have not selected a blog to gather posts to reblog from.", MsgBoxStyle.OkOnly)
                        txtReblogTarget.Focus()
                        NProgressBar1.Visible = False
                        Exit Do
                    End If

                    ' Disable Reblogging options until running completes
                    LockPanel(pnlAutoReblog, btnStartReblogging)

                    ' Gathers up to the limit of entries from the monitored blogs into
                    ' ReblogScheduleList.
                    GatherItems("StartReblogGather", True, ReblogScheduleList, cboReblogGatherFrom.SelectedItem.ToString, UiStrings.GatherMode, txtReblogTarget.Text, CInt(ReblogNextPostLimit), "")
                    If AppState.AlarmCancelled = True Then
                        Exit Do
                    End If

                    Trace.TraceInformation("ReblogNextPostLimit is:" & ReblogNextPostLimit)
                Else
                    'Reblog based on reading in the Gather from the dashboard or file

                    If cboReblogGatherFrom.SelectedItem.ToString = UiStrings.GatherFromFile Then
                        ' In file mode each line of the file becomes one entry, and the list is
                        ' then passed to FilterList with 0.
                        For Each s As String In File.ReadAllLines(txtReblogTarget.Text.Trim)
                            ReblogScheduleList.Add(s)
                        Next
                        FilterList(ReblogScheduleList, "StartReblogGather", 0, "")
                    Else
                        GatherItems("StartReblogGather", False, ReblogScheduleList, cboReblogGatherFrom.SelectedItem.ToString, UiStrings.GatherMode, txtReblogTarget.Text, CInt(ReblogNextPostLimit), "")
                    End If

                    If AppState.AlarmCancelled = True Then
                        Exit Do
                    End If

                    ' An empty list ends the run with a message chosen by the gather source.
                    If ReblogScheduleList.Count = 0 Then
                        If cboReblogGatherFrom.SelectedItem.ToString = "dashboard" Then
                            MsgBox("There are no blog posts available currently on your dashboard.", MsgBoxStyle.OkOnly)
                        ElseIf cboReblogGatherFrom.SelectedItem.ToString = "Schedule" Then
                            MsgBox("ERROR: Schedule file selected but no file path has been entered.", MsgBoxStyle.OkOnly)
                        ElseIf cboReblogGatherFrom.SelectedItem.ToString = UiStrings.GatherFromFile Then
                            MsgBox("There are no blog posts in the selected schedule", MsgBoxStyle.OkOnly)
                        Else
                            MsgBox("No posts available to reblog.", MsgBoxStyle.OkOnly)
                        End If
                        Exit Do
                    End If
                End If

                ' Process whatever has been gathered

                If AppState.AlarmCancelled = True Then
                    Exit Do
                Else
                    AppState.AlarmCancelled = False
                End If

                Trace.TraceInformation("Tags selected and parameters set. Begin reblogging.")

                'Set up a progress bar to track the reblogging process
                NProgressBar1.Visible = True
                ' Resets the bar for this pass, but reblogcount keeps its value across passes, so
                ' the "Sent/Queued n of limit" text continues from the previous total.
                NProgressBar1.Properties.Value = 0
                NProgressBar1.Properties.Maximum = CInt(ReblogNextPostLimit)

                Trace.TraceInformation("Start reblogging here")

                For p As Integer = 0 To ReblogScheduleList.Count - 1
                    Trace.TraceInformation("List count is " & p)
                    Trace.TraceInformation("Total to reblog: " & ReblogScheduleList.Count)

                    If AppState.AlarmCancelled = True Then
                        Exit For
                    End If

                    TextReblogsString = ReblogScheduleList.Item(p)
                    Trace.TraceInformation("Reblog details are: " & TextReblogsString & " AlarmCancelled is " & AppState.AlarmCancelled)

                    ' Set progress to display at next reblog
                    If schedule = True Then
                        ' Shows the number of the reblog about to be made, which is reblogcount +
                        ' 1.
                        NProgressBar1.Properties.Text = "Sent " & reblogcount + 1 & " of " & ReblogNextPostLimit
                    Else
                        NProgressBar1.Properties.Text = "Queued " & reblogcount + 1 & " of " & ReblogNextPostLimit
                    End If

                    Trace.TraceInformation(NProgressBar1.Properties.Text)

                    ' Cleared for each entry; it becomes True only when the page load times out
                    ' or gives no marked value below.
                    _itemSkipped = False

                    ' Takes the text after the first "|" as the permalink, so an entry without "|"
                    ' throws here.
                    Dim permalinkURL As String = TextReblogsString.Split(New Char(0) {"|"c})(1)
                    Trace.TraceInformation("Target path to reblog: " & permalinkURL)

                    Dim ReblogKey As String
                    ' Worked example: for an entry "x ReblogKey=123 of 456|abc", field 0 is "x
                    ' ReblogKey=123 of 456". Mid from "ReblogKey=" gives "ReblogKey=123 of 456",
                    ' the Replace leaves "123 of 456", and the cut before " of " leaves "123".
                    ReblogKey = Mid(TextReblogsString.Split(New Char() {"|"c})(0), InStr(TextReblogsString.Split(New Char() {"|"c})(0), "ReblogKey="))
                    Trace.TraceInformation("Send to reblogkey=" & ReblogKey)

                    ReblogKey = Replace(ReblogKey, "ReblogKey=", "")

                    If InStr(ReblogKey, " of ") <> 0 Then
                        ReblogKey = Mid(ReblogKey, 1, InStr(ReblogKey, " of ") - 1)
                    End If

                    ' A non-numeric key only produces a message, and only when _isDebugMode is
                    ' True; processing of the entry continues either way.
                    If IsNumeric(ReblogKey) = False Then
                        If _isDebugMode = True Then
                            MsgBox("Could not find the reblog key for this post.", MsgBoxStyle.OkOnly)
                        End If
                    End If

                    Trace.TraceInformation(TextReblogsString & " is being reblogged.")

                    ' Loading a blank page first, and blocking until it finishes, makes sure the
                    ' post_three value read below comes from the new page and not the previous
                    ' one.
                    _secondaryBrowser.LoadUrl("about:blank").WaitOne()

                    Trace.TraceInformation("Reblog post status: start loading " & permalinkURL & "/" & ReblogKey & "?redirect_to=" & HttpUtility.UrlEncode(TextReblogsString))

                    ' Waits up to 60 seconds for the reblog page. The whole entry is URL-encoded
                    ' as the redirect_to value.
                    _secondaryBrowser.LoadUrl("https://www.tumblr.com/reblog/" & permalinkURL & "/" & ReblogKey & "?redirect_to=" &
                                         HttpUtility.UrlEncode(TextReblogsString)).WaitOne(60000)

                    Trace.TraceInformation("Message url is" & _secondaryBrowser.Url)

                    'Set start time for the time-out check below
                    Dim loadStartTime As Date = Now

                    Dim LoadMessage As String
                    ' Polls the page. An empty or missing post_three value, or one starting with "Post",
                    ' means the page is not ready. With no iframes present the loop waits 1 second
                    ' and tries again; if an iframe is present the loop exits early with whatever
                    ' value it has. After more than 7 seconds the entry is skipped through
                    ' NextPost.
                    Do
                        While WebView.DoEvents()
                            Application.DoEvents()
                            Thread.Sleep(10)
                        End While

                        LoadMessage = CStr(_secondaryBrowser.EvalScript("(document.getElementById('post_three') || {}).value", False))
                        Trace.TraceInformation("Message jstmpr=" & LoadMessage)

                        'Ensure variable isn't null
                        If LoadMessage Is Nothing Then
                            LoadMessage = ""
                        End If

                        If LoadMessage = "" Or LoadMessage.StartsWith("Post") Then
                            If _secondaryBrowser.EvalScript("document.getElementsByTagName('iframe').length") = 0 Then
                                Trace.TraceInformation("No iframes have been found, coninue with the load")
                                AppState.Delay(1)
                            Else
                                Trace.TraceInformation("An iframe has been found, suspect that the webpage hasn't loaded correctly. Reload.")
                                Exit Do
                            End If
                        End If

                        If AppState.GetTimeTaken(loadStartTime) > 7 Then
                            ' Skip this post and get another one
                            Trace.TraceInformation("Waited to reblog for a long time but nothing happened, skip this post and get another one")
                            ' Marking the entry as handled makes the code at NextPost skip
                            ' counting it, and end the pass on a cancel raised with it.
                            _itemSkipped = True
                            GoTo NextPost
                        End If

                        Application.DoEvents()
                        Thread.Sleep(10)
                    Loop While (LoadMessage = "" Or LoadMessage.StartsWith("Post")) And Not AppState.AlarmCancelled

                    ' A value without "/till" (the loop left at an iframe or a cancel) is skipped
                    ' like a timed-out entry.
                    If LoadMessage.IndexOf("/till") < 0 Then
                        _itemSkipped = True
                        GoTo NextPost
                    End If

                    Trace.TraceInformation("Reblog page is ready.")

                    ' Keeps only the text before "/till", dropping one more character. Mid is
                    ' 1-based while IndexOf is 0-based, so "ABCD/till" gives IndexOf 4 and a
                    ' result of "ABC".
                    LoadMessage = Mid(LoadMessage, 1, LoadMessage.IndexOf("/till") - 1)
                    LoadMessage = Replace(LoadMessage, permalinkURL, "")
                    ' Removes the permalink and switches the path from /reblog/ to /share/post/ to
                    ' build the URL that _mainBrowser loads.
                    LoadMessage = Replace(LoadMessage, "/reblog/", "/share/post/")

                    ' Clears the main browser first. The next load is not awaited; WaitForPage is
                    ' what waits for post_three to appear.
                    _mainBrowser.LoadUrl("about:blank").WaitOne()

                    'Loads URL to finalise the reblog
                    _mainBrowser.LoadUrl(LoadMessage)

                    Trace.TraceInformation("Loaded URL")

                    WaitForPage("post_three", True)

                    Trace.TraceInformation("About to check TextReblogSource for content")

                    If Trim(txtReblogSource.Text) <> "" Then
                    End If

                    Trace.TraceInformation("About to start loading Tags and Blogs and counting the number of tags")

                    AppState.Delay(1)

                    If AppState.AlarmCancelled = True Then
                        Exit Do
                    End If

                    ' In photos-only mode, a page without "ls_photo" has its confirm button
                    ' clicked. Any script error is ignored. The post is counted in skippedNonPhotos
                    ' rather than reblogcount, and the wait and history steps are skipped.
                    If chkOnlyReblogPhotos.Checked And Not PageContainsText("ls_photo", True) Then
                        Try
                            Trace.TraceInformation("About to click on Delete post")
                            LoadMessage = CStr(_mainBrowser.EvalScript("document.getElementById('swal2-confirm').click()", False))
                            Trace.TraceInformation("Message jstmpr=" & LoadMessage)
                            AppState.Delay(1)
                        Catch ex As Exception
                            Trace.TraceInformation("Delete button didn't exist so ignore!")
                        End Try

                        skippedNonPhotos += 1
                        Continue For
                    End If

                    Trace.TraceInformation("About to sort out post url")

                    If AppState.AlarmCancelled = True Then
                        Exit Do
                    End If

                    'Schedules blog post
                    If chkReblogSchedule.Checked Then
                        Trace.TraceInformation("About to start schedule functions")

                        If ReblogScheduleNextDate = UiStrings.StartImmediately Then
                            ' The StartImmediately marker is swapped for the current time the
                            ' first time it is reached, so the first post is scheduled one
                            ' interval from now.
                            ReblogScheduleNextDate = Now()
                        End If

                        ' The timescale setting chooses the unit. An unmatched timescale leaves
                        ' the date unchanged.
                        If Settings.cboBlogIntervalTimescale = UiStrings.TimescaleSeconds Then
                            ReblogScheduleNextDate = CDate(ReblogScheduleNextDate).AddSeconds(Settings.txtBlogInterval)
                        ElseIf Settings.cboBlogIntervalTimescale = UiStrings.TimescaleMinutes Then
                            ReblogScheduleNextDate = CDate(ReblogScheduleNextDate).AddMinutes(Settings.txtBlogInterval)
                        ElseIf Settings.cboBlogIntervalTimescale = UiStrings.TimescaleHours Then
                            ReblogScheduleNextDate = CDate(ReblogScheduleNextDate).AddHours(Settings.txtBlogInterval)
                        ElseIf Settings.cboBlogIntervalTimescale = UiStrings.TimescaleDays Then
                            ReblogScheduleNextDate = CDate(ReblogScheduleNextDate).AddDays(Settings.txtBlogInterval)
                        End If

                        Trace.TraceInformation("Reblog schedule: " & ReblogScheduleNextDate)

                        ' The day field takes only the date; the variable keeps the time, so the
                        ' next post's interval is added to this post's date and time.
                        Dim ReblogScheduleDay As String = CDate(ReblogScheduleNextDate).ToString("yyyy-MM-dd")

                        Trace.TraceInformation("Reblog schedule date only: " & ReblogScheduleDay)

                        ' Opens the schedule controls, writes the date into the day field, sends a
                        ' Backspace key down and up to the focused page, and clicks the time
                        ' control so the field loses focus. Each step is followed by a 1 second
                        ' delay before the form is submitted.
                        _mainBrowser.EvalScript("document.getElementById('schedule_time_control').click()")
                        AppState.Delay(1)

                        LoadMessage = CStr(_mainBrowser.EvalScript("document.getElementById('schedule_day_control').click()", False))
                        Trace.TraceInformation("Message jstmpr=" & LoadMessage)

                        ' Then set focus onto the date bit
                        _mainBrowser.SetFocus(True)

                        LoadMessage = CStr(_mainBrowser.EvalScript("document.getElementById('schedule_day_control').value=""" & ReblogScheduleDay & """", False))
                        Trace.TraceInformation("Message jstmpr=" & LoadMessage)
                        AppState.Delay(1)

                        _mainBrowser.SendKeyEvent(True, KeyCode.Back)
                        _mainBrowser.SendKeyEvent(False, KeyCode.Back)
                        AppState.Delay(1)

                        ' Unfocus everything by clicking on another field
                        _mainBrowser.EvalScript("document.getElementById('schedule_time_control').click()")
                        AppState.Delay(1)

                        ' Submits the form in the scheduled case; the else branch submits the same
                        ' form without a date.
                        _mainBrowser.EvalScript("post_form_submit.click()")
                    Else
                        _mainBrowser.EvalScript("post_form_submit.click()")
                    End If

                    Trace.TraceInformation("Wait for page load to complete.")

                    ' The post has been submitted once post_three no longer appears on the page,
                    ' or the run was cancelled.
                    While PageContainsText("post_three", True) And Not AppState.AlarmCancelled
                        Application.DoEvents()
                        Thread.Sleep(10)
                    End While

                    Trace.TraceInformation("Page load completed.")

' The timeout above jumps here, so every entry, skipped or not, passes through the counting logic.
NextPost:
                    ' A cancel raised together with a timed-out entry ends the pass, as at the top
                    ' of the loop.
                    If AppState.AlarmCancelled And _itemSkipped Then
                        Trace.TraceInformation("No more reblogs")
                        Exit For
                    End If

                    ' This sorts-out the progress bar-related display and wording
                    Trace.TraceInformation("Before: AlarmCancelled=" & AppState.AlarmCancelled)

                    ' Only entries that were neither cancelled nor timed out are counted, added to
                    ' the all-time total and written to history.
                    If Not AppState.AlarmCancelled And Not _itemSkipped Then
                        reblogcount += 1
                        Try
                            NProgressBar1.Properties.Value = CInt(reblogcount)
                        Catch ex As Exception
                        End Try

                        'Update all-time reblog count
                        Trace.TraceInformation("Value of tumblelike count=" & Settings.lngReblogsAllTime)

                        ' A non-numeric stored total is reset to "0" and saved before the
                        ' increment, so CLng below does not fail.
                        If IsNumeric(Settings.lngReblogsAllTime) = False Then
                            Settings.lngReblogsAllTime = "0"
                            Settings.Save()
                        End If

                        Settings.lngReblogsAllTime = CLng(Settings.lngReblogsAllTime) + 1

                        ' Appends the processed entry, wrapped in record delimiters, to the reblog
                        ' history table.
                        DatabaseHelper.ExecuteWithBlobs(UiStrings.ReblogHistoryTable, UiStrings.ReblogHistoryColumn, UiStrings.RecordDelimiter & TextReblogsString & UiStrings.RecordDelimiter, Nothing, Nothing, False)
                        Settings.Save()

                        ' No wait follows the last reblog of the limit. With a limit of 10, a wait
                        ' follows reblog 9 because 9 is less than 10, but none follows reblog 10.
                        If reblogcount < ReblogNextPostLimit Then
                            ' When breaks are on, every txtBreakActions-th reblog (for example
                            ' every 5th) triggers a break of txtBreakMinutes times 60 seconds, so
                            ' 5 minutes gives 300. All other reblogs use the regular interval
                            ' settings.
                            If Settings.chkTakeBreaks And reblogcount Mod Settings.txtBreakActions = 0 Then
                                RunCountdown(True, "Paused - Reblogged " & reblogcount & " of " & ReblogNextPostLimit & " selected, taking a break...", "radReblog", CInt(Settings.txtBreakMinutes) * 60, CInt(Settings.txtBreakMinutes) * 60, NProgressBar1)
                            Else
                                RunCountdown(True, "Paused - Reblogged " & reblogcount & " of " & ReblogNextPostLimit & " selected, waiting to reblog another one...", "radReblog", CInt(Settings.txtInterval), CInt(Settings.txtInterval2), NProgressBar1)
                            End If
                        End If
                    End If

                    Trace.TraceInformation("Value of new quotaforreblogging is: " & reblogcount)
                    Trace.TraceInformation("ReblogNextPostLimit is:" & ReblogNextPostLimit)

                    ' Ends the pass as soon as the limit is reached, even if entries remain in the
                    ' list.
                    If reblogcount >= ReblogNextPostLimit Then
                        Exit For
                    End If
                Next p

                Trace.TraceInformation("Main loop is now outside of all cases")

                If reblogcount >= ReblogNextPostLimit And AppState.AlarmCancelled = False Then
                    Trace.TraceInformation("Loop complete, change text and update progress label")
                End If

                If AppState.AlarmCancelled = True Then
                    Exit Do
                End If

                ' Leaves the outer loop unless this is monitored-blog mode still below the limit;
                ' dashboard and file modes always make a single pass. The count of skipped
                ' non-photo posts is reported only in those single-pass modes.
                If Not (fromMonitoredBlogs And reblogcount < ReblogNextPostLimit) Then
                    If Not fromMonitoredBlogs AndAlso skippedNonPhotos > 0 Then
                        MsgBox("Skipped " & skippedNonPhotos & " posts that were not photos.", MsgBoxStyle.OkOnly)
                    End If
                    Exit Do
                End If

                ' Pause until next gathering
                RunCountdown(False, "Pausing...", "pnlAutoReblog", 120, 120, NProgressBar1)
                Trace.TraceInformation("Pause value of AlarmCancelled2=" & AppState.AlarmCancelled)

            Loop Until AppState.AlarmCancelled = True
        End If

        ' The bar is filled on every exit path; only its text shows whether the run was cancelled.
        NProgressBar1.Properties.Value = NProgressBar1.Properties.Maximum

        If AppState.AlarmCancelled = False Then
            NProgressBar1.Properties.Text = "Reblogging successfully completed"
        Else
            NProgressBar1.Properties.Text = "Reblogging cancelled"
        End If
    End Sub

    Private Sub OpenConfigDialog(sender As Object, e As EventArgs) Handles btnSelectBlogs.Click
        Dim fConfirm As SettingsForm = New SettingsForm
        ' Opens the configuration form as a modal dialog, blocking until it closes.
        fConfirm.ShowDialog()
    End Sub

    Private Sub ToggleBlogging(sender As Object, e As EventArgs) Handles btnStartBlogging.Click
        ' Uses the same caption-driven state handling as ToggleReblogging, but with pnlAutoBlog
        ' and StartBlogging. The stop branch destroys the same two browsers and uses the reblog
        ' wording.
        If btnStartBlogging.Text.StartsWith("Start") Then
            'Start blogging
            Trace.TraceInformation("Start blogging. Check target.")
            btnStartBlogging.Text = "Stop"
            ApplyButtonPalette(btnStartBlogging, False)
            EnablePanel(False, "pnlAutoBlog")

            Call StartBlogging()

            If Not AppState.AlarmCancelled And Settings.chkPlaySound And File.Exists(UiStrings.SoundFile) Then
                My.Computer.Audio.Play(UiStrings.SoundFile)
            End If

            EnablePanel(True, "pnlAutoBlog")
            btnStartBlogging.Text = "Start Blogging"
            ApplyButtonPalette(btnStartBlogging, True)
        ElseIf btnStartBlogging.Text.StartsWith("Stop") Then
            'Stop blogging
            Trace.TraceInformation("Stop reblogging")
            btnStartBlogging.Text = "Stopping reblogs..."
            AppState.isKilled = True
            ' Destroys _mainBrowser and pumps messages until the browser has nothing pending,
            ' before destroying _secondaryBrowser the same way.
            _mainBrowser.Destroy()
            While WebView.DoEvents()
                Application.DoEvents()
                Thread.Sleep(10)
            End While
            _secondaryBrowser.Destroy()
            While WebView.DoEvents()
                Application.DoEvents()
                Thread.Sleep(10)
            End While
        Else
            'Cancel blogging
            Trace.TraceInformation("Cancel blogging")
            AppState.AlarmCancelled = True
        End If
    End Sub

End Class
