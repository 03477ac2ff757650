Imports Nevron.UI.WinForm.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorFilesDialog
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ErrorFilesDialog))
        Me.BackgroundWorkerSendMail = New System.ComponentModel.BackgroundWorker()
        Me.tmrButtonFlash = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NGrouper2 = New Nevron.UI.WinForm.Controls.NGrouper()
        Me.lblHeader2 = New System.Windows.Forms.Label()
        Me.lblErrorFiles = New System.Windows.Forms.Label()
        Me.lblHeader1 = New System.Windows.Forms.Label()
        Me.lnlOpenFolder = New System.Windows.Forms.Label()
        Me.btnOK = New Nevron.UI.WinForm.Controls.NButton()
        CType(Me.NGrouper2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGrouper2.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrButtonFlash
        '
        Me.tmrButtonFlash.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'NGrouper2
        '
        Me.NGrouper2.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper2.Controls.Add(Me.lblHeader2)
        Me.NGrouper2.Controls.Add(Me.lblErrorFiles)
        Me.NGrouper2.Controls.Add(Me.lblHeader1)
        Me.NGrouper2.Controls.Add(Me.lnlOpenFolder)
        Me.NGrouper2.Controls.Add(Me.btnOK)
        Me.NGrouper2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NGrouper2.FillInfo.Color = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.NGrouper2.FillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.GlossyVertical
        Me.NGrouper2.FooterItem.ContentAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NGrouper2.FooterItem.MinimumSize = New Nevron.GraphicsCore.NSize(0!, 40!)
        Me.NGrouper2.FooterItem.Text = Global.Resources.UiStrings.GrouperFooterText()
        Me.NGrouper2.HeaderFillInfo.Color = System.Drawing.Color.DarkRed
        Me.NGrouper2.HeaderFillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.TwoColors
        Me.NGrouper2.HeaderFillInfo.Gradient1 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.HeaderFillInfo.Gradient2 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper2.HeaderItem.MinimumSize = New Nevron.GraphicsCore.NSize(0!, 60!)
        Me.NGrouper2.HeaderItem.Style.FontInfo = New Nevron.UI.NThemeFontInfo(Global.Resources.UiStrings.HeaderFontName(), 17.0!, Nevron.GraphicsCore.FontStyleEx.Regular)
        Me.NGrouper2.HeaderItem.Text = Global.Resources.UiStrings.GrouperHeaderText()
        Me.NGrouper2.HeaderItem.TreatAsOneEntity = False
        Me.NGrouper2.Location = New System.Drawing.Point(0, -181)
        Me.NGrouper2.Name = Global.Resources.UiStrings.GrouperName()
        Me.NGrouper2.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Blue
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
        Me.NGrouper2.Size = New System.Drawing.Size(643, 459)
        Me.NGrouper2.TabIndex = 93
        Me.NGrouper2.Text = Global.Resources.UiStrings.GrouperName()
        '
        'lblHeader2
        '
        Me.lblHeader2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader2.AutoSize = True
        Me.lblHeader2.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader2.Font = New System.Drawing.Font(Global.Resources.UiStrings.LabelFontName(), 9.75!)
        Me.lblHeader2.ForeColor = System.Drawing.Color.Black
        Me.lblHeader2.Location = New System.Drawing.Point(24, 245)
        Me.lblHeader2.Name = Global.Resources.UiStrings.Header2Name()
        Me.lblHeader2.Size = New System.Drawing.Size(575, 16)
        Me.lblHeader2.TabIndex = 32
        Me.lblHeader2.Text = Global.Resources.UiStrings.Header2Text()
        '
        'lblErrorFiles
        '
        Me.lblErrorFiles.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblErrorFiles.AutoSize = True
        Me.lblErrorFiles.BackColor = System.Drawing.Color.Transparent
        Me.lblErrorFiles.Font = New System.Drawing.Font(Global.Resources.UiStrings.LabelFontName(), 9.75!)
        Me.lblErrorFiles.ForeColor = System.Drawing.Color.Black
        Me.lblErrorFiles.Location = New System.Drawing.Point(24, 286)
        Me.lblErrorFiles.Name = Global.Resources.UiStrings.ErrorFilesName()
        Me.lblErrorFiles.Size = New System.Drawing.Size(279, 16)
        Me.lblErrorFiles.TabIndex = 31
        Me.lblErrorFiles.Text = Global.Resources.UiStrings.ErrorFilesText()
        '
        'lblHeader1
        '
        Me.lblHeader1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblHeader1.AutoSize = True
        Me.lblHeader1.BackColor = System.Drawing.Color.Transparent
        Me.lblHeader1.Font = New System.Drawing.Font(Global.Resources.UiStrings.LabelFontName(), 9.75!)
        Me.lblHeader1.ForeColor = System.Drawing.Color.Black
        Me.lblHeader1.Location = New System.Drawing.Point(24, 204)
        Me.lblHeader1.Name = Global.Resources.UiStrings.Header1Name()
        Me.lblHeader1.Size = New System.Drawing.Size(240, 16)
        Me.lblHeader1.TabIndex = 30
        Me.lblHeader1.Text = Global.Resources.UiStrings.Header1Text()
        '
        'lnlOpenFolder
        '
        Me.lnlOpenFolder.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnlOpenFolder.AutoSize = True
        Me.lnlOpenFolder.BackColor = System.Drawing.Color.Transparent
        Me.lnlOpenFolder.Font = New System.Drawing.Font(Global.Resources.UiStrings.LabelFontName(), 9.75!)
        Me.lnlOpenFolder.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lnlOpenFolder.Location = New System.Drawing.Point(24, 374)
        Me.lnlOpenFolder.Name = Global.Resources.UiStrings.OpenFolderName()
        Me.lnlOpenFolder.Size = New System.Drawing.Size(173, 16)
        Me.lnlOpenFolder.TabIndex = 29
        Me.lnlOpenFolder.Text = Global.Resources.UiStrings.OpenFolderText()
        Me.lnlOpenFolder.Visible = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.ButtonProperties.ShowFocusRect = False
        Me.btnOK.Location = New System.Drawing.Point(283, 426)
        Me.btnOK.Name = Global.Resources.UiStrings.OkButtonName()
        Me.btnOK.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Office2010Blue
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
        Me.btnOK.Text = Global.Resources.UiStrings.OkButtonText()
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'ErrorFilesDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.NGrouper2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(Global.Resources.UiStrings.IconResourceKey()), System.Drawing.Icon)
        Me.Name = Global.Resources.UiStrings.FormName()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Resources.UiStrings.FormText()
        CType(Me.NGrouper2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGrouper2.ResumeLayout(False)
        Me.NGrouper2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundWorkerSendMail As System.ComponentModel.BackgroundWorker
    Friend WithEvents tmrButtonFlash As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NGrouper2 As Nevron.UI.WinForm.Controls.NGrouper
    Friend WithEvents lblHeader2 As Label
    Friend WithEvents lblErrorFiles As Label
    Friend WithEvents lblHeader1 As Label
    Friend WithEvents lnlOpenFolder As Label
    Friend WithEvents btnOK As Nevron.UI.WinForm.Controls.NButton
End Class
