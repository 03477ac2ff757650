Imports System.Net

''' <summary>
''' Drives MainForm's reblog, blog, scheduling and upload controls while the site is reached through
''' the local proxy on Port. Each test checks the result in the site's state page, the database or
''' the form's own labels.
''' </summary>
Public Class ReblogBlogTests
    Inherits SiteFixture

    ' One section of the site's state, read through the proxy as the program reaches the site.
    Private Function SiteLines(section As String) As List(Of String)
        ' The WebClient uses the same local proxy as the program, so the request for /__state
        ' reaches the site the program talks to. SkipWhile drops lines up to the "[section]"
        ' header, Skip(1) drops the header itself, and TakeWhile stops at the next header. For
        ' "[posts]\nA\nB\n[x]" and "posts" the result is {A, B}, and an absent section gives an
        ' empty list.
        Using client As New WebClient With {.Proxy = New WebProxy("127.0.0.1", Port)}
            Return client.DownloadString("http://www.tumblr.com/__state").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries) _
                .SkipWhile(Function(l) l <> "[" & section & "]").Skip(1).TakeWhile(Function(l) Not l.StartsWith("[")).ToList()
        End Using
    End Function

    Private Function AlicesPosts() As List(Of String)
        ' The spaces on both sides of " blog=alice " keep posts of a blog whose name only starts
        ' the same way out of the count. Tests count before a run and then Skip that many, so only
        ' the posts appended by the run remain.
        Return SiteLines("posts").Where(Function(l) l.Contains(" blog=alice ")).ToList()
    End Function

    ''' <summary>
    ''' Turns off sound and breaks, sets both interval settings to "1" and starts runs immediately.
    ''' It then hides the login panel, selects the band by index and pumps messages for 0.2 s so the
    ''' band change is processed before controls are used.
    ''' </summary>
    Private Sub Show(band As Integer)
        AppSettingsModule.Settings.chkPlaySound = False
        AppSettingsModule.Settings.chkTakeBreaks = False
        AppSettingsModule.Settings.txtInterval = "1"
        AppSettingsModule.Settings.txtInterval2 = "1"
        AppSettingsModule.Settings.radStartImmediately = True
        Form.pnlLogin.Visible = False
        Form.NNavigationPane1.SelectedIndex = band
        Pump(0.2)
    End Sub

    ''' <summary>
    ''' Tests pass 4 for the reblog controls and 5 for the blogging ones.
    ''' </summary>
    Private Sub SignedIn(band As Integer)
        LogIn("alice@example.com", "alice-pass-1")
        Show(band)
    End Sub

    ' Starts the reblog run and presses its button again (Stop) at the first check, every interval ms, that finds it ready.
    Private Sub RunAndStopWhen(interval As Integer, ready As Func(Of Boolean))
        ' Timer ticks come through the UI message loop, so the stop click lands while the first
        ' PerformClick is still inside the run. PerformClick returns only when the run has ended.
        Dim stopper As New Timer With {.Interval = interval}
        AddHandler stopper.Tick, Sub()
                                     If Not ready() Then Return
                                     stopper.Stop()
                                     Form.btnStartReblogging.PerformClick()
                                 End Sub
        stopper.Start()
        Form.btnStartReblogging.PerformClick()
        ' Disposed once the run has returned, so the timer cannot click the button again in a
        ' later test.
        stopper.Dispose()
    End Sub

    <Fact>
    Public Sub ReblogRunReblogsGatheredPostsOntoTheBlogOnTheSchedule()
        SignedIn(4)
        Dim before As Integer = AlicesPosts().Count
        AppSettingsModule.Settings.cboBlogIntervalTimescale = "Days"
        AppSettingsModule.Settings.txtBlogInterval = "1"
        Form.cboReblogGatherFrom.SelectedItem = "Tags"
        Form.txtReblogTarget.Text = "food"
        Form.txtReblogSendAmount.Text = "2"
        Form.chkReblogMonitor.Checked = False
        Form.chkOnlyReblogPhotos.Checked = False
        Form.chkReblogSchedule.Checked = True
        ' A run gathered by tag "food" sends 2 posts. With the schedule on and an interval of 1
        ' Days, each post is queued for a later date instead of being published.
        Form.btnStartReblogging.PerformClick()

        Dim reblogs = AlicesPosts().Skip(before).ToList()
        Assert.Equal(2, reblogs.Count)
        Assert.All(reblogs, Sub(l)
                                Assert.Contains("state=queued", l)
                                Assert.Matches(" tags=[^ ]*food", l)
                                Assert.DoesNotContain("reblogged_from=0 ", l)
                            End Sub)
        ' With Days, post i is dated today plus i+1 days: the first is tomorrow and the second the
        ' day after.
        Assert.Contains("publish_on=" & Today.AddDays(1).ToString("yyyy-MM-dd"), reblogs(0))
        Assert.Contains("publish_on=" & Today.AddDays(2).ToString("yyyy-MM-dd"), reblogs(1))
        Assert.Equal(2, DatabaseHelper.SelectInteger("reblog_history", "*", ""))
        ' The button text back at Start Reblogging shows the run has finished and reset the
        ' button.
        Assert.Equal("Start Reblogging", Form.btnStartReblogging.Text)

        ' Below a day the time carries on from post to post: three times 12 hours spans two days.
        before = AlicesPosts().Count
        AppSettingsModule.Settings.cboBlogIntervalTimescale = "Hours"
        AppSettingsModule.Settings.txtBlogInterval = "12"
        Form.txtReblogSendAmount.Text = "3"
        ' Taken just before the run. Post i is expected on the date of started plus 12·(i+1)
        ' hours, so a start at 20:00 gives 08:00 tomorrow, 20:00 tomorrow and 08:00 the day after.
        Dim started As Date = Now
        Form.btnStartReblogging.PerformClick()
        reblogs = AlicesPosts().Skip(before).ToList()
        Assert.Equal(3, reblogs.Count)
        For i As Integer = 0 To 2
            Assert.Contains("publish_on=" & started.AddHours(12 * (i + 1)).ToString("yyyy-MM-dd"), reblogs(i))
        Next
    End Sub

    <Fact>
    Public Sub StopEndsTheReblogRunAfterTheCurrentPost()
        SignedIn(4)
        Dim before As Integer = AlicesPosts().Count
        Form.cboReblogGatherFrom.SelectedItem = "Tags"
        Form.txtReblogTarget.Text = "food"
        Form.txtReblogSendAmount.Text = "3"
        Form.chkReblogSchedule.Checked = False
        ' Stops at the first 50 ms check that finds a reblog_history row, so exactly one post of
        ' the three is expected.
        RunAndStopWhen(50, Function() DatabaseHelper.SelectInteger("reblog_history", "*", "") > 0)

        Assert.Equal(1, AlicesPosts().Count - before)
        Assert.Equal("Reblogging cancelled", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start Reblogging", Form.btnStartReblogging.Text)
    End Sub

    <Fact>
    Public Sub StopWhileAReblogPageIsNotReadyCancelsTheRun()
        SignedIn(4)
        ' A schedule entry whose post is gone: its page has no reblog field, and the run waits for one.
        Dim schedule As String = Path.Combine(Folder, "schedule.txt")
        File.WriteAllLines(schedule, {"ReblogKey=1|2"})
        Form.cboReblogGatherFrom.SelectedItem = Resources.UiStrings.GatherFromFile
        Form.txtReblogTarget.Text = schedule
        Form.chkReblogSchedule.Checked = False
        ' The condition is true at once, so the stop click comes at the first tick, 2 s in, while
        ' the run is still waiting on the page.
        RunAndStopWhen(2000, Function() True)

        Assert.Equal("Reblogging cancelled", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start Reblogging", Form.btnStartReblogging.Text)
    End Sub

    <Fact>
    Public Sub ReblogWithoutATargetAsksForOne()
        ' No login is needed: an empty target is refused before anything is gathered.
        Show(4)
        Form.cboReblogGatherFrom.SelectedItem = "Tags"
        Form.txtReblogTarget.Text = ""
        Dim message As String = ""
        Using OnNextDialog(Sub(box)
                               message = MessageText(box)
                               box.Close()
                           End Sub)
            Form.btnStartReblogging.PerformClick()
        End Using
        Assert.Contains("Please enter a valid blog to gather from", message)
        Assert.Equal("Start Reblogging", Form.btnStartReblogging.Text)
        ' The unchanged button text and empty reblog_history show that no run started.
        Assert.Equal(0, DatabaseHelper.SelectInteger("reblog_history", "*", ""))
    End Sub

    <Fact>
    Public Sub TheExportedReblogScheduleIsRebloggedFromItsFile()
        SignedIn(4)
        Dim before As Integer = AlicesPosts().Count
        Dim post As String = SiteLines("posts").First(Function(l) l.Contains(" blog=bobwalks ") AndAlso l.Contains(" state=published "))
        Dim id As String = post.Split(" "c)(0)
        ' Picks another blog's published post and stores its reblog key, the text after "
        ' reblog_key=" up to the next space, with its id as one reblog_queue entry.
        Execute("INSERT INTO reblog_queue (reblog) VALUES (@p0)", "ReblogKey=" & post.Split({" reblog_key="}, StringSplitOptions.None)(1).Split(" "c)(0) & "|" & id)
        Dim schedule As String = Path.Combine(Folder, "schedule.txt")
        ' The first dialog is the file dialog for the export path. The box that follows the export
        ' is closed without being read.
        Using OnNextDialog(Sub(f) ChooseFile(f, schedule), Sub(box) box.Close())
            Form.ToolStripMenuItem11.PerformClick()
        End Using
        Form.cboReblogGatherFrom.SelectedItem = Resources.UiStrings.GatherFromFile
        Form.txtReblogTarget.Text = schedule
        ' The amount is 5, but the exported file holds the single queued entry, so one reblog is
        ' expected.
        Form.txtReblogSendAmount.Text = "5"
        Form.chkReblogSchedule.Checked = False
        Form.btnStartReblogging.PerformClick()

        Dim reblogs = AlicesPosts().Skip(before).ToList()
        Assert.Equal(1, reblogs.Count)
        Assert.Contains("state=published", reblogs(0))
        ' reblogged_from names the id of the source post.
        Assert.Contains("reblogged_from=" & id, reblogs(0))
    End Sub

    <Fact>
    Public Sub ClearScheduledBlogPostsEmptiesTheReblogQueueOnlyAfterYes()
        Show(4)
        ' Two queued entries. Answering No to the clear question must keep both.
        Execute("INSERT INTO reblog_queue (reblog) VALUES (@p0), (@p1)", "ReblogKey=1|2", "ReblogKey=3|4")
        Using OnNextDialog(Sub(box) Answer(box, "No"))
            Form.ToolStripMenuItem12.PerformClick()
        End Using
        Assert.Equal(2, DatabaseHelper.SelectInteger("reblog_queue", "*", ""))

        Dim done As String = ""
        ' The first step answers Yes to the question, and the second reads the confirmation box
        ' that follows.
        Using OnNextDialog(Sub(box) Answer(box, "Yes"),
                           Sub(box)
                               done = MessageText(box)
                               box.Close()
                           End Sub)
            Form.ToolStripMenuItem12.PerformClick()
        End Using
        Assert.Equal(0, DatabaseHelper.SelectInteger("reblog_queue", "*", ""))
        Assert.Contains("Reblog schedule cleared.", done)
    End Sub

    Private Sub Queue(body As String, source As String, tags As String, type As String)
        ' The state column is always stored as an empty string. Each value is bound as @p0 to @p3
        ' in the column order.
        Execute("INSERT INTO blog_queue (body, source, tags, state, type) VALUES (@p0, @p1, @p2, '', @p3)", body, source, tags, type)
    End Sub

    <Fact>
    Public Sub BlogRunPublishesTheQueuedTextAndPhotoPosts()
        SignedIn(5)
        Dim before As Integer = AlicesPosts().Count
        AppSettingsModule.Settings.cboBlogIntervalTimescale = "Hours"
        AppSettingsModule.Settings.txtBlogInterval = "2"
        Dim photo As String = Path.Combine(Folder, "photo.jpg")
        ' Writes the fixed bytes to photo.jpg, the local file that the photo entry names as its
        ' source.
        File.WriteAllBytes(photo, Convert.FromBase64String("R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw=="))
        Queue("Notes from the queue", "", "#queue,#notes", "text")
        Queue("A photo from disk", photo, "#photos", "photo")
        Form.txtBlogTotalPosts.Text = "2"
        ' The photo upload goes through the machine's proxy, not the session's.
        Dim machineProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' The Finally block restores the machine proxy so later tests and requests are unaffected.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Port)
        Try
            Form.btnStartBlogging.PerformClick()
        Finally
            Net.WebRequest.DefaultWebProxy = machineProxy
        End Try

        Dim posts = AlicesPosts().Skip(before).ToList()
        Assert.Equal(2, posts.Count)
        ' The text post is published at once, while the photo is queued two hours ahead. Tags lose
        ' their leading '#' and stay comma-separated, so "#queue,#notes" becomes "queue,notes".
        Assert.Contains("type=text state=published", posts(0))
        Assert.Contains("tags=queue,notes", posts(0))
        Assert.Contains("body=Notes from the queue", posts(0))
        Assert.Contains("type=photo state=queued", posts(1))
        ' Compared only to the hour, so the minutes between the run and the check do not matter.
        Assert.Contains("publish_on=" & Now.AddHours(2).ToString("yyyy-MM-dd HH"), posts(1))
        Assert.Contains("tags=photos", posts(1))
        Assert.Matches("photo=https?://www.tumblr.com/media/", posts(1))
        Assert.Equal("Blogging complete", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start Blogging", Form.btnStartBlogging.Text)
    End Sub

    <Fact>
    Public Sub StopEndsTheBlogRun()
        SignedIn(5)
        Queue("Posted until stopped", "", "#loop", "text")
        Form.txtBlogTotalPosts.Text = "50"
        Dim stopper As New Timer With {.Interval = 20}
        AddHandler stopper.Tick, Sub()
                                     ' Stops the run once the progress bar value has reached 3.
                                     If Form.NProgressBar1.Properties.Value < 3 Then Return
                                     stopper.Stop()
                                     Form.btnStartBlogging.PerformClick()
                                 End Sub
        stopper.Start()
        Form.btnStartBlogging.PerformClick()
        stopper.Dispose()

        ' The range of 3 to 10 allows for posts made between the check and the stop taking effect.
        Assert.InRange(SiteLines("posts").Where(Function(l) l.Contains("body=Posted until stopped")).Count(), 3, 10)
        Assert.Equal("Blogging stopped", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start Blogging", Form.btnStartBlogging.Text)
    End Sub

    <Fact>
    Public Sub ANonNumericPostCountBecomesTheDefaultHundred()
        SignedIn(5)
        Dim before As Integer = AlicesPosts().Count
        Queue("Posted again and again", "", "#loop", "text")
        ' A non-numeric count is replaced by "100" in the box, and the single queued entry is
        ' posted 100 times.
        Form.txtBlogTotalPosts.Text = "lots"
        Form.btnStartBlogging.PerformClick()
        Assert.Equal("100", Form.txtBlogTotalPosts.Text)
        Assert.Equal(100, AlicesPosts().Count - before)
    End Sub

    <Fact>
    Public Sub SchedulingDialogSavesItsSettingsAndShowsThemAgain()
        Show(5)
        Using OnNextDialog(Sub(f)
                               Dim d = CType(f, SchedulingDialog)
                               d.radSchedulingOn.Checked = True
                               d.txtSchedulingStartHH.Text = "9"
                               d.txtSchedulingStartMM.Text = "30"
                               ' SelectedIndex 1 is saved as "PM", and action index 2 below is
                               ' saved as "shared item". radSchedulingOff is saved as False, the
                               ' opposite of the On button.
                               d.cboSchedulingStartAMPM.SelectedIndex = 1
                               d.chkSchedulingStartImmediately.Checked = True
                               d.cboSchedulingAction.SelectedIndex = 2
                               d.txtSchedulingInterval.Text = "15"
                               d.btnOK.PerformClick()
                           End Sub)
            Form.btnSchedulePosts.PerformClick()
        End Using
        Dim s = AppSettingsModule.Settings
        Assert.Equal({"True", "False", "9", "30", "PM", "True", "shared item", "15"},
                     {CStr(s.radSchedulingOn), CStr(s.radSchedulingOff), s.txtSchedulingStartHH, s.txtSchedulingStartMM, s.cboSchedulingStartAMPM,
                      CStr(s.chkSchedulingStartImmediately), s.cboSchedulingAction, s.txtSchedulingInterval})

        ' Switches to the reblog band, whose Edit Posting Schedule button opens the same dialog
        ' filled from the saved settings.
        Show(4)
        Dim shown As String = ""
        Using OnNextDialog(Sub(f)
                               Dim d = CType(f, SchedulingDialog)
                               shown = String.Join(",", d.radSchedulingOn.Checked, d.txtSchedulingStartHH.Text, d.txtSchedulingStartMM.Text, d.cboSchedulingStartAMPM.Text,
                                                   d.chkSchedulingStartImmediately.Checked, d.cboSchedulingAction.Text, d.txtSchedulingInterval.Text)
                               d.btnCancel.PerformClick()
                           End Sub)
            Form.btnEditPostingSchedule.PerformClick()
        End Using
        Assert.Equal("True,9,30,PM,True,shared item,15", shown)
    End Sub

    <Fact>
    Public Sub SchedulingDialogRefusesAStartTimeThatIsNoTime()
        Show(5)
        ' The hour is preset to 12, so finding 12 afterwards shows that the refused time was not
        ' saved.
        AppSettingsModule.Settings.txtSchedulingStartHH = "12"
        Dim message As String = "", stillOpen As Boolean
        Using OnNextDialog(Sub(f)
                               Dim d = CType(f, SchedulingDialog)
                               d.radSchedulingOn.Checked = True
                               d.txtSchedulingStartHH.Text = "25"
                               d.txtSchedulingStartMM.Text = "00"
                               ' Queued before OK because the message box is modal. Pump then lets
                               ' the box close before checking that the dialog is still visible.
                               OnNextDialog(Sub(box)
                                                message = MessageText(box)
                                                box.Close()
                                            End Sub)
                               d.btnOK.PerformClick()
                               Pump(0.5)
                               stillOpen = d.Visible
                               d.btnCancel.PerformClick()
                           End Sub)
            Form.btnSchedulePosts.PerformClick()
        End Using
        Assert.Contains("Please input a valid format in the start time fields.", message)
        Assert.True(stillOpen)
        Assert.Equal("12", AppSettingsModule.Settings.txtSchedulingStartHH)
    End Sub

    <Fact>
    Public Sub SelectBlogsOpensTheConfigurationForm()
        SignedIn(5)
        ' DialogOpenedBy closes the dialog at once and returns it, so only its type is checked.
        Assert.IsType(Of SettingsForm)(DialogOpenedBy(AddressOf Form.btnSelectBlogs.PerformClick))
    End Sub

    <Fact>
    Public Sub StartUploadingConvertsTheUploadLogIntoRecords()
        Show(5)
        Form.btnStartUploading.Visible = True
        ' The 33 fields f0 to f32 are joined with '|' into one line. Only the fields set below
        ' carry meaningful values.
        Dim fields(32) As String
        For i As Integer = 0 To 32
            fields(i) = "f" & i
        Next
        fields(2) = "Main Street" : fields(4) = "layer two" : fields(7) = "A caption" : fields(12) = "2024-05-01 10:00:00"
        fields(13) = "2024-04-30 09:00:00" : fields(15) = "2024-05-01 10:05:00" : fields(16) = "http://example.com/p/1" : fields(23) = "own"
        Dim previous As String = Environment.CurrentDirectory
        ' The current directory is switched to Folder so that file names given relative to it,
        ' which the test also combines with Folder, land in the temporary folder. It is restored
        ' in Finally.
        Environment.CurrentDirectory = Folder
        Try
            File.WriteAllLines(Path.Combine(Folder, Resources.UiStrings.ImportFilePath()), {String.Join("|", fields)})
            Form.btnStartUploading.PerformClick()
            ' The record is built from the fields in this order: 2, field 15, field 2, field 4,
            ' field 12, "published", field 7, field 13, field 16, "", "0". Every value except the
            ' first is quoted.
            Assert.Equal({"2,""2024-05-01 10:05:00"",""Main Street"",""layer two"",""2024-05-01 10:00:00"",""published"",""A caption"",""2024-04-30 09:00:00"",""http://example.com/p/1"","""",""0"""},
                         File.ReadAllLines(Path.Combine(Folder, Resources.UiStrings.ImportLogFile())))
        Finally
            Environment.CurrentDirectory = previous
        End Try
    End Sub
End Class
