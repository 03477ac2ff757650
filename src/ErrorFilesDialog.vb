''' <summary>
''' Fills the labels on load from the shared values g_sLastSentEmailFile and AppDirectory, and
''' swaps both headers when _showAlternateHeaders was set beforehand. In demo mode it starts Timer1,
''' whose first tick shows the demo message once. The link opens the export subfolder, and OK closes
''' the form.
''' </summary>
Public Class ErrorFilesDialog

    ''' <summary>
    ''' Set this before the form is shown, because Load reads it only once.
    ''' </summary>
    Public _showAlternateHeaders As Boolean
    Private Sub ErrorFilesDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterForm(Me)

        If _showAlternateHeaders = True Then
            lblHeader1.Text = Global.Resources.UiStrings.AlternateHeader1Text()
            lblHeader2.Text = Global.Resources.UiStrings.AlternateHeader2Text()
        End If

        lblErrorFiles.Text = g_sLastSentEmailFile & Global.Resources.UiStrings.LastSentFromText() & AppDirectory & Global.Resources.UiStrings.OthersInFolderText() & AppDirectory & Global.Resources.UiStrings.ErrorFilesSuffix()

        lnlOpenFolder.Visible = True
        If bDemoMode = True Then
            Timer1.Enabled = True
        End If
    End Sub

    Private Sub ShowLastSentEmailFolder(sender As Object, e As EventArgs)
        ' Mid counts from 1, so adding 2 starts just after the separator: "C:\out\a.eml" has its
        ' last "\" at index 6, giving "a.eml". If there is no separator, the whole path is shown.
        MsgBox(Global.Resources.UiStrings.OpeningPrefix() & Mid(g_sLastSentEmailFile, g_sLastSentEmailFile.LastIndexOf(Global.Resources.UiStrings.PathSeparator()) + 2) & Global.Resources.UiStrings.SameFolderSuffix())
        Process.Start(AppDirectory)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If bDemoMode = True Then
            ' The timer is stopped before the modal MsgBox so that later ticks cannot raise a
            ' second message.
            Timer1.Enabled = False
            MsgBox(Global.Resources.UiStrings.DemoDisabledMessage())
        End If
    End Sub

    Private Sub lnlOpenFolder_Click(sender As Object, e As EventArgs) Handles lnlOpenFolder.Click
        AppProcessStart(AppDirectory & Global.Resources.UiStrings.ExportSubfolder())
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub
End Class
