<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UpdateForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UpdateForm))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tmrStartDownload = New System.Windows.Forms.Timer(Me.components)
        Me.lblProgress = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblManual = New System.Windows.Forms.Label()
        Me.NGrouper2 = New Nevron.UI.WinForm.Controls.NGrouper()
        Me.btnOK = New Nevron.UI.WinForm.Controls.NButton()
        CType(Me.NGrouper2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGrouper2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(29, 317)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(525, 27)
        Me.ProgressBar1.TabIndex = 19
        Me.ProgressBar1.Visible = False
        '
        'tmrStartDownload
        '
        '
        'lblProgress
        '
        Me.lblProgress.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblProgress.AutoSize = True
        Me.lblProgress.BackColor = System.Drawing.Color.Transparent
        Me.lblProgress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblProgress.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblProgress.Location = New System.Drawing.Point(26, 271)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(143, 16)
        Me.lblProgress.TabIndex = 25
        Me.lblProgress.Text = "Checking for updates..."
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(26, 233)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(514, 16)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Thankyou for using QuickLaunch. Please be patient - downloads can take a few minu" & _
    "tes depending on the size of the update."
        '
        'lblManual
        '
        Me.lblManual.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblManual.AutoSize = True
        Me.lblManual.BackColor = System.Drawing.Color.Transparent
        Me.lblManual.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.lblManual.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblManual.Location = New System.Drawing.Point(26, 370)
        Me.lblManual.Name = "lblManual"
        Me.lblManual.Size = New System.Drawing.Size(515, 16)
        Me.lblManual.TabIndex = 22
        Me.lblManual.Text = "Please manually download the update here, close Quick Launch, and then install the" & _
    " update."
        Me.lblManual.Visible = False
        '
        'NGrouper2
        '
        Me.NGrouper2.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper2.Controls.Add(Me.lblProgress)
        Me.NGrouper2.Controls.Add(Me.btnOK)
        Me.NGrouper2.Controls.Add(Me.Label3)
        Me.NGrouper2.Controls.Add(Me.lblManual)
        Me.NGrouper2.Controls.Add(Me.ProgressBar1)
        Me.NGrouper2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NGrouper2.FillInfo.Color = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.NGrouper2.FillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.LinearHorizontal
        Me.NGrouper2.FooterItem.ContentAlign = System.Drawing.ContentAlignment.MiddleRight
        CType(Me.NGrouper2.FooterItem, Nevron.UI.NBoundableElement).MinimumSize = New Nevron.GraphicsCore.NSize(0!, 40.0!)
        Me.NGrouper2.FooterItem.Text = "OK"
        Me.NGrouper2.HeaderFillInfo.Color = System.Drawing.Color.DarkRed
        Me.NGrouper2.HeaderFillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.LinearVertical
        Me.NGrouper2.HeaderFillInfo.Gradient1 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.HeaderFillInfo.Gradient2 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        CType(Me.NGrouper2.HeaderItem, Nevron.UI.NBoundableElement).MinimumSize = New Nevron.GraphicsCore.NSize(0!, 60.0!)
        Me.NGrouper2.HeaderItem.Style.FontInfo = New Nevron.UI.NThemeFontInfo("Microsoft Sans Serif", 17.0!, CType(0, Nevron.GraphicsCore.FontStyleEx))
        Me.NGrouper2.HeaderItem.Text = "Quick Launch update"
        Me.NGrouper2.HeaderItem.TreatAsOneEntity = False
        Me.NGrouper2.Location = New System.Drawing.Point(0, -208)
        Me.NGrouper2.Name = "NGrouper2"
        Me.NGrouper2.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Desert
        Me.NGrouper2.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper2.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper2.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper2.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper2.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper2.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper2.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper2.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.NGrouper2.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.NGrouper2.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper2.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper2.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.NGrouper2.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper2.ShadowInfo.Draw = False
        Me.NGrouper2.Size = New System.Drawing.Size(592, 459)
        Me.NGrouper2.TabIndex = 92
        Me.NGrouper2.Text = "NGrouper2"
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.ButtonProperties.ShowFocusRect = False
        Me.btnOK.Location = New System.Drawing.Point(258, 426)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Desert
        Me.btnOK.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.btnOK.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.btnOK.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.btnOK.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnOK.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Size = New System.Drawing.Size(77, 26)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "Close"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'UpdateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 251)
        Me.ControlBox = False
        Me.Controls.Add(Me.NGrouper2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Update"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "QuickLaunch update"
        CType(Me.NGrouper2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGrouper2.ResumeLayout(False)
        Me.NGrouper2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents tmrStartDownload As System.Windows.Forms.Timer
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblManual As System.Windows.Forms.Label
    Friend WithEvents NGrouper2 As Nevron.UI.WinForm.Controls.NGrouper
    Friend WithEvents btnOK As Nevron.UI.WinForm.Controls.NButton
End Class
