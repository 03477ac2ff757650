Imports System.IO
Imports Resources

Partial Public Class TrialExpiredForm
    ''' <summary>
    ''' When True, closing the form by any route calls AppState.ExitApplication; set it before the form closes.
    ''' </summary>
    Public ExitOnClose As Boolean
    Public IsActivated As Boolean
    Public RemainingMinutes As Integer
    Public IsTrialRunning As Boolean

    Public Sub New()
        InitializeComponent()
        ' Attached here rather than with Handles, after InitializeComponent has created the
        ' controls.
        AddHandler btnContinueTrial.Click, AddressOf OnExitButtonClick
        AddHandler btnActivate.Click, AddressOf OnActivateClick
        AddHandler bwERROR.DoWork, AddressOf PackageLogsInBackground
        AddHandler Me.Load, AddressOf RefreshTrialState
        AddHandler Me.KeyDown, AddressOf OnFormKeyDown
    End Sub

    Private Overloads Sub OnFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If ExitOnClose Then AppState.ExitApplication()
    End Sub

    ''' <summary>
    ''' Returns the file with the latest LastAccessTime whose lowercased name contains both
    ''' UiStrings.axg and UiStrings.axh, or Nothing if none match. Because newestTime starts at
    ''' DateTime.MinValue, the first match always wins. On a tie, the earlier file is kept because
    ''' the comparison is strict.
    ''' </summary>
    Private Function FindMostRecentFile(ByVal directory As DirectoryInfo) As FileInfo
        Dim files As FileInfo() = directory.GetFiles()
        Dim newestFile As FileInfo = Nothing
        Dim newestTime As New DateTime
        For Each file As FileInfo In files
            If file.LastAccessTime > newestTime And LCase(file.Name).Contains(UiStrings.axg()) And LCase(file.Name).Contains(UiStrings.axh()) Then
                newestFile = file
                newestTime = file.LastAccessTime
            End If

        Next
        Return newestFile
    End Function

    Private Sub OnNoOpEvent(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub ApplyControlSettings(ByVal value As Integer)
        ' Any control without these late-bound properties raises an error, which is skipped so the
        ' loop moves on to the next control.
        On Error Resume Next

        For Each item As Object In Me.Controls
            If Not TypeOf item Is DateTimePicker Then
                CallByName(CallByName(item, UiStrings.PaletteProperty(), CallType.Get), UiStrings.ControlSchemeMember(), CallType.Let, value)
            End If
        Next

        ' The form background follows the buttons' palette so the dialog matches them.
        Me.BackColor = btnContinueTrial.Palette.ControlLight
    End Sub

    Private Sub OpenPurchasePage(ByVal sender As Object, ByVal e As EventArgs) Handles btnBuyNow.Click
        ' Process.Start hands the string to the shell, which opens it with its default handler.
        System.Diagnostics.Process.Start(UiStrings.ctw())
    End Sub

    Private Sub SaveTrialState(ByVal sender As Object, ByVal e As EventArgs)
        ' The stored value only persists once Save runs after the assignment.
        AppSettingsModule.Settings.intMinutesLeft = UiStrings.ata()
        AppSettingsModule.Settings.Save()
    End Sub

    Private Sub OnLine1Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblLine1.Click
    End Sub

    Private Sub OpenLabel2Link(ByVal sender As Object, ByVal e As EventArgs) Handles Label2.Click
        System.Diagnostics.Process.Start(UiStrings.dph())
    End Sub

    Private Sub OpenLabel3Link(ByVal sender As Object, ByVal e As EventArgs) Handles Label3.Click
        System.Diagnostics.Process.Start(UiStrings.ctl())
    End Sub
End Class
