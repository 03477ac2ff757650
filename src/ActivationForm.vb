Imports System.IO
''' <summary>
''' Licence activation dialog. The entered key is cleaned and screened locally, then looked up on
''' the licence server and activated with a second request; on success it is saved to settings and
''' the application restarts. Ctrl+B instead packages diagnostic logs on a background worker and
''' shows them in an ErrorFilesDialog.
''' </summary>
Public Class ActivationForm
    Public IsLicenceChecked As Boolean
    Dim strSQL As String
    Private Const pbAMP As String = "&email="
    Private Const pbAND As String = "&company="
    Private Const pbBADKEY1 As String = "[rejected-key-1]"
    Private Const pbBADKEY2 As String = "[rejected-key-2]"
    Private Const pbBADKEY3 As String = "[rejected-key-3]"
    Private Const pbBADKEY4 As String = "[rejected-key-4]"
    Private Const pbBADKEY5 As String = "[rejected-key-5]"
    Private Const pbBADKEY6 As String = "[rejected-key-6]"
    Private Const pbBADKEY7 As String = "[rejected-key-7]"
    Private Const pbBADKEY8 As String = "[rejected-key-8]"
    Private Const pbBADKEY9 As String = "[rejected-key-9]"
    Private Const pbBADKEY10 As String = "[rejected-key-10]"
    Private Const pbBADKEY11 As String = "[rejected-key-11]"
    Private Const pbBADKey As String = "This licence key cannot be used."
    Private Const pbCONNECTION As String = "Could not connect to the licence server. Please check your connection and try again."
    Private Const pbDATA As String = "Licence server data: "
    Private Const pbDEMOMODE As String = "DEMO"
    Private Const pbDX As String = "&computer="
    Private Const pbDay As String = ""
    Private Const pbEMAIL As String = "&expired="
    Private Const pbEX As String = "&days="
    ''' <summary>
    ''' These two URLs are built once, when the form is constructed, from the configured licence
    ''' server address, so a later change to that setting does not reach an open form.
    ''' </summary>
    Private ReadOnly pbForm As String = AppSettingsModule.Settings.LicenceServerUrl & "check?key="
    Private ReadOnly pbHSC As String = AppSettingsModule.Settings.LicenceServerUrl & "activate?codeid="
    Private Const pbLANDLINE As String = "[licence-server-busy]"
    Private Const pbLicenceKey As String = "Licence Key:"
    Private Const pbPLEASETRYA As String = "The licence server found no licence for this key. Please try again."
    Private Const pbSERVER As String = "[licence-record]"
    Private Const pbSQLDATA As String = "Licence server activation reply: "
    Private Const pbUNABLERETR As String = "Unable to retrieve the licence details from the licence server."
    Private Const strBadKey As String = "This licence key is not valid. The program will now restart."
    Private Const strCritical As String = "Licence activation failed: "
    Private Const strDemoModeActivated As String = "Demo mode activated."
    Private Const strFullActivated As String = "The full version has been activated. The program will now restart."
    Private Const strGLICENCEKEY As String = "The licence key could not be activated. Please check the key and try again."
    Private Const strInvalidChars As String = "An invalid character was removed from the licence key."
    Private Const strKEYAPPLIED As String = "/keyapplied.txt"
    Private Const strTrimText As String = "Licence key after trimming: "
    Private Const strUnableToActivate As String = "Unable to activate the full version: this is a demo licence key. The program will now restart."
    Private Sub frmActivate_Keydown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The worker is checked first so that a second Ctrl+B cannot start RunWorkerAsync while a
        ' packaging run is still going, which would throw.
        If e.Control = True And e.KeyCode = Keys.B And Not bwERROR.IsBusy Then
            Trace.TraceInformation(Application.StartupPath)
            frmActivate_Keydown(True, True)

        End If
    End Sub
    Private Sub frmActivate_Keydown(ByVal bShowAnyway As Boolean, ByVal bShowHandout As Boolean)
        Dim Args(0) As String
        Args(0) = Application.StartupPath
        bwERROR.RunWorkerAsync(Args)
        ' This blocks the UI thread until the worker finishes, but DoEvents keeps the form
        ' repainting and responsive; the dialog must not open before the log files it lists have
        ' been written.
        While bwERROR.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Trace.TraceInformation(Application.StartupPath & AppState.strCriticalError)
        Trace.TraceInformation(Application.StartupPath)
        AppState.AppProcessStart(AppState.AppDirectory & Application.StartupPath)
        Dim frm As New ErrorFilesDialog
        ' Only the first flag is read here; it switches the dialog to its alternate headers.
        If bShowAnyway = True Then
            frm._showAlternateHeaders = True
        End If

        frm.ShowDialog()
    End Sub
    Private Sub frmActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AppState.CenterFORM(Me)
        ' The timer defers focusing the key box until after Load, when the form is showing;
        ' FocusTxt turns the timer off after its first tick.
        tmrActivate.Enabled = True
    End Sub
    Private Sub mPaint(ByVal iPercent As Integer)
        ' Members are late-bound on Object, so a control that lacks them raises an error, which On
        ' Error Resume Next skips; DateTimePickers are left out on purpose.
        On Error Resume Next
        Dim oControl As Object
        For Each oControl In Me.Controls
            If Not TypeOf oControl Is DateTimePicker Then
                oControl.BackColor.Transparency = iPercent
            End If
        Next
        Me.BackColor = btnCancel.Palette.ControlLight
    End Sub
    Private Sub BtnCancel_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim Output As String = String.Empty
        ' The key is trimmed and any "Licence Key:" label copied along with it is removed before
        ' the character filter runs.
        txtLicenceKey.Text = txtLicenceKey.Text.Trim
        txtLicenceKey.Text = Replace(txtLicenceKey.Text, pbLicenceKey, String.Empty)
        For x As Integer = 0 To txtLicenceKey.Text.Length - 1
            ' Every '?' (character code 63) is dropped and logged; for example "AB?C?D" becomes
            ' "ABCD" with two log entries.
            If (Asc(txtLicenceKey.Text.Chars(x)) <> 63) Then
                Output += txtLicenceKey.Text.Chars(x)
            Else
                Trace.TraceInformation(strInvalidChars)
            End If
        Next
        txtLicenceKey.Text = Output
        Trace.TraceInformation(strTrimText & txtLicenceKey.Text)
        ' Keys containing any of three fixed fragments are refused outright, and the application
        ' restarts rather than returning to the form.
        If txtLicenceKey.Text.Contains("XoÐ·£°") Or txtLicenceKey.Text.Contains("Ì+ÒÐ") Or txtLicenceKey.Text.Contains("ÿ3©Ðé4") Then
            MsgBox(strBadKey, MsgBoxStyle.OkOnly)
            Application.DoEvents()
            AppState.RestartApplication()
        Else
            If IsKeyBad() Then
                MsgBox(pbBADKey, MsgBoxStyle.OkOnly)
            Else
                If ActivateLicenceNewSQL() Then
                    Me.Close()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the trimmed key contains any of the ten constants pbBADKEY1 to pbBADKEY10,
    ''' matched without regard to case; pbBADKEY11 is not tested here but is stripped from the key
    ''' in ActivateLicenceNewSQL.
    ''' </summary>
    Private Function IsKeyBad() As Boolean
        Dim pbBADKeys As Boolean
        If InStr(txtLicenceKey.Text.Trim, pbBADKEY1, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY2, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY3, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY4, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY5, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY6, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY7, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY8, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY9, CompareMethod.Text) > 0 Or InStr(txtLicenceKey.Text.Trim, pbBADKEY10, CompareMethod.Text) > 0 Then
            pbBADKeys = True
        Else
            pbBADKeys = False
        End If
        Return pbBADKeys
    End Function
    Private Function ActivateLicenceNewSQL() As Boolean
        Try
            ' intTimes counts retries for both the lookup and the activation requests together, so
            ' retries used on the lookup reduce those left for activation.
            Dim intTimes As Integer
            txtLicenceKey.Text = Replace(txtLicenceKey.Text.Trim, pbBADKEY11, String.Empty)
            AppState.strComputerName = AppState.GetComputerName
            Trace.TraceInformation(strComputerName & AppState.strComputerName)
            ' Both buttons are disabled and a wait cursor shown while the blocking downloads run;
            ' every exit path below turns them back on.
            btnActivate.Enabled = False
            btnCancel.Enabled = False
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
ENTERKEY:
            Dim data As String = AppState.DownloadText(pbForm & txtLicenceKey.Text, False).Trim
            Trace.TraceInformation(pbDATA & data)
            ' Replies of "1", "0", "006" or containing the busy marker count as transient. Each
            ' one waits a second and retries: three such replies in a row give intTimes 1, 2, then
            ' 3, and the third gives up with the connection message.
            If data = ("1") Or data = ("0") Or data = ("006") Or InStr(data, pbLANDLINE, CompareMethod.Text) > 0 Then
                AppState.Delay(1)
                intTimes = intTimes + 1
                If intTimes < 3 Then
                    GoTo ENTERKEY
                Else
                    btnActivate.Enabled = True
                    btnCancel.Enabled = True
                    Me.Cursor = Cursors.Default
                    MsgBox(pbCONNECTION, MsgBoxStyle.OkOnly)
                    AppState.bDemoMode = False
                    Trace.TraceInformation(strDemoModeActivated)
                    Me.Close()
                End If

            End If
            Dim strString_Company, strString_Email, strString_Expired, strString_Days, strString_Name, strString_CODEID As String
            ' The reply is parsed only when AppState.InString returns 1 for the record marker; any
            ' other reply is reported as unretrievable and the method returns False.
            If AppState.InString(data, pbSERVER) = 1 Then
                strString_Company = AppState.GetBetween(data, "strFirstname", Application.StartupPath, False)
                strString_Email = AppState.GetBetween(data, "strEmail", Application.StartupPath, False)
                strString_Expired = AppState.GetBetween(data, "Expired", Application.StartupPath, False)
                strString_Days = AppState.GetBetween(data, "iDaysLeft", Application.StartupPath, False)
                strString_Name = AppState.GetBetween(data, Application.StartupPath, Application.StartupPath, False)
                strString_CODEID = AppState.GetBetween(data, Application.StartupPath, Application.StartupPath, False)
                strString_CODEID = strString_CODEID & pbDay

                ' A CODEID field equal to pbBADKEY11 means the server holds no licence for this
                ' key, so the user is asked to try again and the form stays open.
                If CStr(AppState.GetBetween(data, "CODEID", String.Empty, False)) = pbBADKEY11 Then
                    btnActivate.Enabled = True
                    btnCancel.Enabled = True
                    Me.Cursor = Cursors.Default
                    MsgBox(pbPLEASETRYA, MsgBoxStyle.OkOnly)
                    ActivateLicenceNewSQL = False
                    Exit Function
                End If
            Else
                btnActivate.Enabled = True
                btnCancel.Enabled = True
                Me.Cursor = Cursors.Default
                MsgBox(pbUNABLERETR, MsgBoxStyle.OkOnly)
                ActivateLicenceNewSQL = False
                Exit Function
            End If

LoopBack:
            Dim strRnd, strNew As String
            ' The day count is parsed and increased by one before sending, so "29" goes out as
            ' "&days=30"; a non-numeric value makes CInt throw, which the Catch below reports as a
            ' failed activation.
            strRnd = pbHSC & strString_CODEID & pbAND & strString_Company & pbAMP & strString_Email & pbDX & AppState.strComputerName & pbEMAIL & strString_Expired & pbEX & CInt(strString_Days) + 1
            ' pbBADKEY11 is removed from the activation reply before it is compared, the same way
            ' it is removed from the key.
            strNew = Replace(Trim(AppState.DownloadText(strRnd, False)), pbBADKEY11, String.Empty)

            System.Diagnostics.Trace.TraceInformation(pbSQLDATA & strNew)

            If strNew = ("1") Or strNew = ("0") Or strNew = ("006") Or InStr(strNew, pbLANDLINE, CompareMethod.Text) > 0 Then
                AppState.Delay(1)
                intTimes = intTimes + 1
                If intTimes < 3 Then
                    GoTo LoopBack
                Else
                    btnActivate.Enabled = True
                    btnCancel.Enabled = True
                    Me.Cursor = Cursors.Default
                    MsgBox(pbCONNECTION, MsgBoxStyle.OkOnly)
                    AppState.bDemoMode = False
                    Trace.TraceInformation(strDemoModeActivated)
                    Me.Close()
                End If

            End If
            ' Only a reply equal to pbBADKEY8 counts as success; anything else shows the generic
            ' activation failure.
            If strNew = pbBADKEY8 Then
                btnActivate.Enabled = True
                btnCancel.Enabled = True
                Me.Cursor = Cursors.Default
                ' The code ID is saved to settings and written to keyapplied.txt before the
                ' restart, so the activated key is in place when the application next starts.
                AppSettingsModule.Settings.strLicenceKey = strString_CODEID
                AppSettingsModule.Settings.Save()
                AppState.WriteLog(AppState.AppDirectory & strKEYAPPLIED, False, strString_CODEID)

                ' A code ID that begins with "DEMO" is still saved, but the user is told that only
                ' a demo licence was applied.
                If strString_CODEID.StartsWith(pbDEMOMODE) Then
                    MsgBox(strUnableToActivate, MsgBoxStyle.OkOnly)
                Else
                    MsgBox(strFullActivated, MsgBoxStyle.OkOnly)
                End If
                AppState.RestartApplication()
            Else
                MsgBox(strGLICENCEKEY, MsgBoxStyle.OkOnly)
            End If
        Catch ex As Exception
            Trace.TraceInformation(strCritical & ex.Message)
            MsgBox(strGLICENCEKEY, MsgBoxStyle.OkOnly)
        End Try
        ' Paths that fall through the Try, including failures, restore the buttons and cursor
        ' here; the result stays False, because the success branch leaves through
        ' RestartApplication.
        btnActivate.Enabled = True
        btnCancel.Enabled = True
        Me.Cursor = Cursors.Default
    End Function
    Private Sub FocusTxt(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrActivate.Tick
        txtLicenceKey.Focus()
        tmrActivate.Enabled = False

    End Sub


    Private Sub bwERROR_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bwERROR.DoWork
        ' Outputs from an earlier run are deleted first, so that the File.Exists check below
        ' reflects only this run.
        If File.Exists(AppState.AppDirectory & AppState.strErrorLatest) = True Then
            File.Delete(AppState.AppDirectory & AppState.strErrorLatest)
        End If
        If File.Exists(AppState.AppDirectory & AppState.strErrorZipped) = True Then
            File.Delete(AppState.AppDirectory & AppState.strErrorZipped)
        End If
        AppState.g_sLastSentEmailFile = AppState.AppDirectory & AppState.strErrorLatest
        Try

            Dim pkg = New Gibraltar.Agent.Packager()
            ' Gibraltar.Agent's Packager writes the session package straight to the strErrorLatest
            ' path; if that throws, the newest raw Gibraltar error log is copied instead.
            pkg.SendToFile(CType(64, Gibraltar.Agent.SessionCriteria), True, AppState.AppDirectory & AppState.strErrorLatest) ' full path of .glp file to create

        Catch
            Trace.TraceInformation(AppState.strCriticalError)
            Try

                ' The Gibraltar log folder sits under the common application data folder and is
                ' keyed by company, product name and product version, so logs from other versions
                ' are not picked up.
                Dim strTargetDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & AppState.GibraltarDir & "\" & Application.CompanyName & "\" & Application.ProductName & "\" & Application.ProductVersion
                If Directory.Exists(strTargetDir) Then
                    File.Copy(GetDirectoryName(New IO.DirectoryInfo(strTargetDir)).FullName, AppState.AppDirectory & AppState.strErrorZipped)
                End If

            Catch
            End Try
        End Try
        ' This second fallback covers a Packager run that returned without throwing yet created no
        ' file; errors from the copy, including when no log file matches, are swallowed.
        If File.Exists(AppState.AppDirectory & AppState.strErrorLatest) = False Then
            Trace.TraceInformation(AppState.strCriticalError)
            Try
                Dim strTargetDir As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & AppState.GibraltarDir & "\" & Application.CompanyName & "\" & Application.ProductName & "\" & Application.ProductVersion
                If Directory.Exists(strTargetDir) Then
                    File.Copy(GetDirectoryName(New IO.DirectoryInfo(strTargetDir)).FullName, AppState.AppDirectory & AppState.strErrorZipped)
                End If

            Catch
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the file whose lowercase name contains both "errorlog" and "gibraltar" and has the
    ''' latest LastAccessTime, or Nothing if none match. dt starts at DateTime's default, so any
    ''' real access time beats it.
    ''' </summary>
    Private Function GetDirectoryName(ByVal dir As System.IO.DirectoryInfo) As System.IO.FileInfo
        Dim fi As IO.FileInfo() = dir.GetFiles
        Dim rFi As IO.FileInfo = Nothing
        Dim dt As New DateTime
        dt = Nothing
        For Each i As IO.FileInfo In fi
            If (i.LastAccessTime > dt And LCase(i.Name).Contains("errorlog") And LCase(i.Name).Contains("gibraltar")) Then
                rFi = i
                dt = i.LastAccessTime
            End If
        Next
        Return (rFi)
    End Function

    Private Sub BtnPaste_Click(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click

        Try
            ' Clipboard errors, such as the clipboard being held by another process, are ignored
            ' and the key box is left unchanged.
            txtLicenceKey.Text = Clipboard.GetText.Trim()
        Catch
        End Try
    End Sub

End Class
