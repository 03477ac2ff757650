Imports System.IO
Imports System.Threading
Imports System.Web
Imports Resources

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


#Region "Auto Blog"
    Private Sub StartBlogging()

        ' The run starts by locking the blog panel and its start button, then validates the post
        ' count from the form's text box.
        LockPanel(pnlAutoBlog, btnStartBlogging)

        ' The default value, text longer than 8 characters, or non-numeric text becomes 100. The
        ' length cap keeps the later Integer conversion within range, since 8 digits is at most
        ' 99,999,999.
        If txtBlogTotalPosts.Text = UiStrings.DefaultValue() Or Len(txtBlogTotalPosts.Text) > 8 Then
            txtBlogTotalPosts.Text = 100
        ElseIf Not IsNumeric(txtBlogTotalPosts.Text) Then
            txtBlogTotalPosts.Text = 100
        End If

        ' Held as a String but used numerically through implicit conversions as the progress
        ' maximum, the loop bound and the stop check.
        Dim TOTAL_ITEMS As String = CType(txtBlogTotalPosts.Text, Integer)
        Dim NUM_COMPLETE As Long = 0
        AppState.isKilled = False
        ' Starts before the first row, so PostBlog's first scan begins at row 0. PostBlog takes it
        ' ByRef, so each later call resumes after the row it last used.
        Dim queueRow As Integer = -1

        If AppState.isKilled = False Then
            AppState.isKilled = False
            Trace.TraceInformation(UiStrings.TraceStartBlogMode())
            NProgressBar1.Visible = True
            NProgressBar1.Properties.Value = 0
            NProgressBar1.Properties.Maximum = TOTAL_ITEMS
            NProgressBar1.Properties.Text = UiStrings.BlogProgressStart() & TOTAL_ITEMS & UiStrings.BlogProgressEnd()

            Trace.TraceInformation(UiStrings.TraceOpenBlogSchedule())

            ' Either the now keyword or a date-and-time string. It stays a String throughout and
            ' is parsed back with CDate each time an interval is added.
            Dim dteBlog As String
            If AppSettingsModule.Settings.radStartImmediately Then
                dteBlog = UiStrings.NowKeyword()
            Else
                dteBlog = AppSettingsModule.Settings.dteBlogFirstPostDate.Date & UiStrings.DateTimeSeparator() & AppSettingsModule.Settings.dteBlogFirstPostTime.TimeOfDay.ToString
            End If


            ' Makes at most TOTAL_ITEMS attempts. It also stops early when isKilled is set, for
            ' example by a blocked reply in PostBlog.
            For intPosts As Integer = 0 To TOTAL_ITEMS - 1
                If AppState.isKilled = True Then
                    Exit For
                End If
                NProgressBar1.Properties.Text = UiStrings.PostingProgressStart() & (NUM_COMPLETE + 1) & UiStrings.CountSeparator() & TOTAL_ITEMS

                Trace.TraceInformation(NProgressBar1.Properties.Text)

                PostBlog(queueRow, dteBlog)
                ' After a post sent as now, the schedule continues from the current clock, so the
                ' second post goes out one interval after the first was sent.
                If dteBlog = UiStrings.NowKeyword() Then
                    dteBlog = Now()
                End If
                ' Adds txtBlogInterval in the chosen unit. With Minutes and 60 and a first post at
                ' 09:00, later posts are scheduled at 10:00, 11:00 and so on.
                If AppSettingsModule.Settings.cboBlogIntervalTimescale = UiStrings.TimescaleSecond() Then
                    dteBlog = CDate(dteBlog).AddSeconds(CDbl(AppSettingsModule.Settings.txtBlogInterval))
                ElseIf AppSettingsModule.Settings.cboBlogIntervalTimescale = UiStrings.TimescaleMinute() Then
                    dteBlog = CDate(dteBlog).AddMinutes(CDbl(AppSettingsModule.Settings.txtBlogInterval))
                ElseIf AppSettingsModule.Settings.cboBlogIntervalTimescale = UiStrings.TimescaleHour() Then
                    dteBlog = CDate(dteBlog).AddHours(CDbl(AppSettingsModule.Settings.txtBlogInterval))
                ElseIf AppSettingsModule.Settings.cboBlogIntervalTimescale = UiStrings.TimescaleDay() Then
                    dteBlog = CDate(dteBlog).AddDays(CDbl(AppSettingsModule.Settings.txtBlogInterval))
                End If

                ' Only posts that were not skipped and not stopped count. The all-time counter is
                ' saved after each one, so the tally survives if the run ends midway.
                If AppState.isKilled = False And _itemSkipped = False Then
                    NUM_COMPLETE += 1
                    Try
                        NProgressBar1.Properties.Value = NUM_COMPLETE
                    Catch ex As Exception
                    End Try
                    AppSettingsModule.Settings.lngBlogsAllTime = CLng(AppSettingsModule.Settings.lngBlogsAllTime) + 1
                    AppSettingsModule.Settings.Save()
                End If
                ' Ends once the completed count reaches the total. Skipped items do not count, but
                ' the For bound still caps the number of attempts.
                If NUM_COMPLETE >= CType(TOTAL_ITEMS, Double) Then
                    Exit For
                End If
            Next
        End If

        ' The bar is forced to full whether the run completed or was stopped. Only the label text
        ' distinguishes the two outcomes.
        NProgressBar1.Properties.Value = NProgressBar1.Properties.Maximum
        If AppState.isKilled = False Then
            NProgressBar1.Properties.Text = UiStrings.BlogCompletedText()
        Else
            NProgressBar1.Properties.Text = UiStrings.BlogStoppedText()
        End If

    End Sub

    ''' <summary>
    ''' Finds the next queue row that has a body or a source, builds the post request for its type,
    ''' sends it through bwGeneral, and classifies the reply.
    ''' </summary>
    Private Sub PostBlog(ByRef queueRow As Integer, ByVal dteDate As String)

        Dim strTags, strState, strType As String
        Dim strQUEUE As String = UiStrings.EmptyText()
        Dim strQUEUE_URL As String = UiStrings.EmptyText()

        ' Worker argument: a request marker, the post URL and the encoded form body. bwGeneral
        ' receives all three together.
        Dim strQueueReblog(2) As String

        Trace.TraceInformation(UiStrings.TraceReadQueue())

        Dim count As Integer = DatabaseHelper.SelectInteger(UiStrings.QueueTable(), UiStrings.QueueBodyColumn(), UiStrings.EmptyText())

        ' Scans forward from the row after queueRow until a row has a body or a source, or the
        ' last row is reached. With a count of 5 and queueRow already 4, this loop does not run
        ' and the wrap-around scan below starts again from row 0.
        While strQUEUE = UiStrings.EmptyText() And strQUEUE_URL = UiStrings.EmptyText() And queueRow < count - 1
            queueRow += 1
            strQUEUE = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueBodyColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
            strQUEUE_URL = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueSourceColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
            strTags = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueTagsColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
            strState = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueStateColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
            strType = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueTypeColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
        End While


        ' Wraps to the start when the forward scan ended on the last row without content. Queue
        ' items are therefore reused in a cycle rather than running out.
        If strQUEUE = UiStrings.EmptyText() And strQUEUE_URL = UiStrings.EmptyText() And queueRow = count - 1 Then
            queueRow = -1
            While strQUEUE = UiStrings.EmptyText() And strQUEUE_URL = UiStrings.EmptyText() And queueRow < count - 1
                queueRow += 1
                strQUEUE = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueBodyColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
                strQUEUE_URL = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueSourceColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
                strTags = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueTagsColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
                strState = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueStateColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
                strType = DatabaseHelper.SelectString(UiStrings.QueueTable(), UiStrings.QueueTypeColumn(), UiStrings.RowFilterStart() & queueRow & UiStrings.RowFilterEnd(), UiStrings.EmptyText())
            End While
        End If


        Dim strDis As String
        ' Link markup is converted to anchors only when all three markers occur. Otherwise the
        ' text is just unescaped.
        If InStr(strQUEUE, UiStrings.MarkupStart(), CompareMethod.Binary) > 0 And InStr(strQUEUE, UiStrings.MarkupEnd(), CompareMethod.Binary) > 0 And InStr(strQUEUE, UiStrings.MarkupLink(), CompareMethod.Binary) > 0 Then
            strDis = DatabaseHelper.UnescapeText(strQUEUE)
            strQUEUE = AppState.ConvertMarkup(strDis)
        Else
            strQUEUE = DatabaseHelper.UnescapeText(strQUEUE)
        End If
        ' The body is HTML-encoded after conversion, including any anchors built above, before
        ' being placed in the form fields. The source URL below is not encoded.
        strQUEUE = HttpUtility.HtmlEncode(strQUEUE)

        If InStr(strQUEUE_URL, UiStrings.MarkupStart(), CompareMethod.Binary) > 0 And InStr(strQUEUE_URL, UiStrings.MarkupEnd(), CompareMethod.Binary) > 0 And InStr(strQUEUE_URL, UiStrings.MarkupLink(), CompareMethod.Binary) > 0 Then
            strDis = DatabaseHelper.UnescapeText(strQUEUE_URL)
            strQUEUE_URL = AppState.ConvertMarkup(strDis)
        Else
            strQUEUE_URL = DatabaseHelper.UnescapeText(strQUEUE_URL)
        End If

        ' Strips the tag prefix from the stored tags. A row with an empty state gets the default
        ' state.
        strTags = Replace(strTags, UiStrings.TagPrefix(), UiStrings.EmptyText())
        If strState = UiStrings.EmptyText() Then strState = UiStrings.DefaultState()
        strTags = Replace(strTags, UiStrings.TagPrefix(), UiStrings.EmptyText())

        Trace.TraceInformation(UiStrings.TraceQueueType() & strType)
        Trace.TraceInformation(UiStrings.TraceQueueSource() & strQUEUE_URL)
        Trace.TraceInformation(UiStrings.TraceQueueBody() & strQUEUE)
        Trace.TraceInformation(UiStrings.TraceQueueTags() & strTags)
        Trace.TraceInformation(UiStrings.TraceQueueState() & strState)
        Trace.TraceInformation(UiStrings.TracePostDate() & dteDate)

        ' Text posts need no upload. The now case omits the schedule fields, and otherwise the
        ' date string is parsed and formatted with ScheduleDateFormat.
        If strType = UiStrings.TextPostType() Then
            _lastResponse = UiStrings.EmptyText()
            strQueueReblog(0) = UiStrings.SendRequestWorkerArgument()
            strQueueReblog(1) = UiStrings.PostUpdateUrl()
            If dteDate = UiStrings.NowKeyword() Then
                strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PostFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PostFieldSource() & strQUEUE_URL & UiStrings.PostFieldBody() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PostFieldEnd()
            Else
                strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PostFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PostFieldSource() & strQUEUE_URL & UiStrings.PostFieldBody() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PostFieldScheduleDate() & CType(dteDate, Date).ToString(UiStrings.ScheduleDateFormat()) & UiStrings.PostFieldScheduleEnd()
            End If
        ElseIf strType = UiStrings.PhotoPostType() Then
            ' A source without the http prefix is treated as a local file. Its size is read first,
            ' and that read throws if the file is missing.
            If strQUEUE_URL.StartsWith(UiStrings.HttpPrefix()) = False Then
                Dim strFileSize As String = My.Computer.FileSystem.GetFileInfo(strQUEUE_URL).Length.ToString
                Dim uploadFields As New System.Collections.Specialized.NameValueCollection()
                With uploadFields
                    .Add(UiStrings.UploadFieldChannel(), AppState.CurrentBlog)
                    .Add(UiStrings.UploadFieldAction(), UiStrings.UploadActionValue())
                    .Add(UiStrings.UploadFieldType(), UiStrings.UploadTypeValue())
                    .Add(UiStrings.UploadFieldOptionA(), UiStrings.DefaultValue())
                    .Add(UiStrings.UploadFieldOptionB(), UiStrings.DefaultValue())
                    .Add(UiStrings.UploadFieldOptionC(), UiStrings.DefaultValue())
                    .Add(UiStrings.UploadFieldBlog(), AppState.CurrentBlog)
                    .Add(UiStrings.UploadFieldCaption(), UiStrings.EmptyText())
                    .Add(UiStrings.UploadFieldTags(), UiStrings.EmptyText())
                    .Add(UiStrings.UploadFieldSize(), strFileSize)
                    .Add(UiStrings.UploadFieldMime(), UiStrings.UploadMimeValue())
                    .Add(UiStrings.UploadFieldExtraA(), UiStrings.EmptyText())
                    .Add(UiStrings.UploadFieldExtraB(), UiStrings.EmptyText())
                    .Add(UiStrings.UploadFieldExtraC(), UiStrings.EmptyText())
                    .Add(UiStrings.UploadFieldFormat(), UiStrings.UploadFormatValue())
                    .Add(UiStrings.UploadFieldContext(), UiStrings.UploadContextValue())
                    .Add(UiStrings.UploadFieldFormKey(), AppState.myFormKey)
                    ' Uploads the local file with the fields above. If the run was stopped during
                    ' the upload, the method returns before any post is sent.
                    Dim response As String = RunWebRequest(strQUEUE_URL, uploadFields)
                    Trace.TraceInformation(UiStrings.TraceUploadResponse() & response)
                    If AppState.isKilled Then Exit Sub
                    If InStr(response, UiStrings.UploadSuccessMarker(), CompareMethod.Binary) > 0 Then
                        ' Takes the text between the upload markers, keeps it from the first http
                        ' prefix onward, removes the noise text and turns escaped separators into
                        ' plain ones to get the uploaded image URL.
                        response = AppState.GetBetween(response, UiStrings.UploadUrlStart(), UiStrings.UploadUrlEnd(), False)
                        response = Mid(response, InStr(response, UiStrings.HttpPrefix(), CompareMethod.Binary))
                        response = Replace(Replace(response, UiStrings.ResponseNoise(), UiStrings.EmptyText()), UiStrings.EscapedSeparator(), UiStrings.CountSeparator())
                        _lastResponse = UiStrings.EmptyText()
                        strQueueReblog(0) = UiStrings.SendRequestWorkerArgument()
                        strQueueReblog(1) = UiStrings.PostUpdateUrl()
                        If dteDate = UiStrings.NowKeyword() Then
                            strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PhotoFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PhotoFieldFileSize() & strFileSize & UiStrings.PhotoFieldCaption() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PhotoFieldUploadedUrl() & response & UiStrings.PhotoFieldEnd()
                        Else
                            strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PhotoFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PhotoFieldFileSize() & strFileSize & UiStrings.PhotoFieldCaption() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PostFieldScheduleDate() & CType(dteDate, Date).ToString(UiStrings.ScheduleDateFormat()) & UiStrings.PhotoFieldScheduledUploadedUrl() & response & UiStrings.PhotoFieldEnd()
                        End If
                    End If
                End With
            Else
                ' A remote photo is downloaded to a fixed temp name in the log folder, replacing
                ' any earlier copy. Its size is then sent with the original URL as the photo
                ' source.
                If System.IO.File.Exists(AppState.settingLogDirectory & UiStrings.TempImageFileName()) Then
                    System.IO.File.Delete(AppState.settingLogDirectory & UiStrings.TempImageFileName())
                End If
                DownloadFile(strQUEUE_URL, AppState.settingLogDirectory & UiStrings.TempImageFileName())
                Dim strFileSize As String = My.Computer.FileSystem.GetFileInfo(AppState.settingLogDirectory & UiStrings.TempImageFileName()).Length.ToString
                _lastResponse = UiStrings.EmptyText()
                strQueueReblog(0) = UiStrings.SendRequestWorkerArgument()
                strQueueReblog(1) = UiStrings.PostUpdateUrl()
                If dteDate = UiStrings.NowKeyword() Then
                    strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PhotoFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PhotoFieldFileSize() & strFileSize & UiStrings.PhotoFieldCaption() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PhotoFieldSourceUrl() & strQUEUE_URL & UiStrings.PhotoFieldEnd()
                Else
                    strQueueReblog(2) = UiStrings.PostFieldFormKey() & AppState.myFormKey & UiStrings.PhotoFieldBlogName() & AppState.CurrentBlog & UiStrings.PostFieldState() & strState & UiStrings.PhotoFieldFileSize() & strFileSize & UiStrings.PhotoFieldCaption() & strQUEUE & UiStrings.PostFieldTags() & strTags & UiStrings.PostFieldScheduleDate() & CType(dteDate, Date).ToString(UiStrings.ScheduleDateFormat()) & UiStrings.PhotoFieldScheduledSourceUrl() & strQUEUE_URL & UiStrings.PhotoFieldEnd()
                End If
            End If
        End If

        ' Runs the request on the worker and pumps messages until it finishes, keeping the UI
        ' alive. _lastResponse was cleared before each request so an earlier reply cannot be read
        ' as this one's.
        bwGeneral.RunWorkerAsync(strQueueReblog)
        While bwGeneral.IsBusy
            Application.DoEvents()
            Thread.Sleep(10)
        End While

        ' The success marker is matched case-sensitively and the blocked marker
        ' case-insensitively. A block shows a message and sets isKilled, which ends
        ' StartBlogging's loop before the next post.
        If InStr(_lastResponse, UiStrings.BlogSuccessMarker(), CompareMethod.Binary) > 0 Then
            Trace.TraceInformation(UiStrings.TraceBlogSuccess())
        ElseIf InStr(_lastResponse, UiStrings.BlockedMarker(), CompareMethod.Text) > 0 Then
            Trace.TraceInformation(UiStrings.TraceBlocked())
            MsgBox(UiStrings.BlockedMessage())
            AppState.isKilled = True
        Else
            Trace.TraceInformation(UiStrings.TraceUnknownError() & _lastResponse)
        End If


    End Sub

