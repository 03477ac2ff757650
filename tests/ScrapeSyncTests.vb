Imports System.Collections.Specialized
Imports System.Reflection
Imports WinForm = System.Windows.Forms.Form

''' <summary>
''' Drives MainForm's scraper, follower sync, file transfer, import/export and account switching.
''' The site is reached through the local proxy on Port.
''' </summary>
Public Class ScrapeSyncTests
    Inherits SiteFixture

    ''' <summary>
    ''' Returns the site's whole state page through the same proxy the program uses, without
    ''' splitting it into sections.
    ''' </summary>
    Private Function SiteState() As String
        Using client As New Net.WebClient With {.Proxy = New Net.WebProxy("127.0.0.1", Port)}
            Return client.DownloadString("http://www.tumblr.com/__state")
        End Using
    End Function

    Private Sub ShowBand(band As Nevron.UI.WinForm.Controls.NNavigationPaneBand)
        ' Selects the band by its position in the pane's Bands collection.
        Form.NNavigationPane1.SelectedIndex = Form.NNavigationPane1.Bands.IndexOf(band)
    End Sub

    ''' <summary>
    ''' Returns the text of the message box raised by the scrape, or Nothing if none appears before
    ''' the click returns.
    ''' </summary>
    Private Function Scrape() As String
        Dim message As String = Nothing
        Using OnNextDialog(Sub(box)
                               message = MessageText(box)
                               box.Close()
                           End Sub)
            Form.btnStartScraping.PerformClick()
        End Using
        Return message
    End Function

    <Fact>
    Public Sub ScraperWritesTheSitesPostsOrUsernamesToItsFile()
        LogIn("alice@example.com", "alice-pass-1")
        ShowBand(Form.bandScraper)
        Dim file As String = Path.Combine(Folder, "scraped.txt")
        Using OnNextDialog(Sub(d) ChooseFile(d, file))
            Form.btnBrowseFileSCR.PerformClick()
        End Using
        ' ChooseFile typed the path into the file dialog, and the browse button copied it into the
        ' save-to box.
        Assert.Equal(file, Form.txtScrapeSaveToFile.Text)

        Form.cboScrapeGatherFrom.SelectedItem = "Tags"
        Form.txtScrapeTarget.Text = "art"
        Form.txtScrapeAmount.Text = "3"
        Form.radScrapePosts.Checked = True
        Assert.Equal("3 entries scraped", Scrape())
        ' Builds "id|reblogkey" for each published post whose tags= word, split on commas,
        ' contains "art". Substring(11) drops "reblog_key=".
        Dim artPosts = SiteState().Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.Contains(" state=published ") AndAlso l.Split(" "c).Any(Function(w) w.StartsWith("tags=") AndAlso w.Substring(5).Split(","c).Contains("art"))).
            Select(Function(l) l.Split(" "c)(0) & "|" & l.Split(" "c).First(Function(w) w.StartsWith("reblog_key=")).Substring(11)).ToList()
        Dim scraped = IO.File.ReadAllLines(file)
        Assert.Equal(3, scraped.Length)
        Assert.All(scraped, Sub(line) Assert.Contains(line.Split("/"c)(4) & "|" & line.Substring(line.IndexOf("ReblogKey=") + 10), artPosts))

        Form.cboScrapeGatherFrom.SelectedItem = "Followers"
        Form.txtScrapeTarget.Text = "alice"
        Form.radScrapeUsernames.Checked = True
        Assert.Equal("3 entries scraped", Scrape())
        ' Sorting makes the check independent of the order the followers were written in.
        Assert.Equal({"bobwalks", "carolcooks", "erinreads"}, IO.File.ReadAllLines(file).OrderBy(Function(x) x).ToArray())
    End Sub

    <Fact>
    Public Sub BlogGatherStopsAtTheSavedLastPostAndSavesTheNewestOne()
        LogIn("alice@example.com", "alice-pass-1")
        ShowBand(Form.bandScraper)
        Dim file As String = Path.Combine(Folder, "blog.txt")
        Form.txtScrapeSaveToFile.Text = file
        Form.cboScrapeGatherFrom.SelectedItem = "Blog"
        Form.txtScrapeTarget.Text = "alice"
        Form.txtScrapeAmount.Text = "5"
        Form.radScrapePosts.Checked = True
        Assert.Equal("5 entries scraped", Scrape())
        Dim page = IO.File.ReadAllLines(file)

        ' Marks the fourth scraped post as the last one seen. Gathering the blog again must stop
        ' before it, returning the three newer posts and saving the first, newest post as the new
        ' mark.
        AppSettingsModule.Settings.LastBlogPostID = page(3)
        Dim items As New ArrayList
        GetType(MainForm).GetMethod("GatherItems", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, New Object() {"StartReblogGather", True, items, "Blog", "Posts", "alice", 100, ""})
        Assert.Equal(page.Take(3).ToArray(), items.Cast(Of String)().ToArray())
        Assert.Equal(page(0), AppSettingsModule.Settings.LastBlogPostID)
    End Sub

    <Fact>
    Public Sub ScraperWithoutAFileAsksForOneAndGathersNothing()
        ShowBand(Form.bandScraper)
        Form.txtScrapeSaveToFile.Text = ""
        Form.txtScrapeTarget.Text = "art"
        Assert.Equal("Choose the file to save the scraped entries to before starting.", Scrape())
    End Sub

    <Fact>
    Public Sub SyncFollowersStoresTheSitesFollowersOfTheBlog()
        LogIn("alice@example.com", "alice-pass-1")
        ' @p1 is used twice. There is one not-unfollowed row for the blog, one unfollowed row for
        ' a site follower, and one row for another blog that the sync must not touch.
        Execute("INSERT INTO followers (username, blog, unfollowed) VALUES (@p0, @p1, 0), (@p2, @p1, 1), (@p2, @p3, 0)", "zoe", "alice", "bobwalks", "other")
        ' A follower whose blog name has an apostrophe: fiona (blog o'hara) follows alice.
        FollowOnSite("fiona@example.com", "fiona-pass-6", "alice")
        Form.SyncFollowersToolStripMenuItem.PerformClick()
        Dim rows = DatabaseHelper.SelectList("followers", "username || ':' || blog, unfollowed", "ORDER BY username, blog").Cast(Of String)()
        ' Each expected row reads username:blog:unfollowed. The site follower's row is reset to 0,
        ' the extra follower is kept with its flag, and the other blog's row is left as it was.
        Assert.Equal({"bobwalks:alice:0", "bobwalks:other:0", "carolcooks:alice:0", "erinreads:alice:0", "o'hara:alice:0", "zoe:alice:1"}, rows.ToArray())
        ' The last progress text counts the four followers saved from the site.
        Assert.Equal("Saving follower 4/4", Form.lblPopupText.Text)
        Assert.False(Form.pnlPopup.Visible)
        Assert.True(Form.MenuStrip1.Enabled)
    End Sub

    <Fact>
    Public Sub CollectingFollowersGoesOnPastAStuckPageAndTakesALinkEntry()
        LogIn("alice@example.com", "alice-pass-1")
        Dim browser = CType(GetType(MainForm).GetField("_mainBrowser", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form), EO.WebBrowser.WebView)
        ' Once the tag page is in, it keeps reporting itself as loading and lists two follower entries: one with text
        ' after the address, one with the address alone.
        Dim page As New Timer With {.Interval = 100}
        AddHandler page.Tick, Sub()
                                  If browser.IsLoading OrElse Not browser.Url.Contains("/tagged/") Then Return
                                  page.Stop()
                                  browser.EvalScript("Object.defineProperty(document, 'readyState', {get: function () { return 'loading'; }});" &
                                                     "document.body.insertAdjacentHTML('beforeend', '" &
                                                     "<a class=""follower"" href=""https://www.tumblr.com/follow?redirect=https%3A%2F%2Fbobwalks.tumblr.com%2F%3Fsource%3Dtag&amp;t=1""><span>bobwalks</span></a>" &
                                                     "<a class=""follower"" href=""https://www.tumblr.com/follow?redirect=https%3A%2F%2Fcarolcooks.tumblr.com%2F""><span>carolcooks</span></a>');")
                              End Sub
        ' After 40 s, StopThread is set so a page that never finishes loading cannot hang the
        ' test. The flag is cleared in Finally for later tests.
        Dim giveUp As New Timer With {.Interval = 40000}
        AddHandler giveUp.Tick, Sub() AppState.StopThread = True
        Dim collected As New ArrayList
        page.Start()
        giveUp.Start()
        Try
            ' The arguments are passed by position. The call returns once the collection ends,
            ' with the entries added to collected.
            Form.CollectUsers("https://www.tumblr.com/blog/alice/followers", collected, "0", "Followers", False, True, False, "2", "Follow", "art")
        Finally
            page.Dispose()
            giveUp.Dispose()
            AppState.StopThread = False
        End Try
        ' Both entries are reduced to the bare blog address: the query after the first address is
        ' dropped.
        Assert.Equal({"https://bobwalks.tumblr.com/", "https://carolcooks.tumblr.com/"}, collected.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
    End Sub

    <Fact>
    Public Sub WebWorkerDownloadsAndUploadsAFileOnTheSite()
        LogIn("alice@example.com", "alice-pass-1")
        Dim systemProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        ' Both the download and the upload go through the default proxy, which is pointed at the
        ' local one and restored in Finally.
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("127.0.0.1", Port)
        Try
            Dim file As String = Path.Combine(Folder, "photo.gif")
            GetType(MainForm).GetMethod("DownloadFile", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, {"http://www.tumblr.com/media/1.gif", file})
            ' The form key and blog from the login are sent as upload fields.
            Dim fields As New NameValueCollection From {{"form_key", AppState.myFormKey}, {"blog", AppState.CurrentBlog}}
            Dim answer As String = CStr(GetType(MainForm).GetMethod("RunWebRequest", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, {file, fields}))
            Assert.Contains("""status"":""ok""", answer)
            ' The URL after "url": is taken from the JSON answer. https becomes http so the plain
            ' WebClient, which uses the default proxy set above, can fetch the uploaded file and
            ' compare its bytes with the local ones.
            Dim uploaded As String = AppState.GetBetween(answer, """url"":""", """", False).Replace("https://", "http://")
            Using client As New Net.WebClient()
                Assert.Equal(IO.File.ReadAllBytes(file), client.DownloadData(uploaded))
            End Using
        Finally
            Net.WebRequest.DefaultWebProxy = systemProxy
        End Try
    End Sub

    <Fact>
    Public Sub AccountListImportsAndReblogScheduleExports()
        Execute("INSERT INTO accounts (username, password) VALUES (@p0, @p1)", "alice@example.com", "alice-pass-1")
        Dim accounts As String = Path.Combine(Folder, "accounts.txt")
        ' Of these lines only the carol entry is imported. The line without a colon, the one with
        ' two colons and the empty line are skipped, and the existing account keeps its old
        ' password.
        IO.File.WriteAllLines(accounts, {"carol@example.com:carol-pass-3", "no colon here", "a:b:c", "", "alice@example.com:changed"})
        Dim message As String = Nothing
        ' The first box is answered Yes through its DialogResult. The file dialog gets the list
        ' path, and the last box reports the count.
        Using OnNextDialog(Sub(box) box.DialogResult = DialogResult.Yes,
                           Sub(d) ChooseFile(d, accounts),
                           Sub(box)
                               message = MessageText(box)
                               box.Close()
                           End Sub)
            Form.ToolStripMenuItem10.PerformClick()
        End Using
        Assert.Equal("1 records imported.", message)
        Assert.Equal({"alice@example.com:alice-pass-1", "carol@example.com:carol-pass-3"}, DatabaseHelper.SelectList("accounts", "username, password", "ORDER BY username").Cast(Of String)().ToArray())

        Execute("INSERT INTO reblog_queue (reblog) VALUES (@p0), (@p1)", "ReblogKey=111|1", "ReblogKey=222|2")
        Dim export As String = Path.Combine(Folder, "schedule.txt")
        Using OnNextDialog(Sub(d) ChooseFile(d, export),
                           Sub(box)
                               message = MessageText(box)
                               box.Close()
                           End Sub)
            Form.ToolStripMenuItem11.PerformClick()
        End Using
        Assert.Equal("2 reblogs gathered", message)
        ' The export writes reblog_queue entries one per line in insertion order, and the box
        ' reports their count.
        Assert.Equal({"ReblogKey=111|1", "ReblogKey=222|2"}, IO.File.ReadAllLines(export))
    End Sub

    <Fact>
    Public Sub SwitchAccountAsksToChangeTheStoredAccountAndLogsInWithTheNewOne()
        LogIn("alice@example.com", "alice-pass-1")
        Dim filled As String = Nothing
        Dim question As String = Nothing
        Using OnNextDialog(Sub(d)
                               Dim login = CType(d, LoginForm)
                               filled = login.txtUsername.Text
                               login.txtUsername.Text = "bob@example.com"
                               login.txtPassword.Text = "bob-pass-2"
                               OnNextDialog(Sub(box)
                                                question = MessageText(box)
                                                ' The change question is answered Yes from inside
                                                ' the login step, since the Continue click does not
                                                ' return until the modal question is closed.
                                                Answer(box, "Yes")
                                            End Sub)
                               login.btnContinue.PerformClick()
                           End Sub)
            Form.ToolStripMenuItem9.PerformClick()
        End Using
        Assert.Equal("alice@example.com", filled)
        Assert.Equal("Change the account 'alice@example.com' to 'bob@example.com'?", question)
        Assert.Equal("bob@example.com", AppState.CurrentAccount)
        Assert.Equal("bobwalks", AppState.CurrentBlog)
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT group_concat(username) FROM accounts"
            ' group_concat returns only the new username, so the old account row was replaced
            ' rather than kept alongside.
            Assert.Equal("bob@example.com", command.ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub SelectMessagesOpensTheAccountDialogWithItsSiteName()
        ShowBand(Form.bandAutoMessage)
        Dim opened As WinForm = DialogOpenedBy(AddressOf Form.btnSelectMessages.PerformClick)
        Assert.IsType(Of AccountDialog)(opened)
        ' A non-empty title shows that the dialog was given its site name.
        Assert.NotEqual("", opened.Text)
    End Sub
End Class
