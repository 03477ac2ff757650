Imports Nevron.UI.WinForm.Controls
Imports Resources

Public Class LoginForm

    ''' <summary>
    ''' Prefills the username box on load; empty selects the insert path in ValidateLogin, and after
    ''' a successful validation it holds the accepted username.
    ''' </summary>
    Public SavedUsername As String
    Public SavedPassword As String
    ''' <summary>
    ''' Reset to False on load and set True only by the Cancel button, so any other way of closing
    ''' leaves it False.
    ''' </summary>
    Public Cancelled As Boolean
    Public UseProxy As Boolean
    Public IsReconnect As Boolean

    ''' <summary>
    ''' Reads the Saved fields here, so the caller must set them before the form loads.
    ''' </summary>
    Private Sub Sync_Login_Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppState.CenterForm(Me)
        SetControlsTheme()
        Cancelled = False
        txtUsername.Text = SavedUsername
        txtPassword.Text = SavedPassword
        lblUsername.Text = UiStrings.LoginForm_lblUsername_Text()
        Me.Text = UiStrings.LoginForm_Text()
    End Sub

#Region "Restylers"
    ''' <summary>
    ''' Moves the selection start back to the first character when focus leaves, so a long username
    ''' shows from its beginning.
    ''' </summary>
    Private Sub txtUsername_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsername.LostFocus
        txtUsername.SelectionStart = 0
    End Sub

    Private Sub SetControlsTheme()
        ' Controls without the palette member make CallByName raise an error; Resume Next skips
        ' each failing statement, so those controls are left as they are.
        On Error Resume Next
        ' Each statement reads the control's palette object through late binding, using a member
        ' name from UiStrings, and sets one colour property on it.
        For Each obj As Object In Me.Controls
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteSchemeMember(), CallType.Set, CType(29, ColorScheme))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor1(), CallType.Set, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor2(), CallType.Set, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor3(), CallType.Set, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor4(), CallType.Set, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor5(), CallType.Set, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor6(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor7(), CallType.Set, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor8(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor9(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor10(), CallType.Set, Color.FromArgb(193, 201, 209))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor11(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor12(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor13(), CallType.Set, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor14(), CallType.Set, Color.FromArgb(105, 124, 142))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor15(), CallType.Set, Color.FromArgb(119, 191, 167))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor16(), CallType.Set, Color.FromArgb(0, 0, 0))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor17(), CallType.Set, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor18(), CallType.Set, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor19(), CallType.Set, Color.FromArgb(107, 182, 159))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor20(), CallType.Set, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(obj, UiStrings.PaletteMember(), CallType.Get), UiStrings.PaletteColor21(), CallType.Set, Color.FromArgb(0, 0, 0))
            ' Labels also get a black fore colour, set after the palette calls.
            If TypeOf obj Is Label Then CallByName(obj, UiStrings.ForeColorMember(), CallType.Set, Color.Black)
        Next
        Me.BackColor = Color.FromArgb(193, 201, 209)
    End Sub
#End Region

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        ' In a single-line If, both statements after Then depend on the condition, so the account
        ' is recorded and the form closed only when validation passes.
        If ValidateLogin() = True Then AppState.CurrentAccount = txtUsername.Text : Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Cancelled = True
        Me.Close()
    End Sub

    Private Sub lblProxySettings_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblProxySettings.LinkClicked
        ' Validation runs first, so the account row is written before the settings dialog opens
        ' for it.
        If ValidateLogin() = False Then Return
        Dim cf As SettingsForm = New SettingsForm
        cf.ActiveTabName = UiStrings.LoginForm_ProxySettingsTabName()
        AppState.CurrentAccount = txtUsername.Text
        cf.ShowDialog()
        ' CurrentAccount names the typed account only while the dialog is open and is cleared
        ' afterwards.
        AppState.CurrentAccount = UiStrings.GlobalString_Empty()
    End Sub

    Private Function ValidateLogin() As Boolean
        ' Trimming writes back into the boxes, so later checks and stored values use the trimmed
        ' text.
        txtUsername.Text = Trim(txtUsername.Text)
        txtPassword.Text = Trim(txtPassword.Text)
        If txtUsername.Text = UiStrings.GlobalString_Empty() Then
            MsgBox(UiStrings.LoginForm_ValidateLogin_EmptyUsername())
            txtUsername.Focus()
            ' Exit Function returns the default False, and the input controls stay visible.
            Exit Function
        End If
        If txtPassword.Text = UiStrings.GlobalString_Empty() Then
            MsgBox(UiStrings.LoginForm_ValidateLogin_EmptyPassword())
            txtPassword.Focus()
            Exit Function
        End If
        ' Rejects a new or changed username when any row already has it. For example, saved "a",
        ' typed "b" and an existing "b" row give a count of 1, so it is refused. The count query
        ' runs even when the names match, because And evaluates both sides.
        If SavedUsername <> txtUsername.Text And DatabaseHelper.SelectInteger(UiStrings.AccountsTableName(), UiStrings.AccountCountColumn(), UiStrings.AccountWhereUsername() & DatabaseHelper.EscapeText(txtUsername.Text) & UiStrings.SqlQuote()) > 0 Then
            MsgBox(UiStrings.LoginForm_ValidateLogin_CantReuseUsername())
            Exit Function
        End If
        ' Hides the inputs and disables both buttons, and DoEvents repaints the form so this shows
        ' before the database work starts and blocks a second click meanwhile.
        lblUsername.Visible = False
        lblPassword.Visible = False
        txtUsername.Visible = False
        txtPassword.Visible = False
        btnCancel.Enabled = False
        btnContinue.Enabled = False
        Application.DoEvents()
        Dim IsOk As Boolean
        ' An empty saved username means a new account, so a row is inserted and IsOk is set True
        ' without checking the insert's result.
        If SavedUsername = UiStrings.GlobalString_Empty() Then
            DatabaseHelper.ExecuteWithBlobs(UiStrings.AccountsTableName(), UiStrings.AccountInsertColumns(), UiStrings.SqlQuote() & DatabaseHelper.EscapeText(txtUsername.Text) & UiStrings.AccountInsertPasswordPart() & DatabaseHelper.EscapeText(txtPassword.Text) & UiStrings.AccountInsertEnd(), Nothing, Nothing, False)
            IsOk = True
        Else
            ' An unchanged username is accepted directly, while a rename needs the user to answer
            ' Yes. Answering No leaves IsOk False, so nothing is written and the function returns
            ' False.
            If SavedUsername = txtUsername.Text Then
                IsOk = True
            ElseIf MsgBox(UiStrings.LoginForm_ValidateLogin_Username1() & SavedUsername & UiStrings.LoginForm_ValidateLogin_Username2() & txtUsername.Text & UiStrings.LoginForm_ValidateLogin_Username3(), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                IsOk = True
            End If
            ' Updates the row found by the old username, changing both its username and its
            ' password.
            If IsOk = True Then DatabaseHelper.UpdateDelimitedRecords(UiStrings.AccountsTableName(), UiStrings.AccountUpdateColumns(), DatabaseHelper.EscapeText(txtUsername.Text) & UiStrings.AccountUpdatePasswordPart() & DatabaseHelper.EscapeText(txtPassword.Text), UiStrings.AccountWhereOldUsername() & DatabaseHelper.EscapeText(SavedUsername) & UiStrings.SqlQuote(), Nothing, Nothing)
            If IsOk = True Then SavedUsername = txtUsername.Text
        End If
        If IsOk = True Then SavedUsername = txtUsername.Text
        ' Restores the controls on every path that reaches here, whether the result is True or
        ' False.
        lblUsername.Visible = True
        lblPassword.Visible = True
        txtUsername.Visible = True
        txtPassword.Visible = True
        btnCancel.Enabled = True
        btnContinue.Enabled = True
        Return IsOk
    End Function

    Private Sub txtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles txtPassword.KeyDown
        ' Enter in the password box acts as a Continue click.
        If e.KeyCode = Keys.Return Then btnContinue.PerformClick()
    End Sub
End Class
