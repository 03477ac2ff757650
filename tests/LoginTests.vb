Imports System.Reflection
Imports WinForm = System.Windows.Forms.Form

Public Class LoginTests
    Inherits SiteFixture

    ' Runs act on the next modal dialog of type T once it is shown.
    Private Shared Sub OnDialog(Of T As WinForm)(act As Action(Of T))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dlg As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                                   If dlg Is Nothing Then Return
                                   timer.Dispose()
                                   act(dlg)
                               End Sub
        timer.Start()
    End Sub

    ' Closes the next message box and hands on its text (Mono's message box form keeps it in msgbox_text).
    Private Shared Sub OnMessage(act As Action(Of String))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim box As WinForm = Application.OpenForms.Cast(Of WinForm)().LastOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                   If box Is Nothing Then Return
                                   timer.Dispose()
                                   Dim text As String = CStr(box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(box))
                                   box.Close()
                                   act(text)
                               End Sub
        timer.Start()
    End Sub

    Private Sub ShowLoginDialog()
        GetType(MainForm).GetMethod("ShowLoginDialog", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, New Object() {False})
    End Sub

    Private ReadOnly Property MainBrowser As EO.WebBrowser.WebView
        Get
            Return CType(GetType(MainForm).GetField("_mainBrowser", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Form), EO.WebBrowser.WebView)
        End Get
    End Property

    Private Function AccountValue(email As String, column As String) As String
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT " & column & " FROM accounts WHERE username = @username"
            command.Parameters.AddWithValue("@username", email)
            Return Convert.ToString(command.ExecuteScalar())
        End Using
    End Function

    <Fact>
    Public Sub NewAccountWithItsProxyLogsInThroughTheLoginDialog()
        Dim tab As Integer = -1
        OnDialog(Of LoginForm)(Sub(login)
                                   login.txtUsername.Text = "alice@example.com"
                                   login.txtPassword.Text = "alice-pass-1"
                                   OnDialog(Of SettingsForm)(Sub(settings)
                                                                 tab = settings.NTabControl1.SelectedIndex
                                                                 settings.chkEnableProxy.Checked = True
                                                                 settings.txtProxy.Text = "127.0.0.1"
                                                                 settings.txtPort.Text = Port.ToString()
                                                                 settings.btnOK.PerformClick()
                                                             End Sub)
                                   GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(login.lblProxySettings, New Object() {New LinkLabelLinkClickedEventArgs(login.lblProxySettings.Links(0))})
                                   login.btnContinue.PerformClick()
                               End Sub)
        ShowLoginDialog()

        Assert.Equal(2, tab)
        Assert.Equal("alice-pass-1", AccountValue("alice@example.com", "password"))
        Assert.Equal("127.0.0.1", AccountValue("alice@example.com", "Proxy"))
        Assert.Equal(Port, MainBrowser.Engine.Options.Proxy.Port)
        Assert.Equal("https://www.tumblr.com/dashboard", MainBrowser.Url)
        Assert.Equal("alice@example.com", AppState.CurrentAccount)
        Assert.Equal("alice", AppState.CurrentBlog)
        Assert.NotEqual("", AppState.myFormKey)
    End Sub

    <Fact>
    Public Sub WrongPasswordIsReportedAndTheDialogAskedAgain()
        AddAccount("bob@example.com", "")
        Dim message As String = Nothing
        OnDialog(Of LoginForm)(Sub(login)
                                   login.SavedUsername = "bob@example.com"
                                   login.txtUsername.Text = "bob@example.com"
                                   login.txtPassword.Text = "not-bobs"
                                   OnMessage(Sub(text)
                                                 message = text
                                                 OnDialog(Of LoginForm)(Sub(again)
                                                                            again.txtPassword.Text = "bob-pass-2"
                                                                            again.btnContinue.PerformClick()
                                                                        End Sub)
                                             End Sub)
                                   login.btnContinue.PerformClick()
                               End Sub)
        ShowLoginDialog()

        Assert.Equal(Resources.UiStrings.NotLoggedInStatus(), message)
        Assert.Equal("bob-pass-2", AccountValue("bob@example.com", "password"))
        Assert.Equal("https://www.tumblr.com/dashboard", MainBrowser.Url)
    End Sub

    <Fact>
    Public Sub EmptyNameIsRefusedWithTheFormsMessage()
        Dim message As String = Nothing
        Using login As New LoginForm
            OnDialog(Of LoginForm)(Sub(shown)
                                       OnMessage(Sub(text) message = text)
                                       shown.txtPassword.Text = "some-pass"
                                       shown.btnContinue.PerformClick()
                                       shown.btnCancel.PerformClick()
                                   End Sub)
            login.ShowDialog()
        End Using

        Assert.Equal(Resources.UiStrings.LoginForm_ValidateLogin_EmptyUsername(), message)
        Assert.Equal("", AppState.CurrentAccount)
        Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = "SELECT count(*) FROM accounts"
            Assert.Equal(0L, command.ExecuteScalar())
        End Using
    End Sub
End Class
