Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnStartReblogging As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents txtReblogSource As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents picBanner As System.Windows.Forms.PictureBox
    Friend WithEvents bandAutoBlog As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents pnlAutoBlog As System.Windows.Forms.Panel
    Friend WithEvents txtBlogTotalPosts As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnStartBlogging As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnSelectBlogs As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnSchedulePosts As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents SyncFollowersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BlacklistToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlPopup As System.Windows.Forms.Panel
    Friend WithEvents lblPopupText As System.Windows.Forms.Label
    Friend WithEvents btnEditPostingSchedule As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents chkReblogSchedule As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents cboReblogGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents NinjaPinnerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NinjaGramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cboLikeGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents chkOnlyReblogPhotos As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents tmrLogin As System.Windows.Forms.Timer
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents ClearCookiesAndTemporaryFilesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LicenseInformationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BuyNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents picBrowser1 As System.Windows.Forms.PictureBox
    Friend WithEvents picBrowser2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseFileMSG As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents pnlAutoComment As System.Windows.Forms.Panel
    Friend WithEvents btnSelectComments As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents NTextBox2 As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtCommentsSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents btnStartCommenting As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnBrowseFileLIK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnBrowseFileFOL As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnBrowseFileREBLOG As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents bandMultiAction As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents bandScraper As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents pnlScraper As System.Windows.Forms.Panel
    Friend WithEvents cboScrapeGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents txtScrapeTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtScrapeAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents btnStartScraping As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents pnlMultiAction As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btnStartMultiAction As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents chkMultiActionDeleteWhenProcessed As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.pnlPopup = New System.Windows.Forms.Panel()
        Me.lblPopupText = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.pnlLogin = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSubmitCaptcha = New Nevron.UI.WinForm.Controls.NButton()
        Me.NProgressBar1 = New Nevron.UI.WinForm.Controls.NProgressBar()
        Me.pnlHeader2 = New System.Windows.Forms.Panel()
        Me.lblSettingsHeader = New System.Windows.Forms.Label()
        Me.picGatherBusy = New System.Windows.Forms.PictureBox()
        Me.NNavigationPane1 = New Nevron.UI.WinForm.Controls.NNavigationPane()
        Me.bandAutoFollow = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoFollow = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboFollowGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtFollowTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileFOL = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtFollowSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.chkAutoLikeLastPost = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.btnStartFollowing = New Nevron.UI.WinForm.Controls.NButton()
        Me.LSTidS = New Nevron.UI.WinForm.Controls.NListBox()
        Me.bandUnfollow = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoUnfollow = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtUnfollowSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.chkOnlyUnfollowNonFollowers = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkUnfollowExclude = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.txtUnfollowExcludeDays = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblUnfollowedCounter = New System.Windows.Forms.Label()
        Me.btnStartUnfollowing = New Nevron.UI.WinForm.Controls.NButton()
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar()
        Me.bandAutoLike = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoLike = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboLikeGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtLikeTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileLIK = New Nevron.UI.WinForm.Controls.NButton()
        Me.lblLikeSendAmount = New System.Windows.Forms.Label()
        Me.txtLikeSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.chkLikeMonitor = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.lblLikedCounter = New System.Windows.Forms.Label()
        Me.btnStartLiking = New Nevron.UI.WinForm.Controls.NButton()
        Me.bandAutoMessage = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoMessage = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMessageGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtMessageTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileMSG = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtMessageSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtMessageDays = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSelectMessages = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnStartMessaging = New Nevron.UI.WinForm.Controls.NButton()
        Me.bandAutoReblog = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoReblog = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboReblogGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtReblogTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileREBLOG = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtReblogSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtReblogSource = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.chkReblogMonitor = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkOnlyReblogPhotos = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkReblogSchedule = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.btnEditPostingSchedule = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnStartReblogging = New Nevron.UI.WinForm.Controls.NButton()
        Me.bandAutoBlog = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoBlog = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtBlogTotalPosts = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnSelectBlogs = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnSchedulePosts = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnStartUploading = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnStartBlogging = New Nevron.UI.WinForm.Controls.NButton()
        Me.bandAutoComment = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlAutoComment = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cboCommentGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtCommentTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileCOM = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCommentsSendAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnSelectComments = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblCommentCounter = New System.Windows.Forms.Label()
        Me.btnStartCommenting = New Nevron.UI.WinForm.Controls.NButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NTextBox2 = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.bandMultiAction = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlMultiAction = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMultiActionPostsFile = New Nevron.UI.WinForm.Controls.NFileLookup()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chkLike = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkFollow = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkComment = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.chkMultiActionDeleteWhenProcessed = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.btnStartMultiAction = New Nevron.UI.WinForm.Controls.NButton()
        Me.bandScraper = New Nevron.UI.WinForm.Controls.NNavigationPaneBand()
        Me.pnlScraper = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboScrapeGatherFrom = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtScrapeTarget = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtScrapeAmount = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.radScrapePosts = New Nevron.UI.WinForm.Controls.NRadioButton()
        Me.radScrapeUsernames = New Nevron.UI.WinForm.Controls.NRadioButton()
        Me.txtScrapeSaveToFile = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.btnBrowseFileSCR = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnStartScraping = New Nevron.UI.WinForm.Controls.NButton()
        Me.pnlMainHeader = New System.Windows.Forms.Panel()
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.picBanner = New System.Windows.Forms.PictureBox()
        Me.picBrowser1 = New System.Windows.Forms.PictureBox()
        Me.picBrowser2 = New System.Windows.Forms.PictureBox()
        Me.NavPanel = New System.Windows.Forms.Panel()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.NavGoButton = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavSkip = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavHome = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavStop = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavRefresh = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavForward = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnNavBack = New Nevron.UI.WinForm.Controls.NButton()
        Me.sBar = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.IDListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportIDsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportIDsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SyncFollowersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BlacklistToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearCookiesAndTemporaryFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SendErrorReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeneralToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimeDelayToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProxyToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorSchemesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HowDoesNinjaPinnerWorkToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.LicenseInformationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BuyNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AffiliatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NinjaPinnerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NinjaGramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrButtonFlash = New System.Windows.Forms.Timer(Me._components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.tmrLogin = New System.Windows.Forms.Timer(Me._components)
        Me.tmrCheckReg = New System.Windows.Forms.Timer(Me._components)
        Me.btnStartCommentingOld = New System.Windows.Forms.Timer(Me._components)
        Me.bwGeneral = New System.ComponentModel.BackgroundWorker()
        Me.bwPauseMainThread = New System.ComponentModel.BackgroundWorker()
        Me.bwCheckPopup = New System.ComponentModel.BackgroundWorker()
        Me.bwERROR = New System.ComponentModel.BackgroundWorker()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picGatherBusy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBanner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrowser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrowser2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPopup.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.pnlLogin.SuspendLayout()
        Me.pnlHeader2.SuspendLayout()
        Me.NNavigationPane1.SuspendLayout()
        Me.bandAutoFollow.SuspendLayout()
        Me.pnlAutoFollow.SuspendLayout()
        Me.bandUnfollow.SuspendLayout()
        Me.pnlAutoUnfollow.SuspendLayout()
        Me.bandAutoLike.SuspendLayout()
        Me.pnlAutoLike.SuspendLayout()
        Me.bandAutoMessage.SuspendLayout()
        Me.pnlAutoMessage.SuspendLayout()
        Me.bandAutoReblog.SuspendLayout()
        Me.pnlAutoReblog.SuspendLayout()
        Me.bandAutoBlog.SuspendLayout()
        Me.pnlAutoBlog.SuspendLayout()
        Me.bandAutoComment.SuspendLayout()
        Me.pnlAutoComment.SuspendLayout()
        Me.bandMultiAction.SuspendLayout()
        Me.pnlMultiAction.SuspendLayout()
        Me.bandScraper.SuspendLayout()
        Me.pnlScraper.SuspendLayout()
        Me.pnlMainHeader.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.NavPanel.SuspendLayout()
        Me.sBar.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlPopup
        '
        Me.pnlPopup.BackColor = System.Drawing.SystemColors.Info
        Me.pnlPopup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPopup.Controls.Add(Me.lblPopupText)
        Me.pnlPopup.Location = New System.Drawing.Point(400, 300)
        Me.pnlPopup.Name = "pnlPopup"
        Me.pnlPopup.Size = New System.Drawing.Size(300, 80)
        Me.pnlPopup.TabIndex = 0
        Me.pnlPopup.Visible = False
        '
        'lblPopupText
        '
        Me.lblPopupText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPopupText.Location = New System.Drawing.Point(0, 0)
        Me.lblPopupText.Name = "lblPopupText"
        Me.lblPopupText.Size = New System.Drawing.Size(298, 78)
        Me.lblPopupText.TabIndex = 0
        Me.lblPopupText.Text = "Please wait..."
        Me.lblPopupText.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 24)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel2MinSize = 0
        Me.SplitContainer1.Size = New System.Drawing.Size(1100, 674)
        Me.SplitContainer1.TabIndex = 1
        Me.SplitContainer1.SplitterDistance = 330
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlBottom)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlHeader2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.NNavigationPane1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.pnlMainHeader)
        Me.SplitContainer1.Panel1.Controls.Add(Me.picBanner)
        '
        'pnlBottom
        '
        Me.pnlBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlBottom.Controls.Add(Me.pnlLogin)
        Me.pnlBottom.Controls.Add(Me.pnlAutoFollow)
        Me.pnlBottom.Controls.Add(Me.pnlAutoUnfollow)
        Me.pnlBottom.Controls.Add(Me.pnlAutoLike)
        Me.pnlBottom.Controls.Add(Me.pnlAutoMessage)
        Me.pnlBottom.Controls.Add(Me.pnlAutoReblog)
        Me.pnlBottom.Controls.Add(Me.pnlAutoBlog)
        Me.pnlBottom.Controls.Add(Me.pnlAutoComment)
        Me.pnlBottom.Controls.Add(Me.pnlMultiAction)
        Me.pnlBottom.Controls.Add(Me.pnlScraper)
        Me.pnlBottom.Controls.Add(Me.NProgressBar1)
        Me.pnlBottom.Location = New System.Drawing.Point(0, 366)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(330, 372)
        Me.pnlBottom.TabIndex = 0
        '
        'pnlLogin
        '
        Me.pnlLogin.Controls.Add(Me.Label2)
        Me.pnlLogin.Controls.Add(Me.btnSubmitCaptcha)
        Me.pnlLogin.Location = New System.Drawing.Point(0, 0)
        Me.pnlLogin.Name = "pnlLogin"
        Me.pnlLogin.Size = New System.Drawing.Size(330, 349)
        Me.pnlLogin.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Logging in, please wait..."
        '
        'btnSubmitCaptcha
        '
        Me.btnSubmitCaptcha.Location = New System.Drawing.Point(10, 40)
        Me.btnSubmitCaptcha.Name = "btnSubmitCaptcha"
        Me.btnSubmitCaptcha.Size = New System.Drawing.Size(120, 23)
        Me.btnSubmitCaptcha.TabIndex = 1
        Me.btnSubmitCaptcha.Text = "Submit captcha"
        Me.btnSubmitCaptcha.UseVisualStyleBackColor = True
        Me.btnSubmitCaptcha.Visible = False
        '
        'NProgressBar1
        '
        Me.NProgressBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.NProgressBar1.Location = New System.Drawing.Point(0, 349)
        Me.NProgressBar1.Name = "NProgressBar1"
        Me.NProgressBar1.Properties.ShowText = True
        Me.NProgressBar1.Size = New System.Drawing.Size(330, 23)
        Me.NProgressBar1.TabIndex = 1
        '
        'pnlHeader2
        '
        Me.pnlHeader2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlHeader2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlHeader2.Controls.Add(Me.lblSettingsHeader)
        Me.pnlHeader2.Controls.Add(Me.picGatherBusy)
        Me.pnlHeader2.Location = New System.Drawing.Point(0, 336)
        Me.pnlHeader2.Name = "pnlHeader2"
        Me.pnlHeader2.Size = New System.Drawing.Size(330, 30)
        Me.pnlHeader2.TabIndex = 1
        '
        'lblSettingsHeader
        '
        Me.lblSettingsHeader.AutoSize = True
        Me.lblSettingsHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSettingsHeader.ForeColor = System.Drawing.Color.White
        Me.lblSettingsHeader.Location = New System.Drawing.Point(10, 8)
        Me.lblSettingsHeader.Name = "lblSettingsHeader"
        Me.lblSettingsHeader.Size = New System.Drawing.Size(10, 16)
        Me.lblSettingsHeader.TabIndex = 0
        '
        'picGatherBusy
        '
        Me.picGatherBusy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picGatherBusy.Location = New System.Drawing.Point(304, 7)
        Me.picGatherBusy.Name = "picGatherBusy"
        Me.picGatherBusy.Size = New System.Drawing.Size(16, 16)
        Me.picGatherBusy.TabIndex = 1
        Me.picGatherBusy.TabStop = False
        Me.picGatherBusy.Visible = False
        '
        'NNavigationPane1
        '
        Me.NNavigationPane1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoFollow)
        Me.NNavigationPane1.Controls.Add(Me.bandUnfollow)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoLike)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoMessage)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoReblog)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoBlog)
        Me.NNavigationPane1.Controls.Add(Me.bandAutoComment)
        Me.NNavigationPane1.Controls.Add(Me.bandMultiAction)
        Me.NNavigationPane1.Controls.Add(Me.bandScraper)
        Me.NNavigationPane1.Location = New System.Drawing.Point(0, 80)
        Me.NNavigationPane1.Name = "NNavigationPane1"
        Me.NNavigationPane1.Size = New System.Drawing.Size(330, 256)
        Me.NNavigationPane1.TabIndex = 2
        '
        'bandAutoFollow
        '
        Me.bandAutoFollow.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoFollow.Name = "bandAutoFollow"
        Me.bandAutoFollow.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoFollow.Text = "Auto follow"
        '
        'pnlAutoFollow
        '
        Me.pnlAutoFollow.Controls.Add(Me.Label4)
        Me.pnlAutoFollow.Controls.Add(Me.cboFollowGatherFrom)
        Me.pnlAutoFollow.Controls.Add(Me.txtFollowTarget)
        Me.pnlAutoFollow.Controls.Add(Me.btnBrowseFileFOL)
        Me.pnlAutoFollow.Controls.Add(Me.Label3)
        Me.pnlAutoFollow.Controls.Add(Me.txtFollowSendAmount)
        Me.pnlAutoFollow.Controls.Add(Me.chkAutoLikeLastPost)
        Me.pnlAutoFollow.Controls.Add(Me.btnStartFollowing)
        Me.pnlAutoFollow.Controls.Add(Me.LSTidS)
        Me.pnlAutoFollow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoFollow.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoFollow.Name = "pnlAutoFollow"
        Me.pnlAutoFollow.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoFollow.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Gather from:"
        '
        'cboFollowGatherFrom
        '
        Me.cboFollowGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboFollowGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFollowGatherFrom.FormattingEnabled = True
        Me.cboFollowGatherFrom.Items.AddRange(New Object() {"Tags", Resources.UiStrings.FollowersSource(), "ID", "File"})
        Me.cboFollowGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboFollowGatherFrom.Name = "cboFollowGatherFrom"
        Me.cboFollowGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboFollowGatherFrom.TabIndex = 1
        '
        'txtFollowTarget
        '
        Me.txtFollowTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFollowTarget.Location = New System.Drawing.Point(10, 38)
        Me.txtFollowTarget.Name = "txtFollowTarget"
        Me.txtFollowTarget.Size = New System.Drawing.Size(265, 20)
        Me.txtFollowTarget.TabIndex = 2
        '
        'btnBrowseFileFOL
        '
        Me.btnBrowseFileFOL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileFOL.Location = New System.Drawing.Point(280, 37)
        Me.btnBrowseFileFOL.Name = "btnBrowseFileFOL"
        Me.btnBrowseFileFOL.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileFOL.TabIndex = 3
        Me.btnBrowseFileFOL.Text = "..."
        Me.btnBrowseFileFOL.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Amount:"
        '
        'txtFollowSendAmount
        '
        Me.txtFollowSendAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtFollowSendAmount.Name = "txtFollowSendAmount"
        Me.txtFollowSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtFollowSendAmount.TabIndex = 5
        '
        'chkAutoLikeLastPost
        '
        Me.chkAutoLikeLastPost.AutoSize = True
        Me.chkAutoLikeLastPost.Location = New System.Drawing.Point(10, 94)
        Me.chkAutoLikeLastPost.Name = "chkAutoLikeLastPost"
        Me.chkAutoLikeLastPost.Size = New System.Drawing.Size(134, 17)
        Me.chkAutoLikeLastPost.TabIndex = 6
        Me.chkAutoLikeLastPost.Text = "Auto like last post"
        Me.chkAutoLikeLastPost.UseVisualStyleBackColor = True
        '
        'btnStartFollowing
        '
        Me.btnStartFollowing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartFollowing.Location = New System.Drawing.Point(10, 122)
        Me.btnStartFollowing.Name = "btnStartFollowing"
        Me.btnStartFollowing.Size = New System.Drawing.Size(300, 30)
        Me.btnStartFollowing.TabIndex = 7
        Me.btnStartFollowing.Text = "Start following"
        Me.btnStartFollowing.UseVisualStyleBackColor = True
        '
        'LSTidS
        '
        Me.LSTidS.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LSTidS.FormattingEnabled = True
        Me.LSTidS.Location = New System.Drawing.Point(10, 178)
        Me.LSTidS.Name = "LSTidS"
        Me.LSTidS.Size = New System.Drawing.Size(300, 95)
        Me.LSTidS.TabIndex = 8
        Me.LSTidS.Visible = False
        '
        'bandUnfollow
        '
        Me.bandUnfollow.Location = New System.Drawing.Point(0, 0)
        Me.bandUnfollow.Name = "bandUnfollow"
        Me.bandUnfollow.Size = New System.Drawing.Size(330, 0)
        Me.bandUnfollow.Text = "Auto unfollow"
        '
        'pnlAutoUnfollow
        '
        Me.pnlAutoUnfollow.Controls.Add(Me.Label10)
        Me.pnlAutoUnfollow.Controls.Add(Me.txtUnfollowSendAmount)
        Me.pnlAutoUnfollow.Controls.Add(Me.chkOnlyUnfollowNonFollowers)
        Me.pnlAutoUnfollow.Controls.Add(Me.chkUnfollowExclude)
        Me.pnlAutoUnfollow.Controls.Add(Me.txtUnfollowExcludeDays)
        Me.pnlAutoUnfollow.Controls.Add(Me.Label11)
        Me.pnlAutoUnfollow.Controls.Add(Me.lblUnfollowedCounter)
        Me.pnlAutoUnfollow.Controls.Add(Me.btnStartUnfollowing)
        Me.pnlAutoUnfollow.Controls.Add(Me.ProgressBar2)
        Me.pnlAutoUnfollow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoUnfollow.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoUnfollow.Name = "pnlAutoUnfollow"
        Me.pnlAutoUnfollow.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoUnfollow.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Amount:"
        '
        'txtUnfollowSendAmount
        '
        Me.txtUnfollowSendAmount.Location = New System.Drawing.Point(110, 10)
        Me.txtUnfollowSendAmount.Name = "txtUnfollowSendAmount"
        Me.txtUnfollowSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtUnfollowSendAmount.TabIndex = 1
        '
        'chkOnlyUnfollowNonFollowers
        '
        Me.chkOnlyUnfollowNonFollowers.AutoSize = True
        Me.chkOnlyUnfollowNonFollowers.Location = New System.Drawing.Point(10, 38)
        Me.chkOnlyUnfollowNonFollowers.Name = "chkOnlyUnfollowNonFollowers"
        Me.chkOnlyUnfollowNonFollowers.Size = New System.Drawing.Size(182, 17)
        Me.chkOnlyUnfollowNonFollowers.TabIndex = 2
        Me.chkOnlyUnfollowNonFollowers.Text = "Only unfollow non-followers"
        Me.chkOnlyUnfollowNonFollowers.UseVisualStyleBackColor = True
        '
        'chkUnfollowExclude
        '
        Me.chkUnfollowExclude.AutoSize = True
        Me.chkUnfollowExclude.Location = New System.Drawing.Point(10, 66)
        Me.chkUnfollowExclude.Name = "chkUnfollowExclude"
        Me.chkUnfollowExclude.Size = New System.Drawing.Size(158, 17)
        Me.chkUnfollowExclude.TabIndex = 3
        Me.chkUnfollowExclude.Text = "Keep follows newer than"
        Me.chkUnfollowExclude.UseVisualStyleBackColor = True
        '
        'txtUnfollowExcludeDays
        '
        Me.txtUnfollowExcludeDays.Location = New System.Drawing.Point(170, 64)
        Me.txtUnfollowExcludeDays.Name = "txtUnfollowExcludeDays"
        Me.txtUnfollowExcludeDays.Size = New System.Drawing.Size(40, 20)
        Me.txtUnfollowExcludeDays.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(215, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "days"
        '
        'lblUnfollowedCounter
        '
        Me.lblUnfollowedCounter.AutoSize = True
        Me.lblUnfollowedCounter.Location = New System.Drawing.Point(10, 97)
        Me.lblUnfollowedCounter.Name = "lblUnfollowedCounter"
        Me.lblUnfollowedCounter.Size = New System.Drawing.Size(78, 13)
        Me.lblUnfollowedCounter.TabIndex = 6
        Me.lblUnfollowedCounter.Text = "Unfollowed: 0"
        '
        'btnStartUnfollowing
        '
        Me.btnStartUnfollowing.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartUnfollowing.Location = New System.Drawing.Point(10, 122)
        Me.btnStartUnfollowing.Name = "btnStartUnfollowing"
        Me.btnStartUnfollowing.Size = New System.Drawing.Size(300, 30)
        Me.btnStartUnfollowing.TabIndex = 7
        Me.btnStartUnfollowing.Text = "Start unfollowing"
        Me.btnStartUnfollowing.UseVisualStyleBackColor = True
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar2.Location = New System.Drawing.Point(10, 178)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(300, 20)
        Me.ProgressBar2.TabIndex = 8
        Me.ProgressBar2.Visible = False
        '
        'bandAutoLike
        '
        Me.bandAutoLike.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoLike.Name = "bandAutoLike"
        Me.bandAutoLike.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoLike.Text = "Auto like"
        '
        'pnlAutoLike
        '
        Me.pnlAutoLike.Controls.Add(Me.Label5)
        Me.pnlAutoLike.Controls.Add(Me.cboLikeGatherFrom)
        Me.pnlAutoLike.Controls.Add(Me.txtLikeTarget)
        Me.pnlAutoLike.Controls.Add(Me.btnBrowseFileLIK)
        Me.pnlAutoLike.Controls.Add(Me.lblLikeSendAmount)
        Me.pnlAutoLike.Controls.Add(Me.txtLikeSendAmount)
        Me.pnlAutoLike.Controls.Add(Me.chkLikeMonitor)
        Me.pnlAutoLike.Controls.Add(Me.lblLikedCounter)
        Me.pnlAutoLike.Controls.Add(Me.btnStartLiking)
        Me.pnlAutoLike.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoLike.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoLike.Name = "pnlAutoLike"
        Me.pnlAutoLike.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoLike.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 13)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(72, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Gather from:"
        '
        'cboLikeGatherFrom
        '
        Me.cboLikeGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboLikeGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLikeGatherFrom.FormattingEnabled = True
        Me.cboLikeGatherFrom.Items.AddRange(New Object() {"Tags", "dashboard", "Blog", Resources.UiStrings.FollowingOption()})
        Me.cboLikeGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboLikeGatherFrom.Name = "cboLikeGatherFrom"
        Me.cboLikeGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboLikeGatherFrom.TabIndex = 1
        '
        'txtLikeTarget
        '
        Me.txtLikeTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLikeTarget.Location = New System.Drawing.Point(10, 38)
        Me.txtLikeTarget.Name = "txtLikeTarget"
        Me.txtLikeTarget.Size = New System.Drawing.Size(265, 20)
        Me.txtLikeTarget.TabIndex = 2
        '
        'btnBrowseFileLIK
        '
        Me.btnBrowseFileLIK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileLIK.Location = New System.Drawing.Point(280, 37)
        Me.btnBrowseFileLIK.Name = "btnBrowseFileLIK"
        Me.btnBrowseFileLIK.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileLIK.TabIndex = 3
        Me.btnBrowseFileLIK.Text = "..."
        Me.btnBrowseFileLIK.UseVisualStyleBackColor = True
        '
        'lblLikeSendAmount
        '
        Me.lblLikeSendAmount.AutoSize = True
        Me.lblLikeSendAmount.Location = New System.Drawing.Point(10, 69)
        Me.lblLikeSendAmount.Name = "lblLikeSendAmount"
        Me.lblLikeSendAmount.Size = New System.Drawing.Size(42, 13)
        Me.lblLikeSendAmount.TabIndex = 4
        Me.lblLikeSendAmount.Text = "Amount:"
        '
        'txtLikeSendAmount
        '
        Me.txtLikeSendAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtLikeSendAmount.Name = "txtLikeSendAmount"
        Me.txtLikeSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtLikeSendAmount.TabIndex = 5
        '
        'chkLikeMonitor
        '
        Me.chkLikeMonitor.AutoSize = True
        Me.chkLikeMonitor.Location = New System.Drawing.Point(10, 94)
        Me.chkLikeMonitor.Name = "chkLikeMonitor"
        Me.chkLikeMonitor.Size = New System.Drawing.Size(170, 17)
        Me.chkLikeMonitor.TabIndex = 6
        Me.chkLikeMonitor.Text = "Like from monitored blogs"
        Me.chkLikeMonitor.UseVisualStyleBackColor = True
        '
        'lblLikedCounter
        '
        Me.lblLikedCounter.AutoSize = True
        Me.lblLikedCounter.Location = New System.Drawing.Point(10, 125)
        Me.lblLikedCounter.Name = "lblLikedCounter"
        Me.lblLikedCounter.Size = New System.Drawing.Size(48, 13)
        Me.lblLikedCounter.TabIndex = 7
        Me.lblLikedCounter.Text = "Liked: 0"
        '
        'btnStartLiking
        '
        Me.btnStartLiking.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartLiking.Location = New System.Drawing.Point(10, 150)
        Me.btnStartLiking.Name = "btnStartLiking"
        Me.btnStartLiking.Size = New System.Drawing.Size(300, 30)
        Me.btnStartLiking.TabIndex = 8
        Me.btnStartLiking.Text = "&Start Liking"
        Me.btnStartLiking.UseVisualStyleBackColor = True
        '
        'bandAutoMessage
        '
        Me.bandAutoMessage.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoMessage.Name = "bandAutoMessage"
        Me.bandAutoMessage.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoMessage.Text = "Auto message"
        '
        'pnlAutoMessage
        '
        Me.pnlAutoMessage.Controls.Add(Me.Label1)
        Me.pnlAutoMessage.Controls.Add(Me.cboMessageGatherFrom)
        Me.pnlAutoMessage.Controls.Add(Me.txtMessageTarget)
        Me.pnlAutoMessage.Controls.Add(Me.btnBrowseFileMSG)
        Me.pnlAutoMessage.Controls.Add(Me.Label7)
        Me.pnlAutoMessage.Controls.Add(Me.txtMessageSendAmount)
        Me.pnlAutoMessage.Controls.Add(Me.Label8)
        Me.pnlAutoMessage.Controls.Add(Me.txtMessageDays)
        Me.pnlAutoMessage.Controls.Add(Me.Label9)
        Me.pnlAutoMessage.Controls.Add(Me.btnSelectMessages)
        Me.pnlAutoMessage.Controls.Add(Me.btnStartMessaging)
        Me.pnlAutoMessage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoMessage.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoMessage.Name = "pnlAutoMessage"
        Me.pnlAutoMessage.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoMessage.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Gather from:"
        '
        'cboMessageGatherFrom
        '
        Me.cboMessageGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboMessageGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMessageGatherFrom.FormattingEnabled = True
        Me.cboMessageGatherFrom.Items.AddRange(New Object() {Resources.UiStrings.NoTargetSource(), Resources.UiStrings.FollowersSource(), "Tags", Resources.UiStrings.HiddenTargetSource(), Resources.UiStrings.TextFileSource()})
        Me.cboMessageGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboMessageGatherFrom.Name = "cboMessageGatherFrom"
        Me.cboMessageGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboMessageGatherFrom.TabIndex = 1
        '
        'txtMessageTarget
        '
        Me.txtMessageTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMessageTarget.Location = New System.Drawing.Point(10, 38)
        Me.txtMessageTarget.Name = "txtMessageTarget"
        Me.txtMessageTarget.Size = New System.Drawing.Size(265, 20)
        Me.txtMessageTarget.TabIndex = 2
        '
        'btnBrowseFileMSG
        '
        Me.btnBrowseFileMSG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileMSG.Location = New System.Drawing.Point(280, 37)
        Me.btnBrowseFileMSG.Name = "btnBrowseFileMSG"
        Me.btnBrowseFileMSG.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileMSG.TabIndex = 3
        Me.btnBrowseFileMSG.Text = "..."
        Me.btnBrowseFileMSG.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 69)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "Amount:"
        '
        'txtMessageSendAmount
        '
        Me.txtMessageSendAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtMessageSendAmount.Name = "txtMessageSendAmount"
        Me.txtMessageSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtMessageSendAmount.TabIndex = 5
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 97)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(120, 13)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Followed in the last"
        '
        'txtMessageDays
        '
        Me.txtMessageDays.Location = New System.Drawing.Point(110, 94)
        Me.txtMessageDays.Name = "txtMessageDays"
        Me.txtMessageDays.Size = New System.Drawing.Size(40, 20)
        Me.txtMessageDays.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(155, 97)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "days"
        '
        'btnSelectMessages
        '
        Me.btnSelectMessages.Location = New System.Drawing.Point(10, 122)
        Me.btnSelectMessages.Name = "btnSelectMessages"
        Me.btnSelectMessages.Palette.ControlDark = System.Drawing.SystemColors.Control
        Me.btnSelectMessages.Size = New System.Drawing.Size(120, 23)
        Me.btnSelectMessages.TabIndex = 9
        Me.btnSelectMessages.Text = "Select messages"
        Me.btnSelectMessages.UseVisualStyleBackColor = True
        '
        'btnStartMessaging
        '
        Me.btnStartMessaging.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartMessaging.Location = New System.Drawing.Point(10, 150)
        Me.btnStartMessaging.Name = "btnStartMessaging"
        Me.btnStartMessaging.Size = New System.Drawing.Size(300, 30)
        Me.btnStartMessaging.TabIndex = 10
        Me.btnStartMessaging.Text = "Start messaging"
        Me.btnStartMessaging.UseVisualStyleBackColor = True
        '
        'bandAutoReblog
        '
        Me.bandAutoReblog.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoReblog.Name = "bandAutoReblog"
        Me.bandAutoReblog.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoReblog.Text = "Auto reblog"
        '
        'pnlAutoReblog
        '
        Me.pnlAutoReblog.Controls.Add(Me.Label6)
        Me.pnlAutoReblog.Controls.Add(Me.cboReblogGatherFrom)
        Me.pnlAutoReblog.Controls.Add(Me.txtReblogTarget)
        Me.pnlAutoReblog.Controls.Add(Me.btnBrowseFileREBLOG)
        Me.pnlAutoReblog.Controls.Add(Me.Label13)
        Me.pnlAutoReblog.Controls.Add(Me.txtReblogSendAmount)
        Me.pnlAutoReblog.Controls.Add(Me.Label14)
        Me.pnlAutoReblog.Controls.Add(Me.txtReblogSource)
        Me.pnlAutoReblog.Controls.Add(Me.chkReblogMonitor)
        Me.pnlAutoReblog.Controls.Add(Me.chkOnlyReblogPhotos)
        Me.pnlAutoReblog.Controls.Add(Me.chkReblogSchedule)
        Me.pnlAutoReblog.Controls.Add(Me.btnEditPostingSchedule)
        Me.pnlAutoReblog.Controls.Add(Me.btnStartReblogging)
        Me.pnlAutoReblog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoReblog.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoReblog.Name = "pnlAutoReblog"
        Me.pnlAutoReblog.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoReblog.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Gather from:"
        '
        'cboReblogGatherFrom
        '
        Me.cboReblogGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboReblogGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReblogGatherFrom.FormattingEnabled = True
        Me.cboReblogGatherFrom.Items.AddRange(New Object() {"Tags", "dashboard", "Blog", Resources.UiStrings.GatherFromFile, "Schedule", Resources.UiStrings.FollowingOption()})
        Me.cboReblogGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboReblogGatherFrom.Name = "cboReblogGatherFrom"
        Me.cboReblogGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboReblogGatherFrom.TabIndex = 1
        '
        'txtReblogTarget
        '
        Me.txtReblogTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReblogTarget.Location = New System.Drawing.Point(10, 38)
        Me.txtReblogTarget.Name = "txtReblogTarget"
        Me.txtReblogTarget.Size = New System.Drawing.Size(265, 20)
        Me.txtReblogTarget.TabIndex = 2
        '
        'btnBrowseFileREBLOG
        '
        Me.btnBrowseFileREBLOG.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileREBLOG.Location = New System.Drawing.Point(280, 37)
        Me.btnBrowseFileREBLOG.Name = "btnBrowseFileREBLOG"
        Me.btnBrowseFileREBLOG.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileREBLOG.TabIndex = 3
        Me.btnBrowseFileREBLOG.Text = "..."
        Me.btnBrowseFileREBLOG.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 69)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(42, 13)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "Amount:"
        '
        'txtReblogSendAmount
        '
        Me.txtReblogSendAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtReblogSendAmount.Name = "txtReblogSendAmount"
        Me.txtReblogSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtReblogSendAmount.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 97)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(42, 13)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "Source:"
        '
        'txtReblogSource
        '
        Me.txtReblogSource.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtReblogSource.Location = New System.Drawing.Point(110, 94)
        Me.txtReblogSource.Name = "txtReblogSource"
        Me.txtReblogSource.Size = New System.Drawing.Size(200, 20)
        Me.txtReblogSource.TabIndex = 7
        '
        'chkReblogMonitor
        '
        Me.chkReblogMonitor.AutoSize = True
        Me.chkReblogMonitor.Location = New System.Drawing.Point(10, 122)
        Me.chkReblogMonitor.Name = "chkReblogMonitor"
        Me.chkReblogMonitor.Size = New System.Drawing.Size(182, 17)
        Me.chkReblogMonitor.TabIndex = 8
        Me.chkReblogMonitor.Text = "Reblog from monitored blogs"
        Me.chkReblogMonitor.UseVisualStyleBackColor = True
        '
        'chkOnlyReblogPhotos
        '
        Me.chkOnlyReblogPhotos.AutoSize = True
        Me.chkOnlyReblogPhotos.Location = New System.Drawing.Point(10, 146)
        Me.chkOnlyReblogPhotos.Name = "chkOnlyReblogPhotos"
        Me.chkOnlyReblogPhotos.Size = New System.Drawing.Size(128, 17)
        Me.chkOnlyReblogPhotos.TabIndex = 9
        Me.chkOnlyReblogPhotos.Text = "Only reblog photos"
        Me.chkOnlyReblogPhotos.UseVisualStyleBackColor = True
        '
        'chkReblogSchedule
        '
        Me.chkReblogSchedule.AutoSize = True
        Me.chkReblogSchedule.Location = New System.Drawing.Point(10, 170)
        Me.chkReblogSchedule.Name = "chkReblogSchedule"
        Me.chkReblogSchedule.Size = New System.Drawing.Size(116, 17)
        Me.chkReblogSchedule.TabIndex = 10
        Me.chkReblogSchedule.Text = "Schedule reblogs"
        Me.chkReblogSchedule.UseVisualStyleBackColor = True
        '
        'btnEditPostingSchedule
        '
        Me.btnEditPostingSchedule.Location = New System.Drawing.Point(10, 198)
        Me.btnEditPostingSchedule.Name = "btnEditPostingSchedule"
        Me.btnEditPostingSchedule.Size = New System.Drawing.Size(150, 23)
        Me.btnEditPostingSchedule.TabIndex = 11
        Me.btnEditPostingSchedule.Text = "Edit posting schedule"
        Me.btnEditPostingSchedule.UseVisualStyleBackColor = True
        '
        'btnStartReblogging
        '
        Me.btnStartReblogging.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartReblogging.Location = New System.Drawing.Point(10, 234)
        Me.btnStartReblogging.Name = "btnStartReblogging"
        Me.btnStartReblogging.Size = New System.Drawing.Size(300, 30)
        Me.btnStartReblogging.TabIndex = 12
        Me.btnStartReblogging.Text = "Start Reblogging"
        Me.btnStartReblogging.UseVisualStyleBackColor = True
        '
        'bandAutoBlog
        '
        Me.bandAutoBlog.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoBlog.Name = "bandAutoBlog"
        Me.bandAutoBlog.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoBlog.Text = "Auto blog"
        '
        'pnlAutoBlog
        '
        Me.pnlAutoBlog.Controls.Add(Me.Label18)
        Me.pnlAutoBlog.Controls.Add(Me.txtBlogTotalPosts)
        Me.pnlAutoBlog.Controls.Add(Me.btnSelectBlogs)
        Me.pnlAutoBlog.Controls.Add(Me.btnSchedulePosts)
        Me.pnlAutoBlog.Controls.Add(Me.btnStartUploading)
        Me.pnlAutoBlog.Controls.Add(Me.btnStartBlogging)
        Me.pnlAutoBlog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoBlog.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoBlog.Name = "pnlAutoBlog"
        Me.pnlAutoBlog.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoBlog.TabIndex = 0
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(10, 13)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 13)
        Me.Label18.TabIndex = 0
        Me.Label18.Text = "Total posts:"
        '
        'txtBlogTotalPosts
        '
        Me.txtBlogTotalPosts.Location = New System.Drawing.Point(110, 10)
        Me.txtBlogTotalPosts.Name = "txtBlogTotalPosts"
        Me.txtBlogTotalPosts.Size = New System.Drawing.Size(60, 20)
        Me.txtBlogTotalPosts.TabIndex = 1
        '
        'btnSelectBlogs
        '
        Me.btnSelectBlogs.Location = New System.Drawing.Point(10, 38)
        Me.btnSelectBlogs.Name = "btnSelectBlogs"
        Me.btnSelectBlogs.Size = New System.Drawing.Size(120, 23)
        Me.btnSelectBlogs.TabIndex = 2
        Me.btnSelectBlogs.Text = "Select blogs"
        Me.btnSelectBlogs.UseVisualStyleBackColor = True
        '
        'btnSchedulePosts
        '
        Me.btnSchedulePosts.Location = New System.Drawing.Point(10, 66)
        Me.btnSchedulePosts.Name = "btnSchedulePosts"
        Me.btnSchedulePosts.Size = New System.Drawing.Size(120, 23)
        Me.btnSchedulePosts.TabIndex = 3
        Me.btnSchedulePosts.Text = "Schedule posts"
        Me.btnSchedulePosts.UseVisualStyleBackColor = True
        '
        'btnStartUploading
        '
        Me.btnStartUploading.Location = New System.Drawing.Point(10, 94)
        Me.btnStartUploading.Name = "btnStartUploading"
        Me.btnStartUploading.Size = New System.Drawing.Size(120, 23)
        Me.btnStartUploading.TabIndex = 4
        Me.btnStartUploading.Text = "Start uploading"
        Me.btnStartUploading.UseVisualStyleBackColor = True
        '
        'btnStartBlogging
        '
        Me.btnStartBlogging.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartBlogging.Location = New System.Drawing.Point(10, 122)
        Me.btnStartBlogging.Name = "btnStartBlogging"
        Me.btnStartBlogging.Size = New System.Drawing.Size(300, 30)
        Me.btnStartBlogging.TabIndex = 5
        Me.btnStartBlogging.Text = "Start Blogging"
        Me.btnStartBlogging.UseVisualStyleBackColor = True
        '
        'bandAutoComment
        '
        Me.bandAutoComment.Location = New System.Drawing.Point(0, 0)
        Me.bandAutoComment.Name = "bandAutoComment"
        Me.bandAutoComment.Size = New System.Drawing.Size(330, 0)
        Me.bandAutoComment.Text = "Auto comment"
        '
        'pnlAutoComment
        '
        Me.pnlAutoComment.Controls.Add(Me.Label22)
        Me.pnlAutoComment.Controls.Add(Me.cboCommentGatherFrom)
        Me.pnlAutoComment.Controls.Add(Me.Label15)
        Me.pnlAutoComment.Controls.Add(Me.txtCommentTarget)
        Me.pnlAutoComment.Controls.Add(Me.btnBrowseFileCOM)
        Me.pnlAutoComment.Controls.Add(Me.Label17)
        Me.pnlAutoComment.Controls.Add(Me.txtCommentsSendAmount)
        Me.pnlAutoComment.Controls.Add(Me.btnSelectComments)
        Me.pnlAutoComment.Controls.Add(Me.Label19)
        Me.pnlAutoComment.Controls.Add(Me.lblCommentCounter)
        Me.pnlAutoComment.Controls.Add(Me.btnStartCommenting)
        Me.pnlAutoComment.Controls.Add(Me.Label16)
        Me.pnlAutoComment.Controls.Add(Me.NTextBox2)
        Me.pnlAutoComment.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAutoComment.Location = New System.Drawing.Point(0, 0)
        Me.pnlAutoComment.Name = "pnlAutoComment"
        Me.pnlAutoComment.Size = New System.Drawing.Size(330, 340)
        Me.pnlAutoComment.TabIndex = 0
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(72, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Gather from:"
        '
        'cboCommentGatherFrom
        '
        Me.cboCommentGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboCommentGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommentGatherFrom.FormattingEnabled = True
        Me.cboCommentGatherFrom.Items.AddRange(New Object() {"Tags", "dashboard", "Blog", Resources.UiStrings.FollowingOption()})
        Me.cboCommentGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboCommentGatherFrom.Name = "cboCommentGatherFrom"
        Me.cboCommentGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboCommentGatherFrom.TabIndex = 1
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(10, 41)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Target:"
        '
        'txtCommentTarget
        '
        Me.txtCommentTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCommentTarget.Location = New System.Drawing.Point(110, 38)
        Me.txtCommentTarget.Name = "txtCommentTarget"
        Me.txtCommentTarget.Size = New System.Drawing.Size(165, 20)
        Me.txtCommentTarget.TabIndex = 3
        '
        'btnBrowseFileCOM
        '
        Me.btnBrowseFileCOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileCOM.Location = New System.Drawing.Point(280, 37)
        Me.btnBrowseFileCOM.Name = "btnBrowseFileCOM"
        Me.btnBrowseFileCOM.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileCOM.TabIndex = 4
        Me.btnBrowseFileCOM.Text = "..."
        Me.btnBrowseFileCOM.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(10, 69)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(42, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Amount:"
        '
        'txtCommentsSendAmount
        '
        Me.txtCommentsSendAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtCommentsSendAmount.Name = "txtCommentsSendAmount"
        Me.txtCommentsSendAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtCommentsSendAmount.TabIndex = 6
        '
        'btnSelectComments
        '
        Me.btnSelectComments.Location = New System.Drawing.Point(10, 94)
        Me.btnSelectComments.Name = "btnSelectComments"
        Me.btnSelectComments.Size = New System.Drawing.Size(120, 23)
        Me.btnSelectComments.TabIndex = 7
        Me.btnSelectComments.Text = "Select comments"
        Me.btnSelectComments.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(10, 125)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(60, 13)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "Commented:"
        '
        'lblCommentCounter
        '
        Me.lblCommentCounter.AutoSize = True
        Me.lblCommentCounter.Location = New System.Drawing.Point(110, 125)
        Me.lblCommentCounter.Name = "lblCommentCounter"
        Me.lblCommentCounter.Size = New System.Drawing.Size(10, 13)
        Me.lblCommentCounter.TabIndex = 9
        Me.lblCommentCounter.Text = "0"
        '
        'btnStartCommenting
        '
        Me.btnStartCommenting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartCommenting.Location = New System.Drawing.Point(10, 150)
        Me.btnStartCommenting.Name = "btnStartCommenting"
        Me.btnStartCommenting.Size = New System.Drawing.Size(300, 30)
        Me.btnStartCommenting.TabIndex = 10
        Me.btnStartCommenting.Text = "Start commenting"
        Me.btnStartCommenting.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(10, 209)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(30, 13)
        Me.Label16.TabIndex = 11
        Me.Label16.Text = "Text:"
        Me.Label16.Visible = False
        '
        'NTextBox2
        '
        Me.NTextBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NTextBox2.Location = New System.Drawing.Point(110, 206)
        Me.NTextBox2.Name = "NTextBox2"
        Me.NTextBox2.Size = New System.Drawing.Size(200, 20)
        Me.NTextBox2.TabIndex = 12
        Me.NTextBox2.Visible = False
        '
        'bandMultiAction
        '
        Me.bandMultiAction.Location = New System.Drawing.Point(0, 0)
        Me.bandMultiAction.Name = "bandMultiAction"
        Me.bandMultiAction.Size = New System.Drawing.Size(330, 0)
        Me.bandMultiAction.Text = "Multi action"
        '
        'pnlMultiAction
        '
        Me.pnlMultiAction.Controls.Add(Me.Label20)
        Me.pnlMultiAction.Controls.Add(Me.txtMultiActionPostsFile)
        Me.pnlMultiAction.Controls.Add(Me.Label21)
        Me.pnlMultiAction.Controls.Add(Me.chkLike)
        Me.pnlMultiAction.Controls.Add(Me.chkFollow)
        Me.pnlMultiAction.Controls.Add(Me.chkComment)
        Me.pnlMultiAction.Controls.Add(Me.chkMultiActionDeleteWhenProcessed)
        Me.pnlMultiAction.Controls.Add(Me.btnStartMultiAction)
        Me.pnlMultiAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMultiAction.Location = New System.Drawing.Point(0, 0)
        Me.pnlMultiAction.Name = "pnlMultiAction"
        Me.pnlMultiAction.Size = New System.Drawing.Size(330, 340)
        Me.pnlMultiAction.TabIndex = 0
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(10, 13)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(66, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Posts file:"
        '
        'txtMultiActionPostsFile
        '
        Me.txtMultiActionPostsFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMultiActionPostsFile.Location = New System.Drawing.Point(110, 10)
        Me.txtMultiActionPostsFile.Name = "txtMultiActionPostsFile"
        Me.txtMultiActionPostsFile.Size = New System.Drawing.Size(200, 20)
        Me.txtMultiActionPostsFile.TabIndex = 1
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 41)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(48, 13)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Actions:"
        '
        'chkLike
        '
        Me.chkLike.AutoSize = True
        Me.chkLike.Location = New System.Drawing.Point(10, 62)
        Me.chkLike.Name = "chkLike"
        Me.chkLike.Size = New System.Drawing.Size(44, 17)
        Me.chkLike.TabIndex = 3
        Me.chkLike.Text = "Like"
        Me.chkLike.UseVisualStyleBackColor = True
        '
        'chkFollow
        '
        Me.chkFollow.AutoSize = True
        Me.chkFollow.Location = New System.Drawing.Point(90, 62)
        Me.chkFollow.Name = "chkFollow"
        Me.chkFollow.Size = New System.Drawing.Size(56, 17)
        Me.chkFollow.TabIndex = 4
        Me.chkFollow.Text = "Follow"
        Me.chkFollow.UseVisualStyleBackColor = True
        '
        'chkComment
        '
        Me.chkComment.AutoSize = True
        Me.chkComment.Location = New System.Drawing.Point(170, 62)
        Me.chkComment.Name = "chkComment"
        Me.chkComment.Size = New System.Drawing.Size(62, 17)
        Me.chkComment.TabIndex = 5
        Me.chkComment.Text = "Comment"
        Me.chkComment.UseVisualStyleBackColor = True
        '
        'chkMultiActionDeleteWhenProcessed
        '
        Me.chkMultiActionDeleteWhenProcessed.AutoSize = True
        Me.chkMultiActionDeleteWhenProcessed.Location = New System.Drawing.Point(10, 90)
        Me.chkMultiActionDeleteWhenProcessed.Name = "chkMultiActionDeleteWhenProcessed"
        Me.chkMultiActionDeleteWhenProcessed.Size = New System.Drawing.Size(146, 17)
        Me.chkMultiActionDeleteWhenProcessed.TabIndex = 6
        Me.chkMultiActionDeleteWhenProcessed.Text = "Delete when processed"
        Me.chkMultiActionDeleteWhenProcessed.UseVisualStyleBackColor = True
        '
        'btnStartMultiAction
        '
        Me.btnStartMultiAction.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartMultiAction.Location = New System.Drawing.Point(10, 122)
        Me.btnStartMultiAction.Name = "btnStartMultiAction"
        Me.btnStartMultiAction.Size = New System.Drawing.Size(300, 30)
        Me.btnStartMultiAction.TabIndex = 7
        Me.btnStartMultiAction.Text = "Start multi action"
        Me.btnStartMultiAction.UseVisualStyleBackColor = True
        '
        'bandScraper
        '
        Me.bandScraper.Location = New System.Drawing.Point(0, 0)
        Me.bandScraper.Name = "bandScraper"
        Me.bandScraper.Size = New System.Drawing.Size(330, 0)
        Me.bandScraper.Text = "Scraper"
        '
        'pnlScraper
        '
        Me.pnlScraper.Controls.Add(Me.Label23)
        Me.pnlScraper.Controls.Add(Me.cboScrapeGatherFrom)
        Me.pnlScraper.Controls.Add(Me.txtScrapeTarget)
        Me.pnlScraper.Controls.Add(Me.Label25)
        Me.pnlScraper.Controls.Add(Me.txtScrapeAmount)
        Me.pnlScraper.Controls.Add(Me.Label12)
        Me.pnlScraper.Controls.Add(Me.radScrapePosts)
        Me.pnlScraper.Controls.Add(Me.radScrapeUsernames)
        Me.pnlScraper.Controls.Add(Me.txtScrapeSaveToFile)
        Me.pnlScraper.Controls.Add(Me.btnBrowseFileSCR)
        Me.pnlScraper.Controls.Add(Me.btnStartScraping)
        Me.pnlScraper.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScraper.Location = New System.Drawing.Point(0, 0)
        Me.pnlScraper.Name = "pnlScraper"
        Me.pnlScraper.Size = New System.Drawing.Size(330, 340)
        Me.pnlScraper.TabIndex = 0
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(72, 13)
        Me.Label23.TabIndex = 0
        Me.Label23.Text = "Gather from:"
        '
        'cboScrapeGatherFrom
        '
        Me.cboScrapeGatherFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboScrapeGatherFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboScrapeGatherFrom.FormattingEnabled = True
        Me.cboScrapeGatherFrom.Items.AddRange(New Object() {"Tags", "dashboard", "Followers", "Blog", Resources.UiStrings.FollowingOption()})
        Me.cboScrapeGatherFrom.Location = New System.Drawing.Point(110, 10)
        Me.cboScrapeGatherFrom.Name = "cboScrapeGatherFrom"
        Me.cboScrapeGatherFrom.Size = New System.Drawing.Size(200, 21)
        Me.cboScrapeGatherFrom.TabIndex = 1
        '
        'txtScrapeTarget
        '
        Me.txtScrapeTarget.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScrapeTarget.Location = New System.Drawing.Point(10, 38)
        Me.txtScrapeTarget.Name = "txtScrapeTarget"
        Me.txtScrapeTarget.Size = New System.Drawing.Size(300, 20)
        Me.txtScrapeTarget.TabIndex = 2
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 69)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "Amount:"
        '
        'txtScrapeAmount
        '
        Me.txtScrapeAmount.Location = New System.Drawing.Point(110, 66)
        Me.txtScrapeAmount.Name = "txtScrapeAmount"
        Me.txtScrapeAmount.Size = New System.Drawing.Size(60, 20)
        Me.txtScrapeAmount.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 97)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(42, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Scrape:"
        '
        'radScrapePosts
        '
        Me.radScrapePosts.AutoSize = True
        Me.radScrapePosts.Checked = True
        Me.radScrapePosts.Location = New System.Drawing.Point(110, 95)
        Me.radScrapePosts.Name = "radScrapePosts"
        Me.radScrapePosts.Size = New System.Drawing.Size(50, 17)
        Me.radScrapePosts.TabIndex = 6
        Me.radScrapePosts.TabStop = True
        Me.radScrapePosts.Text = "Posts"
        Me.radScrapePosts.UseVisualStyleBackColor = True
        '
        'radScrapeUsernames
        '
        Me.radScrapeUsernames.AutoSize = True
        Me.radScrapeUsernames.Location = New System.Drawing.Point(175, 95)
        Me.radScrapeUsernames.Name = "radScrapeUsernames"
        Me.radScrapeUsernames.Size = New System.Drawing.Size(74, 17)
        Me.radScrapeUsernames.TabIndex = 7
        Me.radScrapeUsernames.Text = "Usernames"
        Me.radScrapeUsernames.UseVisualStyleBackColor = True
        '
        'txtScrapeSaveToFile
        '
        Me.txtScrapeSaveToFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtScrapeSaveToFile.Location = New System.Drawing.Point(10, 122)
        Me.txtScrapeSaveToFile.Name = "txtScrapeSaveToFile"
        Me.txtScrapeSaveToFile.Size = New System.Drawing.Size(265, 20)
        Me.txtScrapeSaveToFile.TabIndex = 8
        '
        'btnBrowseFileSCR
        '
        Me.btnBrowseFileSCR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseFileSCR.Location = New System.Drawing.Point(280, 121)
        Me.btnBrowseFileSCR.Name = "btnBrowseFileSCR"
        Me.btnBrowseFileSCR.Size = New System.Drawing.Size(30, 22)
        Me.btnBrowseFileSCR.TabIndex = 9
        Me.btnBrowseFileSCR.Text = "..."
        Me.btnBrowseFileSCR.UseVisualStyleBackColor = True
        '
        'btnStartScraping
        '
        Me.btnStartScraping.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnStartScraping.Location = New System.Drawing.Point(10, 150)
        Me.btnStartScraping.Name = "btnStartScraping"
        Me.btnStartScraping.Size = New System.Drawing.Size(300, 30)
        Me.btnStartScraping.TabIndex = 10
        Me.btnStartScraping.Text = "Start scraping"
        Me.btnStartScraping.UseVisualStyleBackColor = True
        '
        'pnlMainHeader
        '
        Me.pnlMainHeader.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlMainHeader.BackColor = System.Drawing.SystemColors.ControlDark
        Me.pnlMainHeader.Controls.Add(Me.lblHeader)
        Me.pnlMainHeader.Location = New System.Drawing.Point(0, 50)
        Me.pnlMainHeader.Name = "pnlMainHeader"
        Me.pnlMainHeader.Size = New System.Drawing.Size(330, 30)
        Me.pnlMainHeader.TabIndex = 3
        '
        'lblHeader
        '
        Me.lblHeader.AutoSize = True
        Me.lblHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHeader.ForeColor = System.Drawing.Color.White
        Me.lblHeader.Location = New System.Drawing.Point(10, 8)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(40, 16)
        Me.lblHeader.TabIndex = 0
        Me.lblHeader.Text = "Tasks"
        '
        'picBanner
        '
        Me.picBanner.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBanner.Location = New System.Drawing.Point(0, 0)
        Me.picBanner.Name = "picBanner"
        Me.picBanner.Size = New System.Drawing.Size(330, 50)
        Me.picBanner.TabIndex = 4
        Me.picBanner.TabStop = False
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.picBrowser1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.picBrowser2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.NavPanel)
        '
        'picBrowser1
        '
        Me.picBrowser1.BackColor = System.Drawing.Color.White
        Me.picBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBrowser1.Location = New System.Drawing.Point(0, 30)
        Me.picBrowser1.Name = "picBrowser1"
        Me.picBrowser1.Size = New System.Drawing.Size(766, 644)
        Me.picBrowser1.TabIndex = 0
        Me.picBrowser1.TabStop = False
        '
        'picBrowser2
        '
        Me.picBrowser2.BackColor = System.Drawing.Color.White
        Me.picBrowser2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBrowser2.Location = New System.Drawing.Point(0, 30)
        Me.picBrowser2.Name = "picBrowser2"
        Me.picBrowser2.Size = New System.Drawing.Size(766, 644)
        Me.picBrowser2.TabIndex = 1
        Me.picBrowser2.TabStop = False
        '
        'NavPanel
        '
        Me.NavPanel.Controls.Add(Me.txtURL)
        Me.NavPanel.Controls.Add(Me.NavGoButton)
        Me.NavPanel.Controls.Add(Me.btnNavSkip)
        Me.NavPanel.Controls.Add(Me.btnNavHome)
        Me.NavPanel.Controls.Add(Me.btnNavStop)
        Me.NavPanel.Controls.Add(Me.btnNavRefresh)
        Me.NavPanel.Controls.Add(Me.btnNavForward)
        Me.NavPanel.Controls.Add(Me.btnNavBack)
        Me.NavPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.NavPanel.Location = New System.Drawing.Point(0, 0)
        Me.NavPanel.Name = "NavPanel"
        Me.NavPanel.Padding = New System.Windows.Forms.Padding(3)
        Me.NavPanel.Size = New System.Drawing.Size(766, 30)
        Me.NavPanel.TabIndex = 2
        '
        'txtURL
        '
        Me.txtURL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtURL.Location = New System.Drawing.Point(273, 3)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(400, 20)
        Me.txtURL.TabIndex = 0
        '
        'NavGoButton
        '
        Me.NavGoButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.NavGoButton.Location = New System.Drawing.Point(673, 3)
        Me.NavGoButton.Name = "NavGoButton"
        Me.NavGoButton.Size = New System.Drawing.Size(40, 24)
        Me.NavGoButton.TabIndex = 1
        Me.NavGoButton.Text = "Go"
        Me.NavGoButton.UseVisualStyleBackColor = True
        '
        'btnNavSkip
        '
        Me.btnNavSkip.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNavSkip.Location = New System.Drawing.Point(713, 3)
        Me.btnNavSkip.Name = "btnNavSkip"
        Me.btnNavSkip.Size = New System.Drawing.Size(50, 24)
        Me.btnNavSkip.TabIndex = 2
        Me.btnNavSkip.Text = "Skip"
        Me.btnNavSkip.UseVisualStyleBackColor = True
        '
        'btnNavHome
        '
        Me.btnNavHome.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNavHome.Location = New System.Drawing.Point(223, 3)
        Me.btnNavHome.Name = "btnNavHome"
        Me.btnNavHome.Size = New System.Drawing.Size(50, 24)
        Me.btnNavHome.TabIndex = 3
        Me.btnNavHome.Text = "Home"
        Me.btnNavHome.UseVisualStyleBackColor = True
        '
        'btnNavStop
        '
        Me.btnNavStop.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNavStop.Location = New System.Drawing.Point(173, 3)
        Me.btnNavStop.Name = "btnNavStop"
        Me.btnNavStop.Size = New System.Drawing.Size(50, 24)
        Me.btnNavStop.TabIndex = 4
        Me.btnNavStop.Text = "Stop"
        Me.btnNavStop.UseVisualStyleBackColor = True
        '
        'btnNavRefresh
        '
        Me.btnNavRefresh.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNavRefresh.Location = New System.Drawing.Point(113, 3)
        Me.btnNavRefresh.Name = "btnNavRefresh"
        Me.btnNavRefresh.Size = New System.Drawing.Size(60, 24)
        Me.btnNavRefresh.TabIndex = 5
        Me.btnNavRefresh.Text = "Refresh"
        Me.btnNavRefresh.UseVisualStyleBackColor = True
        '
        'btnNavForward
        '
        Me.btnNavForward.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNavForward.Location = New System.Drawing.Point(53, 3)
        Me.btnNavForward.Name = "btnNavForward"
        Me.btnNavForward.Size = New System.Drawing.Size(60, 24)
        Me.btnNavForward.TabIndex = 6
        Me.btnNavForward.Text = "Forward"
        Me.btnNavForward.UseVisualStyleBackColor = True
        '
        'btnNavBack
        '
        Me.btnNavBack.Dock = System.Windows.Forms.DockStyle.Left
        Me.btnNavBack.Location = New System.Drawing.Point(3, 3)
        Me.btnNavBack.Name = "btnNavBack"
        Me.btnNavBack.Size = New System.Drawing.Size(50, 24)
        Me.btnNavBack.TabIndex = 7
        Me.btnNavBack.Text = "Back"
        Me.btnNavBack.UseVisualStyleBackColor = True
        '
        'sBar
        '
        Me.sBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1})
        Me.sBar.Location = New System.Drawing.Point(0, 698)
        Me.sBar.Name = "sBar"
        Me.sBar.Size = New System.Drawing.Size(1100, 22)
        Me.sBar.TabIndex = 2
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(980, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Ready"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1100, 24)
        Me.MenuStrip1.TabIndex = 3
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem4, Me.IDListToolStripMenuItem, Me.ToolStripMenuItem1, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.FileToolStripMenuItem.Text = "File"
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem9.Text = "Switch account"
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem10.Text = "Import accounts"
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        '
        'IDListToolStripMenuItem
        '
        Me.IDListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportIDsToolStripMenuItem, Me.ExportIDsToolStripMenuItem})
        Me.IDListToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.IDListToolStripMenuItem.Text = "ID list"
        Me.IDListToolStripMenuItem.Name = "IDListToolStripMenuItem"
        '
        'ImportIDsToolStripMenuItem
        '
        Me.ImportIDsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ImportIDsToolStripMenuItem.Text = "Import IDs"
        Me.ImportIDsToolStripMenuItem.Name = "ImportIDsToolStripMenuItem"
        '
        'ExportIDsToolStripMenuItem
        '
        Me.ExportIDsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExportIDsToolStripMenuItem.Text = "Export IDs"
        Me.ExportIDsToolStripMenuItem.Name = "ExportIDsToolStripMenuItem"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SyncFollowersToolStripMenuItem, Me.BlacklistToolStripMenuItem1, Me.ToolStripMenuItem8, Me.ToolStripSeparator1, Me.ClearCookiesAndTemporaryFilesToolStripMenuItem, Me.SendErrorReportToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        '
        'SyncFollowersToolStripMenuItem
        '
        Me.SyncFollowersToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SyncFollowersToolStripMenuItem.Text = "Sync followers"
        Me.SyncFollowersToolStripMenuItem.Name = "SyncFollowersToolStripMenuItem"
        '
        'BlacklistToolStripMenuItem1
        '
        Me.BlacklistToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.BlacklistToolStripMenuItem1.Text = "Blacklist"
        Me.BlacklistToolStripMenuItem1.Name = "BlacklistToolStripMenuItem1"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem12})
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem8.Text = "Reblog schedule"
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem11.Text = "Export reblog schedule"
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(200, 22)
        Me.ToolStripMenuItem12.Text = "Clear reblog schedule"
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'ClearCookiesAndTemporaryFilesToolStripMenuItem
        '
        Me.ClearCookiesAndTemporaryFilesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ClearCookiesAndTemporaryFilesToolStripMenuItem.Text = "Clear cookies and temporary files"
        Me.ClearCookiesAndTemporaryFilesToolStripMenuItem.Name = "ClearCookiesAndTemporaryFilesToolStripMenuItem"
        '
        'SendErrorReportToolStripMenuItem
        '
        Me.SendErrorReportToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SendErrorReportToolStripMenuItem.Text = "Send error report"
        Me.SendErrorReportToolStripMenuItem.Name = "SendErrorReportToolStripMenuItem"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.GeneralToolStripMenuItem1, Me.TimeDelayToolStripMenuItem2, Me.ProxyToolStripMenuItem2, Me.ToolStripMenuItem2, Me.CustomizeToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        '
        'GeneralToolStripMenuItem1
        '
        Me.GeneralToolStripMenuItem1.Size = New System.Drawing.Size(200, 22)
        Me.GeneralToolStripMenuItem1.Text = "General"
        Me.GeneralToolStripMenuItem1.Name = "GeneralToolStripMenuItem1"
        '
        'TimeDelayToolStripMenuItem2
        '
        Me.TimeDelayToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.TimeDelayToolStripMenuItem2.Text = "Time delay"
        Me.TimeDelayToolStripMenuItem2.Name = "TimeDelayToolStripMenuItem2"
        '
        'ProxyToolStripMenuItem2
        '
        Me.ProxyToolStripMenuItem2.Size = New System.Drawing.Size(200, 22)
        Me.ProxyToolStripMenuItem2.Text = "Proxy"
        Me.ProxyToolStripMenuItem2.Name = "ProxyToolStripMenuItem2"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColorSchemesToolStripMenuItem})
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CustomizeToolStripMenuItem.Text = "Customize"
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        '
        'ColorSchemesToolStripMenuItem
        '
        Me.ColorSchemesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.ColorSchemesToolStripMenuItem.Text = "Color schemes"
        Me.ColorSchemesToolStripMenuItem.Name = "ColorSchemesToolStripMenuItem"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HowDoesNinjaPinnerWorkToolStripMenuItem, Me.CheckForUpdatesToolStripMenuItem, Me.ToolStripMenuItem3, Me.LicenseInformationToolStripMenuItem, Me.BuyNowToolStripMenuItem, Me.AffiliatesToolStripMenuItem, Me.NinjaPinnerToolStripMenuItem, Me.NinjaGramToolStripMenuItem})
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        '
        'HowDoesNinjaPinnerWorkToolStripMenuItem
        '
        Me.HowDoesNinjaPinnerWorkToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.HowDoesNinjaPinnerWorkToolStripMenuItem.Text = "How does it work?"
        Me.HowDoesNinjaPinnerWorkToolStripMenuItem.Name = "HowDoesNinjaPinnerWorkToolStripMenuItem"
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(200, 6)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        '
        'LicenseInformationToolStripMenuItem
        '
        Me.LicenseInformationToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.LicenseInformationToolStripMenuItem.Text = "License information"
        Me.LicenseInformationToolStripMenuItem.Name = "LicenseInformationToolStripMenuItem"
        '
        'BuyNowToolStripMenuItem
        '
        Me.BuyNowToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.BuyNowToolStripMenuItem.Text = "Buy now"
        Me.BuyNowToolStripMenuItem.Name = "BuyNowToolStripMenuItem"
        '
        'AffiliatesToolStripMenuItem
        '
        Me.AffiliatesToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.AffiliatesToolStripMenuItem.Text = "Affiliates"
        Me.AffiliatesToolStripMenuItem.Name = "AffiliatesToolStripMenuItem"
        '
        'NinjaPinnerToolStripMenuItem
        '
        Me.NinjaPinnerToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NinjaPinnerToolStripMenuItem.Visible = False
        Me.NinjaPinnerToolStripMenuItem.Name = "NinjaPinnerToolStripMenuItem"
        '
        'NinjaGramToolStripMenuItem
        '
        Me.NinjaGramToolStripMenuItem.Size = New System.Drawing.Size(200, 22)
        Me.NinjaGramToolStripMenuItem.Visible = False
        Me.NinjaGramToolStripMenuItem.Name = "NinjaGramToolStripMenuItem"
        '
        'tmrButtonFlash
        '
        Me.tmrButtonFlash.Interval = 500
        '
        'Timer1
        '
        '
        'tmrLogin
        '
        Me.tmrLogin.Interval = 1000
        '
        'tmrCheckReg
        '
        Me.tmrCheckReg.Interval = 60000
        '
        'btnStartCommentingOld
        '
        '
        'bwGeneral
        '
        Me.bwGeneral.WorkerSupportsCancellation = True
        '
        'bwPauseMainThread
        '
        '
        'bwCheckPopup
        '
        Me.bwCheckPopup.WorkerSupportsCancellation = True
        '
        'bwERROR
        '
        Me.bwERROR.WorkerSupportsCancellation = True
        '
        'OpenFileDialog1
        '
        '
        'SaveFileDialog1
        '
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1100, 720)
        Me.Controls.Add(Me.pnlPopup)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.sBar)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Automation"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sBar.ResumeLayout(False)
        Me.sBar.PerformLayout()
        Me.NavPanel.ResumeLayout(False)
        Me.NavPanel.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        Me.pnlMainHeader.ResumeLayout(False)
        Me.pnlMainHeader.PerformLayout()
        Me.pnlScraper.ResumeLayout(False)
        Me.pnlScraper.PerformLayout()
        Me.bandScraper.ResumeLayout(False)
        Me.pnlMultiAction.ResumeLayout(False)
        Me.pnlMultiAction.PerformLayout()
        Me.bandMultiAction.ResumeLayout(False)
        Me.pnlAutoComment.ResumeLayout(False)
        Me.pnlAutoComment.PerformLayout()
        Me.bandAutoComment.ResumeLayout(False)
        Me.pnlAutoBlog.ResumeLayout(False)
        Me.pnlAutoBlog.PerformLayout()
        Me.bandAutoBlog.ResumeLayout(False)
        Me.pnlAutoReblog.ResumeLayout(False)
        Me.pnlAutoReblog.PerformLayout()
        Me.bandAutoReblog.ResumeLayout(False)
        Me.pnlAutoMessage.ResumeLayout(False)
        Me.pnlAutoMessage.PerformLayout()
        Me.bandAutoMessage.ResumeLayout(False)
        Me.pnlAutoLike.ResumeLayout(False)
        Me.pnlAutoLike.PerformLayout()
        Me.bandAutoLike.ResumeLayout(False)
        Me.pnlAutoUnfollow.ResumeLayout(False)
        Me.pnlAutoUnfollow.PerformLayout()
        Me.bandUnfollow.ResumeLayout(False)
        Me.pnlAutoFollow.ResumeLayout(False)
        Me.pnlAutoFollow.PerformLayout()
        Me.bandAutoFollow.ResumeLayout(False)
        Me.NNavigationPane1.ResumeLayout(False)
        Me.pnlHeader2.ResumeLayout(False)
        Me.pnlHeader2.PerformLayout()
        Me.pnlLogin.ResumeLayout(False)
        Me.pnlLogin.PerformLayout()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pnlPopup.ResumeLayout(False)
        Me.pnlPopup.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picGatherBusy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBanner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrowser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrowser2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
