<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SettingsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SettingsForm))
        Me.chkEnableProxy = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.btnOK = New Nevron.UI.WinForm.Controls.NButton
        Me.NGrouper1 = New Nevron.UI.WinForm.Controls.NGrouper
        Me.NTabControl1 = New Nevron.UI.WinForm.Controls.NTabControl
        Me.tabGeneral = New Nevron.UI.WinForm.Controls.NTabPage
        Me.chkPlaySound = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.chkWindowsStartup = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.chkSkipCommentedBefore = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.chkSkipLikedBefore = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.chkSkipFollowedBefore = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.chkDisablePreview = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.tabTimeDelay = New Nevron.UI.WinForm.Controls.NTabPage
        Me.chkTakeBreaks = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtBreakMinutes = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtBreakActions = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInterval2 = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtInterval = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.tabProxies = New Nevron.UI.WinForm.Controls.NTabPage
        Me.lblProxyInfo = New System.Windows.Forms.Label
        Me.lblProxies = New System.Windows.Forms.Label
        Me.chkUseProxyForAllAccounts = New Nevron.UI.WinForm.Controls.NCheckBox
        Me.txtProxyPassword = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtProxyUsername = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPort = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtProxy = New Nevron.UI.WinForm.Controls.NTextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.btnCancel = New Nevron.UI.WinForm.Controls.NButton
        Me.chkDisableBrowserImages = New Nevron.UI.WinForm.Controls.NCheckBox
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGrouper1.SuspendLayout()
        Me.NTabControl1.SuspendLayout()
        Me.tabGeneral.SuspendLayout()
        Me.tabTimeDelay.SuspendLayout()
        Me.tabProxies.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkEnableProxy
        '
        Me.chkEnableProxy.ButtonProperties.BorderOffset = 2
        Me.chkEnableProxy.ButtonProperties.ShowFocusRect = False
        Me.chkEnableProxy.AutoSize = True
        Me.chkEnableProxy.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnableProxy.Location = New System.Drawing.Point(32, 61)
        Me.chkEnableProxy.Name = Global.Resources.UiStrings.SettingsEnableProxyCheckName()
        Me.chkEnableProxy.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkEnableProxy.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkEnableProxy.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkEnableProxy.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkEnableProxy.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkEnableProxy.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkEnableProxy.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkEnableProxy.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkEnableProxy.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkEnableProxy.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkEnableProxy.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkEnableProxy.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkEnableProxy.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkEnableProxy.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkEnableProxy.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkEnableProxy.Size = New System.Drawing.Size(106, 20)
        Me.chkEnableProxy.TabIndex = 0
        Me.chkEnableProxy.Text = Global.Resources.UiStrings.SettingsEnableProxyCheckText()
        Me.chkEnableProxy.TransparentBackground = True
        Me.chkEnableProxy.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnOK.ButtonProperties.ShowFocusRect = False
        Me.btnOK.Location = New System.Drawing.Point(133, 426)
        Me.btnOK.Name = Global.Resources.UiStrings.DialogOkButtonName()
        Me.btnOK.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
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
        Me.btnOK.Text = Global.Resources.UiStrings.SettingsOkButtonText()
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'NGrouper1
        '
        Me.NGrouper1.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper1.Controls.Add(Me.NTabControl1)
        Me.NGrouper1.Controls.Add(Me.btnOK)
        Me.NGrouper1.Controls.Add(Me.btnCancel)
        Me.NGrouper1.Dock = System.Windows.Forms.DockStyle.Fill
        DirectCast(Me.NGrouper1.FillInfo, Nevron.UI.WinForm.Controls.NRenderInfo).Color = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper1.FillInfo.FillStyle = CType(1, Nevron.UI.WinForm.Controls.FillStyle)
        Me.NGrouper1.FooterItem.ContentAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NGrouper1.FooterItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 40)
        Me.NGrouper1.FooterItem.Text = Global.Resources.UiStrings.ata()
        DirectCast(Me.NGrouper1.HeaderFillInfo, Nevron.UI.WinForm.Controls.NRenderInfo).Color = System.Drawing.Color.DarkRed
        Me.NGrouper1.HeaderFillInfo.FillStyle = CType(2, Nevron.UI.WinForm.Controls.FillStyle)
        Me.NGrouper1.HeaderFillInfo.Gradient1 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.HeaderFillInfo.Gradient2 = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.HeaderItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 60)
        Me.NGrouper1.HeaderItem.Style.FontInfo = New Nevron.UI.NThemeFontInfo(Global.Resources.UiStrings.GrouperHeaderFontName(), 17.0!, CType(0, Nevron.GraphicsCore.FontStyleEx))
        Me.NGrouper1.HeaderItem.Text = Global.Resources.UiStrings.SettingsTitle()
        Me.NGrouper1.HeaderItem.TreatAsOneEntity = False
        Me.NGrouper1.Location = New System.Drawing.Point(0, 0)
        Me.NGrouper1.Name = Global.Resources.UiStrings.Grouper1Name()
        Me.NGrouper1.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.NGrouper1.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper1.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper1.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.NGrouper1.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.NGrouper1.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.NGrouper1.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DirectCast(Me.NGrouper1.ShadowInfo, Nevron.UI.WinForm.Controls.NRenderInfo).Draw = False
        Me.NGrouper1.Size = New System.Drawing.Size(425, 459)
        Me.NGrouper1.TabIndex = 89
        Me.NGrouper1.Text = Global.Resources.UiStrings.Grouper1Name()
        '
        'NTabControl1
        '
        Me.NTabControl1.Controls.Add(Me.tabGeneral)
        Me.NTabControl1.Controls.Add(Me.tabTimeDelay)
        Me.NTabControl1.Controls.Add(Me.tabProxies)
        Me.NTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NTabControl1.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NTabControl1.Location = New System.Drawing.Point(1, 61)
        Me.NTabControl1.Name = Global.Resources.UiStrings.SettingsTabControlName()
        Me.NTabControl1.Padding = New System.Windows.Forms.Padding(4, 29, 4, 4)
        Me.NTabControl1.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.NTabControl1.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NTabControl1.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NTabControl1.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NTabControl1.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NTabControl1.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NTabControl1.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NTabControl1.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NTabControl1.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NTabControl1.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.NTabControl1.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.NTabControl1.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NTabControl1.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NTabControl1.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.NTabControl1.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NTabControl1.Selectable = True
        Me.NTabControl1.SelectedIndex = 0
        Me.NTabControl1.ShowFocusRect = False
        Me.NTabControl1.Size = New System.Drawing.Size(423, 357)
        Me.NTabControl1.TabIndex = 0
        Me.NTabControl1.TabWidthPadding = 20
        '
        'tabGeneral
        '
        Me.tabGeneral.Controls.Add(Me.chkDisableBrowserImages)
        Me.tabGeneral.Controls.Add(Me.chkPlaySound)
        Me.tabGeneral.Controls.Add(Me.chkWindowsStartup)
        Me.tabGeneral.Controls.Add(Me.chkSkipCommentedBefore)
        Me.tabGeneral.Controls.Add(Me.chkSkipLikedBefore)
        Me.tabGeneral.Controls.Add(Me.chkSkipFollowedBefore)
        Me.tabGeneral.Controls.Add(Me.chkDisablePreview)
        Me.tabGeneral.Location = New System.Drawing.Point(4, 29)
        Me.tabGeneral.Name = Global.Resources.UiStrings.SettingsGeneralTabPageName()
        Me.tabGeneral.Size = New System.Drawing.Size(415, 324)
        Me.tabGeneral.TabIndex = 3
        Me.tabGeneral.Text = Global.Resources.UiStrings.GeneralTabName()
        '
        'chkPlaySound
        '
        Me.chkPlaySound.ButtonProperties.BorderOffset = 2
        Me.chkPlaySound.ButtonProperties.ShowFocusRect = False
        Me.chkPlaySound.AutoSize = True
        Me.chkPlaySound.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPlaySound.Location = New System.Drawing.Point(33, 210)
        Me.chkPlaySound.Name = Global.Resources.UiStrings.SettingsPlaySoundCheckName()
        Me.chkPlaySound.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkPlaySound.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkPlaySound.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkPlaySound.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkPlaySound.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkPlaySound.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkPlaySound.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkPlaySound.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkPlaySound.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkPlaySound.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkPlaySound.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkPlaySound.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkPlaySound.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkPlaySound.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkPlaySound.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkPlaySound.Size = New System.Drawing.Size(243, 20)
        Me.chkPlaySound.TabIndex = 5
        Me.chkPlaySound.Text = Global.Resources.UiStrings.SettingsPlaySoundCheckText()
        Me.chkPlaySound.TransparentBackground = True
        Me.chkPlaySound.UseVisualStyleBackColor = False
        '
        'chkWindowsStartup
        '
        Me.chkWindowsStartup.ButtonProperties.BorderOffset = 2
        Me.chkWindowsStartup.ButtonProperties.ShowFocusRect = False
        Me.chkWindowsStartup.AutoSize = True
        Me.chkWindowsStartup.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkWindowsStartup.Location = New System.Drawing.Point(33, 173)
        Me.chkWindowsStartup.Name = Global.Resources.UiStrings.SettingsWindowsStartupCheckName()
        Me.chkWindowsStartup.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkWindowsStartup.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkWindowsStartup.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkWindowsStartup.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkWindowsStartup.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkWindowsStartup.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkWindowsStartup.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkWindowsStartup.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkWindowsStartup.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkWindowsStartup.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkWindowsStartup.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkWindowsStartup.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkWindowsStartup.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkWindowsStartup.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkWindowsStartup.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkWindowsStartup.Size = New System.Drawing.Size(268, 20)
        Me.chkWindowsStartup.TabIndex = 4
        Me.chkWindowsStartup.Text = Global.Resources.UiStrings.SettingsWindowsStartupCheckText()
        Me.chkWindowsStartup.TransparentBackground = True
        Me.chkWindowsStartup.UseVisualStyleBackColor = False
        '
        'chkSkipCommentedBefore
        '
        Me.chkSkipCommentedBefore.ButtonProperties.BorderOffset = 2
        Me.chkSkipCommentedBefore.ButtonProperties.ShowFocusRect = False
        Me.chkSkipCommentedBefore.AutoSize = True
        Me.chkSkipCommentedBefore.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipCommentedBefore.Location = New System.Drawing.Point(33, 136)
        Me.chkSkipCommentedBefore.Name = Global.Resources.UiStrings.SettingsSkipCommentedCheckName()
        Me.chkSkipCommentedBefore.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkSkipCommentedBefore.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkSkipCommentedBefore.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipCommentedBefore.Size = New System.Drawing.Size(281, 20)
        Me.chkSkipCommentedBefore.TabIndex = 3
        Me.chkSkipCommentedBefore.Text = Global.Resources.UiStrings.SettingsSkipCommentedCheckText()
        Me.chkSkipCommentedBefore.TransparentBackground = True
        Me.chkSkipCommentedBefore.UseVisualStyleBackColor = False
        '
        'chkSkipLikedBefore
        '
        Me.chkSkipLikedBefore.ButtonProperties.BorderOffset = 2
        Me.chkSkipLikedBefore.ButtonProperties.ShowFocusRect = False
        Me.chkSkipLikedBefore.AutoSize = True
        Me.chkSkipLikedBefore.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipLikedBefore.Location = New System.Drawing.Point(33, 99)
        Me.chkSkipLikedBefore.Name = Global.Resources.UiStrings.SettingsSkipLikedCheckName()
        Me.chkSkipLikedBefore.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkSkipLikedBefore.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkSkipLikedBefore.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipLikedBefore.Size = New System.Drawing.Size(240, 20)
        Me.chkSkipLikedBefore.TabIndex = 2
        Me.chkSkipLikedBefore.Text = Global.Resources.UiStrings.SettingsSkipLikedCheckText()
        Me.chkSkipLikedBefore.TransparentBackground = True
        Me.chkSkipLikedBefore.UseVisualStyleBackColor = False
        '
        'chkSkipFollowedBefore
        '
        Me.chkSkipFollowedBefore.ButtonProperties.BorderOffset = 2
        Me.chkSkipFollowedBefore.ButtonProperties.ShowFocusRect = False
        Me.chkSkipFollowedBefore.AutoSize = True
        Me.chkSkipFollowedBefore.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSkipFollowedBefore.Location = New System.Drawing.Point(33, 62)
        Me.chkSkipFollowedBefore.Name = Global.Resources.UiStrings.SettingsSkipFollowedCheckName()
        Me.chkSkipFollowedBefore.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkSkipFollowedBefore.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkSkipFollowedBefore.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSkipFollowedBefore.Size = New System.Drawing.Size(225, 20)
        Me.chkSkipFollowedBefore.TabIndex = 1
        Me.chkSkipFollowedBefore.Text = Global.Resources.UiStrings.SettingsSkipFollowedCheckText()
        Me.chkSkipFollowedBefore.TransparentBackground = True
        Me.chkSkipFollowedBefore.UseVisualStyleBackColor = False
        '
        'chkDisablePreview
        '
        Me.chkDisablePreview.ButtonProperties.BorderOffset = 2
        Me.chkDisablePreview.ButtonProperties.ShowFocusRect = False
        Me.chkDisablePreview.AutoSize = True
        Me.chkDisablePreview.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDisablePreview.Location = New System.Drawing.Point(279, 56)
        Me.chkDisablePreview.Name = Global.Resources.UiStrings.SettingsDisablePreviewCheckName()
        Me.chkDisablePreview.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkDisablePreview.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkDisablePreview.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisablePreview.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkDisablePreview.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisablePreview.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisablePreview.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkDisablePreview.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkDisablePreview.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisablePreview.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkDisablePreview.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkDisablePreview.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisablePreview.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisablePreview.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkDisablePreview.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkDisablePreview.Size = New System.Drawing.Size(307, 20)
        Me.chkDisablePreview.TabIndex = 0
        Me.chkDisablePreview.Text = Global.Resources.UiStrings.SettingsDisablePreviewCheckText()
        Me.chkDisablePreview.TransparentBackground = True
        Me.chkDisablePreview.UseVisualStyleBackColor = False
        Me.chkDisablePreview.Visible = False
        '
        'tabTimeDelay
        '
        Me.tabTimeDelay.Controls.Add(Me.chkTakeBreaks)
        Me.tabTimeDelay.Controls.Add(Me.Label16)
        Me.tabTimeDelay.Controls.Add(Me.txtBreakMinutes)
        Me.tabTimeDelay.Controls.Add(Me.Label17)
        Me.tabTimeDelay.Controls.Add(Me.txtBreakActions)
        Me.tabTimeDelay.Controls.Add(Me.Label15)
        Me.tabTimeDelay.Controls.Add(Me.Label3)
        Me.tabTimeDelay.Controls.Add(Me.txtInterval2)
        Me.tabTimeDelay.Controls.Add(Me.Label4)
        Me.tabTimeDelay.Controls.Add(Me.Label5)
        Me.tabTimeDelay.Controls.Add(Me.txtInterval)
        Me.tabTimeDelay.Controls.Add(Me.Label6)
        Me.tabTimeDelay.Location = New System.Drawing.Point(4, 29)
        Me.tabTimeDelay.Name = Global.Resources.UiStrings.SettingsTimeDelayTabPageName()
        Me.tabTimeDelay.Size = New System.Drawing.Size(415, 324)
        Me.tabTimeDelay.TabIndex = 2
        Me.tabTimeDelay.Text = Global.Resources.UiStrings.IntervalsTabName()
        '
        'chkTakeBreaks
        '
        Me.chkTakeBreaks.ButtonProperties.BorderOffset = 2
        Me.chkTakeBreaks.ButtonProperties.ShowFocusRect = False
        Me.chkTakeBreaks.AutoSize = True
        Me.chkTakeBreaks.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTakeBreaks.Location = New System.Drawing.Point(22, 181)
        Me.chkTakeBreaks.Name = Global.Resources.UiStrings.SettingsTakeBreaksCheckName()
        Me.chkTakeBreaks.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkTakeBreaks.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkTakeBreaks.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkTakeBreaks.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkTakeBreaks.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkTakeBreaks.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkTakeBreaks.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkTakeBreaks.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkTakeBreaks.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkTakeBreaks.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkTakeBreaks.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkTakeBreaks.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkTakeBreaks.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkTakeBreaks.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkTakeBreaks.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkTakeBreaks.Size = New System.Drawing.Size(173, 20)
        Me.chkTakeBreaks.TabIndex = 25
        Me.chkTakeBreaks.Text = Global.Resources.UiStrings.SettingsTakeBreaksCheckText()
        Me.chkTakeBreaks.TransparentBackground = True
        Me.chkTakeBreaks.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label16.Location = New System.Drawing.Point(221, 218)
        Me.Label16.Name = Global.Resources.UiStrings.SettingsLabel16Name()
        Me.Label16.Size = New System.Drawing.Size(69, 16)
        Me.Label16.TabIndex = 24
        Me.Label16.Text = Global.Resources.UiStrings.SettingsBreakActionsUnitText()
        '
        'txtBreakMinutes
        '
        Me.txtBreakMinutes.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.txtBreakMinutes.Location = New System.Drawing.Point(298, 217)
        Me.txtBreakMinutes.Name = Global.Resources.UiStrings.SettingsBreakMinutesBoxName()
        Me.txtBreakMinutes.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtBreakMinutes.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtBreakMinutes.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakMinutes.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBreakMinutes.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakMinutes.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakMinutes.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtBreakMinutes.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtBreakMinutes.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakMinutes.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtBreakMinutes.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtBreakMinutes.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakMinutes.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakMinutes.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtBreakMinutes.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBreakMinutes.Size = New System.Drawing.Size(35, 20)
        Me.txtBreakMinutes.TabIndex = 22
        Me.txtBreakMinutes.Text = Global.Resources.UiStrings.DefaultBreakMinutes()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label17.Location = New System.Drawing.Point(339, 218)
        Me.Label17.Name = Global.Resources.UiStrings.SettingsLabel17Name()
        Me.Label17.Size = New System.Drawing.Size(54, 16)
        Me.Label17.TabIndex = 23
        Me.Label17.Text = Global.Resources.UiStrings.SettingsBreakMinutesUnitText()
        '
        'txtBreakActions
        '
        Me.txtBreakActions.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.txtBreakActions.Location = New System.Drawing.Point(180, 217)
        Me.txtBreakActions.Name = Global.Resources.UiStrings.SettingsBreakActionsBoxName()
        Me.txtBreakActions.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtBreakActions.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtBreakActions.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakActions.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBreakActions.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakActions.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakActions.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtBreakActions.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtBreakActions.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtBreakActions.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtBreakActions.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtBreakActions.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakActions.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtBreakActions.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtBreakActions.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtBreakActions.Size = New System.Drawing.Size(35, 20)
        Me.txtBreakActions.TabIndex = 21
        Me.txtBreakActions.Text = Global.Resources.UiStrings.DefaultBreakActions()
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label15.Location = New System.Drawing.Point(19, 218)
        Me.Label15.Name = Global.Resources.UiStrings.SettingsLabel15Name()
        Me.Label15.Size = New System.Drawing.Size(155, 16)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = Global.Resources.UiStrings.SettingsBreakAfterText()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label3.Location = New System.Drawing.Point(276, 133)
        Me.Label3.Name = Global.Resources.UiStrings.Label3Name()
        Me.Label3.Size = New System.Drawing.Size(19, 16)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = Global.Resources.UiStrings.SettingsIntervalToText()
        '
        'txtInterval2
        '
        Me.txtInterval2.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.txtInterval2.Location = New System.Drawing.Point(297, 131)
        Me.txtInterval2.Name = Global.Resources.UiStrings.SettingsInterval2BoxName()
        Me.txtInterval2.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtInterval2.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtInterval2.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval2.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval2.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval2.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval2.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtInterval2.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtInterval2.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval2.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtInterval2.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtInterval2.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval2.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval2.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtInterval2.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval2.Size = New System.Drawing.Size(35, 20)
        Me.txtInterval2.TabIndex = 1
        Me.txtInterval2.Text = Global.Resources.UiStrings.ZeroText()
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(19, 87)
        Me.Label4.Name = Global.Resources.UiStrings.SettingsLabel4Name()
        Me.Label4.Size = New System.Drawing.Size(351, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = Global.Resources.UiStrings.SettingsRandomWaitText()
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label5.Location = New System.Drawing.Point(337, 133)
        Me.Label5.Name = Global.Resources.UiStrings.SettingsLabel5Name()
        Me.Label5.Size = New System.Drawing.Size(60, 16)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = Global.Resources.UiStrings.SettingsIntervalUnitText()
        '
        'txtInterval
        '
        Me.txtInterval.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.txtInterval.Location = New System.Drawing.Point(235, 131)
        Me.txtInterval.Name = Global.Resources.UiStrings.SettingsIntervalBoxName()
        Me.txtInterval.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtInterval.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtInterval.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtInterval.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtInterval.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtInterval.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtInterval.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtInterval.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtInterval.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtInterval.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtInterval.Size = New System.Drawing.Size(35, 20)
        Me.txtInterval.TabIndex = 0
        Me.txtInterval.Text = Global.Resources.UiStrings.ZeroText()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.Label6.Location = New System.Drawing.Point(19, 133)
        Me.Label6.Name = Global.Resources.UiStrings.SettingsLabel6Name()
        Me.Label6.Size = New System.Drawing.Size(210, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = Global.Resources.UiStrings.SettingsIntervalFromText()
        '
        'tabProxies
        '
        Me.tabProxies.Controls.Add(Me.lblProxyInfo)
        Me.tabProxies.Controls.Add(Me.lblProxies)
        Me.tabProxies.Controls.Add(Me.chkUseProxyForAllAccounts)
        Me.tabProxies.Controls.Add(Me.txtProxyPassword)
        Me.tabProxies.Controls.Add(Me.Label1)
        Me.tabProxies.Controls.Add(Me.txtProxyUsername)
        Me.tabProxies.Controls.Add(Me.Label2)
        Me.tabProxies.Controls.Add(Me.txtPort)
        Me.tabProxies.Controls.Add(Me.Label8)
        Me.tabProxies.Controls.Add(Me.txtProxy)
        Me.tabProxies.Controls.Add(Me.Label9)
        Me.tabProxies.Controls.Add(Me.Label7)
        Me.tabProxies.Controls.Add(Me.chkEnableProxy)
        Me.tabProxies.Location = New System.Drawing.Point(4, 29)
        Me.tabProxies.Name = Global.Resources.UiStrings.SettingsProxiesTabPageName()
        Me.tabProxies.Size = New System.Drawing.Size(415, 324)
        Me.tabProxies.TabIndex = 1
        Me.tabProxies.Text = Global.Resources.UiStrings.ProxyKeyword()
        '
        'lblProxyInfo
        '
        Me.lblProxyInfo.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProxyInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.lblProxyInfo.Location = New System.Drawing.Point(32, 229)
        Me.lblProxyInfo.Name = Global.Resources.UiStrings.SettingsProxyInfoLabelName()
        Me.lblProxyInfo.Size = New System.Drawing.Size(360, 98)
        Me.lblProxyInfo.TabIndex = 28
        Me.lblProxyInfo.Text = Global.Resources.UiStrings.SettingsProxyInfoText()
        Me.lblProxyInfo.Visible = False
        '
        'lblProxies
        '
        Me.lblProxies.AutoSize = True
        Me.lblProxies.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProxies.ForeColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.lblProxies.Location = New System.Drawing.Point(32, 197)
        Me.lblProxies.Name = Global.Resources.UiStrings.SettingsProxiesLabelName()
        Me.lblProxies.Size = New System.Drawing.Size(128, 16)
        Me.lblProxies.TabIndex = 27
        Me.lblProxies.Text = Global.Resources.UiStrings.SettingsProxiesLabelText()
        Me.lblProxies.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkUseProxyForAllAccounts
        '
        Me.chkUseProxyForAllAccounts.ButtonProperties.BorderOffset = 2
        Me.chkUseProxyForAllAccounts.ButtonProperties.ShowFocusRect = False
        Me.chkUseProxyForAllAccounts.AutoSize = True
        Me.chkUseProxyForAllAccounts.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUseProxyForAllAccounts.Location = New System.Drawing.Point(32, 127)
        Me.chkUseProxyForAllAccounts.Name = Global.Resources.UiStrings.SettingsUseProxyForAllCheckName()
        Me.chkUseProxyForAllAccounts.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkUseProxyForAllAccounts.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkUseProxyForAllAccounts.Size = New System.Drawing.Size(203, 20)
        Me.chkUseProxyForAllAccounts.TabIndex = 4
        Me.chkUseProxyForAllAccounts.Text = Global.Resources.UiStrings.SettingsUseProxyForAllCheckText()
        Me.chkUseProxyForAllAccounts.TransparentBackground = True
        Me.chkUseProxyForAllAccounts.UseVisualStyleBackColor = False
        '
        'txtProxyPassword
        '
        Me.txtProxyPassword.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyPassword.Location = New System.Drawing.Point(332, 161)
        Me.txtProxyPassword.Name = Global.Resources.UiStrings.SettingsProxyPasswordBoxName()
        Me.txtProxyPassword.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtProxyPassword.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxyPassword.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyPassword.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxyPassword.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyPassword.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyPassword.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxyPassword.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtProxyPassword.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyPassword.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtProxyPassword.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtProxyPassword.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyPassword.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyPassword.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtProxyPassword.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxyPassword.Size = New System.Drawing.Size(106, 20)
        Me.txtProxyPassword.TabIndex = 16
        Me.txtProxyPassword.Text = Global.Resources.UiStrings.SettingsEmptyProxyText()
        Me.txtProxyPassword.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(252, 163)
        Me.Label1.Name = Global.Resources.UiStrings.Label1Name()
        Me.Label1.Size = New System.Drawing.Size(71, 16)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = Global.Resources.UiStrings.SettingsProxyPasswordLabelText()
        Me.Label1.Visible = False
        '
        'txtProxyUsername
        '
        Me.txtProxyUsername.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxyUsername.Location = New System.Drawing.Point(332, 135)
        Me.txtProxyUsername.Name = Global.Resources.UiStrings.SettingsProxyUsernameBoxName()
        Me.txtProxyUsername.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtProxyUsername.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxyUsername.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyUsername.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxyUsername.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyUsername.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyUsername.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxyUsername.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtProxyUsername.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxyUsername.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtProxyUsername.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtProxyUsername.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyUsername.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxyUsername.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtProxyUsername.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxyUsername.Size = New System.Drawing.Size(106, 20)
        Me.txtProxyUsername.TabIndex = 14
        Me.txtProxyUsername.Text = Global.Resources.UiStrings.SettingsEmptyProxyText()
        Me.txtProxyUsername.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(252, 137)
        Me.Label2.Name = Global.Resources.UiStrings.Label2Name()
        Me.Label2.Size = New System.Drawing.Size(74, 16)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = Global.Resources.UiStrings.SettingsProxyUsernameLabelText()
        Me.Label2.Visible = False
        '
        'txtPort
        '
        Me.txtPort.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPort.Location = New System.Drawing.Point(235, 93)
        Me.txtPort.Name = Global.Resources.UiStrings.SettingsPortBoxName()
        Me.txtPort.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtPort.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtPort.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtPort.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPort.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtPort.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtPort.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtPort.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtPort.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtPort.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtPort.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtPort.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtPort.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtPort.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtPort.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtPort.Size = New System.Drawing.Size(48, 20)
        Me.txtPort.TabIndex = 3
        Me.txtPort.Text = Global.Resources.UiStrings.SettingsEmptyPortText()
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(198, 95)
        Me.Label8.Name = Global.Resources.UiStrings.SettingsLabel8Name()
        Me.Label8.Size = New System.Drawing.Size(35, 16)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = Global.Resources.UiStrings.SettingsPortLabelText()
        '
        'txtProxy
        '
        Me.txtProxy.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProxy.Location = New System.Drawing.Point(78, 93)
        Me.txtProxy.Name = Global.Resources.UiStrings.SettingsProxyBoxName()
        Me.txtProxy.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtProxy.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxy.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxy.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxy.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxy.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxy.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtProxy.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtProxy.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtProxy.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtProxy.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtProxy.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxy.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtProxy.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtProxy.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtProxy.Size = New System.Drawing.Size(106, 20)
        Me.txtProxy.TabIndex = 1
        Me.txtProxy.Text = Global.Resources.UiStrings.SettingsEmptyProxyText()
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(29, 95)
        Me.Label9.Name = Global.Resources.UiStrings.SettingsLabel9Name()
        Me.Label9.Size = New System.Drawing.Size(45, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = Global.Resources.UiStrings.SettingsProxyLabelText()
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(29, 26)
        Me.Label7.Name = Global.Resources.UiStrings.SettingsLabel7Name()
        Me.Label7.Size = New System.Drawing.Size(177, 16)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = Global.Resources.UiStrings.SettingsConnectThroughProxyText()
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.btnCancel.ButtonProperties.ShowFocusRect = False
        Me.btnCancel.Location = New System.Drawing.Point(216, 426)
        Me.btnCancel.Name = Global.Resources.UiStrings.SettingsCancelButtonName()
        Me.btnCancel.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnCancel.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnCancel.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnCancel.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.btnCancel.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.btnCancel.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.btnCancel.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnCancel.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Size = New System.Drawing.Size(77, 26)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = Global.Resources.UiStrings.SettingsCancelButtonText()
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'chkDisableBrowserImages
        '
        Me.chkDisableBrowserImages.ButtonProperties.BorderOffset = 2
        Me.chkDisableBrowserImages.ButtonProperties.ShowFocusRect = False
        Me.chkDisableBrowserImages.AutoSize = True
        Me.chkDisableBrowserImages.Font = New System.Drawing.Font(Global.Resources.UiStrings.DialogFontName(), 9.75!)
        Me.chkDisableBrowserImages.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkDisableBrowserImages.Location = New System.Drawing.Point(33, 246)
        Me.chkDisableBrowserImages.Name = Global.Resources.UiStrings.SettingsDisableImagesCheckName()
        Me.chkDisableBrowserImages.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkDisableBrowserImages.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkDisableBrowserImages.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkDisableBrowserImages.Size = New System.Drawing.Size(307, 20)
        Me.chkDisableBrowserImages.TabIndex = 9
        Me.chkDisableBrowserImages.Text = Global.Resources.UiStrings.SettingsDisableImagesCheckText()
        Me.chkDisableBrowserImages.TransparentBackground = True
        Me.chkDisableBrowserImages.UseVisualStyleBackColor = False
        '
        'SettingsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(425, 459)
        Me.ControlBox = False
        Me.Controls.Add(Me.NGrouper1)
        Me.Icon = CType(resources.GetObject(Global.Resources.UiStrings.FormIconResourceKey()), System.Drawing.Icon)
        Me.Name = Global.Resources.UiStrings.SettingsFormName()
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = Global.Resources.UiStrings.SettingsTitle()
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGrouper1.ResumeLayout(False)
        Me.NTabControl1.ResumeLayout(False)
        Me.tabGeneral.ResumeLayout(False)
        Me.tabGeneral.PerformLayout()
        Me.tabTimeDelay.ResumeLayout(False)
        Me.tabTimeDelay.PerformLayout()
        Me.tabProxies.ResumeLayout(False)
        Me.tabProxies.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkEnableProxy As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents btnOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NGrouper1 As Nevron.UI.WinForm.Controls.NGrouper
    Friend WithEvents NTabControl1 As Nevron.UI.WinForm.Controls.NTabControl
    Friend WithEvents tabTimeDelay As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents tabProxies As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents btnCancel As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtInterval2 As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtInterval As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtProxyPassword As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProxyUsername As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtPort As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtProxy As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkUseProxyForAllAccounts As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents tabGeneral As Nevron.UI.WinForm.Controls.NTabPage
    Friend WithEvents chkDisablePreview As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkSkipFollowedBefore As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkSkipLikedBefore As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkSkipCommentedBefore As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkWindowsStartup As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkPlaySound As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkTakeBreaks As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtBreakMinutes As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtBreakActions As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lblProxyInfo As Label
    Friend WithEvents lblProxies As Label
    Friend WithEvents chkDisableBrowserImages As Nevron.UI.WinForm.Controls.NCheckBox
End Class