#End Region

    Private Sub OnTargetLeave(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtScrapeTarget.LostFocus, _
        txtLikeTarget.LostFocus, _
        txtReblogTarget.LostFocus, _
        txtFollowTarget.LostFocus, _
        txtMessageTarget.LostFocus, _
        txtCommentTarget.LostFocus, _
        txtScrapeSaveToFile.LostFocus
        ' An emptied target box gets the italic placeholder back when it loses focus.
        If DirectCast(sender, TextBox).Text = UiStrings.EmptyText() Then
            DirectCast(sender, TextBox).Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point, _
                        CType(0, Byte))
            DirectCast(sender, TextBox).Text = UiStrings.TargetPlaceholder()
        End If

    End Sub

    Private Sub RefreshTargetFont(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtScrapeTarget.TextChanged, _
        txtLikeTarget.TextChanged, _
        txtReblogTarget.TextChanged, _
        txtFollowTarget.TextChanged, _
        txtMessageTarget.TextChanged, _
        txtCommentTarget.TextChanged, _
        txtScrapeSaveToFile.TextChanged
        ' Any text starting with the placeholder prefix is shown in italics, and anything else in
        ' regular type. Because this runs on every text change, placeholders set from code get the
        ' right style too.
        If DirectCast(sender, TextBox).Text.StartsWith(UiStrings.PlaceholderPrefix()) Then
            DirectCast(sender, TextBox).Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point, _
                        CType(0, Byte))
        Else
            DirectCast(sender, TextBox).Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Regular, GraphicsUnit.Point, _
                        CType(0, Byte))
        End If
    End Sub

    Private Sub OnTargetEnter(ByVal sender As Object, ByVal e As EventArgs) Handles _
        txtScrapeTarget.GotFocus, _
        txtLikeTarget.GotFocus, _
        txtReblogTarget.GotFocus, _
        txtFollowTarget.GotFocus, _
        txtMessageTarget.GotFocus, _
        txtCommentTarget.GotFocus, _
        txtScrapeSaveToFile.GotFocus

        ' Entering a box that shows a placeholder clears it so the user types into an empty field.
        If DirectCast(sender, TextBox).Text.StartsWith(UiStrings.PlaceholderPrefix()) Then
            DirectCast(sender, TextBox).Text = UiStrings.EmptyText()
        End If

    End Sub

    Private Sub OnFollowSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFollowGatherFrom.SelectedIndexChanged

        Try
            If cboFollowGatherFrom.SelectedItem Is Nothing Then Exit Sub
            ' The browse button shows when the selected source contains the text-file source name,
            ' compared case-insensitively.
            btnBrowseFileFOL.Visible = InStr(cboFollowGatherFrom.SelectedItem.ToString, UiStrings.TextFileSource(), CompareMethod.Text) > 0

            ' A placeholder is swapped only when the box holds a marker or placeholder text, so a
            ' target the user has typed is left alone. Any exception here is swallowed.
            If cboFollowGatherFrom.SelectedItem.ToString = UiStrings.FollowersSource() And txtFollowTarget.Text.Contains(
                UiStrings.TargetMarker()) = False Then
                txtFollowTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                CType(0, Byte))
                txtFollowTarget.Text = UiStrings.FollowersPlaceholder()
            ElseIf cboFollowGatherFrom.SelectedItem.ToString = UiStrings.TextFileSource() Then
                txtFollowTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                CType(0, Byte))
                txtFollowTarget.Text = UiStrings.FilePlaceholder()
            ElseIf cboFollowGatherFrom.SelectedItem.ToString <> UiStrings.FollowersSource() And (txtFollowTarget.Text.Contains(
                UiStrings.TargetMarker()) Or txtFollowTarget.Text.StartsWith(UiStrings.PlaceholderPrefix())) Then
                txtFollowTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                CType(0, Byte))
                txtFollowTarget.Text = UiStrings.TargetPlaceholder()
            End If
        Catch
        End Try

    End Sub

    Private Sub OnMessageSourceChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
        cboMessageGatherFrom.SelectedIndexChanged

        Try

            If cboMessageGatherFrom.SelectedItem Is Nothing Then Exit Sub
            ' The target box hides when the selection contains the hidden-target source name and
            ' also when it is exactly the no-target source.
            txtMessageTarget.Visible = InStr(cboMessageGatherFrom.SelectedItem.ToString, UiStrings.HiddenTargetSource(),
                                             CompareMethod.Text) = 0
            btnBrowseFileMSG.Visible = InStr(cboMessageGatherFrom.SelectedItem.ToString, UiStrings.TextFileSource(),
                                             CompareMethod.Text) > 0

            If cboMessageGatherFrom.SelectedItem.ToString = UiStrings.NoTargetSource() Then
                txtMessageTarget.Visible = False
            ElseIf cboMessageGatherFrom.SelectedItem.ToString = UiStrings.FollowersSource() And
                   Not (txtMessageTarget.Text.Contains(UiStrings.TargetMarker()) Or
                        txtMessageTarget.Text.Contains(UiStrings.MessageMarker())) Then
                txtMessageTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                 CType(0, Byte))
                txtMessageTarget.Text = UiStrings.FollowersPlaceholder()
            ElseIf (cboMessageGatherFrom.SelectedItem.ToString <> UiStrings.FollowersSource() And
                    (txtMessageTarget.Text.Contains(UiStrings.TargetMarker()) Or
                     txtMessageTarget.Text.Contains(UiStrings.MessageMarker()))) Then
                txtMessageTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                 CType(0, Byte))
                txtMessageTarget.Text = UiStrings.TargetPlaceholder()
            ElseIf cboMessageGatherFrom.SelectedItem.ToString = UiStrings.TextFileSource() Then
                txtMessageTarget.Font = New Font(UiStrings.FontName(), 8.25!, FontStyle.Italic, GraphicsUnit.Point,
                                                 CType(0, Byte))
                txtMessageTarget.Text = UiStrings.FilePlaceholder()
            End If
        Catch
        End Try

    End Sub

    Private Sub OpenOptionsDialog(ByVal sender As Object, ByVal e As EventArgs) Handles btnSchedulePosts.Click

        Dim newfrom As New SchedulingDialog
        newfrom.ShowDialog()
    End Sub

    Private Sub PaintPanel(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pnlAutoLike.Paint

    End Sub

    Private Sub ImportRecords(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartUploading.Click

        Dim street As String
        Dim layer As String
        Dim destination As String
        Dim caption As String
        Dim strPostDate As String
        Dim strAddedToQueue As String
        Dim strAttempt As String
        Dim strCsvLine As String

        Dim intRowNumber As Integer = 1
        Dim sr As New StreamReader(UiStrings.ImportFilePath())
        Dim line = sr.ReadLine()

        While (Not line Is Nothing)
            line = line.Trim()
            ' Only lines with exactly 33 pipe-separated fields are imported. Field 2, 4 and 7 give
            ' text values, and fields 12, 13 and 15 are read as dates.
            If line.Split("|"c).Length = 33 Then
                ' The counter starts at 1 and is incremented before use, so the first imported
                ' record is numbered 2.
                intRowNumber += 1

                Dim splitLog() As String = line.Split("|"c)

                street = splitLog(2).Trim
                layer = splitLog(4).Trim
                destination = UiStrings.DefaultDestination()
                caption = splitLog(7).Trim

                ' Each date field is reformatted with RecordDateFormat. A value CDate cannot parse
                ' becomes empty text instead of stopping the import.
                Try
                    strPostDate = CDate(splitLog(12)).ToString(UiStrings.RecordDateFormat())
                Catch
                    strPostDate = UiStrings.EmptyText()
                End Try

                Try
                    strAddedToQueue = CDate(splitLog(13)).ToString(UiStrings.RecordDateFormat())
                Catch
                    strAddedToQueue = UiStrings.EmptyText()
                End Try

                Try
                    strAttempt = CDate(splitLog(15)).ToString(UiStrings.RecordDateFormat())
                Catch
                    strAttempt = UiStrings.EmptyText()
                End Try


                Dim strLink As String = splitLog(16).Trim

                Dim type As String = UiStrings.EmptyText()

                Dim intSourceBlog As String = splitLog(23).Trim

                ' Field 23 is reduced to one of two values: the default value when it equals the
                ' own-blog marker, the alternate value otherwise.
                If intSourceBlog = UiStrings.OwnBlogMarker() Then
                    intSourceBlog = UiStrings.DefaultValue()
                Else
                    intSourceBlog = UiStrings.AlternateValue()
                End If


                strCsvLine = UiStrings.RecordStart() & intRowNumber & UiStrings.RecordRowEnd() & strAttempt & UiStrings.FieldSeparator() & _
                    street & UiStrings.FieldSeparator() & layer & UiStrings.FieldSeparator() & strPostDate & UiStrings.FieldSeparator() & _
                    destination & UiStrings.RecordTypeSeparator() & caption & UiStrings.FieldSeparator() & strAddedToQueue & UiStrings.RecordBreak() & _
                    strLink & UiStrings.RecordBreakAlt() & type & UiStrings.RecordBreak() & intSourceBlog & UiStrings.RecordEnd()


                ' Each record is appended through WriteLog, which adds the newline and takes the
                ' shared file lock.
                AppState.WriteLog(UiStrings.ImportLogFile(), True, strCsvLine)
            Else

                MsgBox(UiStrings.EmptyText())
            End If


            line = sr.ReadLine()
        End While
        sr.Close()
        sr = Nothing

        System.Windows.Forms.Application.UseWaitCursor = False
    End Sub


    Private Sub SyncFollowers(ByVal sender As Object, ByVal e As EventArgs) Handles SyncFollowersToolStripMenuItem.Click

        EnablePanel(False, UiStrings.SyncFollowersTitle())

        ' Centres the popup on the form. With a width of 800 and a popup of 200, Left becomes 300.
        pnlPopup.Left = (Width / 2) - (pnlPopup.Width / 2)
        pnlPopup.Top = (Height / 2) - (pnlPopup.Height / 2)
        pnlPopup.BringToFront()

        pnlPopup.Visible = True
        AppState.isKilled = False

        Dim followers As New ArrayList

        lblPopupText.Text = UiStrings.SyncLoadingText()

        ' Gathers the current blog's followers into the list, with a limit high enough to act as
        ' no limit.
        GatherItems(UiStrings.SyncFollowersTitle(), False, followers, UiStrings.SyncFollowersSource(),
                 UiStrings.GatherMode(), AppState.CurrentBlog, 99999999, UiStrings.EmptyText())

        ' Every stored follower row for this blog is first marked with the alternate value. Names
        ' found below are reset to the default value, so rows still marked afterwards are ones
        ' missing from the gathered list.
        DatabaseHelper.UpdateDelimitedRecords(UiStrings.FollowersTable(), UiStrings.FollowersUnfollowedColumn(), UiStrings.AlternateValue(),
            UiStrings.BlogFilterStart() & AppState.CurrentBlog & UiStrings.QuoteText(), Nothing, Nothing)


        Dim followerName As String

        Dim lastIndex As Integer = followers.Count - 1

        Dim i As Integer = 0
        While i <= lastIndex
            lblPopupText.Text = UiStrings.SyncProgressStart() & i + 1 & UiStrings.CountSeparator() & followers.Count
            Application.DoEvents()
            Threading.Thread.Sleep(5)

            followerName = followers(i)

            ' The gathered name and the blog go to SQL as parameters.
            Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
                ' The same command and parameters serve both the count query and the insert or
                ' update that follows. The lowercased name is used for the case-insensitive
                ' existence check.
                command.Parameters.AddWithValue("@name", LCase(followerName))
                command.Parameters.AddWithValue("@username", followerName)
                command.Parameters.AddWithValue("@blog", AppState.CurrentBlog)
                command.CommandText = "SELECT COUNT(" & UiStrings.FollowerCountQuery() & ") FROM " & UiStrings.FollowersTable() & " WHERE LOWER(username) = @name AND blog = @blog"
                ' A name not yet stored for this blog is inserted, and a stored one has its marker
                ' set back to the default value.
                If CInt(command.ExecuteScalar()) = 0 Then
                    command.CommandText = "INSERT INTO " & UiStrings.FollowersTable() & " (" & UiStrings.FollowersInsertColumns() & ") VALUES (@username, @blog)"
                Else
                    command.CommandText = "UPDATE " & UiStrings.FollowersTable() & " SET " & UiStrings.FollowersUnfollowedColumn() & "='" & UiStrings.DefaultValue() & "' WHERE username = @username AND blog = @blog"

                End If
                command.ExecuteNonQuery()
            End Using
            i += 1
        End While

        ' The popup is hidden and the panel re-enabled only after every gathered name has been
        ' processed.
        pnlPopup.Visible = False
        EnablePanel(True, UiStrings.SyncFollowersTitle())
    End Sub

    Private Sub OpenAboutDialog(ByVal sender As Object, ByVal e As EventArgs) Handles _
        BlacklistToolStripMenuItem1.Click

        Dim frmAbout As New AboutDialog()
        frmAbout.ShowDialog()
    End Sub

    Private Sub OpenPostingScheduleDialog(ByVal sender As Object, ByVal e As EventArgs) Handles _
        btnEditPostingSchedule.Click

        Dim frmMaxReblog As New SchedulingDialog()
        frmMaxReblog.ShowDialog()
    End Sub

End Class
