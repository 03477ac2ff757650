Imports System.Reflection

Public Class LoginTests
    Inherits SiteFixture

    ''' <summary>
    ''' Invokes MainForm's private ShowLoginDialog by reflection with False as its only argument.
    ''' The call does not return while the modal login form is open, so each test queues its dialog
    ''' steps with OnNextDialog before calling it.
    ''' </summary>
    Private Sub ShowLoginDialog()
        GetType(MainForm).GetMethod("ShowLoginDialog", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, New Object() {False})
    End Sub

    ''' <summary>
    ''' Reads MainForm's private _mainBrowser field so tests can check the URL and proxy port that
    ''' the login left on the browser.
    ''' </summary>
    Private ReadOnly Property MainBrowser As EO.WebBrowser.WebView
        Get
            Return CType(GetType(MainForm).GetField("_mainBrowser", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form), EO.WebBrowser.WebView)
        End Get
    End Property

    ''' <summary>
    ''' Returns one column of the account row, or an empty string when there is no row, because
    ''' Convert.ToString turns Nothing into "". The column name is concatenated into the SQL and
    ''' only the username is bound, so callers pass fixed column names only.
    ''' </summary>
    Private Function AccountValue(email As String, column As String) As String
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT " & column & " FROM accounts WHERE username = @username"
            command.Parameters.AddWithValue("@username", email)
            Return Convert.ToString(command.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub NewAccountWithItsProxyLogsInThroughTheLoginDialog()
        ' Starts at -1 so the tab assertion fails if the settings dialog never opens.
        Dim tab As Integer = -1
        OnNextDialog(Sub(f)
                         Dim login = CType(f, LoginForm)
                         login.txtUsername.Text = "alice@example.com"
                         login.txtPassword.Text = "alice-pass-1"
                         ' The settings step is queued before the link click because the settings
                         ' dialog is modal: the click does not return until that step presses OK.
                         OnNextDialog(Sub(s)
                                          Dim settings = CType(s, SettingsForm)
                                          tab = settings.NTabControl1.SelectedIndex
                                          settings.chkEnableProxy.Checked = True
                                          settings.txtProxy.Text = "127.0.0.1"
                                          settings.txtPort.Text = Port.ToString()
                                          settings.btnOK.PerformClick()
                                      End Sub)
                         ' OnLinkClicked is protected on LinkLabel, so reflection raises it with
                         ' the proxy link's first Link, as a real click on the label would.
                         GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(login.lblProxySettings, New Object() {New LinkLabelLinkClickedEventArgs(login.lblProxySettings.Links(0))})
                         login.btnContinue.PerformClick()
                     End Sub)
        ShowLoginDialog()

        ' The proxy link must open the settings dialog on tab index 2.
        Assert.Equal(2, tab)
        ' The new account row keeps the typed password and the proxy host, and the browser engine
        ' takes its proxy port from the settings dialog.
        Assert.Equal("alice-pass-1", AccountValue("alice@example.com", "password"))
        Assert.Equal("127.0.0.1", AccountValue("alice@example.com", "Proxy"))
        Assert.Equal(Port, MainBrowser.Engine.Options.Proxy.Port)
        Assert.Equal("https://www.tumblr.com/dashboard", MainBrowser.Url)
        Assert.Equal("alice@example.com", AppState.CurrentAccount)
        Assert.Equal("alice", AppState.CurrentBlog)
        Assert.NotEqual("", AppState.myFormKey)
    End Sub

    <Fact>
    Public Sub SecondStartFillsTheStoredAccountAndLogsIn()
        AddAccount("alice@example.com", "alice-pass-1")
        Dim filled As String = Nothing
        ' Disposing the returned timer at the end of Using stops the watcher even if the dialog
        ' never appeared.
        Using OnNextDialog(Sub(f)
                               Dim login = CType(f, LoginForm)
                               filled = login.txtUsername.Text & " " & login.txtPassword.Text
                               login.btnContinue.PerformClick()
                           End Sub)
            ShowLoginDialog()
        End Using

        Assert.Equal("alice@example.com alice-pass-1", filled)
        Assert.Equal("https://www.tumblr.com/dashboard", MainBrowser.Url)
        Assert.Equal("alice", AppState.CurrentBlog)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsReportedAndTheDialogAskedAgain()
        ' The stored password is empty, so the first attempt with a wrong password fails and
        ' raises a message box.
        AddAccount("bob@example.com", "")
        Dim message As String = Nothing
        OnNextDialog(Sub(f)
                         Dim login = CType(f, LoginForm)
                         login.txtPassword.Text = "not-bobs"
                         login.btnContinue.PerformClick()
                     End Sub,
                     Sub(box)
                         ' The second step gets the failure box. It queues a fresh watcher for the
                         ' login form that is shown again, and that form receives the right
                         ' password.
                         message = MessageText(box)
                         box.Close()
                         OnNextDialog(Sub(f)
                                          Dim again = CType(f, LoginForm)
                                          again.txtPassword.Text = "bob-pass-2"
                                          again.btnContinue.PerformClick()
                                      End Sub)
                     End Sub)
        ShowLoginDialog()

        ' The box shows the not-logged-in status text, and the second, accepted password replaces
        ' the empty one in the stored row.
        Assert.Equal(Resources.UiStrings.NotLoggedInStatus(), message)
        Assert.Equal("bob-pass-2", AccountValue("bob@example.com", "password"))
        Assert.Equal("https://www.tumblr.com/dashboard", MainBrowser.Url)
    End Sub

    <Fact>
    Public Sub DecliningTheAccountChangeKeepsTheStoredAccountAndTheDialog()
        AddAccount("alice@example.com", "alice-pass-1")
        ' The form is built directly with saved credentials so the change-account question can be
        ' tested without going through MainForm.
        Using login As New LoginForm With {.SavedUsername = "alice@example.com", .SavedPassword = "alice-pass-1"}
            OnNextDialog(Sub(f)
                             ' The No answer is queued before Continue because the account-change
                             ' question is modal. Cancel then closes the login form, so ShowDialog
                             ' returns.
                             OnNextDialog(Sub(box) Answer(box, "No"))
                             login.txtUsername.Text = "bob@example.com"
                             login.btnContinue.PerformClick()
                             login.btnCancel.PerformClick()
                         End Sub)
            login.ShowDialog()
            Assert.Equal("alice@example.com", login.SavedUsername)
        End Using
        ' Declining leaves no current account and the stored password unchanged.
        Assert.Equal("", AppState.CurrentAccount)
        Assert.Equal("alice-pass-1", AccountValue("alice@example.com", "password"))
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefusedWithTheFormsMessage()
        Dim message As String = Nothing
        Using login As New LoginForm
            OnNextDialog(Sub(f)
                             OnNextDialog(Sub(box)
                                              message = MessageText(box)
                                              box.Close()
                                          End Sub)
                             login.txtPassword.Text = "some-pass"
                             ' An empty username makes Continue raise the validation box, which
                             ' the inner step reads and closes. Cancel then ends the dialog.
                             login.btnContinue.PerformClick()
                             login.btnCancel.PerformClick()
                         End Sub)
            login.ShowDialog()
        End Using

        Assert.Equal(Resources.UiStrings.LoginForm_ValidateLogin_EmptyUsername(), message)
        Assert.Equal("", AppState.CurrentAccount)
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT count(*) FROM accounts"
            ' count(*) comes back as a Long, hence 0L: the refused login stored no account.
            Assert.Equal(0L, command.ExecuteScalar())
        End Using
    End Sub
End Class
