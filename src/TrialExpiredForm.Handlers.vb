Imports Gibraltar.Agent
Imports System.IO
Imports Resources

Partial Public Class TrialExpiredForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' And does not short-circuit, so every operand is evaluated. Alt+F4 resets the trial timer
    ''' only when ExitOnClose is set. Ctrl+B packages logs and shows the report dialog.
    ''' </summary>
    Private Sub OnFormKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If ExitOnClose And e.Alt And e.KeyCode = Keys.F4 Then
            AppState.ResetTrialTimer()
        End If

        If e.Control And e.KeyCode = Keys.B Then
            Trace.TraceInformation(UiStrings.ErrorReportShortcutLog())
            SendErrorReportAndShow(True, True)
        End If
    End Sub


    ''' <summary>
    ''' Starts the worker with one argument and pumps messages every 10 ms until it stops. Only then
    ''' does it open the report file and show the dialog, so both run after packaging has finished.
    ''' blnShowDialog only switches on alternate headers; the dialog is shown modally either way.
    ''' </summary>
    Private Sub SendErrorReportAndShow(ByVal blnShowDialog As Boolean, ByVal blnIsError As Boolean)
        Dim objArgs(0) As String
        objArgs(0) = UiStrings.ErrorReportWorkerArgument()
        Me.bwERROR.RunWorkerAsync(objArgs)

        Do While Me.bwERROR.IsBusy
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop

        Trace.TraceInformation(UiStrings.ErrorUrlLogPrefix() & CStr(AppState.ErrorURL))
        Trace.TraceInformation(UiStrings.OpeningErrorReportLog())

        Call AppState.AppProcessStart(AppState.AppDirectory & UiStrings.ErrorReportFileName())

        Dim objReportForm As New ErrorFilesDialog

        If blnShowDialog Then
            objReportForm._showAlternateHeaders = True
        End If

        objReportForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' When the form must exit on close and no licence is active, it swaps in the expired heading
    ''' and details. It doubles lblLine2's height so the longer text fits.
    ''' </summary>
    Private Sub RefreshTrialState(ByVal sender As Object, ByVal e As System.EventArgs)
        Trace.TraceInformation(UiStrings.TrialFormLoadLogPrefix() & ExitOnClose)

        Call AppState.CenterForm(Me)
        If ExitOnClose And Not IsActivated Then
            Me.lblLine1.Text = UiStrings.TrialExpiredHeading()
            Me.lblLine2.Height *= 2
            Me.lblLine2.Text = UiStrings.TrialExpiredDetails()
            Me.btnContinueTrial.Text = UiStrings.ContinueButtonText()
        End If
    End Sub

    ''' <summary>
    ''' With ExitOnClose set, the button resets the trial timer and leaves this form open. Otherwise
    ''' it just closes the form.
    ''' </summary>
    Private Sub OnExitButtonClick(sender As System.Object, e As System.EventArgs)
        Trace.TraceInformation(UiStrings.ExitClickedLog())
        If ExitOnClose Then
            Trace.TraceInformation(UiStrings.ResettingTrialLog())
            AppState.ResetTrialTimer()
        Else
            Trace.TraceInformation(UiStrings.ClosingTrialFormLog())
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' The activation dialog is modal. Only when its IsLicenceChecked is true does this form mark
    ''' the trial as running and close; a cancelled or failed activation leaves it up.
    ''' </summary>
    Private Sub OnActivateClick(sender As System.Object, e As System.EventArgs)
        Trace.TraceInformation(UiStrings.ActivateClickedLog())
        Dim objActivateLicense = New ActivationForm()
        objActivateLicense.ShowDialog()
        Trace.TraceInformation(UiStrings.ActivationResultLogPrefix() & objActivateLicense.IsLicenceChecked)
        If objActivateLicense.IsLicenceChecked Then
            IsTrialRunning = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stale package and last-log copies are deleted first, so the existence check after packaging
    ''' reflects only this run. If the Gibraltar Packager throws, the newest file in the shared log
    ''' folder is copied instead.
    ''' </summary>
    Private Sub PackageLogsInBackground(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs)
        If File.Exists(AppState.AppDirectory & UiStrings.SessionPackageFileName()) Then File.Delete(AppState.AppDirectory & UiStrings.SessionPackageFileName())
        If File.Exists(AppState.AppDirectory & UiStrings.LastLogFileName()) Then File.Delete(AppState.AppDirectory & UiStrings.LastLogFileName())

        AppState.g_sLastSentEmailFile = AppState.AppDirectory & UiStrings.SessionPackagePath()
        Try
            Dim objPackage As Packager
            objPackage = New Packager
            objPackage.SendToFile(SessionCriteria.ActiveSession, True, AppState.AppDirectory & UiStrings.SessionPackagePath())
        Catch ex As Exception
            Trace.TraceInformation(UiStrings.PackagingFailedLog())
            Try
                Dim strLogDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & UiStrings.LogFolderSubPath()
                If Directory.Exists(strLogDir) Then
                    ' Any failure of this fallback copy is discarded, so the worker ends without
                    ' raising.
                    File.Copy(FindMostRecentFile(New DirectoryInfo(strLogDir)).FullName, AppState.AppDirectory & UiStrings.LastLogFileName())
                End If
            Catch e1 As Exception
            End Try
        End Try

        ' Catches a SendToFile that returned without leaving a package. If the catch path already
        ' copied the log, File.Copy without overwrite throws here and the empty Catch keeps the
        ' first copy.
        If Not File.Exists(AppState.AppDirectory & UiStrings.SessionPackageFileName()) Then
            Trace.TraceInformation(UiStrings.PackagingFailedLog())
            Try
                Dim strLogDir As String = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & UiStrings.LogFolderSubPath()
                If Directory.Exists(strLogDir) Then
                    File.Copy(FindMostRecentFile(New DirectoryInfo(strLogDir)).FullName, AppState.AppDirectory & UiStrings.LastLogFileName())
                End If
            Catch e2 As Exception
            End Try
        End If
    End Sub
End Class
