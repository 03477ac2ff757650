Partial Public Class AccountRegistrationForm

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtRegisteredAccount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnRegister = New Nevron.UI.WinForm.Controls.NButton()
        Me.SuspendLayout()
        '
        'txtRegisteredAccount
        '
        Me.txtRegisteredAccount.Location = New System.Drawing.Point(12, 12)
        Me.txtRegisteredAccount.Name = "txtRegisteredAccount"
        Me.txtRegisteredAccount.Size = New System.Drawing.Size(360, 20)
        Me.txtRegisteredAccount.TabIndex = 0
        '
        'btnRegister
        '
        Me.btnRegister.Location = New System.Drawing.Point(289, 44)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(83, 25)
        Me.btnRegister.TabIndex = 1
        Me.btnRegister.Text = "Register"
        Me.btnRegister.UseVisualStyleBackColor = False
        AddHandler Me.btnRegister.Click, AddressOf Me.btnRegister_Click
        '
        'AccountRegistrationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 81)
        Me.Controls.Add(Me.btnRegister)
        Me.Controls.Add(Me.txtRegisteredAccount)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AccountRegistrationForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Account Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtRegisteredAccount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents btnRegister As Nevron.UI.WinForm.Controls.NButton
End Class
