<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PurchaseForm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim formResources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PurchaseForm))
        Me.lblLine1 = New System.Windows.Forms.Label()
        Me.btnBuyUnlimited = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnBuySingle = New Nevron.UI.WinForm.Controls.NButton()
        Me.NButton3 = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLine1
        '
        Me.lblLine1.Font = New System.Drawing.Font(Resources.UiStrings.DialogFontName(), 11.25!)
        Me.lblLine1.Location = New System.Drawing.Point(26, 23)
        Me.lblLine1.Name = Resources.UiStrings.Line1LabelName()
        Me.lblLine1.Size = New System.Drawing.Size(413, 44)
        Me.lblLine1.TabIndex = 22
        Me.lblLine1.Text = Resources.UiStrings.PurchaseChoiceText()
        '
        'btnBuyUnlimited
        '
        Me.btnBuyUnlimited.ButtonProperties.ShowFocusRect = False
        Me.btnBuyUnlimited.ButtonProperties.WrapText = True
        Me.btnBuyUnlimited.Font = New System.Drawing.Font(Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuyUnlimited.Location = New System.Drawing.Point(98, 93)
        Me.btnBuyUnlimited.Name = Resources.UiStrings.BuyUnlimitedButtonName()
        Me.btnBuyUnlimited.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Green
        Me.btnBuyUnlimited.Size = New System.Drawing.Size(267, 45)
        Me.btnBuyUnlimited.TabIndex = 0
        Me.btnBuyUnlimited.Text = Resources.UiStrings.BuyUnlimitedButtonText()
        Me.btnBuyUnlimited.UseVisualStyleBackColor = False
        '
        'btnBuySingle
        '
        Me.btnBuySingle.ButtonProperties.ShowFocusRect = False
        Me.btnBuySingle.ButtonProperties.WrapText = True
        Me.btnBuySingle.Font = New System.Drawing.Font(Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuySingle.Location = New System.Drawing.Point(304, 144)
        Me.btnBuySingle.Name = Resources.UiStrings.BuySingleButtonName()
        Me.btnBuySingle.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Yellow
        Me.btnBuySingle.Size = New System.Drawing.Size(267, 45)
        Me.btnBuySingle.TabIndex = 24
        Me.btnBuySingle.Text = Resources.UiStrings.BuySingleButtonText()
        Me.btnBuySingle.UseVisualStyleBackColor = False
        Me.btnBuySingle.Visible = False
        '
        'NButton3
        '
        Me.NButton3.ButtonProperties.ShowFocusRect = False
        Me.NButton3.Location = New System.Drawing.Point(187, 257)
        Me.NButton3.Name = Resources.UiStrings.CloseButtonName()
        Me.NButton3.Palette.Scheme = Nevron.UI.WinForm.Controls.ColorScheme.Green
        Me.NButton3.Size = New System.Drawing.Size(88, 29)
        Me.NButton3.TabIndex = 1
        Me.NButton3.Text = Resources.UiStrings.DialogOkButtonText()
        Me.NButton3.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(Resources.UiStrings.DialogFontName(), 11.25!)
        Me.Label1.Location = New System.Drawing.Point(26, 176)
        Me.Label1.Name = Resources.UiStrings.Label1Name()
        Me.Label1.Size = New System.Drawing.Size(413, 58)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = Resources.UiStrings.PurchaseKeyNoticeText()
        '
        'PurchaseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 307)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NButton3)
        Me.Controls.Add(Me.btnBuySingle)
        Me.Controls.Add(Me.btnBuyUnlimited)
        Me.Controls.Add(Me.lblLine1)
        Me.Icon = CType(formResources.GetObject(Resources.UiStrings.FormIconResourceKey()), System.Drawing.Icon)
        Me.Name = Resources.UiStrings.PurchaseFormName()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Resources.UiStrings.PurchaseTitle()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblLine1 As System.Windows.Forms.Label
    Friend WithEvents btnBuyUnlimited As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnBuySingle As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NButton3 As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label1 As Label
End Class
