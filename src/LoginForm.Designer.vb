Imports Nevron.UI.WinForm.Controls
Imports Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE:  The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LoginForm))
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtUsername = New System.Windows.Forms.TextBox()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.btnContinue = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnCancel = New Nevron.UI.WinForm.Controls.NButton()
        Me.lblProxySettings = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.txtPassword.Location = New System.Drawing.Point(157, 63)
        Me.txtPassword.Name = UiStrings.LoginForm_txtPassword_Name()
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(174, 22)
        Me.txtPassword.TabIndex = 1
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.lblPassword.Location = New System.Drawing.Point(33, 66)
        Me.lblPassword.Name = UiStrings.LoginForm_lblPassword_Name()
        Me.lblPassword.Size = New System.Drawing.Size(71, 16)
        Me.lblPassword.TabIndex = 22
        Me.lblPassword.Text = UiStrings.LoginForm_lblPassword_Text()
        '
        'txtUsername
        '
        Me.txtUsername.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.txtUsername.Location = New System.Drawing.Point(157, 35)
        Me.txtUsername.Name = UiStrings.LoginForm_txtUsername_Name()
        Me.txtUsername.Size = New System.Drawing.Size(175, 22)
        Me.txtUsername.TabIndex = 0
        '
        'lblUsername
        '
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.lblUsername.Location = New System.Drawing.Point(33, 38)
        Me.lblUsername.Name = UiStrings.LoginForm_lblUsername_Name()
        Me.lblUsername.Size = New System.Drawing.Size(45, 16)
        Me.lblUsername.TabIndex = 21
        Me.lblUsername.Text = UiStrings.LoginForm_lblUsername_Text()
        '
        'btnContinue
        '
        Me.btnContinue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnContinue.ButtonProperties.ShowFocusRect = False
        Me.btnContinue.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.btnContinue.Location = New System.Drawing.Point(92, 159)
        Me.btnContinue.Name = UiStrings.LoginForm_btnContinue_Name()
        Me.btnContinue.Palette.Control = System.Drawing.SystemColors.Control
        Me.btnContinue.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnContinue.Size = New System.Drawing.Size(83, 23)
        Me.btnContinue.TabIndex = 3
        Me.btnContinue.Text = UiStrings.LoginForm_btnContinue_Text()
        Me.btnContinue.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ButtonProperties.ShowFocusRect = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.btnCancel.Location = New System.Drawing.Point(192, 159)
        Me.btnCancel.Name = UiStrings.btnCancel_Name()
        Me.btnCancel.Palette.Control = System.Drawing.SystemColors.Control
        Me.btnCancel.Palette.Scheme = CType(0, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnCancel.Size = New System.Drawing.Size(83, 23)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = UiStrings.btnCancel_Text()
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblProxySettings
        '
        Me.lblProxySettings.AutoSize = True
        Me.lblProxySettings.Font = New System.Drawing.Font(UiStrings.FormFont(), 9.75!)
        Me.lblProxySettings.Location = New System.Drawing.Point(33, 108)
        Me.lblProxySettings.Name = UiStrings.LoginForm_lblProxySettings_Name()
        Me.lblProxySettings.Size = New System.Drawing.Size(150, 16)
        Me.lblProxySettings.TabIndex = 25
        Me.lblProxySettings.TabStop = True
        Me.lblProxySettings.Text = UiStrings.LoginForm_lblProxySettings_Text()
        '
        'LoginForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(368, 204)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblProxySettings)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.lblUsername)
        Me.Icon = CType(resources.GetObject(UiStrings.Form_Icon()), System.Drawing.Icon)
        Me.Name = UiStrings.LoginForm_Name()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = UiStrings.LoginForm_Text()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents lblUsername As System.Windows.Forms.Label
    Friend WithEvents btnContinue As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnCancel As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents lblProxySettings As System.Windows.Forms.LinkLabel
End Class
