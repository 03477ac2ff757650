Imports System.Net

''' <summary>
''' Each test signs in and drives one panel of the main form with button clicks. It then checks the
''' result in the site's state dump, fetched through the fixture's port as a proxy, in the program's
''' SQLite tables, and in the form's controls.
''' </summary>
Public Class FollowLikeTests
    Inherits SiteFixture

    ''' <summary>
    ''' Fetches the site's plain-text state dump, split into records on LF, and returns the
    ''' signed-in account's line. The trailing space in the prefix keeps a longer address from
    ''' matching, and First throws if no line matches.
    ''' </summary>
    Private Function AliceLine() As String
        Using client As New WebClient With {.Proxy = New WebProxy("127.0.0.1", Port)}
            Return client.DownloadString("http://www.tumblr.com/__state").Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith("alice@example.com "))
        End Using
    End Function

    ''' <summary>
    ''' Takes the space-separated likes= field of the account's line. Substring(6) drops the six
    ''' characters of "likes=", so "likes=7,9" gives {"7","9"}, and a bare "likes=" gives an empty
    ''' list because empty entries are removed.
    ''' </summary>
    Private Function AliceLikes() As List(Of String)
        Return AliceLine().Split(" "c).First(Function(p) p.StartsWith("likes=")).Substring(6).Split({","c}, StringSplitOptions.RemoveEmptyEntries).ToList()
    End Function

    ''' <summary>
    ''' Reads the same dump as AliceLine, keyed by post id; the appended space stops id "12" from
    ''' matching the line of post "123".
    ''' </summary>
    Private Function PostLine(id As String) As String
        Using client As New WebClient With {.Proxy = New WebProxy("127.0.0.1", Port)}
            Return client.DownloadString("http://www.tumblr.com/__state").Split({vbLf}, StringSplitOptions.None).First(Function(l) l.StartsWith(id & " "))
        End Using
    End Function

    ''' <summary>
    ''' Runs a query on the program's open connection and flattens each row to its columns' text
    ''' joined by single spaces in column order, so a username/is_following row reads "bobwalks No".
    ''' </summary>
    Private Function Rows(sql As String) As List(Of String)
        Dim result As New List(Of String)
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = sql
            Using reader = command.ExecuteReader()
                While reader.Read()
                    result.Add(String.Join(" ", Enumerable.Range(0, reader.FieldCount).Select(Function(i) Convert.ToString(reader(i)))))
                End While
            End Using
        End Using
        Return result
    End Function

    ' Follows the program recorded earlier (a month ago), as the unfollow job reads them.
    Private Sub Followed(ParamArray names() As String)
        For Each name As String In names
            Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
                command.CommandText = "INSERT INTO follows (username, followed_on, is_following) VALUES (@name, datetime('now', '-30 days'), 'Yes')"
                command.Parameters.AddWithValue("@name", name)
                command.ExecuteNonQuery()
            End Using
        Next
    End Sub

    ' Logged in on the site, with the panel of the given band (0 follow, 1 unfollow, 2 like) shown.
    Private Sub SignedIn(band As Integer)
        AppSettingsModule.Settings.chkPlaySound = False
        AppSettingsModule.Settings.chkTakeBreaks = False
        AppSettingsModule.Settings.txtInterval = "0"
        AppSettingsModule.Settings.txtInterval2 = "0"
        LogIn("alice@example.com", "alice-pass-1")
        Form.NNavigationPane1.SelectedIndex = band
        Pump(0.2)
    End Sub

    <Fact>
    Public Sub FollowFollowsTheGatheredUserOnTheSiteAndSkipStopsTheRun()
        SignedIn(0)
        Form.cboFollowGatherFrom.SelectedItem = "Tags"
        Form.txtFollowTarget.Text = "art"
        Form.txtFollowSendAmount.Text = "1"
        ' The stopper ticks while the run started by the click below is still going, so it sees
        ' the form mid-run. Polling every 200 ms, it stops itself once the expected follows field
        ' shows, records the button caption and the target box's enabled state, and clicks Skip to
        ' end the run.
        Dim running As String = ""
        Dim stopper As New Timer With {.Interval = 200}
        AddHandler stopper.Tick, Sub()
                                     ' The trailing space pins the whole follows field, so a
                                     ' longer list does not satisfy the check.
                                     If Not AliceLine().Contains("follows=bobwalks,carolcooks,erinreads ") Then Return
                                     stopper.Stop()
                                     running = Form.btnStartFollowing.Text & " " & Form.txtFollowTarget.Enabled
                                     Form.btnNavSkip.PerformClick()
                                 End Sub
        stopper.Start()
        Form.btnStartFollowing.PerformClick()
        ' By the time PerformClick returns the run has ended, so the timer is disposed before the
        ' asserts.
        stopper.Dispose()

        ' While the run lasts, the caption reads "Stop" and the target box is disabled. After Skip
        ' both are restored and the progress bar reads "Stopped!".
        Assert.Equal("Stop False", running)
        Assert.Contains("follows=bobwalks,carolcooks,erinreads ", AliceLine())
        Assert.Equal("Stopped!", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start following", Form.btnStartFollowing.Text)
        Assert.True(Form.txtFollowTarget.Enabled)
    End Sub

    ' An ID target is built from the post address's own id; text with no post address reaches the check, not a crash.
    <Fact>
    Public Sub FollowFromAnIdBuildsItFromThePostAddressAndChecksAnyOtherTarget()
        SignedIn(0)
        ' Trace output is captured into a string across both clicks; the listener is removed
        ' before the asserts so later tracing does not reach it.
        Dim log As New StringWriter()
        Dim listener As New TextWriterTraceListener(log)
        Dim messages As New List(Of String)
        Trace.Listeners.Add(listener)
        Form.cboFollowGatherFrom.SelectedItem = "ID"
        For Each target As String In {"https://bobwalks.tumblr.com/post/12/a-walk", "bobwalks"}
            Form.txtFollowTarget.Text = target
            ' Each click is expected to open exactly one dialog, whose text is kept and which is
            ' closed so PerformClick can return: two targets, two messages.
            Using OnNextDialog(Sub(f)
                                   messages.Add(MessageText(f))
                                   f.Close()
                               End Sub)
                Form.btnStartFollowing.PerformClick()
            End Using
        Next
        Trace.Listeners.Remove(listener)

        ' The traced result holds both the address's path after /post/, "12/a-walk", and its id,
        ' "12".
        Assert.Contains("Result: ID:12/a-walk/12:ID", log.ToString())
        Assert.Equal(2, messages.Count)
        Assert.All(messages, Sub(m) Assert.StartsWith("Check the target ID", m))
        Assert.Equal("Start following", Form.btnStartFollowing.Text)
    End Sub

    <Fact>
    Public Sub UnfollowUnfollowsUpToTheAmountAndRecordsIt()
        SignedIn(1)
        Followed("bobwalks", "carolcooks")
        Form.txtUnfollowSendAmount.Text = "1"
        Form.chkUnfollowExclude.Checked = False
        Form.chkOnlyUnfollowNonFollowers.Checked = False
        ' The all-time unfollow counter is read before the run so the assert can check it rose by
        ' exactly one.
        Dim before As Long = CLng(AppSettingsModule.Settings.lngUnfollowsAllTime)
        Form.btnStartUnfollowing.PerformClick()

        Assert.Contains(" follows=carolcooks ", AliceLine())
        ' ORDER BY username fixes the row order. With an amount of 1, only one of the two recorded
        ' follows flips to No, matching the single name left in the site's follows field.
        Assert.Equal(New String() {"bobwalks No", "carolcooks Yes"}, Rows("SELECT username, is_following FROM follows ORDER BY username").ToArray())
        Assert.Equal(before + 1, CLng(AppSettingsModule.Settings.lngUnfollowsAllTime))
        Assert.Equal("Complete!", Form.NProgressBar1.Properties.Text)
        Assert.Equal("Start unfollowing", Form.btnStartUnfollowing.Text)
    End Sub

    ' An empty amount is no limit; followers are kept when only non-followers are to go.
    <Fact>
    Public Sub UnfollowOnlyNonFollowersKeepsFollowersAndAnEmptyAmountTakesTheRest()
        SignedIn(1)
        ' The account also follows davesnaps on the site, so the run has a site-side follow of
        ' that name to undo.
        FollowOnSite("alice@example.com", "alice-pass-1", "davesnaps")
        Followed("bobwalks", "davesnaps", "carolcooks")
        Form.txtUnfollowSendAmount.Text = ""
        Form.chkUnfollowExclude.Checked = False
        Form.chkOnlyUnfollowNonFollowers.Checked = True
        Form.btnStartUnfollowing.PerformClick()

        Assert.Contains(" follows=bobwalks,carolcooks ", AliceLine())
        ' Only davesnaps flips to No; the two kept names stay Yes in the table and stay in the
        ' site's follows field.
        Assert.Equal(New String() {"bobwalks Yes", "carolcooks Yes", "davesnaps No"}, Rows("SELECT username, is_following FROM follows ORDER BY username").ToArray())
        Assert.Equal("Complete!", Form.NProgressBar1.Properties.Text)
    End Sub

    <Fact>
    Public Sub LikeLikesGatheredPostsOnTheSiteAndRecordsThem()
        SignedIn(2)
        ' Likes already on the account are taken first, so Except leaves only the posts this run
        ' liked.
        Dim before As List(Of String) = AliceLikes()
        Form.cboLikeGatherFrom.SelectedItem = "Tags"
        Form.txtLikeTarget.Text = "cats"
        Form.txtLikeSendAmount.Text = "2"
        Form.btnStartLiking.PerformClick()

        Dim liked As List(Of String) = AliceLikes().Except(before).ToList()
        Assert.Equal(2, liked.Count)
        ' The pattern stays inside the tags field because [^ ]* cannot cross a space, so
        ' "tags=pets,cats" matches but a later field holding cats does not.
        Assert.All(liked, Sub(id) Assert.Matches(" tags=[^ ]*cats", PostLine(id)))
        Assert.Equal(2, Rows("SELECT username FROM likes").Count)
        ' Progress counts one step per like, 2 for an amount of 2; the caption's & is the mnemonic
        ' marker.
        Assert.Equal(2, Form.NProgressBar1.Properties.Value)
        Assert.Equal("Complete!", Form.NProgressBar1.Properties.Text)
        Assert.Equal("&Start Liking", Form.btnStartLiking.Text)
    End Sub

    ' Entries from a blog carry its reblog key and post id; a second run skips the post liked before.
    <Fact>
    Public Sub LikeFromABlogLikesItsPostsAndSkipsThoseLikedBefore()
        SignedIn(2)
        ' Skip-liked-before is on, so the second of the two identical runs below must pass over
        ' the post the first one liked.
        AppSettingsModule.Settings.chkSkipLikedBefore = True
        Dim before As List(Of String) = AliceLikes()
        Form.cboLikeGatherFrom.SelectedItem = "Blog"
        Form.txtLikeTarget.Text = "davesnaps"
        Form.txtLikeSendAmount.Text = "1"
        Form.btnStartLiking.PerformClick()
        ' The same one-post run twice: if the second run had liked the first post again, Except
        ' would leave one id instead of two.
        Form.btnStartLiking.PerformClick()

        Dim liked As List(Of String) = AliceLikes().Except(before).ToList()
        Assert.Equal(2, liked.Count)
        Assert.All(liked, Sub(id) Assert.Contains(" blog=davesnaps ", PostLine(id)))
        ' Two distinct values in the likes table's username column show that each run recorded a
        ' different entry.
        Assert.Equal(2, Rows("SELECT DISTINCT username FROM likes").Count)
    End Sub
End Class
