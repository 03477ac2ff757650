''' <summary>
''' A modal settings dialog that copies the stored Settings values and this account's proxy record
''' into its controls on Load, and writes them back only when OK is pressed. Load picks the opening
''' tab from ActiveTabName, applies the theme, then fills the fields. OK normalises the numeric
''' boxes, copies every checkbox into Settings, adds or removes a startup registry value, stores the
''' proxy as one delimited record through DatabaseHelper, and ends with Settings.Save. Cancel closes
''' without touching Settings, the registry or the database. chkTakeBreaks keeps the two break boxes
''' enabled only while it is checked.
''' </summary>
Public Class SettingsForm
    ''' <summary>
    ''' Set by the caller before the form is shown. Load compares it with the tab captions, and any
    ''' other value, including Nothing, opens the General tab.
    ''' </summary>
    Public ActiveTabName As String

    ''' <summary>
    ''' Only btnOK writes anything, so closing here discards every edit.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Only the first interval is trimmed. Any non-numeric entry, or one past the Integer range,
        ' becomes the integer 0, which VB turns into the text "0".
        txtInterval.Text = Trim(txtInterval.Text)
        If Not IsNumeric(txtInterval.Text) OrElse Math.Abs(CDbl(txtInterval.Text)) > Integer.MaxValue Then
            txtInterval.Text = 0
        End If

        ' The upper bound falls back to the lower bound. For example, "abc" becomes whatever
        ' txtInterval now holds.
        If Not IsNumeric(txtInterval2.Text) OrElse Math.Abs(CDbl(txtInterval2.Text)) > Integer.MaxValue Then
            txtInterval2.Text = txtInterval.Text
        End If

        ' Keeps the range ordered. With txtInterval "5" and txtInterval2 "3", 3 < 5, so
        ' txtInterval2 becomes "5" and the range collapses to a fixed pause.
        If CInt(txtInterval2.Text) < CInt(txtInterval.Text) Then
            txtInterval2.Text = txtInterval.Text
        End If

        ' Break counts are only checked for being numeric. A non-numeric entry becomes 0, whether
        ' or not breaks are enabled.
        If Not IsNumeric(txtBreakActions.Text) Then
            txtBreakActions.Text = 0
        End If

        If Not IsNumeric(txtBreakMinutes.Text) Then
            txtBreakMinutes.Text = 0
        End If

        ' These Settings fields hold the text of the boxes, not parsed numbers.
        Settings.txtInterval = txtInterval.Text
        Settings.txtInterval2 = txtInterval2.Text

        Settings.txtBreakActions = txtBreakActions.Text
        Settings.txtBreakMinutes = txtBreakMinutes.Text

        Settings.chkTakeBreaks = chkTakeBreaks.Checked

        Settings.chkDisablePreview = chkDisablePreview.Checked
        Settings.chkSkipFollowedBefore = chkSkipFollowedBefore.Checked
        Settings.chkSkipLikedBefore = chkSkipLikedBefore.Checked
        ' The comment checkbox is stored in the Settings field named chkSkipMessagedBefore, and
        ' Load reads it back from the same field.
        Settings.chkSkipMessagedBefore = chkSkipCommentedBefore.Checked
        Settings.chkWindowsStartup = chkWindowsStartup.Checked
        Settings.chkPlaySound = chkPlaySound.Checked
        Settings.chkDisableBrowserImages = chkDisableBrowserImages.Checked

        ' Both branches are wrapped so that a registry failure, such as a missing key on delete,
        ' is only traced. The Settings and proxy saves below still run.
        Try
            If chkWindowsStartup.Checked = True Then
                Trace.TraceInformation(Global.Resources.UiStrings.AddingToStartupTrace())
                ' Opens the current-user key that the other branch opens, creating it when it is
                ' missing, with write access, and stores the running executable's path under the
                ' StartupRegistryValueName() value name.
                Dim rkApp As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Global.Resources.UiStrings.StartupRunRegistryPath())
                rkApp.SetValue(Global.Resources.UiStrings.StartupRegistryValueName(), Application.ExecutablePath)
                rkApp.Close()
            Else
                Trace.TraceInformation(Global.Resources.UiStrings.RemovingFromStartupTrace())
                Dim rkApp As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Global.Resources.UiStrings.StartupRunRegistryPath(), True)
                ' Removes the value written above, if it is there. The value name must match the one
                ' used in the checked branch.
                rkApp.DeleteValue(Global.Resources.UiStrings.StartupRegistryValueName(), False)
                rkApp.Close()
            End If
        Catch ex As Exception
            Trace.TraceInformation(Global.Resources.UiStrings.StartupEntryErrorTrace() & ex.Message)
        End Try

        ' The stored record joins the enable flag, host, port, username and password with the
        ' CommaText() separator, in that order. Only the last argument differs between the branches:
        ' ata() for all accounts, or the same per-account selector that Load reads with.
        If chkUseProxyForAllAccounts.Checked = True Then
            DatabaseHelper.UpdateDelimitedRecords(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.ProxySettingsColumns(), IIf(chkEnableProxy.Checked = True, Global.Resources.UiStrings.OneValue(), Global.Resources.UiStrings.ZeroText()) & Global.Resources.UiStrings.CommaText() & txtProxy.Text & Global.Resources.UiStrings.CommaText() & txtPort.Text & Global.Resources.UiStrings.CommaText() &
                         txtProxyUsername.Text & Global.Resources.UiStrings.CommaText() & txtProxyPassword.Text, Global.Resources.UiStrings.ata(), Nothing, Nothing)
        Else
            DatabaseHelper.UpdateDelimitedRecords(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.ProxySettingsColumns(), IIf(chkEnableProxy.Checked = True, Global.Resources.UiStrings.OneValue(), Global.Resources.UiStrings.ZeroText()) & Global.Resources.UiStrings.CommaText() & txtProxy.Text & Global.Resources.UiStrings.CommaText() & txtPort.Text & Global.Resources.UiStrings.CommaText() &
                        txtProxyUsername.Text & Global.Resources.UiStrings.CommaText() & txtProxyPassword.Text, Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Nothing, Nothing)
        End If
        ' The flag is saved after the proxy record, and Settings.Save runs once at the end, so
        ' nothing is persisted until every field has been assigned.
        Settings.chkUseProxyForAllAccounts = chkUseProxyForAllAccounts.Checked
        Settings.Save()

        Me.Close()


    End Sub

    ''' <summary>
    ''' Each ActiveTabName is compared with a tab's own caption resource, so renaming a tab caption
    ''' changes which value selects it.
    ''' </summary>
    Private Sub SettingsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The shared theme is applied first and ChangeTheme runs after it, so ChangeTheme's
        ' palette values are the ones that remain.
        AppState.CenterForm(Me)

        If ActiveTabName = Global.Resources.UiStrings.IntervalsTabName() Then
            'time delay
            NTabControl1.SelectedIndex = 1

        ElseIf ActiveTabName = Global.Resources.UiStrings.GeneralTabName() Then
            'general
            NTabControl1.SelectedIndex = 0

        ElseIf ActiveTabName = Global.Resources.UiStrings.ProxyKeyword() Then
            NTabControl1.SelectedIndex = 2

        Else
            NTabControl1.SelectedIndex = 0

        End If

        ' Runs before the fields are filled, so the colours do not depend on the loaded values.
        ChangeTheme()

        txtInterval.Text = Settings.txtInterval
        txtInterval2.Text = Settings.txtInterval2
        txtBreakActions.Text = Settings.txtBreakActions
        txtBreakMinutes.Text = Settings.txtBreakMinutes

        ' The enabled state is set directly because assigning Checked raises CheckedChanged only
        ' when the value actually changes.
        chkTakeBreaks.Checked = Settings.chkTakeBreaks
        txtBreakMinutes.Enabled = chkTakeBreaks.Checked
        txtBreakActions.Enabled = chkTakeBreaks.Checked

        chkSkipFollowedBefore.Checked = Settings.chkSkipFollowedBefore
        chkSkipLikedBefore.Checked = Settings.chkSkipLikedBefore
        chkSkipCommentedBefore.Checked = Settings.chkSkipMessagedBefore
        chkDisablePreview.Checked = Settings.chkDisablePreview
        chkWindowsStartup.Checked = Settings.chkWindowsStartup
        chkPlaySound.Checked = Settings.chkPlaySound
        chkDisableBrowserImages.Checked = Settings.chkDisableBrowserImages

        ' Each proxy field is read separately with the per-account selector and ata() as the
        ' default. The stored flag string is converted to Boolean by Visual Basic.
        chkEnableProxy.Checked = DatabaseHelper.SelectString(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.AccountProxyEnabledColumn(), Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Global.Resources.UiStrings.ata())
        txtProxy.Text = DatabaseHelper.SelectString(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.ProxyKeyword(), Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Global.Resources.UiStrings.ata())
        txtPort.Text = DatabaseHelper.SelectString(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.AccountProxyPortColumn(), Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Global.Resources.UiStrings.ata())
        txtProxyUsername.Text = DatabaseHelper.SelectString(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.AccountProxyUsernameColumn(), Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Global.Resources.UiStrings.ata())
        txtProxyPassword.Text = DatabaseHelper.SelectString(Global.Resources.UiStrings.AccountsTable(), Global.Resources.UiStrings.AccountProxyPasswordColumn(), Global.Resources.UiStrings.AccountUsernameFilter() & AppState.CurrentAccount & Global.Resources.UiStrings.SingleQuote(), Global.Resources.UiStrings.ata())
        ' The for-all-accounts checkbox comes from Settings, not from the database, while the
        ' proxy fields above always come from the current account's selector.
        chkUseProxyForAllAccounts.Checked = Settings.chkUseProxyForAllAccounts
    End Sub

    ''' <summary>
    ''' On Error Resume Next makes every failed late-bound call skip silently, so controls that lack
    ''' the named properties are passed over.
    ''' </summary>
    Private Sub ChangeTheme()
        On Error Resume Next

        ' Me.Controls holds only the top-level children. Per the designer, that is just NGrouper1,
        ' so the controls nested in the tabs keep their designer colours.
        For Each aControl In Me.Controls

            ' Each line reads the PaletteProperty() property of the control and late-binds a scheme
            ' or colour onto the object it returns.
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteBaseSchemeMember(), CallType.Let, CType(29, Nevron.UI.WinForm.Controls.ColorScheme))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteBorderMember(), CallType.Let, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.SettingsPaletteCaptionMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteCaptionTextMember(), CallType.Let, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteCheckedDarkMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteCheckedLightMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteControlMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteControlBorderMember(), CallType.Let, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteControlDarkMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteControlLightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteControlTextMember(), CallType.Let, Color.FromArgb(193, 201, 209))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteHighlightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteHighlightDarkMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteHighlightLightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteHighlightTextMember(), CallType.Let, Color.FromArgb(105, 124, 142))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteMenuMember(), CallType.Let, Color.FromArgb(119, 191, 167))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteMenuTextMember(), CallType.Let, Color.FromArgb(0, 0, 0))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PalettePressedDarkMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PalettePressedLightMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteSelectedBorderMember(), CallType.Let, Color.FromArgb(107, 182, 159))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteWindowMember(), CallType.Let, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(aControl, Global.Resources.UiStrings.PaletteProperty(), CallType.Get), Global.Resources.UiStrings.PaletteWindowTextMember(), CallType.Let, Color.FromArgb(0, 0, 0))

            ' Only direct children that are Labels get the extra WhiteSmoke assignment.
            If TypeOf aControl Is Label Then
                CallByName(aControl, Global.Resources.UiStrings.ForeColorProperty(), CallType.Let, Color.WhiteSmoke)
            End If

        Next
        Me.BackColor = Color.FromArgb(108, 127, 146)
    End Sub
    Private Sub tabTimeDelay_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles tabTimeDelay.Paint

    End Sub

    ''' <summary>
    ''' Keeps the break boxes usable only while breaks are on. Their text is still saved by OK
    ''' either way.
    ''' </summary>
    Private Sub chkTakeBreaks_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTakeBreaks.CheckedChanged
        txtBreakMinutes.Enabled = chkTakeBreaks.Checked
        txtBreakActions.Enabled = chkTakeBreaks.Checked
    End Sub


    ''' <summary>
    ''' lblProxyInfo starts hidden in the designer, and each click on lblProxies shows or hides it.
    ''' </summary>
    Private Sub lblProxies_Click(sender As Object, e As EventArgs) Handles lblProxies.Click
        lblProxyInfo.Visible = Not lblProxyInfo.Visible
    End Sub
End Class
