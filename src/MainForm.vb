Option Explicit On
Imports System.Net
Imports System.Threading
Imports System.Data.SQLite
Imports Nevron.System.Win32
Imports Gibraltar
Imports EO.WebBrowser
Imports EO.WebBrowser.DOM

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the state and controls of a Windows Forms main window for a browser automation tool.
    ''' It declares private fields for the session, the loaded page, login and captcha status,
    ''' follower counts, proxy, cookies and the embedded browser engine, plus WithEvents references
    ''' to its panels, buttons, menus, timers and background workers. None of the fields has an
    ''' initializer, so numbers start at zero, Booleans at False, and strings and objects at Nothing
    ''' until something assigns them. WithEvents lets any method declared with Handles on one of
    ''' these names receive that control's events, and assigning a new object to the field moves
    ''' those handlers to it.
    ''' </summary>
    Private _itemSkipped As Boolean
    Private _dialogConfirmed As Boolean
    Private _sessionState As WindowAutomation.WindowHandles
    ''' <summary>
    ''' A Private Const is fixed at compile time and is implicitly shared, so every MainForm
    ''' instance sees the same value and no code can change it at run time.
    ''' </summary>
    Private Const _retryLimit As Integer = 16
    Private _pageSource As String
    ''' <summary>
    ''' HtmlAgilityPack's HtmlDocument lets markup be queried as a node tree. It stays Nothing until
    ''' a document is assigned, so reads before then need a null check.
    ''' </summary>
    Private _pageDocument As HtmlAgilityPack.HtmlDocument
    Private _lastResponse As String
    Private _isLoggedIn As Boolean
    Private _latestVersionText As String
    Private _currentVersion As String
    ''' <summary>
    ''' Both scale factors default to 0.0. Dividing by either before it is set gives Infinity or NaN
    ''' rather than an exception, so a value of zero passes silently into any layout arithmetic.
    ''' </summary>
    Private _dpiScaleX As Double
    Private _dpiScaleY As Double
    Private _loadStatus As String
    ''' <summary>
    ''' Integer arithmetic in Visual Basic is overflow-checked by default, so adding past
    ''' Integer.MaxValue (2147483647) to these counters raises OverflowException instead of
    ''' wrapping.
    ''' </summary>
    Private _followingCount As Integer
    Private _followersCount As Integer
    Private _isCaptchaShown As Boolean
    Private _captchaText As String
    ''' <summary>
    ''' An EO.WebBrowser WebView separate from any view the designer places. It is Nothing until
    ''' created, so calls on it need a null check.
    ''' </summary>
    Private _secondaryBrowser As WebView
    Private _proxyAddress As String
    ''' <summary>
    ''' This is the only Public field here, so code outside the form can read or replace this cookie
    ''' collection directly without going through the form.
    ''' </summary>
    Public _cookies As EO.WebEngine.CookieCollection
    Private _runningInstanceCount As Integer
    Private _lastUrl As String
    Private _isClosing As Boolean
    ''' <summary>
    ''' The EO.WebEngine engine that browser views run under. Nothing until assigned.
    ''' </summary>
    Private _browserEngine As EO.WebEngine.Engine
    Private _isRestartingBrowsers As Boolean
    Private _hasSecondaryPage As Boolean

    ''' <summary>
    ''' A System.ComponentModel container that groups components so they can be disposed together
    ''' with the form.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler can touch controls
    ''' directly. It runs only while Enabled is True.
    ''' </summary>
    Friend WithEvents tmrButtonFlash As System.Windows.Forms.Timer
    ''' <summary>
    ''' A BackgroundWorker runs DoWork on a thread-pool thread, so that handler must not touch
    ''' controls directly. ProgressChanged and RunWorkerCompleted are raised back on the creating
    ''' thread when a UI synchronization context is present. Calling RunWorkerAsync while IsBusy is
    ''' True throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents bwGeneral As System.ComponentModel.BackgroundWorker
    Friend WithEvents bwPauseMainThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents NavPanel As Panel
    Friend WithEvents btnNavStop As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents NavGoButton As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnNavForward As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnNavBack As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnNavHome As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnNavRefresh As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents picGatherBusy As PictureBox
    Friend WithEvents lblSettingsHeader As Label
    Friend WithEvents pnlMainHeader As Panel
    Friend WithEvents pnlAutoFollow As Panel
    Friend WithEvents btnStartFollowing As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents pnlAutoLike As Panel
    Friend WithEvents btnStartLiking As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents pnlAutoMessage As Panel
    Friend WithEvents btnStartMessaging As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents pnlHeader2 As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents txtLikeSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents lblLikeSendAmount As Label
    Friend WithEvents txtMessageSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label7 As Label
    ''' <summary>
    ''' Two progress bars are declared, this Nevron one and the standard ProgressBar2, so updates
    ''' must name the right one.
    ''' </summary>
    Friend WithEvents NProgressBar1 As Nevron.UI.WinForm.Controls.NProgressBar
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents OptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ColorSchemesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents sBar As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As ToolStripProgressBar
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents txtFollowSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents lblLikedCounter As Label
    Friend WithEvents lblCommentCounter As Label
    Friend WithEvents pnlLogin As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents txtMessageDays As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents HelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents IDListToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ImportIDsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportIDsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    ''' <summary>
    ''' Another UI-thread timer; like tmrButtonFlash, its Tick fires only while it is enabled.
    ''' </summary>
    Friend WithEvents tmrCheckReg As System.Windows.Forms.Timer
    Friend WithEvents SendErrorReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pnlAutoUnfollow As Panel
    Friend WithEvents chkOnlyUnfollowNonFollowers As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents lblUnfollowedCounter As Label
    Friend WithEvents txtUnfollowSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents btnStartUnfollowing As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnSelectMessages As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents ProgressBar2 As ProgressBar
    Friend WithEvents txtUnfollowExcludeDays As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents chkUnfollowExclude As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents btnNavSkip As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents AffiliatesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GeneralToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents TimeDelayToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ProxyToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents NNavigationPane1 As Nevron.UI.WinForm.Controls.NNavigationPane
    Friend WithEvents btnStartUploading As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents bandAutoLike As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents bandAutoFollow As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents bandUnfollow As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents bandAutoMessage As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents HowDoesNinjaPinnerWorkToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    ''' <summary>
    ''' Follows the same threading rules as bwGeneral. The three other workers each keep their own
    ''' IsBusy state, so they can run at the same time as one another.
    ''' </summary>
    Friend WithEvents bwCheckPopup As System.ComponentModel.BackgroundWorker
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents bwERROR As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkAutoLikeLastPost As Nevron.UI.WinForm.Controls.NCheckBox
    ''' <summary>
    ''' Despite the btn prefix, this is declared as a Windows Forms Timer, not a button. It offers
    ''' Tick, Interval and Enabled rather than Click, so handlers wired to it must use Tick.
    ''' </summary>
    Friend WithEvents btnStartCommentingOld As System.Windows.Forms.Timer
    ''' <summary>
    ''' Submitting a captcha goes through this button. _isCaptchaShown and _captchaText above are
    ''' plain fields that other code must keep consistent with it.
    ''' </summary>
    Friend WithEvents btnSubmitCaptcha As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents Label4 As Label
    Friend WithEvents cboFollowGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents txtFollowTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents chkLikeMonitor As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents txtLikeTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label5 As Label
    ''' <summary>
    ''' A Nevron list box. Its contents live in the control itself, so they survive only as long as
    ''' the form does.
    ''' </summary>
    Friend WithEvents LSTidS As Nevron.UI.WinForm.Controls.NListBox
    Friend WithEvents txtMessageTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents cboMessageGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents bandAutoReblog As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents bandAutoComment As Nevron.UI.WinForm.Controls.NNavigationPaneBand
    Friend WithEvents pnlAutoReblog As Panel
    Friend WithEvents chkReblogMonitor As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents txtReblogTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents txtReblogSendAmount As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label13 As Label
    ''' <summary>
    ''' This file field uses Nevron's NFileLookup, while the scrape output path below is a plain
    ''' NTextBox paired with a separate browse button. Code reading the two paths therefore uses
    ''' different control types.
    ''' </summary>
    Friend WithEvents txtMultiActionPostsFile As Nevron.UI.WinForm.Controls.NFileLookup
    Friend WithEvents chkComment As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkFollow As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents chkLike As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents btnBrowseFileCOM As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents cboCommentGatherFrom As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents txtCommentTarget As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents Label12 As Label
    ''' <summary>
    ''' The two radio buttons choose between scraping posts and scraping usernames. Windows Forms
    ''' makes them mutually exclusive only when they share the same parent container.
    ''' </summary>
    Friend WithEvents radScrapePosts As Nevron.UI.WinForm.Controls.NRadioButton
    Friend WithEvents radScrapeUsernames As Nevron.UI.WinForm.Controls.NRadioButton
    Friend WithEvents btnBrowseFileSCR As Nevron.UI.WinForm.Controls.NButton
    ''' <summary>
    ''' The scrape output path is typed free text. Nothing in its type checks that the path exists
    ''' or can be written.
    ''' </summary>
    Friend WithEvents txtScrapeSaveToFile As Nevron.UI.WinForm.Controls.NTextBox

End Class
