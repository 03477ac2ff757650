Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Threading
Imports System.Web
Imports HtmlAgilityPack
Imports QlmLicenseLib
Imports System.Xml.XPath
Imports Microsoft.Win32
Imports EO.Internal
Imports EO.WebBrowser
Imports Gibraltar
Imports Nevron.UI.WinForm.Controls

Partial Public Class MainForm

    ''' <summary>
    ''' Declares the Win32 PostMessageA entry point for posting a message to a window's queue
    ''' without waiting for it to be handled. ExactSpelling keeps the ANSI name as written, and
    ''' SetLastError lets Marshal.GetLastWin32Error report why a call failed.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("user32", entrypoint:="PostMessageA", _
  SetLastError:=True, CharSet:=System.Runtime.InteropServices.CharSet.Ansi, _
  ExactSpelling:=True)> _
    Private Shared Function PostMessageA(ByVal hwnd As IntPtr, _
  ByVal wMsg As Integer, ByVal wParam As IntPtr, _
  ByVal lParam As IntPtr) As Integer
    End Function

    ''' <summary>
    ''' Logs browser state, restarts the watchdog and shows the error files dialog.
    ''' </summary>
    ''' <param name="bln_ResumingFromBreak">True to show alternate headers in the dialog</param>
    ''' <param name="blnStartThread">True to start the main thread pump worker</param>
    ''' <remarks></remarks>
    Private Sub CaptureStateAndShowErrorFiles(bln_ResumingFromBreak As Boolean, blnStartThread As Boolean)


        ' Records browser and status details in the trace log before the bwERROR worker is
        ' restarted and the dialog opens, so the log shows the state at that point.
        Trace.TraceInformation(Resources.UiStrings.TraceLoadStatus() & _loadStatus)

        ' The wait cursor stays up through the blocking worker waits below and is reset just
        ' before the dialog is shown.
        Me.Cursor = Cursors.WaitCursor

        Dim actionError As String

        ' If evaluating the script throws, for example while the page is still loading, a fixed
        ' failure text is logged instead, so the rest of this method still runs.
        Try
            actionError = _mainBrowser.EvalScript(Resources.UiStrings.ErrorScript(), False)
        Catch ex As Exception
            actionError = Resources.UiStrings.ErrorScriptFailed()
        End Try

        '// latest action and status error

        Trace.TraceInformation(Resources.UiStrings.TraceActionError() & actionError)

        '// log full url after loading main webpage.
        Try
            ' Url.ToString throws when no URL is loaded yet; the catch logs a fallback line so
            ' tracing carries on.
            Trace.TraceInformation(Resources.UiStrings.TraceMainUrl() & _mainBrowser.Url.ToString)
        Catch
            Trace.TraceInformation(Resources.UiStrings.TraceMainUrlFailed())
        End Try

        ' One Try covers all four traces, so the first one that throws skips the rest and only the
        ' single failure line is logged.
        Try

            Trace.TraceInformation(Resources.UiStrings.TraceLastStatus() & _lastResponse)

            Trace.TraceInformation(Resources.UiStrings.TraceMainScriptResult() & _
                                   _mainBrowser.EvalScript(Resources.UiStrings.MainScript(), False))

            Trace.TraceInformation(Resources.UiStrings.TraceSecondaryScriptResult() & _secondaryBrowser.EvalScript(Resources.UiStrings.ErrorScript(), False))

            Trace.TraceInformation(Resources.UiStrings.TraceSecondaryUrl() & _secondaryBrowser.Url.ToString)

        Catch
            Trace.TraceInformation(Resources.UiStrings.TraceBrowserStateFailed())

        End Try


        ' start the main thread pump worker
        If blnStartThread Then
            ' RunWorkerAsync throws InvalidOperationException if bwPauseMainThread is already
            ' busy, so blnStartThread should be False whenever the pump worker may still be
            ' running.
            bwPauseMainThread.RunWorkerAsync()
        End If

        '///// kill watchdog if not already, run watchdog /////
        If bwERROR.IsBusy = True Then
            ' CancelAsync only sets CancellationPending. The worker stops only if bwERROR supports
            ' cancellation and its DoWork checks that flag.
            bwERROR.CancelAsync()
        End If
        ' IsBusy turns False only after the completion is posted back to this UI thread.
        ' Application.DoEvents processes that message; a plain wait loop here would never end. The
        ' 10 ms sleep keeps the loop from spinning the CPU.
        Do Until bwERROR.IsBusy = False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        ' The one-element string array reaches bwERROR's DoWork handler as e.Argument.
        Dim arrStringArray(0) As String
        arrStringArray(0) = Resources.UiStrings.WatchdogStartArgument()
        bwERROR.RunWorkerAsync(arrStringArray)
        ' Waits until this new run of bwERROR has finished, so the whole run completes, with
        ' messages still pumped, before the cursor is reset and the dialog opens.
        Do Until bwERROR.IsBusy = False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Me.Cursor = Cursors.Default

        ' show the error files dialog
        Trace.TraceInformation(Resources.UiStrings.TraceOpeningErrorFilesDialog())


        ' Writes a log entry marked with AppState.LogPrefix just before the modal dialog appears.
        AppState.WriteLog(AppState.LogPrefix & Resources.UiStrings.StartUiLogEntry())
        Dim frm As ErrorFilesDialog = New ErrorFilesDialog
        ' Only a resumed run sets the dialog's alternate-header flag; otherwise the dialog keeps
        ' its default.
        If bln_ResumingFromBreak Then
            frm._showAlternateHeaders = True
        End If

        ' ShowDialog is modal, so this method returns only after the user closes the dialog.
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub SendErrorReportToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SendErrorReportToolStripMenuItem.Click
        CaptureStateAndShowErrorFiles(True, False)
    End Sub

    ''' <summary>
    ''' Method for Invoking Form Invokes if necessary
    ''' </summary>
    ''' <param name="meth">Method to invoke</param>
    ''' <param name="DoEvents">notify if must exist</param>
    ''' <remarks></remarks>
    Public Sub InvokeOnUi(meth As MethodInvoker, Optional ByVal DoEvents As Boolean = True)
        ' Runs meth when DoEvents is True or at least one form is open. The first open form is the
        ' target whose thread runs the delegate.
        If DoEvents OrElse System.Windows.Forms.Application.OpenForms.Count <> 0 Then
            Dim frm As Form = System.Windows.Forms.Application.OpenForms(0)

            ' From a worker thread, Invoke runs meth on the form's UI thread and blocks the caller
            ' until meth returns. On the UI thread itself, meth is called directly.
            If frm.InvokeRequired Then
                frm.Invoke(meth)
            Else
                meth.Invoke()
            End If
            ' Clears only the local reference; the form itself stays open.
            frm = Nothing
        End If
    End Sub

    ' -------------------------- Background Worker Section -------------------------

    ''' <summary>
    ''' Keeps the UI thread pumping messages
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RunUiPump(ByVal sender As System.Object, _
                          ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwPauseMainThread.DoWork
        ' DoWork runs on a pool thread, but this hands PumpMessages to the UI thread through
        ' Invoke. The worker thread stays blocked inside Invoke for as long as PumpMessages runs.
        InvokeOnUi(AddressOf PumpMessages)
    End Sub


    ''' <summary>
    ''' Loops while the bwERROR watchdog runs: it sleeps 10 ms, then processes queued window
    ''' messages, so the window keeps repainting and responding while this runs.
    ''' </summary>
    Private Sub PumpMessages()
        Do

            Thread.Sleep(10)
            System.Windows.Forms.Application.DoEvents()

        Loop While bwERROR.IsBusy
    End Sub

    Private Sub OnExitClicked(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

#Region "Initial Operations"


    Private Sub OnFormLoad(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Initial operations vbrowse that must be placed here to run on GUI thread.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ApplyLayoutAndFilters()

        ' These five traces record banner, header and navigation pane positions before any change.
        ' The matching traces after the header move allow a before-and-after comparison.
        Trace.TraceInformation(Resources.UiStrings.TraceStartApplication())
        Trace.TraceInformation(Resources.UiStrings.TraceBannerHeight() & picBanner.Height)
        Trace.TraceInformation(Resources.UiStrings.TraceMainHeaderTop() & pnlMainHeader.Top)
        Trace.TraceInformation(Resources.UiStrings.TraceHeader2Top() & pnlHeader2.Top)
        Trace.TraceInformation(Resources.UiStrings.TraceNavigationTop() & NNavigationPane1.Top & Resources.UiStrings.Comma() & NNavigationPane1.Height)
        ' Opens the current user's key read-only. OpenSubKey returns Nothing when the key is
        ' missing, and the GetValue below then throws.
        Dim tumbleNinjaKey = My.Computer.Registry.CurrentUser.OpenSubKey(Resources.UiStrings.RegSoftwarePath(), False)

        'read registery for value to suit setting
        Trace.TraceInformation(Resources.UiStrings.TraceReadScaling())
        Dim strScaling As String
        Try
            ' A missing key or a read failure falls into the catch, which uses 96. The value is
            ' only traced; none of the layout math below reads it.
            strScaling = tumbleNinjaKey.GetValue(Resources.UiStrings.RegValueScaling())
            tumbleNinjaKey.Close()
        Catch
            Trace.TraceInformation(Resources.UiStrings.TraceReadScalingFailed())
            strScaling = 96
        End Try
        Trace.TraceInformation(Resources.UiStrings.TraceFoundScaling() & strScaling)

        ' Both factors are fixed at 1 here, whatever value was read from the registry.
        _dpiScaleX = 1
        _dpiScaleY = 1
        ' 125% zoom gives a 1.25 scaling factor
        Trace.TraceInformation(Resources.UiStrings.TraceScalingFactors() & _dpiScaleX & Resources.UiStrings.Comma() & _dpiScaleY)

        Trace.TraceInformation(Resources.UiStrings.TraceSplitterDistance() & SplitContainer1.SplitterDistance)
        If _dpiScaleY = 1.25 Then
            ' move navigation pane and header 2 up
            NNavigationPane1.Top = NNavigationPane1.Top - 45
            pnlHeader2.Top = pnlHeader2.Top - 40
            lblSettingsHeader.Left = lblHeader.Left - 150
        End If
        Trace.TraceInformation(Resources.UiStrings.TraceNavigationTopAdjusted() & NNavigationPane1.Top & Resources.UiStrings.Comma() & NNavigationPane1.Height)

        ' Resets the progress bar to the not-logged-in text with a value of 0. The same reset is
        ' repeated after the panels are reparented.
        NProgressBar1.Properties.Text = Resources.UiStrings.NotLoggedInStatus()

        NProgressBar1.Properties.Value = 0
        ' place main header below the banner

        pnlMainHeader.Top = picBanner.Height

        ' Traces the positions again after the main header is moved to sit directly below the
        ' banner.
        Trace.TraceInformation(Resources.UiStrings.TraceBannerHeight() & picBanner.Height)
        Trace.TraceInformation(Resources.UiStrings.TraceMainHeaderTop() & pnlMainHeader.Top)
        Trace.TraceInformation(Resources.UiStrings.TraceHeader2Top() & pnlHeader2.Top)
        Trace.TraceInformation(Resources.UiStrings.TraceNavigationTop() & NNavigationPane1.Top & Resources.UiStrings.Comma() & NNavigationPane1.Height)

        ' put child panels in bottom panel
        pnlAutoBlog.Parent = pnlBottom
        ' Reparenting makes every feature panel a child of pnlBottom. Their Dock and position are
        ' then relative to pnlBottom, not to their earlier containers.
        pnlAutoFollow.Parent = pnlBottom
        pnlAutoUnfollow.Parent = pnlBottom
        pnlAutoLike.Parent = pnlBottom
        pnlAutoMessage.Parent = pnlBottom
        pnlAutoReblog.Parent = pnlBottom
        pnlLogin.Parent = pnlBottom
        pnlAutoComment.Parent = pnlBottom
        pnlMultiAction.Parent = pnlBottom
        pnlScraper.Parent = pnlBottom
        NProgressBar1.Properties.Text = Resources.UiStrings.NotLoggedInStatus()

        NProgressBar1.Properties.Value = 0


        ' Extend children panels

        pnlAutoBlog.Dock = DockStyle.Fill
        ' With DockStyle.Fill, each panel takes pnlBottom's full client area, so all ten panels
        ' overlap in the same space.
        pnlAutoFollow.Dock = DockStyle.Fill
        pnlAutoUnfollow.Dock = DockStyle.Fill
        pnlAutoLike.Dock = DockStyle.Fill
        pnlAutoMessage.Dock = DockStyle.Fill
        pnlAutoReblog.Dock = DockStyle.Fill
        pnlLogin.Dock = DockStyle.Fill
        pnlAutoComment.Dock = DockStyle.Fill
        pnlMultiAction.Dock = DockStyle.Fill
        pnlScraper.Dock = DockStyle.Fill

        ' BEGIN Initialization code = on UI thread.


        Trace.TraceInformation(Resources.UiStrings.TraceInitializeContent())

        ' remove all bands from navigationpane1
        NNavigationPane1.Controls.Remove(bandAutoBlog)
        ' Every band is removed first so the re-adds below set their order, because Controls.Add
        ' appends. bandAutoBlog is removed but never added back, so it drops out of the pane.
        NNavigationPane1.Controls.Remove(bandAutoReblog)
        NNavigationPane1.Controls.Remove(bandAutoMessage)
        NNavigationPane1.Controls.Remove(bandAutoFollow)

        NNavigationPane1.Controls.Remove(bandAutoLike)
        NNavigationPane1.Controls.Remove(bandUnfollow)

        NNavigationPane1.Controls.Remove(bandAutoComment)
        NNavigationPane1.Controls.Remove(bandMultiAction)
        NNavigationPane1.Controls.Remove(bandScraper)

        ' add only bands that are active
        NNavigationPane1.Controls.Add(bandAutoFollow)
        ' The bands appear in this order: follow, unfollow, like, message, reblog, comment,
        ' multi-action, scraper.
        NNavigationPane1.Controls.Add(bandUnfollow)
        NNavigationPane1.Controls.Add(bandAutoLike)
        NNavigationPane1.Controls.Add(bandAutoMessage)
        NNavigationPane1.Controls.Add(bandAutoReblog)

        NNavigationPane1.Controls.Add(bandAutoComment)
        NNavigationPane1.Controls.Add(bandMultiAction)
        NNavigationPane1.Controls.Add(bandScraper)

        ' Mimic resize to enabled features only.

        ' set top of header 2 to bottom of nnavigationpane1 less its minimum client height
        If AppState.License.QlmLicenseObject.IsFeatureEnabledEx(0, 1) Then
            ' With the licence feature enabled, header 2 sits at the pane's bottom edge minus its
            ' minimum client height. For example, Top 100, Height 400 and MinClientSize.Height 150
            ' give 350.
            pnlHeader2.Top = (NNavigationPane1.Top + NNavigationPane1.Height) - (NNavigationPane1.MinClientSize.Height)
        Else
            ' Without the feature, header 2 is raised by two more button heights. With the numbers
            ' above and a ButtonSize.Height of 32, it goes to 350 - 64 = 286.
            pnlHeader2.Top = (NNavigationPane1.Top + NNavigationPane1.Height) - (NNavigationPane1.MinClientSize.Height) - (NNavigationPane1.ButtonSize.Height * 2)
        End If

        ' The bottom panel starts right under header 2, so its Top follows whichever licence
        ' branch ran.
        pnlBottom.Top = pnlHeader2.Top + pnlHeader2.Height

        ' Sets the window width to the splitter position plus 12 pixels; a SplitterDistance of 300
        ' gives a width of 312.
        Me.Width = SplitContainer1.SplitterDistance + 12
        ' Handles right click tag gathering (tags) for follow (tags).
        For intCount2 = 0 To cboFollowGatherFrom.Items.Count - 1
        Next

        ' Handles right click tag gathering (tags) for messagee message users from (tags).
        For intCount2 = 0 To cboMessageGatherFrom.Items.Count - 1
            ' Removes only the first item starting with the prefix. Exit For is needed because
            ' RemoveAt shifts later items down, while the loop's upper bound was fixed at the
            ' starting count, so going on could index past the end.
            If cboMessageGatherFrom.Items(intCount2).ToString.StartsWith(Resources.UiStrings.MessageHttpPrefix()) Then
                cboMessageGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next

        ' Handles right click tag gathering (name) for messagee message users from (name).
        For intCount2 = 0 To cboMessageGatherFrom.Items.Count - 1
            ' Same first-match removal, here for items starting with the second prefix.
            If cboMessageGatherFrom.Items(intCount2).ToString.StartsWith(Resources.UiStrings.MessageWwwPrefix()) Then
                cboMessageGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next

        ' Handles right click tag gathering (tag) for like messages from (tags).
        For intCount2 = 0 To cboLikeGatherFrom.Items.Count - 1
            ' Unlike the message list, these lists are compared for exact equality with the
            ' following option, not by prefix.
            If cboLikeGatherFrom.Items(intCount2).ToString() = Resources.UiStrings.FollowingOption() Then
                cboLikeGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next

        ' Handles right click tag gathering (tag) for comment messages from (tags).
        For intCount2 = 0 To cboCommentGatherFrom.Items.Count - 1
            ' Removes the first exact match of the following option from the comment sources.
            If cboCommentGatherFrom.Items(intCount2).ToString() = Resources.UiStrings.FollowingOption() Then
                cboCommentGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next

        ' Handles right click tag gathering (tag) for reblog messages from (tags).
        For intCount2 = 0 To cboReblogGatherFrom.Items.Count - 1
            ' Removes the first exact match of the following option from the reblog sources.
            If cboReblogGatherFrom.Items(intCount2).ToString = Resources.UiStrings.FollowingOption() Then
                cboReblogGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next
        For intCount2 = 0 To cboScrapeGatherFrom.Items.Count - 1
            ' Removes the first exact match of the following option from the scrape sources.
            If cboScrapeGatherFrom.Items(intCount2).ToString = Resources.UiStrings.FollowingOption() Then
                cboScrapeGatherFrom.Items.RemoveAt(intCount2)
                Exit For
            End If
        Next

        'add liked by tags option to all following option

        cboMessageGatherFrom.Items.Add(Resources.UiStrings.LikedByOption())
        ' Items.Add appends, so the liked-by option lands at the end of each list.
        cboFollowGatherFrom.Items.Add(Resources.UiStrings.LikedByOption())
        cboCommentGatherFrom.Items.Add(Resources.UiStrings.LikedByOption())

        ' tracelog locations and dimensions of all UI elements

        Trace.TraceInformation(Resources.UiStrings.TraceNavigationTopFinal() & NNavigationPane1.Top & Resources.UiStrings.Comma() & NNavigationPane1.Height)
        ' Final width trace; it should equal SplitterDistance + 12 from the step above.
        Trace.TraceInformation(Resources.UiStrings.TraceWindowWidth() & Me.Width)
        Trace.TraceInformation(Resources.UiStrings.TraceInitializeContentEnd())
    End Sub

#End Region

    ' Sub sets a /clears the dark color for buttons
    Private Sub ApplyButtonPalette(Target As NButton, NotSelected As Boolean)

        ' With NotSelected True, the target takes btnSelectMessages' current ControlDark, so
        ' unselected buttons match it. Otherwise a fixed RGB colour marks the selection.
        If NotSelected = True Then
            Target.Palette.ControlDark = btnSelectMessages.Palette.ControlDark
        Else
            Target.Palette.ControlDark = Color.FromArgb(117, 23, 23)
        End If


    End Sub

End Class

Partial Class MainForm
    Inherits System.Windows.Forms.Form

End Class
