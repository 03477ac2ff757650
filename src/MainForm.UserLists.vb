Imports System.ComponentModel
Imports System.Web
Imports System.Threading
Imports HtmlAgilityPack
Imports EO.WebBrowser
Imports Nevron.UI.WinForm.Controls
Imports Resources

Partial Public Class MainForm
    Inherits Form


    Private Sub ShuffleList(ByRef alTarget As ArrayList)

        ' Shuffles an ArrayList in place

        Dim rnd As New Random

        Dim i As Integer
        Dim n As Integer
        Dim strTemp As String

        ' rnd.Next(Count - i) + i gives a value from i to Count - 1, so earlier slots are never
        ' picked again; with three items, i = 0 picks 0–2, i = 1 picks 1–2 and i = 2 can only swap
        ' with itself. An empty list skips the loop.
        For i = 0 To alTarget.Count - 1

            ' Pick an element from position >= i, at random
            n = rnd.Next(alTarget.Count - i) + i

            ' Swap element at n with element at i
            strTemp = alTarget(i)
            alTarget(i) = alTarget(n)
            alTarget(n) = strTemp
        Next

    End Sub

#Region "HELPER CLASSES"

#Region "PARSE USERPROFILE"

    ''' <summary>
    ''' strType picks which history check applies. Matching names are removed from the list in place
    ''' and recorded in _gatheredItems; strStartFromLastID makes the scan resume just after that
    ''' name.
    ''' </summary>
    Private Sub FilterList(ByRef usernames As ArrayList, ByVal strType As String, Optional ByVal numToParse As Integer = 0, Optional ByVal strStartFromLastID As String = "")
        'Removes users from the given array
        'Should not add them back on to the array

        Dim usernameToAdd As String

        ' The settings are read once, so a change made while the loop is running does not affect
        ' this pass.
        Dim skipIfFollowedBefore As Boolean = AppSettingsModule.Settings.chkSkipFollowedBefore
        Dim skipIfLikedBefore As Boolean = AppSettingsModule.Settings.chkSkipLikedBefore
        Dim skipIfMessagedBefore As Boolean = AppSettingsModule.Settings.chkSkipMessagedBefore

        Dim alreadyFollowedIDS As ArrayList
        Dim alreadyMessagedIDS As ArrayList

        ' The checkbox states are also captured up front, because the loop pumps window messages
        ' and the user could toggle them mid-run.
        Dim bUnfollowExclude As Boolean = (chkUnfollowExclude.Checked)
        Dim bOnlyUnfollowNonFollowers As Boolean = (chkOnlyUnfollowNonFollowers.Checked)

        'Build these as needed 
        alreadyFollowedIDS = Nothing
        ' Each list stays Nothing unless its strType needs it, and later branches touch a list
        ' only under the same condition that created it.
        alreadyMessagedIDS = Nothing

        If strType = UiStrings.UnfollowType() And bUnfollowExclude = True Then

            'Get a list of any IDS we're currently following
            alreadyFollowedIDS = New ArrayList()
            ' Val turns the day-count text into a number inside the query text, so "7 days" gives
            ' 7 and non-numeric text such as "abc" gives 0.
            alreadyFollowedIDS = DatabaseHelper.SelectList(UiStrings.FollowsTable(), UiStrings.FollowsUsernameColumn(), UiStrings.RecentFollowsFilterStart() & Val(txtUnfollowExcludeDays.Text) & UiStrings.RecentFollowsFilterJoin() & AppState.YES & UiStrings.SingleQuote())

            Trace.TraceInformation(UiStrings.ExcludedUsersTrace() & alreadyFollowedIDS.Count)

        ElseIf strType = UiStrings.MessageType() Then

            'Get a list of any IDs we already messaged
            alreadyMessagedIDS = New ArrayList()
            alreadyMessagedIDS = DatabaseHelper.SelectList(UiStrings.MessagesTable(), UiStrings.UsernameColumn(), UiStrings.ata())

            Trace.TraceInformation(UiStrings.ExcludedUsersTrace() & alreadyMessagedIDS.Count)

        End If

        'Get the last IDs we've already parsed 
        Trace.TraceInformation(UiStrings.FilterListTypeTrace() & strType)
        Trace.TraceInformation(UiStrings.FilterListCountTrace() & usernames.Count)

        ' VB fixes the For upper bound when the loop starts, so removals do not shorten it. If
        ' strStartFromLastID is in the list, the first pass jumps i to just past it and clears it
        ' so the jump happens once; for [a, b, c] and start "b", scanning begins at c. A name not
        ' in the list leaves the scan starting at 0.
        For i = 0 To usernames.Count - 1

            'Make sure we're not trying to again!
            If strStartFromLastID <> UiStrings.ata() And usernames.Contains(strStartFromLastID) Then
                'Needs to only trigger once!
                i = usernames.IndexOf(strStartFromLastID) + 1
                'Now make sure we know started at the beginning again!
                strStartFromLastID = UiStrings.ata()
            End If

            'Test to stop if trying to quit
            If AppState.StopThread Then Exit For

            ' Lets pending window messages run between the per-name database checks.
            Application.DoEvents()

            ' Guards the fixed bound: if five names started and two were removed, Count is 3 and
            ' the loop stops at i = 3 instead of reading past the end.
            If Not i < usernames.Count Then Exit For

            ' Branches are tried in order and the first match wins, so the last-username and
            ' record-present checks apply to every strType before any type-specific check.
            usernameToAdd = usernames.Item(i)

            'First test if its the last username to parse against
            If usernameToAdd = AppState.LastUsernameToParse Then

                Trace.TraceInformation(UiStrings.LastParsedUsernameTrace())

                ' Stepping i back after Remove makes the Next increment land on the element that
                ' slid into slot i; removing b at i = 1 from [a, b, c] leaves [a, c], i becomes 0,
                ' and the next pass reads c.
                usernames.Remove(usernameToAdd)
                i -= 1

                If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)

            ElseIf DatabaseHelper.IsRecordPresent(usernameToAdd) Then

                Trace.TraceInformation(UiStrings.BlacklistedUserTrace())

                usernames.Remove(usernameToAdd)
                i -= 1
                If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)

            ElseIf strType = UiStrings.FollowType() And skipIfFollowedBefore Then
                'Check if we've already previously followed this user

                If DatabaseHelper.SelectInteger(UiStrings.FollowsTable(), UiStrings.FollowsUsernameColumn(), UiStrings.FollowedUserFilterStart() & Replace(LCase(usernameToAdd), "'", "''") & UiStrings.SingleQuote()) > 0 Then

                    'already followed before
                    usernames.Remove(usernameToAdd)
                    ' The lookup lowercases the name and doubles single quotes before splicing it
                    ' into the query, so O'Neil becomes o''neil; any count above zero drops the
                    ' user.
                    i -= 1

                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)

                End If
            ElseIf strType = UiStrings.UnfollowType() Then

                ' When the exclude box is unchecked, the unfollow type removes nothing here.
                If bUnfollowExclude = True Then

                    'If the user is on our list of people to exclude then remove it
                    If alreadyFollowedIDS.Contains(usernameToAdd) Then
                        Trace.TraceInformation(UiStrings.RecentlyFollowedTrace())

                        'Only decrement the search index if the recent addition 
                        'is before where the index is. Otherwise the removal
                        'will offset the ordering
                        If usernames.IndexOf(usernameToAdd) <= i Then
                            ' Remove deletes the first occurrence, which is what IndexOf reports,
                            ' so i steps back only when that slot is at or before the current
                            ' position.
                            i -= 1
                        End If
                        usernames.Remove(usernameToAdd)
                        If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)

                    End If

                End If

            ElseIf strType = UiStrings.LikeType() And skipIfLikedBefore Then
                'Check if we've already previously liked this users last post

                If DatabaseHelper.SelectInteger(UiStrings.LikesTable(), UiStrings.UsernameColumn(), UiStrings.LowerUsernameFilter() & Replace(LCase(usernameToAdd), "'", "''") & UiStrings.SingleQuote()) > 0 Then
                    Trace.TraceInformation(UiStrings.AlreadyLikedTrace() & usernameToAdd)
                    usernames.Remove(usernameToAdd)
                    i -= 1
                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)
                End If

            ElseIf strType = UiStrings.MessageType() Then

                ' The in-memory list from before the loop is checked first. The database query
                ' runs only when the skip-messaged setting is on, because AndAlso short-circuits.
                If alreadyMessagedIDS.Contains(usernameToAdd) Then
                    If usernames.IndexOf(usernameToAdd) <= i Then
                        i -= 1
                    End If
                    usernames.Remove(usernameToAdd)
                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)
                ElseIf skipIfMessagedBefore AndAlso DatabaseHelper.SelectInteger(UiStrings.MessagesTable(), UiStrings.UsernameColumn(), UiStrings.LowerUsernameFilter() & Replace(LCase(usernameToAdd), "'", "''") & UiStrings.SingleQuote()) > 0 Then
                    usernames.Remove(usernameToAdd)
                    i -= 1
                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)
                End If

            ElseIf strType = UiStrings.ReblogType() Then

                ' This type and the next always run their database check; neither depends on a
                ' settings flag.
                If DatabaseHelper.SelectInteger(UiStrings.ReblogsTable(), UiStrings.UsernameColumn(), UiStrings.LowerUsernameFilter() & Replace(LCase(usernameToAdd), "'", "''") & UiStrings.SingleQuote()) > 0 Then
                    usernames.Remove(usernameToAdd)
                    i -= 1
                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)
                End If

            ElseIf strType = UiStrings.CommentType() Then

                If DatabaseHelper.SelectInteger(UiStrings.CommentsTable(), UiStrings.UsernameColumn(), UiStrings.PostUrlFilterStart() & Replace(LCase(usernameToAdd), "'", "''") & UiStrings.SingleQuote()) > 0 Then
                    usernames.Remove(usernameToAdd)
                    i -= 1
                    If _gatheredItems.Contains(usernameToAdd) = False Then _gatheredItems.Add(usernameToAdd)
                End If

            End If

        Next

        alreadyFollowedIDS = Nothing
        alreadyMessagedIDS = Nothing

    End Sub

    ''' <summary>
    ''' Accepts a script string and does nothing with it.
    ''' </summary>
    Private Sub NoOpHandler(ByVal strJS As String)
    End Sub


    ''' <summary>
    ''' Loads the target page in _mainBrowser and repeats a cycle: wait for page markers, wait for
    ''' scripts to report loading done, parse the page HTML, append usernames to results, then trigger
    ''' the next scroll. The cycle ends when the count limit is hit, no more content loads, a script
    ''' call fails or StopThread is set. Results go into the caller's list: ListViewItems for
    ''' followers, strings for profile grabs.
    ''' </summary>
    Public Sub CollectUsers(ByVal strUserProfileURL As String, _
                  ByVal results As ArrayList, _
                  ByVal strPauseSeconds As String, _
                  ByVal strLimitType As String, _
                  ByVal bReturnUsername As Boolean, _
                  ByVal bForFollowers As Boolean, _
                  ByVal bGrabNames As Boolean, _
                  ByVal strLimitTypeNum As String, _
                  ByVal strTypeSearch As String, _
                  ByVal strTagClickingOn As String)

        ' Counts only the entries added in this call, while the progress text shows results.Count,
        ' which also includes anything the caller passed in.
        Dim totalSoFar As Integer = 0

        Dim bLimitReached As Boolean
        Dim followerID As String
        Dim followerIDHolder As String
        Dim strEqualityType As String

        Trace.TraceInformation(UiStrings.CollectingUsersTrace())
        Trace.TraceInformation(UiStrings.CollectPageTrace() & strUserProfileURL)
        Trace.TraceInformation(UiStrings.LimitTypeTrace() & strLimitType)

        With _mainBrowser

            ' WaitOne blocks until each navigation completes, so the tag page loads only after the
            ' first page has finished. The tag has UiStrings.HashSign() removed and is URL-encoded
            ' first.
            .LoadUrl(UiStrings.BlankPageUrl()).WaitOne()
            .LoadUrl(UiStrings.TagPageUrlStart() & HttpUtility.UrlEncode(Replace(strTagClickingOn, UiStrings.HashSign(), UiStrings.ata(), 1, -1, CompareMethod.Binary)) & UiStrings.TagPageUrlEnd()).WaitOne()

            AppState.Delay(1)

            Trace.TraceInformation(UiStrings.TagPageLoadedTrace())
            Dim countLimit As Integer
            'Going to trust here it may be incorrectly set

            If IsNumeric(strLimitTypeNum) = False Then
                ' IsNumeric also accepts decimals, and CInt rounds them, so "12.5" gives a limit
                ' of 12 by banker's rounding.
                countLimit = CInt(UiStrings.DefaultCollectLimit())
            Else
                countLimit = CInt(strLimitTypeNum)
            End If

            ' One document is reused; each LoadHtml replaces its whole content with the latest
            ' page HTML.
            Dim htmlDoc As New HtmlAgilityPack.HtmlDocument

            While (True)

                ' Allows at most one Reload per outer pass while waiting for the marker text.
                Dim reloadDone As Boolean = False

                While Not PageContainsText(UiStrings.TaggedPathMarker(), True) And Not AppState.StopThread

                    Application.DoEvents()
                    Thread.Sleep(10)

                    If PageContainsText(UiStrings.PageErrorMarker(), False) And Not reloadDone Then
                        'Try one reload here

                        .Reload()
                        ' This wait ends only when the TaggedPathMarker appears or StopThread is set. If
                        ' PageErrorMarker shows up first, the page is reloaded once per pass.
                        reloadDone = True
                        Trace.TraceInformation(UiStrings.TagPageReloadTrace())

                    End If

                End While

                Trace.TraceInformation(UiStrings.TagPageReadyTrace())
                If AppState.StopThread Then Exit While

                WaitWhileLoading()

                Trace.TraceInformation(UiStrings.PageLoadedTrace())
                ' The loop below spins while the PageNotReadyScript returns true and has three
                ' exits. The NoPostsMarker text ends the whole collection. After the time check
                ' passes 10, the loop leaves while the script still returns true. The
                ' PageNotFoundMarker page is waited out before the pass continues.
                Dim timeLastParseStarted1 As DateTime = Now()

                'Count is different depending on follower or profile user grab from webpage
                While (.EvalScript(UiStrings.PageNotReadyScript(), False) And Not AppState.StopThread)
                    Application.DoEvents()
                    Thread.Sleep(10)

                    'Shortcircuit when element found
                    If PageContainsText(UiStrings.NoPostsMarker(), False) Then
                        Trace.TraceInformation(UiStrings.NoPostsTrace())
                        Exit Sub
                    End If

                    'If we get stuck on page just break loop and return to try again
                    If (AppState.GetTimeTaken(timeLastParseStarted1) > 10) Then
                        ' Once past the time limit, the full page HTML is logged and the loop is
                        ' left if the script still reports true.
                        Trace.TraceInformation(UiStrings.PageBusyTrace() & .EvalScript(UiStrings.PageHtmlScript(), False))
                        If .EvalScript(UiStrings.PageNotReadyScript()) Then
                            Trace.TraceInformation(UiStrings.PageTimeoutTrace())
                            Exit While
                        End If
                    End If

                    'Keeps looping back to the default page with a not found page
                    If PageContainsText(UiStrings.PageNotFoundMarker(), False) Then

                        ' Waits for the PageNotFoundMarker page to go away before continuing the
                        ' pass instead of restarting it.
                        While PageContainsText(UiStrings.PageNotFoundMarker(), False) And Not AppState.StopThread
                            Application.DoEvents()
                            Thread.Sleep(100)
                        End While

                        AppState.Delay(3)

                        Exit While

                    End If

                End While

                Trace.TraceInformation(UiStrings.PageContentReadyTrace())
                If AppState.StopThread Then Exit While

                If bForFollowers Then
                    Dim timeLastParseStarted6 As DateTime = Now()

                    ' Both scroll waits cap at 4 by AppState.GetTimeTaken, so a script that keeps
                    ' returning true only delays the pass.
                    While (.EvalScript(UiStrings.FollowersLoadingScript(), False) And Not AppState.StopThread)
                        Application.DoEvents()
                        Thread.Sleep(10)
                        If AppState.GetTimeTaken(timeLastParseStarted6) > 4 Then
                            Trace.TraceInformation(UiStrings.PageTimeoutTrace())
                            Exit While
                        End If
                    End While
                Else
                    'For profile just needed a simple scroll 
                    Dim timeLastParseStarted6 As DateTime = Now()

                    While (.EvalScript(UiStrings.ProfileLoadingScript(), False) And Not AppState.StopThread)
                        Application.DoEvents()
                        Thread.Sleep(10)
                        If AppState.GetTimeTaken(timeLastParseStarted6) > 4 Then
                            Trace.TraceInformation(.EvalScript(UiStrings.LoadingCountScript()))
                            Trace.TraceInformation(UiStrings.PageTimeoutTrace())
                            Exit While
                        End If
                    End While
                End If

                Trace.TraceInformation(UiStrings.ScrollingDoneTrace())
                If AppState.StopThread Then Exit While

                ' Any exception while loading or waiting for content restarts the outer pass from
                ' the marker wait and keeps totals. A missing BodyXPath node makes the InnerText read
                ' throw, and that lands in this Catch.
                Try

                    htmlDoc.LoadHtml(.EvalScript(UiStrings.PageHtmlScript(), False))

                    ' Both waits re-read the page HTML until the follower (FollowerEntryXPath) or
                    ' profile (ProfilePostWaitXPath) nodes appear.
                    If bForFollowers Then

                        'Wait for all follower content to load
                        While htmlDoc.DocumentNode.SelectNodes(UiStrings.FollowerEntryXPath()) Is Nothing And Not AppState.StopThread

                            Application.DoEvents()
                            Thread.Sleep(10)
                            AppState.Delay(1)
                            htmlDoc.LoadHtml(.EvalScript(UiStrings.PageHtmlScript(), False))

                            Application.DoEvents()

                            'Test if there is something on the page telling user no followers yet
                            If htmlDoc.DocumentNode.SelectSingleNode(UiStrings.BodyXPath()).InnerText.Contains(UiStrings.NoFollowersMarker()) Then

                                ' Either message ends the whole collection and returns with
                                ' whatever results already holds.
                                Trace.TraceInformation(UiStrings.NoFollowersTrace())
                                bLimitReached = True
                                Exit Sub

                            ElseIf htmlDoc.DocumentNode.SelectSingleNode(UiStrings.BodyXPath()).InnerText.Contains(UiStrings.PrivateFollowersMarker()) Then

                                Trace.TraceInformation(UiStrings.PrivateFollowersTrace())
                                bLimitReached = True
                                Exit Sub
                            End If

                        End While

                    Else

                        Do While htmlDoc.DocumentNode.SelectNodes(UiStrings.ProfilePostWaitXPath()) Is Nothing And Not AppState.StopThread

                            Application.DoEvents()
                            Thread.Sleep(10)
                            AppState.Delay(1)
                            htmlDoc.LoadHtml(.EvalScript(UiStrings.PageHtmlScript(), False))
                            Application.DoEvents()

                            If htmlDoc.DocumentNode.SelectSingleNode(UiStrings.BodyXPath()).InnerText.Contains(UiStrings.NoFollowersMarker()) Then
                                bLimitReached = True
                                ' Exit While leaves the enclosing outer While, not this Do loop,
                                ' so the NoFollowersMarker also ends collection for profile grabs.
                                Exit While
                            End If

                        Loop

                    End If

                Catch e As Exception

                    Trace.TraceInformation(UiStrings.PageReadErrorTrace() & e.Message)

                    AppState.Delay(2)

                    ' Continue While restarts the outer pass without reaching the scrolling step
                    ' below.
                    Continue While

                End Try

                ' The page is left to finish loading and then re-read, so parsing uses the settled
                ' content rather than the snapshot taken during the wait.
                WaitWhileLoading()
                If AppState.StopThread Then Exit While

                'Now add the Follower ID to the array
                htmlDoc.LoadHtml(.EvalScript(UiStrings.PageHtmlScript(), False))

                ' bFoundMainHeading resets every pass, but followerIDHolder keeps its value across
                ' passes.
                If bForFollowers Then

                    'Lets check for heading at top first
                    Dim bFoundMainHeading As Boolean = False

                    For Each textAreaObject As HtmlNode In htmlDoc.DocumentNode.SelectNodes(UiStrings.FollowerEntryXPath())

                        If AppState.StopThread Then Exit For

                        ' The ID comes from the parent node's HrefAttribute, HTML-decoded.
                        followerID = HttpUtility.HtmlDecode(textAreaObject.ParentNode.GetAttributeValue(UiStrings.HrefAttribute(), UiStrings.ata()))

                        'Removes extra text such as website links
                        If followerID.Contains(UiStrings.HttpLinkPrefix()) Then

                            'Get starting caption
                            followerID = Mid(followerID, InStr(followerID, UiStrings.RedirectQueryMarker(), CompareMethod.Text) + 10)
                            ' InStr counts from 1, so a RedirectQueryMarker match at position 5
                            ' starts the text at 15, skipping ten characters from the match. The
                            ' text is then cut before Ampersand and before EncodedQuestionMark where
                            ' they occur, and finally URL-decoded.
                            If InStr(followerID, UiStrings.Ampersand(), CompareMethod.Binary) > 0 Then followerID = Mid(followerID, 1, InStr(followerID, UiStrings.Ampersand(), CompareMethod.Binary) - 1)
                            'Only occurs with text and not links
                            If InStr(followerID, UiStrings.EncodedQuestionMark(), CompareMethod.Binary) > 0 Then followerID = Mid(followerID, 1, InStr(followerID, UiStrings.EncodedQuestionMark(), CompareMethod.Binary) - 1)
                            followerID = HttpUtility.UrlDecode(followerID)

                            ' Skips entries already taken on earlier scrolls. If the last pass
                            ' ended at c and this page lists a, b, c, d, e, then a and b are
                            ' skipped, c is matched and skipped, and d and e are added. The first
                            ' entry of a call, found while the holder still equals
                            ' UiStrings.ata(), is taken directly.
                            If followerIDHolder = UiStrings.ata() Then
                                followerIDHolder = followerID
                                bFoundMainHeading = True
                            Else
                                'Just ignore if the same
                                If followerIDHolder = followerID Then
                                    'We're still on the same Follower ID
                                    bFoundMainHeading = True
                                    Continue For
                                ElseIf followerIDHolder <> followerID Then
                                    If bFoundMainHeading = False Then
                                        Continue For
                                    End If
                                End If
                            End If

                            followerIDHolder = followerID
                            Trace.TraceInformation(followerID)

                            ' Only IDs starting with HttpLinkPrefix after lowercasing count toward
                            ' the total and get added.
                            If LCase(followerID).StartsWith(UiStrings.HttpLinkPrefix()) Then

                                totalSoFar += 1

                                Dim profileListViewItem As New ListViewItem

                                If bReturnUsername Then
                                    'Format the follower ID with a separator so we can extract the description name
                                    profileListViewItem.Text = followerID & UiStrings.Pipe() & totalSoFar & UiStrings.Pipe() & strUserProfileURL
                                Else
                                    ' With bReturnUsername the text is built as ID, Pipe, running
                                    ' index, Pipe, page URL, so a caller can split on Pipe to
                                    ' recover the index and source.
                                    profileListViewItem.Text = followerID
                                End If

                                results.Add(profileListViewItem)

                                ' Leaving the For with bLimitReached set makes the end-of-pass
                                ' check exit the outer loop.
                                If IsNumeric(countLimit) AndAlso totalSoFar >= countLimit Then
                                    'This is the number we're supposed to stop at
                                    bLimitReached = True
                                    Exit For
                                End If

                                Application.DoEvents()
                                Thread.Sleep(10)

                            End If
                        End If
                    Next

                Else
                    'Profile grab

                    For Each textAreaObject As HtmlNode In htmlDoc.DocumentNode.SelectNodes(UiStrings.ProfilePostXPath())

                        ' Only the first ChildLinkXPath child is read, because the Exit For below
                        ' stops after one. Its HrefAttribute value is HTML-decoded, URL-decoded and
                        ' run through three replacements.
                        If textAreaObject.SelectNodes(UiStrings.ChildLinkXPath()) IsNot Nothing Then

                            For Each userIDObject As HtmlNode In textAreaObject.SelectNodes(UiStrings.ChildLinkXPath())

                                'Will get either link or name here
                                followerID = userIDObject.GetAttributeValue(UiStrings.HrefAttribute(), UiStrings.ata())
                                followerID = HttpUtility.HtmlDecode(followerID)
                                followerID = HttpUtility.UrlDecode(followerID)
                                followerID = Replace(followerID, UiStrings.NotesAnchor(), UiStrings.ata(), 1, -1, CompareMethod.Binary)
                                followerID = Replace(followerID, UiStrings.ProfileHttpPrefix(), UiStrings.ProfileHttpsPrefix(), 1, -1, CompareMethod.Binary)
                                followerID = Replace(followerID, UiStrings.EscapedSlash(), UiStrings.UnescapedSlash(), 1, -1, CompareMethod.Binary)

                                'Remove the tags after the equals sign here if found
                                If bGrabNames AndAlso InStr(followerID, UiStrings.EqualsSign(), CompareMethod.Binary) > 0 Then
                                    ' With bGrabNames, everything from the first EqualsSign onward is
                                    ' dropped.
                                    followerID = Mid(followerID, 1, InStr(followerID, UiStrings.EqualsSign(), CompareMethod.Binary) - 1)
                                End If

                                Exit For

                            Next

                            ' The double negative means the ID is kept only if it starts with
                            ' HttpLinkPrefix and does not contain TaggedPathMarker.
                            If Not (Not LCase(followerID).StartsWith(UiStrings.HttpLinkPrefix()) Or LCase(followerID).Contains(UiStrings.TaggedPathMarker())) Then

                                If followerID.Contains(UiStrings.PostPathMarker()) Then followerID = Mid(followerID, 1, followerID.LastIndexOf(UiStrings.PostPathMarker()))
                                followerID = followerID.TrimEnd("/"c)
                                ' Mid counts from 1 and LastIndexOf from 0, so a Slash match at
                                ' index 4 starts Mid at the sixth character, index 5. No match
                                ' gives -1 and keeps the whole string.
                                followerID = Mid(followerID, followerID.LastIndexOf(UiStrings.Slash()) + 2)

                                'Add the follow to the list
                                If results.IndexOf(followerID) = -1 Or bReturnUsername Then

                                    ' A name already in results is skipped unless bReturnUsername is
                                    ' set, in which case duplicates are added.
                                    totalSoFar += 1

                                    Trace.TraceInformation(UiStrings.FoundUserTrace() & followerID)

                                    results.Add(followerID)

                                    If IsNumeric(countLimit) AndAlso totalSoFar >= countLimit Then

                                        'This is the number we're supposed to stop at
                                        bLimitReached = True
                                        Exit For

                                    End If
                                End If

                            End If
                        End If

                    Next

                End If

                ' The label part depends on strTypeSearch, followed by results.Count, Slash and the
                ' limit countLimit.
                Me.NProgressBar1.Properties.Text = UiStrings.CollectedProgressStart() & IIf(strTypeSearch = UiStrings.LikeType() Or strTypeSearch = UiStrings.ReblogType() Or strTypeSearch = UiStrings.CommentType() Or (strTypeSearch = UiStrings.ScrapeType() And strEqualityType = UiStrings.PostsGatherMode()), UiStrings.CollectedPostsText(), UiStrings.CollectedUsersText()) & UiStrings.ColonSpace() & results.Count & UiStrings.Slash() & countLimit
                Application.DoEvents()

                If Not bLimitReached Then

                    Trace.TraceInformation(UiStrings.LoadingMoreTrace())

                    Dim strExec As String
                    ' Scrolling continues only if strExec ends up equal to NextPageState. With
                    ' bGrabNames that value comes from the NextPageStateScript; otherwise it is
                    ' NextPageState when NoNextPageScript returns false and ata when it returns
                    ' true.
                    If bGrabNames Then

                        'Needs to be a different function call if we're trying to grab names
                        strExec = .EvalScript(UiStrings.NextPageStateScript(), False)

                    Else

                        'Integrated in the first scroll
                        If Not (.EvalScript(UiStrings.NoNextPageScript())) Then
                            strExec = UiStrings.NextPageState()
                        Else
                            strExec = UiStrings.ata()
                        End If

                    End If

                    'EXEC the script to scroll
                    Trace.TraceInformation(UiStrings.NextPageCheckTrace() & strExec)

                    If strExec = UiStrings.NextPageState() Then
                        'Only wait if proper data is actually loading

                        If IsNumeric(strPauseSeconds) And strPauseSeconds <> UiStrings.ZeroText() Then
                            ' The pause applies only to numeric text that differs from ZeroText.
                            AppState.Delay(strPauseSeconds)
                        End If

                        bLimitReached = False

                        Dim sDocURL As String

                        ' A failing URL read or script call ends collection with the results
                        ' gathered so far.
                        Try

                            sDocURL = .Url.ToString()

                            Trace.TraceInformation(UiStrings.CurrentPageTrace() & sDocURL)

                            If bGrabNames Then
                                'Explicitly return response as we require to know what we're getting back from the Javascript call
                                strExec = .EvalScript(UiStrings.OpenNextPageNamesScript(), False)
                            Else
                                'Just returns true if the height is different
                                .EvalScript(UiStrings.OpenNextPageScript())
                            End If

                            ' In grab-names mode strExec now holds the OpenNextPageNamesScript's reply;
                            ' otherwise it still holds NextPageState.
                            Trace.TraceInformation(UiStrings.NextPageTrace() & strExec)

                        Catch

                            Trace.TraceInformation(UiStrings.NextPageFailedTrace())

                            bLimitReached = True

                            Exit While

                        End Try

                        ' Waits for the URL to change after the scroll script, giving up once
                        ' AppState.GetTimeTaken reaches 30.
                        Dim timeLastParseStarted As DateTime = Now()

                        While .Url.ToString() = sDocURL And Not AppState.StopThread

                            Application.DoEvents()
                            Thread.Sleep(10)

                            'Control was unstable and just hanging forever
                            If AppState.GetTimeTaken(timeLastParseStarted) >= 30 Then
                                Exit While
                            End If

                        End While

                        Trace.TraceInformation(UiStrings.NowOnPageTrace() & .Url.ToString())

                        ' Then waits for the marker that matches the mode before the next pass
                        ' parses again.
                        If bGrabNames Then
                            WaitForPage(UiStrings.FollowerClassMarker(), False)
                        Else
                            WaitForPage(UiStrings.PostClassMarker(), False)
                        End If

                        Trace.TraceInformation(UiStrings.NextPageLoadedTrace())

                        ' Exit Sub here skips the limit check and ends the method directly.
                        If AppState.StopThread Then Exit Sub

                    Else

                        Trace.TraceInformation(UiStrings.NoMorePagesTrace())
                        ' No scroll was triggered, which means no more content, so this counts as
                        ' the end of the list.
                        bLimitReached = True

                    End If
                End If

                If bLimitReached Then
                    Exit While
                End If
            End While

        End With

    End Sub


#End Region

    ''' <summary>
    ''' Reports whether the main view's page HTML contains text; matchCase picks an exact-case
    ''' comparison. A page that can't be read counts as not containing it.
    ''' </summary>
    Private Function PageContainsText(ByVal text As String, ByVal matchCase As Boolean) As Boolean
        Dim html As String
        Try
            html = CStr(_mainBrowser.EvalScript(UiStrings.PageHtmlScript, False))
        Catch
            Return False
        End Try
        If html Is Nothing Then Return False
        Return html.IndexOf(text, If(matchCase, StringComparison.Ordinal, StringComparison.OrdinalIgnoreCase)) >= 0
    End Function

    ' Waits up to 60 seconds for the main view's page to contain text.
    Private Sub WaitForPage(ByVal text As String, ByVal matchCase As Boolean)
        Dim started As DateTime = Now()
        While Not PageContainsText(text, matchCase) And AppState.GetTimeTaken(started) < 60
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ' Waits up to 60 seconds while the main view is loading.
    Private Sub WaitWhileLoading()
        Dim started As DateTime = Now()
        While _mainBrowser.IsLoading And AppState.GetTimeTaken(started) < 60
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub


    Private Sub CancelBackgroundWork()

        ' CancelAsync only requests a stop. The DoWork code must check CancellationPending, and
        ' the worker must allow cancellation or CancelAsync throws InvalidOperationException.
        If bwGeneral.IsBusy Then
            'Wait to completely finish first
            Trace.TraceInformation(UiStrings.WaitingForWorkerTrace())
            bwGeneral.CancelAsync()
            ' IsBusy clears only when the completion posted back to the UI thread is handled, so
            ' pumping messages here is what lets this loop end when it runs on the UI thread.
            While bwGeneral.IsBusy
                Application.DoEvents()
                Thread.Sleep(10)
            End While
        End If

    End Sub

    ''' <summary>
    ''' Parses _lastResponse and builds one of two XPath forms from the tag parts, choosing the form
    ''' with searchSingleOrDblTag. It returns the matched node's inner text or one of its
    ''' attributes. When nothing matches, the function returns Nothing, the default for an
    ''' unassigned String result.
    ''' </summary>
    Private Function ReadProfileValue(ByVal tagToGetFrom As String, _
                        ByVal singleTagOrDblTag As String, _
                        ByVal doubleTagOrAttribute As String, _
                        ByVal attributeToGet As String, _
                        ByVal searchSingleOrDblTag As Boolean) As String

        Dim webHtml As HtmlAgilityPack.HtmlDocument = New HtmlAgilityPack.HtmlDocument()

        webHtml.LoadHtml(_lastResponse)

        Dim reNode As HtmlNode

        'Check if the tag exists first
        Dim bTagFound As Boolean

        If searchSingleOrDblTag Then
            bTagFound = (webHtml.DocumentNode.SelectSingleNode(UiStrings.DoubleSlash() & tagToGetFrom & UiStrings.AttributeMatchXPathStart() & singleTagOrDblTag & UiStrings.AttributeMatchXPathJoin() & doubleTagOrAttribute & UiStrings.AttributeMatchXPathEnd()) IsNot Nothing)
        Else
            bTagFound = (webHtml.DocumentNode.SelectSingleNode(UiStrings.DoubleSlash() & tagToGetFrom & UiStrings.ChildMatchXPathStart() & singleTagOrDblTag & UiStrings.ChildMatchXPathJoin() & doubleTagOrAttribute & UiStrings.ChildMatchXPathEnd()) IsNot Nothing)
        End If

        If bTagFound = True Then

            If searchSingleOrDblTag Then
                reNode = webHtml.DocumentNode.SelectSingleNode(UiStrings.DoubleSlash() & tagToGetFrom & UiStrings.AttributeMatchXPathStart() & singleTagOrDblTag & UiStrings.AttributeMatchXPathJoin() & doubleTagOrAttribute & UiStrings.AttributeMatchXPathEnd())
            Else
                reNode = webHtml.DocumentNode.SelectSingleNode(UiStrings.DoubleSlash() & tagToGetFrom & UiStrings.ChildMatchXPathStart() & singleTagOrDblTag & UiStrings.ChildMatchXPathJoin() & doubleTagOrAttribute & UiStrings.ChildMatchXPathEnd())
            End If

            ' Only the argument is lowercased, so any casing of the InnerTextAttribute name selects
            ' inner text; any other name reads that attribute, falling back to ata when it is
            ' absent.
            If LCase(attributeToGet) = UiStrings.InnerTextAttribute() Then
                ReadProfileValue = reNode.InnerText
            Else
                ReadProfileValue = reNode.GetAttributeValue(attributeToGet, UiStrings.ata())
            End If

        End If

        webHtml = Nothing

    End Function

#End Region

End Class
