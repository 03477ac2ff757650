Imports System.Reflection
Imports Microsoft.Win32

Public Class SettingsAndMenuTests
    Inherits MainFormFixture

    ''' <summary>
    ''' Reads a non-public instance field of Form by name through reflection and casts it to T. A
    ''' misspelt name makes GetField return Nothing, so the GetValue call throws and the test fails
    ''' instead of getting a default value.
    ''' </summary>
    Private Function Member(Of T)(name As String) As T
        Return CType(GetType(MainForm).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form), T)
    End Function

    ''' <summary>
    ''' Calls a non-public instance method of Form by name, passing args in order. The count must
    ''' match the method's parameters: for example, OnLoadFailed is given a sender and its event
    ''' args.
    ''' </summary>
    Private Sub Run(name As String, ParamArray args() As Object)
        GetType(MainForm).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, args)
    End Sub

    ''' <summary>
    ''' Clicks a menu item and returns the tab the SettingsForm opened on, or -1 if no SettingsForm
    ''' arrived. The index is read before act runs, so act can switch tabs without changing the
    ''' result. Each caller's act closes the dialog through OK or Cancel.
    ''' </summary>
    Private Function OpenSettings(item As ToolStripMenuItem, act As Action(Of SettingsForm)) As Integer
        Dim tab As Integer = -1
        ' The handler registration is disposed when the click returns, so it only sees the dialog
        ' this click raises.
        Using OnNextDialog(Sub(f)
                               Dim s = CType(f, SettingsForm)
                               tab = s.NTabControl1.SelectedIndex
                               act(s)
                           End Sub)
            item.PerformClick()
        End Using
        Return tab
    End Function

    ' As after the login dialog: the account's row stored, settings loaded.
    Private Sub SignedIn(account As String)
        ' The row is inserted before LoadSettings runs, so the load sees this account. The
        ' password is fixed because no test here reads it back.
        Execute("INSERT INTO accounts (username, password) VALUES (@p0, 'pass')", account)
        Run("LoadSettings")
        ' The account name is set after loading, and the login panel is hidden to match the state
        ' after a real login. The proxy tests look up the stored row by this name.
        AppState.CurrentAccount = account
        Form.pnlLogin.Visible = False
    End Sub

    <Fact>
    Public Sub EachCallerOpensSettingsOnItsTab()
        SignedIn("tabs")
        ' Every dialog is cancelled, so only the opening tab is measured and nothing is saved
        ' between the four clicks.
        Dim close As Action(Of SettingsForm) = Sub(s) s.btnCancel.PerformClick()
        ' Settings and General both open on tab 0, Time delay on tab 1 and Proxy on tab 2.
        Assert.Equal(0, OpenSettings(Form.SettingsToolStripMenuItem, close))
        Assert.Equal(0, OpenSettings(Form.GeneralToolStripMenuItem1, close))
        Assert.Equal(1, OpenSettings(Form.TimeDelayToolStripMenuItem2, close))
        Assert.Equal(2, OpenSettings(Form.ProxyToolStripMenuItem2, close))

        ' CleanExit is raised only while the failure is handled and lowered right after. The same
        ' is done around Exit further down.
        AppState.CleanExit = True
        Dim failureTab As Integer = -1
        ' The handlers are taken in the order the dialogs appear. First a message box is closed,
        ' then the settings form has its tab recorded and is closed, then a second message box is
        ' closed.
        Using OnNextDialog(Sub(box) box.Close(),
                           Sub(f)
                               failureTab = CType(f, SettingsForm).NTabControl1.SelectedIndex
                               f.Close()
                           End Sub,
                           Sub(box) box.Close())
            ' The sender is Nothing. The args carry a loopback address, an error code and the
            ' proxy-connection error text, so the failure leads to the Proxy tab (index 2) and
            ' then to a hidden form.
            Run("OnLoadFailed", Nothing, New EO.WebBrowser.LoadFailedEventArgs("http://127.0.0.1/", 130, "ERR_PROXY_CONNECTION_FAILED"))
        End Using
        AppState.CleanExit = False
        Assert.Equal(2, failureTab)
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub SettingsDialogSavesAndReloadsIntervalsBreaksAndOptions()
        SignedIn("general")
        ' Values typed on the Time delay tab and saved with OK.
        OpenSettings(Form.TimeDelayToolStripMenuItem2, Sub(s)
                                                           s.txtInterval.Text = "7"
                                                           s.txtInterval2.Text = "12"
                                                           s.chkTakeBreaks.Checked = True
                                                           s.txtBreakActions.Text = "30"
                                                           s.txtBreakMinutes.Text = "5"
                                                           s.chkSkipLikedBefore.Checked = True
                                                           s.chkSkipCommentedBefore.Checked = False
                                                           s.btnOK.PerformClick()
                                                       End Sub)
        ' Settings keep the text as typed, so "7" stays the string "7".
        Assert.Equal("7", AppSettingsModule.Settings.txtInterval)
        Assert.Equal("12", AppSettingsModule.Settings.txtInterval2)
        Assert.Equal("30", AppSettingsModule.Settings.txtBreakActions)
        Assert.True(AppSettingsModule.Settings.chkTakeBreaks)
        Assert.True(AppSettingsModule.Settings.chkSkipLikedBefore)

        Dim shown As String = ""
        ' Reopening through a different item shows the saved values. txtBreakMinutes is enabled
        ' because chkTakeBreaks was saved checked, which gives "7-12-5-True".
        OpenSettings(Form.SettingsToolStripMenuItem, Sub(s)
                                                         shown = s.txtInterval.Text & "-" & s.txtInterval2.Text & "-" & s.txtBreakMinutes.Text & "-" & s.txtBreakMinutes.Enabled
                                                         s.btnCancel.PerformClick()
                                                     End Sub)
        Assert.Equal("7-12-5-True", shown)
    End Sub

    <Fact>
    Public Sub NonNumericIntervalsAreReplacedAsTheDialogDoes()
        SignedIn("badinterval")
        OpenSettings(Form.TimeDelayToolStripMenuItem2, Sub(s)
                                                           s.txtInterval.Text = "abc"
                                                           s.txtInterval2.Text = "x"
                                                           s.txtBreakActions.Text = "many"
                                                           s.btnOK.PerformClick()
                                                       End Sub)
        ' Each non-numeric field is saved as "0", so "abc", "x" and "many" all become "0" rather
        ' than being refused.
        Assert.Equal("0", AppSettingsModule.Settings.txtInterval)
        Assert.Equal("0", AppSettingsModule.Settings.txtInterval2)
        Assert.Equal("0", AppSettingsModule.Settings.txtBreakActions)
    End Sub

    <Fact>
    Public Sub ProxySetFromTheMenuIsStoredAndApplied()
        SignedIn("newcomer")
        OpenSettings(Form.ProxyToolStripMenuItem2, Sub(s)
                                                       ' Clearing the all-accounts box makes the proxy
                                                       ' values go to this account's own row.
                                                       s.chkUseProxyForAllAccounts.Checked = False
                                                       s.chkEnableProxy.Checked = True
                                                       s.txtProxy.Text = "127.0.0.1"
                                                       s.txtPort.Text = "8080"
                                                       s.btnOK.PerformClick()
                                                   End Sub)
        Dim where As String = "WHERE username = 'newcomer'"
        ' The enabled flag is stored as the string "1", and the port is stored as text.
        Assert.Equal("1", DatabaseHelper.SelectString("accounts", "ProxyEnabled", where))
        Assert.Equal("127.0.0.1", DatabaseHelper.SelectString("accounts", "Proxy", where))
        Assert.Equal("8080", DatabaseHelper.SelectString("accounts", "ProxyPort", where))
        ' The active session, held in the private _activeProfile field, gets the proxy at once,
        ' with port 8080 on its address.
        Dim session = Member(Of HttpSession)("_activeProfile")
        Assert.True(session.ProxyEnabled)
        Assert.Equal(8080, session.ProxyConfig.Address.Port)
    End Sub

    <Fact>
    Public Sub EmptyProxyHostTakesTheSessionsErrorMessage()
        SignedIn("emptyhost")
        Dim message As String = Nothing
        OpenSettings(Form.ProxyToolStripMenuItem2, Sub(s)
                                                       s.chkUseProxyForAllAccounts.Checked = False
                                                       s.chkEnableProxy.Checked = True
                                                       s.txtProxy.Text = ""
                                                       s.txtPort.Text = "8080"
                                                       ' Registered inside act so that the message box
                                                       ' raised by the OK click is captured and closed.
                                                       OnNextDialog(Sub(box)
                                                                        message = MessageText(box)
                                                                        box.Close()
                                                                    End Sub)
                                                       s.btnOK.PerformClick()
                                                   End Sub)
        ' The flag is still stored as enabled even with an empty host. The session shows its
        ' invalid-proxy text and its proxy stays off.
        Assert.Equal("1", DatabaseHelper.SelectString("accounts", "ProxyEnabled", "WHERE username = 'emptyhost'"))
        Assert.Equal(Resources.UiStrings.InvalidProxyMessage(), message)
        Assert.False(Member(Of HttpSession)("_activeProfile").ProxyEnabled)
    End Sub

    <Fact>
    Public Sub WindowsStartupIsWrittenToAndRemovedFromTheRunKey()
        SignedIn("startup")
        ' The current user's Run key. Checking the option writes a value named "Automation" that
        ' holds the executable path. Unchecking deletes it, so GetValue returns Nothing.
        Dim runKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"
        OpenSettings(Form.GeneralToolStripMenuItem1, Sub(s)
                                                         s.chkWindowsStartup.Checked = True
                                                         s.btnOK.PerformClick()
                                                     End Sub)
        Using key = Registry.CurrentUser.OpenSubKey(runKey)
            Assert.Equal(Application.ExecutablePath, key.GetValue("Automation"))
        End Using
        OpenSettings(Form.GeneralToolStripMenuItem1, Sub(s)
                                                         s.chkWindowsStartup.Checked = False
                                                         s.btnOK.PerformClick()
                                                     End Sub)
        Using key = Registry.CurrentUser.OpenSubKey(runKey)
            Assert.Null(key.GetValue("Automation"))
        End Using
        Assert.False(AppSettingsModule.Settings.chkWindowsStartup)
    End Sub

    <Fact>
    Public Sub ChangingTheBrowserImageSettingAsksToRestart()
        SignedIn("images")
        ' Forced to False first so that checking the box is a change, which is what raises the
        ' restart question.
        AppSettingsModule.Settings.chkDisableBrowserImages = False
        Dim asked As Boolean
        OpenSettings(Form.GeneralToolStripMenuItem1, Sub(s)
                                                         s.chkDisableBrowserImages.Checked = True
                                                         OnNextDialog(Sub(box)
                                                                          asked = True
                                                                          ' Answering "No" skips the restart: the form stays
                                                                          ' visible and the new setting is still saved.
                                                                          Answer(box, "No")
                                                                      End Sub)
                                                         s.btnOK.PerformClick()
                                                     End Sub)
        Assert.True(asked)
        Assert.True(AppSettingsModule.Settings.chkDisableBrowserImages)
        Assert.True(Form.Visible)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowThroughItsClosingPathAndSavesTheTaskSettings()
        SignedIn("closing")
        Form.txtFollowSendAmount.Text = "42"
        Form.cboScrapeGatherFrom.SelectedIndex = 1
        ' CleanExit is held True only while Exit runs.
        AppState.CleanExit = True
        ' Exit goes through the form's closing path, which disposes the form and copies the task
        ' fields into Settings.
        Form.ExitToolStripMenuItem.PerformClick()
        AppState.CleanExit = False
        Assert.True(Form.IsDisposed)
        Assert.Equal("42", AppSettingsModule.Settings.txtFollowSendAmount)
        ' The combo box is saved as its item text, not as its index.
        Assert.Equal(CStr(Form.cboScrapeGatherFrom.Items(1)), AppSettingsModule.Settings.cboScrapeGatherFrom)

        ' A new form is shown and LoadSettings is called directly. It maps the saved text back to
        ' index 1 and refills the amount box with "42".
        Using restarted As New MainFormBehindLicence()
            restarted.Show()
            GetType(MainForm).GetMethod("LoadSettings", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(restarted, Nothing)
            Assert.Equal("42", restarted.txtFollowSendAmount.Text)
            Assert.Equal(1, restarted.cboScrapeGatherFrom.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub ClearCookiesEmptiesTheSessionCookies()
        Dim session = Member(Of HttpSession)("_activeProfile")
        ' A cookie for the loopback host gives the clear command something to remove.
        session.Cookies.Add(New Net.Cookie("sid", "1", "/", "127.0.0.1"))
        Form.ClearCookiesAndTemporaryFilesToolStripMenuItem.PerformClick()
        ' The session is read again after the click, so the check still passes if the command puts
        ' a new session object in the field.
        Assert.Equal(0, Member(Of HttpSession)("_activeProfile").Cookies.Count)
    End Sub

    <Fact>
    Public Sub HowDoesItWorkShowsTheWelcomeDialogCompact()
        ' The item is found by its visible text.
        Dim item = Form.HelpToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(i) i.Text = "How does it work?")
        ' The starting values are chosen so that a dialog which never appears fails both
        ' assertions: an empty title and a shown option.
        Dim title As String = "", optionShown As Boolean = True
        Using OnNextDialog(Sub(f)
                               Dim w = CType(f, WelcomeDialog)
                               title = w.Text
                               optionShown = w.chkDontShowAgain.Visible
                               w.btnOK.PerformClick()
                           End Sub)
            item.PerformClick()
        End Using
        Assert.Equal(Resources.UiStrings.HowItWorksTitle(), title)
        Assert.False(optionShown)
    End Sub

    <Fact>
    Public Sub BlacklistOpensTheDialogItNames()
        ' DialogOpenedBy clicks the item and returns the dialog that appears. For this item that
        ' is an AboutDialog.
        Assert.IsType(Of AboutDialog)(DialogOpenedBy(AddressOf Form.BlacklistToolStripMenuItem1.PerformClick))
    End Sub

    <Fact>
    Public Sub SelectingABandShowsItsPanelHeaderAndProgressBar()
        Form.pnlLogin.Visible = False
        ' The "Stop" caption gives the reblog band its running state, which is what makes the
        ' progress bar show when the band is selected.
        Form.btnStartReblogging.Text = "Stop"
        ' Index 4 selects the reblog band and index 0 the follow band.
        Form.NNavigationPane1.SelectedIndex = 4
        ' Pump lets pending window messages run, so layout has settled before visibility and
        ' height are checked.
        Pump(0.2)
        Assert.True(Form.pnlAutoReblog.Visible)
        Assert.False(Form.pnlAutoFollow.Visible)
        Assert.Equal("Auto reblog", Form.lblSettingsHeader.Text)
        Assert.True(Form.NProgressBar1.Visible)
        Assert.True(Form.pnlAutoReblog.Height > 100)

        Form.NNavigationPane1.SelectedIndex = 0
        Assert.True(Form.pnlAutoFollow.Visible)
        Assert.False(Form.pnlAutoReblog.Visible)
        ' Switching back to the follow band hides the reblog panel and the progress bar again.
        Assert.False(Form.NProgressBar1.Visible)
    End Sub

    <Fact>
    Public Sub TargetBoxesClearAndRestoreTheirPlaceholder()
        Form.pnlLogin.Visible = False
        Form.NNavigationPane1.SelectedIndex = 2
        ' Setting the placeholder text turns the font italic.
        Form.txtLikeTarget.Text = Resources.UiStrings.TargetPlaceholder()
        Assert.True(Form.txtLikeTarget.Font.Italic)
        ' The form is activated so that Focus can really move keyboard focus. Entering the box
        ' clears the placeholder, and leaving it empty puts the placeholder back in italics.
        Form.Activate()
        Form.txtLikeTarget.Focus()
        Pump(0.2)
        Assert.Equal("", Form.txtLikeTarget.Text)
        Form.txtLikeSendAmount.Focus()
        Pump(0.2)
        Assert.Equal(Resources.UiStrings.TargetPlaceholder(), Form.txtLikeTarget.Text)
        Assert.True(Form.txtLikeTarget.Font.Italic)
    End Sub

    <Fact>
    Public Sub GatherFromChoicesSetBrowseButtonsAndPlaceholders()
        Form.pnlLogin.Visible = False
        ' Choosing "File" shows the browse button and the file placeholder.
        Form.cboFollowGatherFrom.SelectedItem = "File"
        Assert.True(Form.btnBrowseFileFOL.Visible)
        Assert.Equal(Resources.UiStrings.FilePlaceholder(), Form.txtFollowTarget.Text)
        ' Choosing the followers source hides the browse button and switches to the followers
        ' placeholder.
        Form.cboFollowGatherFrom.SelectedItem = Resources.UiStrings.FollowersSource()
        Assert.False(Form.btnBrowseFileFOL.Visible)
        Assert.Equal(Resources.UiStrings.FollowersPlaceholder(), Form.txtFollowTarget.Text)
        ' The hidden-target source hides the message target box altogether.
        Form.cboMessageGatherFrom.SelectedItem = Resources.UiStrings.HiddenTargetSource()
        Assert.False(Form.txtMessageTarget.Visible)
    End Sub
End Class
