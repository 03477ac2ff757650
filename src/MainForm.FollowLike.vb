Imports System.Security.Permissions

Imports QlmLicenseLib
Imports EO.WebBrowser
Imports System.Threading
Imports Nevron.UI.WinForm.Controls
Imports System.ComponentModel
Imports Nevron.UI.WinForm.Layout
Imports EO.Base
Imports EO.Base.UI
Imports EO.WebEngine
Imports System.IO
Imports Gibraltar.Agent
Imports HtmlAgilityPack
Imports System.Drawing.Drawing2D
Imports System.Web

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Start buttons of the follow and unfollow panels: the caption reads Stop while the job runs,
    ''' and a click on Stop ends it (as btnNavSkip does).
    ''' </summary>
    Private Sub ToggleFollowJobs(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartFollowing.Click, btnStartUnfollowing.Click
        Dim button As NButton = CType(sender, NButton)
        If LCase(button.Text) = btnStartButtonText Then
            AppState.StopRequested = True
            Exit Sub
        End If
        Dim caption As String = button.Text
        button.Text = "Stop"
        EnablePanel(False, button.Parent.Name)
        AppState.StopRequested = False
        If button Is btnStartFollowing Then StartFollowing(False, Nothing) Else RunUnfollowing()
        EnablePanel(True, button.Parent.Name)
        button.Text = caption
    End Sub

    Private Sub StartFollowing(ByVal resumeFromList As Boolean, ByVal previousIds As ArrayList)

        Dim i As Integer
        Dim result(2) As String
        Dim f As String
        Dim ids(2) As String
        Dim followLimit As String
        Dim unchangedCountChecks As Integer = 0
        Dim counter As Long = 0
        Dim arrFollowIDs As New ArrayList


        If (txtFollowTarget.Text = "" Or txtFollowTarget.Text.StartsWith("#")) And resumeFromList = False Then
            MsgBox("Add an ID to the target ID field or choose Auto as the Gather Follows from setting before starting.")
            NProgressBar1.Visible = False
            txtFollowTarget.Focus()
            Exit Sub
        End If

        txtFollowSendAmount.Text = Replace(Trim(txtFollowSendAmount.Text), vbCr, "")
        Trace.TraceInformation("Raw follow amount " + txtFollowSendAmount.Text)
        If txtFollowSendAmount.Text = "0" Or Len(txtFollowSendAmount.Text) > 8 Then
            txtFollowSendAmount.Text = 100
        ElseIf Not IsNumeric(txtFollowSendAmount.Text) Then
            txtFollowSendAmount.Text = 100
        End If

        If resumeFromList = False Then
            LockPanel(pnlAutoFollow, btnStartFollowing)
            followLimit = CInt(txtFollowSendAmount.Text)
        Else
            followLimit = previousIds.Count
        End If

        AppState.StopRequested = False
        NProgressBar1.Visible = True
        NProgressBar1.Properties.Value = 0
        NProgressBar1.Properties.Maximum = followLimit
        NProgressBar1.Properties.Text = ""

        Dim ID As String
        If resumeFromList = False Then
            If cboFollowGatherFrom.SelectedItem.ToString() = "ID" Then

                NProgressBar1.Properties.Text = "Getting Source Follow IDs"
                Trace.TraceInformation(NProgressBar1.Properties.Text)
                'check we have a ID
                ID = BuildPostIdToken(txtFollowTarget.Text)
                If AppState.StopRequested = True Then
                    Return
                End If

                If Not ID.StartsWith("ID:") Then
                    'Check failing so can't really get the ID. Skipping.
                    MsgBox("Either invalid URL format, page did not load within 60 seconds, or the House Keeper service is not running (disabled or uninstalled Flash). This could also happen if the server or your internet connection is running slow.")
                    GoTo FailedToGetID
                End If
            Else
                ID = txtFollowTarget.Text
            End If

            If cboFollowGatherFrom.SelectedItem.ToString() = "File" Then
                Dim filelines As String() = IO.File.ReadAllLines(txtFollowTarget.Text.Trim())
                For i = 0 To filelines.Length - 1
                    arrFollowIDs.Add(filelines(i))
                Next i

                FilterList(arrFollowIDs, "", 0, "")
            Else
                'Gather the follow IDs
                GatherItems("", False, arrFollowIDs, cboFollowGatherFrom.SelectedItem.ToString(), "Users", ID, followLimit, txtFollowTarget.Text)
            End If


            'Get the ids to follow
            'Exit for failed parameters like (not logged in, not in the right space to get follow target, timeout error)

            If AppState.StopRequested = True Then
                GoTo exitWithNoError
            End If
            If arrFollowIDs.Count = 0 Then
                If cboFollowGatherFrom.SelectedItem.ToString() = "ID" Then
                    MsgBox("Check the target ID in the ID field, there are none listed as following that person. If the public follow list is not available try the auto options." + vbCrLf + "This error could also be the result of running a slow server or network connection.")
                    GoTo exitWithNoError
                ElseIf cboFollowGatherFrom.SelectedItem.ToString() = "File" Then
                    MsgBox("Check the ID file. This could be because the file is empty or there are no valid IDs in the file. This might also be caused by running a slow Internet connection or computer, or even by non-English punctuation on the same line as IDs.")
                    GoTo exitWithNoError
                Else
                    MsgBox("Check that service, setting, and target ID is correct or alterantively try a different source.")
                    GoTo exitWithNoError
                End If
            End If
        Else

            'Last workable ID's list gathered
            arrFollowIDs.Clear()
            For i = 0 To previousIds.Count - 1
                arrFollowIDs.Add(previousIds(i))
            Next i
        End If


        NProgressBar1.Visible = True
        NProgressBar1.Properties.Value = 0
        NProgressBar1.Properties.Maximum = followLimit
        NProgressBar1.Properties.Text = ""

        For i = 0 To arrFollowIDs.Count - 1

            If AppState.StopRequested = True Then
                Exit For
            End If
            f = arrFollowIDs(i)

            Trace.TraceInformation("Raw ids got to this point: " + f)

            f = f.TrimEnd("}")

            NProgressBar1.Properties.Text = "Preparing to follow ID: " + f + " (" + CStr(counter + 1) + "/" + followLimit + ")"

            _itemSkipped = False

            Trace.TraceInformation(f + " To Follow")


            _secondaryBrowser.LoadUrl("about:home").WaitOne()
            _secondaryBrowser.LoadUrl(LINK_HTTP + f &
                                                       "&can_reblog=1&in_reply_to=&state=all&action=follow&t_url=%2Fsvc%2Fpost%2Ftinyfollow" + f).WaitOne()
            AppState.Delay(1)
            Dim startTime As Date = Now
            Dim follow As String

            Do

                Try

                    Trace.TraceInformation("Is On Follow Target Page?" & _secondaryBrowser.EvalScript(""))
                    Trace.TraceInformation("Is On Follow Target Location: " & _secondaryBrowser.EvalScript(""))
                    Trace.TraceInformation("Is on the follow page? " & _secondaryBrowser.EvalScript(""))


                    If _secondaryBrowser.EvalScript("") > 0 Then

                        For ii2 As Integer = 0 To _secondaryBrowser.EvalScript("") - 1
                            Trace.TraceInformation(_secondaryBrowser.EvalScript("document.getElementsByClassName('follow')[" + CStr(ii2) + "].outerHTML"))
                        Next

                    End If
                Catch

                    Trace.TraceInformation("Hit may not be loading all stats, should set all debug lines to zero.")
                End Try


                follow = _secondaryBrowser.EvalScript("", False)
                Trace.TraceInformation("Follow value got, is it reporting an error?" + follow)


                If follow = "" Then
                    AppState.Delay(1)
                End If

                If AppState.GetTimeTaken(startTime) >= 10 Then

                    Trace.TraceInformation("10 seconds")
                    Trace.TraceInformation(_secondaryBrowser.Url)
                    Trace.TraceInformation("Fallowing result: " & _mainBrowser.EvalScript("hkqlm"))
                    Trace.TraceInformation("Internet result: " & _mainBrowser.EvalScript("document.getElementsByTagName('html')[0].innerHTML;"))

                    _itemSkipped = True
                    GoTo FollowTargetAlreadyFollowed
                End If

            Loop While follow = "" And Not AppState.StopRequested

            AppState.Delay(1)


            _secondaryBrowser.LoadUrl("about:home")


            If follow = "Follow" Then
                DatabaseHelper.ExecuteWithBlobs("Follows", "Follow", """FWD:""" + f + "|{" + AppState.CurrentTarget + """FWD:""", Nothing, Nothing, False)

                _itemSkipped = True
            ElseIf follow = "Following" Then

                Trace.TraceInformation("New Follow Needed, target not found?")

                If i > 0 And i Mod 30 = 0 Or unchangedCountChecks > 0 Then
                    NProgressBar1.Properties.Text = ""
                    Trace.TraceInformation(NProgressBar1.Properties.Text)
                    Dim countResult As String = ReadFollowCounts(_secondaryBrowser)
                    If AppState.StopRequested = True Then
                        Return
                    End If

                    Trace.TraceInformation(countResult)
                    Dim followingCount As Integer = CInt(countResult.Split("|"c)(0))
                    Trace.TraceInformation(CStr(followingCount) + CStr(_followingCount))

                    If followingCount = 5000 Then
                        MsgBox("")
                        AppState.StopRequested = True
                    End If

                    If followingCount = _followingCount And _followingCount > 0 Then
                        unchangedCountChecks = unchangedCountChecks + 1
                        Trace.TraceInformation(CStr(unchangedCountChecks))
                        If unchangedCountChecks >= 3 Then
                            MsgBox("")
                            AppState.StopRequested = True
                        Else
                            Trace.TraceInformation("")
                            _itemSkipped = True
                        End If
                    Else
                        unchangedCountChecks = 0
                        _followingCount = followingCount
                    End If
                End If

            Else

                Trace.TraceInformation("Server Script Error? = " + _lastResponse)
                _itemSkipped = True

            End If
FollowTargetAlreadyFollowed:
            If AppState.StopRequested = True And _itemSkipped = True Then
                Trace.TraceInformation("Bot has been paused by user, follow has not been processed or resolved yet.")
            End If

            Trace.TraceInformation("Followed = [" + CStr(AppState.StopRequested) + "], Wanted Follow = [" + CStr(_itemSkipped))
            If AppState.StopRequested = False And _itemSkipped = False Then


                Trace.TraceInformation("Followed appears successful.")
                counter = counter + 1

                Try
                    NProgressBar1.Properties.Value = counter
                Catch
                End Try

                Trace.TraceInformation(AppSettingsModule.Settings.lngFollowsAllTime)

                If Not IsNumeric(AppSettingsModule.Settings.lngFollowsAllTime) Then
                    AppSettingsModule.Settings.lngFollowsAllTime = "0"
                    AppSettingsModule.Settings.Save()
                End If

                AppSettingsModule.Settings.lngFollowsAllTime = CLng(AppSettingsModule.Settings.lngFollowsAllTime) + 1

                DatabaseHelper.ExecuteWithBlobs("Follows", "Follow", """FWD:""" + f + "|{" + AppState.CurrentTarget + """FWD:""", Nothing, Nothing, False)


                AppSettingsModule.Settings.Save()

                If counter < followLimit - 1 Then

                    If AppSettingsModule.Settings.chkTakeBreaks = True And (counter Mod AppSettingsModule.Settings.txtBreakActions = 0) Then

                        RunCountdown(True, "Following User [" + CStr(counter) + "/" + followLimit + "], waiting (Take Breaks 'On')", "", CInt(AppSettingsModule.Settings.txtBreakMinutes) * 60, CInt(AppSettingsModule.Settings.txtBreakMinutes) * 60, NProgressBar1)

                    Else

                        RunCountdown(True, "Following User [" + CStr(counter) + "/" + followLimit + "], waiting", "", AppSettingsModule.Settings.txtInterval, AppSettingsModule.Settings.txtInterval2, NProgressBar1)
                    End If


                End If
            End If
            If counter >= followLimit Then
                Trace.TraceInformation("Hit user target")
                Exit For
            End If

        Next i

        Trace.TraceInformation("This is the end of the for.next array")


exitWithNoError:
FailedToGetID:

        NProgressBar1.Properties.Value = NProgressBar1.Properties.Maximum

        If AppState.StopRequested = False Then

            NProgressBar1.Properties.Text = "Complete!"

        Else

            NProgressBar1.Properties.Text = "Stopped!"

        End If


        If AppState.StopRequested = False And AppSettingsModule.Settings.chkPlaySound = True And System.IO.File.Exists("sounds\done_follow.wav") Then My.Computer.Audio.Play("sounds\done_follow.wav")

    End Sub
    Private Function RequestPage(ByVal content As String) As String
        Dim commands(2) As String
        Dim value As String
        commands(0) = BACKPAGE_PAGE
        commands(1) = "<meta name=""tumblr-form-key"" id=""tumblr_form_key"" content=""" + content + """>"
        commands(2) = ""
        _lastResponse = ""

        bwGeneral.RunWorkerAsync(commands)
        Do While bwGeneral.IsBusy = True
            Application.DoEvents()
            'Give the thread time to run
            Threading.Thread.Sleep(10)
        Loop

        If AppState.StopRequested = True Then
            RequestPage = False
            Exit Function
        End If

        Try
            value = ReadProfileValue("", "", "<meta name=""tumblr-form-key"" id=""tumblr_form_key"" content=""", Chr(34), False)

        Catch ex As Exception
            Trace.TraceInformation("PreAnalysePage Error: " + ex.Message)
            value = ""
        End Try

        RequestPage = value
    End Function
    Private Function ExtractCount(ByVal searchText As String) As String
        Dim result(2) As String
        Dim value As String
        result(0) = BACKPAGE_PAGE
        result(1) = searchText
        result(2) = ""
        _lastResponse = ""

        bwGeneral.RunWorkerAsync(result)
        Do While bwGeneral.IsBusy = True

            Application.DoEvents()
            'Give the thread time to run
            Threading.Thread.Sleep(10)
        Loop

        If AppState.StopRequested = True Then
            ExtractCount = False
            Exit Function
        End If

        Try

            If InStr(1, _lastResponse, " QueueButtonOrig", CompareMethod.Text) <> 0 Then

                value = HttpUtility.HtmlDecode(ReadProfileValue("", "", " QueueButtonOrig", Chr(34), False))


                value = AppState.GetBetween(value, "'>", Chr(34), False) & "   " & AppState.GetBetween(value, "data-form-state=" + Chr(34), Chr(34), False)


            ElseIf InStr(1, _lastResponse, " Dropdown_Btn_Background", CompareMethod.Text) <> 0 Then

                value = HttpUtility.HtmlDecode(ReadProfileValue("", "", " Dropdown_Btn_Background", Chr(34), True))

                value = AppState.GetBetween(value, "value=" + Chr(34), Chr(34), False) & "   " & AppState.GetBetween(value, "data-form-state=" + Chr(34), Chr(34), False)

            Else

                Trace.TraceInformation("Critical Failure: Can't find the Post Message button, it can't attempt to get the post form key. Are you actually running the script on your own reblog form?")
                If _isDebugMode = True Then MsgBox("")


            End If


        Catch ex As Exception
            Trace.TraceInformation("PreAnalysePage Error: " + ex.Message)
            value = ""
        End Try

        Application.DoEvents()

        If Len(value) > 25 Then


            value = ""

        End If
        ExtractCount = value
    End Function
    Private Function BuildPostIdToken(ByVal url As String) As String
        Trace.TraceInformation("Post URL: " + url)



        Dim postID As String = AppState.GetBetween(url, "/post/", "", False)
        Dim postgibberish As String = Mid(url, url.IndexOf("/post") + 7)

        If Not IsNumeric(postgibberish) And InStr(postgibberish, "/") > 0 Then
            postgibberish = Mid(postgibberish, 1, postgibberish.IndexOf("/"))
        End If

        Dim result As String = "ID:" + postID + "/" + postgibberish + ":ID"

        Trace.TraceInformation("Result: " + result)
        BuildPostIdToken = result
    End Function
    Private Function GetEmptyText(ByVal flag As Boolean, ByVal text As String) As String
        Dim result As String


        GetEmptyText = result
    End Function
    Public Sub ShowImage(ByVal path As String, ByVal target As PictureBox)
        Dim srcImage As Image
        Dim scImage As Bitmap
        Dim g As Graphics
        Dim oldImage As Image

        srcImage = Image.FromFile(path)

        scImage = New Bitmap(srcImage.Width, srcImage.Height)
        g = Graphics.FromImage(scImage)

        g.SmoothingMode = SmoothingMode.None
        g.InterpolationMode = InterpolationMode.NearestNeighbor
        g.PixelOffsetMode = PixelOffsetMode.HighSpeed

        g.DrawImage(srcImage, 0, 0, srcImage.Width, srcImage.Height)
        g.Dispose()
        srcImage.Dispose()

        oldImage = target.Image
        target.Image = scImage
        If oldImage IsNot Nothing Then oldImage.Dispose()
    End Sub

    Private Function HasPendingWork() As Boolean
        HasPendingWork = False
    End Function


    Private Sub RunCountdown(ByVal showProgress As Boolean, ByVal caption As String, ByVal tag As String, ByVal fromSeconds As Integer, ByVal toSeconds As Integer, ByVal progressBar As NProgressBar)
        Dim waitSeconds As Long
        Dim secondsLeft As Integer
        Dim minutesLeft As Integer
        Dim hoursLeft As Integer
        Dim lastSecondsLeft As Integer
        Dim dateStart As Date

        Try

            If toSeconds - fromSeconds > 0 Or toSeconds <> 0 And fromSeconds <> 0 Then


                Trace.TraceInformation("Wait " + CStr(fromSeconds) + " to " + CStr(toSeconds))
                Dim t As Integer = 0
                progressBar.Properties.ShowText = True
                If t = 0 Then waitSeconds = AppState.RandomSeconds(fromSeconds, toSeconds + 1)
                lastSecondsLeft = waitSeconds + 1

                dateStart = Now


                'Yes we will sit here and wait 
                Do
                    Application.DoEvents()
                    'Give the thread time to run
                    Threading.Thread.Sleep(10)

                    secondsLeft = waitSeconds - DateDiff("s", dateStart, Now)
                    If secondsLeft <> lastSecondsLeft Then
                        minutesLeft = secondsLeft \ 60
                        hoursLeft = minutesLeft \ 60

                        Dim minutesLeftString As String
                        If minutesLeft < 10 Then
                            minutesLeftString = "0" + CStr(minutesLeft)
                        Else

                            minutesLeftString = minutesLeft Mod 60

                        End If

                        Dim secondsLeftString As String
                        If minutesLeft = 0 Then
                            secondsLeftString = secondsLeft
                        Else

                            secondsLeftString = secondsLeft Mod 60

                        End If
                        If Len(secondsLeftString) = 1 Then


                            secondsLeftString = "0" + secondsLeftString

                        End If


                        '  Player countdown wait time.
                        progressBar.Properties.Text = caption & IIf(hoursLeft = 0, "", CStr(hoursLeft) + " Hours ") & minutesLeftString & " Minutes " & secondsLeftString


                        Application.DoEvents()

                        'Update time difference
                        lastSecondsLeft = secondsLeft

                    End If

                Loop Until secondsLeft <= 0 Or waitSeconds = 0 Or AppState.StopRequested = True
                Trace.TraceInformation("End of wait timer")

            End If
        Catch ex As Exception

            Trace.TraceInformation("Wait timer error: " + ex.Message)

        End Try


    End Sub

    ''' <summary>
    ''' Loads the dashboard in view and returns its following and followers counts as
    ''' "following|followers". A count that can't be read is 0.
    ''' </summary>
    Private Function ReadFollowCounts(ByVal view As WebView) As String
        Dim doc As New HtmlDocument
        Dim counts(1) As String
        Dim paths() As String = {UiStrings.FollowingXPath(), UiStrings.FollowersXPath()}

        view.LoadUrl(UiStrings.SiteBaseUrl & UiStrings.DashboardUrlPath()).WaitOne()
        doc.LoadHtml(If(CStr(view.EvalScript(UiStrings.PageHtmlScript, False)), ""))
        For i As Integer = 0 To 1
            Dim node As HtmlNode = doc.DocumentNode.SelectSingleNode(paths(i))
            If node IsNot Nothing Then counts(i) = System.Text.RegularExpressions.Regex.Replace(node.InnerText, "[^0-9]", "")
            If counts(i) = "" Then counts(i) = "0"
        Next
        Return counts(0) & "|" & counts(1)
    End Function

    ''' <summary>
    ''' Locks panel's options while its job runs; only button (the job's start/stop button) stays
    ''' usable. EnablePanel(True, panel name) unlocks them.
    ''' </summary>
    Private Sub LockPanel(ByVal panel As Panel, ByVal button As NButton)
        For Each c As Control In panel.Controls
            c.Enabled = c Is button OrElse c.Contains(button)
        Next
    End Sub

    ''' <summary>
    ''' Likes up to the like amount of posts gathered from the like source and target: each post
    ''' page is loaded in the main view and its like button clicked, the post's entry is recorded in
    ''' the likes table (what FilterList's liked-before check compares), then the interval is
    ''' waited. A pause (StopRequested) ends the run.
    ''' </summary>
    Private Sub StartLiking()
        Dim posts As New ArrayList
        Dim liked As Integer = 0

        txtLikeSendAmount.Text = Trim(txtLikeSendAmount.Text)
        If txtLikeSendAmount.Text = "0" Or Len(txtLikeSendAmount.Text) > 8 Or Not IsNumeric(txtLikeSendAmount.Text) Then
            txtLikeSendAmount.Text = 100
        End If
        Dim likeTarget As Integer = CInt(txtLikeSendAmount.Text)

        AppState.StopRequested = False
        NProgressBar1.Visible = True
        NProgressBar1.Properties.Value = 0
        NProgressBar1.Properties.Maximum = likeTarget
        NProgressBar1.Properties.Text = "Getting posts to like"

        GatherItems(UiStrings.LikeType, False, posts, cboLikeGatherFrom.SelectedItem.ToString(), UiStrings.GatherMode, txtLikeTarget.Text.Trim(), likeTarget, "")

        For Each post As String In posts
            If AppState.StopRequested Then Exit For
            NProgressBar1.Properties.Text = "Liking post " & (liked + 1) & "/" & likeTarget
            Trace.TraceInformation(NProgressBar1.Properties.Text & ": " & post)

            _mainBrowser.LoadUrl(If(post.StartsWith(UiStrings.HttpLinkPrefix), post.Split("|"c)(0), UiStrings.HttpsPrefix & txtLikeTarget.Text.Trim() & ".tumblr.com/post/" & post.Split("|"c)(1))).WaitOne()
            Try
                _mainBrowser.EvalScript("document.getElementById('like_button').click()", False)
                WaitWhileLoading()
            Catch ex As Exception
                Trace.TraceInformation("No like button: " & ex.Message)
                Continue For
            End Try

            Using command As System.Data.SQLite.SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
                command.CommandText = "INSERT INTO " & UiStrings.LikesTable() & " (" & UiStrings.UsernameColumn() & ") VALUES (@username)"
                command.Parameters.AddWithValue("@username", LCase(post))
                command.ExecuteNonQuery()
            End Using

            liked += 1
            Try
                NProgressBar1.Properties.Value = liked
            Catch
            End Try

            If liked < likeTarget Then
                RunCountdown(True, "Liked post [" & liked & "/" & likeTarget & "], waiting ", "", AppSettingsModule.Settings.txtInterval, AppSettingsModule.Settings.txtInterval2, NProgressBar1)
            End If
        Next

        NProgressBar1.Properties.Text = If(AppState.StopRequested, "Stopped!", "Complete!")
    End Sub

    Private Sub ToggleLiking(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartLiking.Click
        If btnStartLiking.Text.StartsWith("&Start") Then


            Trace.TraceInformation("Hit to start like.")


            btnStartLiking.Text = "&Pause Liking"
            ApplyButtonPalette(btnStartLiking, False)
            EnablePanel(False, "checkForLikes")
            StartLiking()

            If AppState.StopRequested = False And AppSettingsModule.Settings.chkPlaySound = True And System.IO.File.Exists("sounds\done_follow.wav") Then My.Computer.Audio.Play("sounds\done_follow.wav")
            EnablePanel(True, "checkForLikes")
            btnStartLiking.Text = "&Start Liking"
            ApplyButtonPalette(btnStartLiking, True)


        ElseIf btnStartLiking.Text.StartsWith("&Pause Liking") Then
            Trace.TraceInformation("Liking paused.")


            btnStartLiking.Text = "R&esuming.."


            AppState.StopRequested = True

            _mainBrowser.Destroy()
            While WebView.DoEvents
                Application.DoEvents()

                'Give the thread time to run
                Threading.Thread.Sleep(10)
            End While

            _secondaryBrowser.Destroy()
            While WebView.DoEvents
                Application.DoEvents()

                'Give the thread time to run
                Threading.Thread.Sleep(10)
            End While

        Else

            Trace.TraceInformation("Else, to Pause Liking.")


            AppState.StopRequested = True

        End If

    End Sub
End Class
