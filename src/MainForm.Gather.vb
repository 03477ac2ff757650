Imports System.Web

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Gathers up to limit entries into items, page by page in the main view, from the page that
    ''' source and target name. ScrapeEntries parses each page in gatherMode and gives the next
    ''' page; stopAtLast stops at the entry saved in LastBlogPostID. Each page's entries go through
    ''' FilterList with mode and startAfter.
    ''' </summary>
    Private Sub GatherItems(ByVal mode As String, ByVal stopAtLast As Boolean, ByRef items As ArrayList, ByVal source As String, ByVal gatherMode As String, ByVal target As String, ByVal limit As Integer, ByVal startAfter As String)
        Dim counter As Integer
        Dim countBefore As Integer
        Dim nextUrl As String
        Dim url As String
        Dim baseUrl As String = target

        ' The post type entries are keyed by is the job type named in mode.
        Dim postType As String = mode
        For Each kind As String In New String() {Resources.UiStrings.ReblogType, Resources.UiStrings.LikeType, Resources.UiStrings.CommentType, Resources.UiStrings.ScrapeType}
            If mode.Contains(kind) Then postType = kind
        Next

        ' Follower and following lists hold users, whatever the caller's gather mode.
        If source = Resources.UiStrings.FollowingListSource Or source = Resources.UiStrings.FollowersListSource Then gatherMode = Resources.UiStrings.UsersGatherMode

        If target.StartsWith(Resources.UiStrings.HttpLinkPrefix) Then
            url = target
        ElseIf source = Resources.UiStrings.TagsSource Or source.StartsWith(Resources.UiStrings.LikedBySource) Then
            url = Resources.UiStrings.TagPageUrlStart() & HttpUtility.UrlEncode(target) & Resources.UiStrings.TagPageUrlEnd()
        ElseIf source = Resources.UiStrings.SearchSource Then
            url = Resources.UiStrings.SearchBaseUrl & Resources.UiStrings.SearchPath & HttpUtility.UrlEncode(target)
        ElseIf source = Resources.UiStrings.BlogSource Then
            baseUrl = Resources.UiStrings.HttpsPrefix & target & ".tumblr.com"
            url = baseUrl
        ElseIf source = Resources.UiStrings.FollowersListSource Then
            url = Resources.UiStrings.SiteBaseUrl & "/blog/" & target & "/followers"
        ElseIf source = Resources.UiStrings.FollowingListSource Then
            url = Resources.UiStrings.SiteBaseUrl & "/following"
        Else
            url = Resources.UiStrings.SiteBaseUrl & Resources.UiStrings.DashboardUrlPath()
        End If

        ' Each page is read whole and filtered, so entries FilterList drops don't count toward the
        ' limit. Stops at the limit, at the last page, or at a page that adds nothing new.
        Do
            Trace.TraceInformation("Gather page: " & url)
            _mainBrowser.LoadUrl(url).WaitOne()
            _lastResponse = If(CStr(_mainBrowser.EvalScript(Resources.UiStrings.PageHtmlScript, False)), Resources.UiStrings.ata)
            countBefore = items.Count
            _captchaText = Resources.UiStrings.ata
            nextUrl = ScrapeEntries(gatherMode, source, False, items, stopAtLast, baseUrl, counter, Integer.MaxValue, 1, postType)
            If items.Count = countBefore Then nextUrl = url
            FilterList(items, mode, limit, startAfter)
            If items.Count >= limit Or nextUrl = Resources.UiStrings.ata Or nextUrl = url Then Exit Do
            url = nextUrl
        Loop
        If items.Count > limit Then items.RemoveRange(limit, items.Count - limit)
    End Sub

    ''' <summary>
    ''' Collects candidate entries from one page into items and returns the next-page value kept in
    ''' _captchaText. Mode picks the branch family, source picks the page layout, and
    ''' _hasSecondaryPage picks between two layouts. items is ByRef and is never cleared here, so
    ''' entries from earlier calls still count toward the limit and toward the duplicate check.
    ''' baseUrl is read only in the BlogSource branch, and postType only in the PostsGatherMode branch.
    ''' </summary>
    Private Function ScrapeEntries(ByVal mode As String, ByVal source As String, ByVal useScript As Boolean, ByRef items As ArrayList, ByVal stopAtLast As Boolean, ByVal baseUrl As String, ByRef counter As Integer, ByVal pageSize As Integer, ByVal pageCount As Integer, ByVal postType As String) As String

        ' doc is a snapshot taken once at the top. Later script calls in the browser never change
        ' the nodes that are iterated below.
        Dim doc As New HtmlAgilityPack.HtmlDocument

        ' A stop at LastBlogPostID leaves limitReached False, so the next-page step at the end
        ' still runs after such a stop.
        Dim limitReached As Boolean = False
        ' sNewFeed holds the key built for the node being processed, and each loop overwrites it.
        Dim sNewFeed As String
        Try
            If useScript = True Then
                ' With useScript the page comes from the browser's script result. Otherwise it comes
                ' from the cached _lastResponse text, which the SearchSource branch reads and
                ' rewrites later.
                doc.LoadHtml(CStr(_mainBrowser.EvalScript(Resources.UiStrings.PageHtmlScript, False)))
            Else
                doc.LoadHtml(_lastResponse)
            End If


            ' Logs mode, source and the _isCaptchaShown flag before any branching, so each run can
            ' be matched to the branch it took.
            Trace.TraceInformation(Resources.UiStrings.ScrapeModeTrace & mode)
            Trace.TraceInformation(Resources.UiStrings.ScrapeSourceTrace & source)
            Trace.TraceInformation(Resources.UiStrings.CaptchaShownTrace & _isCaptchaShown)

            ' Only the UsersGatherMode and PostsGatherMode modes collect anything. Any other mode
            ' skips straight to the next-page step with limitReached still False.
            If mode = Resources.UiStrings.UsersGatherMode Then
                ' Because Or does not short-circuit, both comparisons are evaluated. Either source
                ' value leads into the same parsing code.
                If source = Resources.UiStrings.DashboardSource Or source = Resources.UiStrings.TagsSource Then

                    ' _hasSecondaryPage picks between the BlogItemXPath-node layout and the
                    ' UserItemXPath-node layout. Both layouts feed the same items list and use the
                    ' same limit.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath) IsNot Nothing Then

                            ' Each SelectNodes call runs the query again, so the count logged here
                            ' and the nodes iterated come from separate evaluations of the same
                            ' path.
                            Trace.TraceInformation(Resources.UiStrings.NodesFoundTrace & doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath)
                                ' A node without the TitleAttribute yields ata. Such a node then
                                ' matches neither marker test below and adds nothing.
                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.TitleAttribute, Resources.UiStrings.ata)
                                ' If either marker is present, both markers are stripped. Whatever
                                ' text remains becomes the key.
                                If sNewFeed.Contains(Resources.UiStrings.UnfollowTitleMarker) Or sNewFeed.Contains(Resources.UiStrings.FollowTitleMarker) Then
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.UnfollowTitleMarker, Resources.UiStrings.ata).Trim
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.FollowTitleMarker, Resources.UiStrings.ata).Trim
                                    ' ArrayList.Contains scans the list with string equality, so
                                    ' each distinct key is added only once. Any key containing
                                    ' SingleSpace is always rejected.
                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                ElseIf sNewFeed.Contains(Resources.UiStrings.TitleSuffixMarker) Then
                                    ' IndexOf is zero-based and gives the number of characters
                                    ' before TitleSuffixMarker, while Mid is one-based. For example,
                                    ' if TitleSuffixMarker starts at index 6, Mid(s, 1, 6) keeps the
                                    ' first six characters, which is everything before the marker.
                                    sNewFeed = Mid(sNewFeed, 1, sNewFeed.IndexOf(Resources.UiStrings.TitleSuffixMarker)).Trim
                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                End If
                                ' The limit is pageSize times pageCount. With pageSize 20 and
                                ' pageCount 3, collection stops once items holds 60 entries,
                                ' counting entries carried over from earlier calls.
                                If items.Count >= (pageSize * pageCount) Then
                                    limitReached = True
                                    ' Reaching the limit blanks the return value. The Else at the
                                    ' end blanks it again whenever limitReached is True.
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    Else
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.UserItemXPath) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.NodesFoundTrace & doc.DocumentNode.SelectNodes(Resources.UiStrings.UserItemXPath).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.UserItemXPath)

                                ' A UserItemXPath node without a ChildLinkXPath child is only logged
                                ' and skipped, but the limit check below still runs for it.
                                If node.SelectSingleNode(Resources.UiStrings.ChildLinkXPath) Is Nothing Then
                                    Trace.TraceInformation(Resources.UiStrings.UserWithoutLinkTrace)
                                Else
                                    Trace.TraceInformation(Resources.UiStrings.ScrapedUserTrace & node.SelectSingleNode(Resources.UiStrings.ChildLinkXPath).InnerText)
                                    ' Here the key is the text content of the ChildLinkXPath child,
                                    ' not an attribute.
                                    sNewFeed = node.SelectSingleNode(Resources.UiStrings.ChildLinkXPath).InnerText

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        items.Add(sNewFeed)
                                    End If

                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    limitReached = True
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    End If

                ElseIf source.StartsWith(Resources.UiStrings.LikedBySource) Then

                    ' This branch mirrors the DashboardSource/TagsSource secondary layout, but it
                    ' has no TitleSuffixMarker fallback. Keys without UnfollowTitleMarker or
                    ' FollowTitleMarker are ignored.
                    If _hasSecondaryPage Then
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.NodesFoundTrace & doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath)

                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.TitleAttribute, Resources.UiStrings.ata)
                                If sNewFeed.Contains(Resources.UiStrings.UnfollowTitleMarker) Or sNewFeed.Contains(Resources.UiStrings.FollowTitleMarker) Then


                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.UnfollowTitleMarker, Resources.UiStrings.ata).Trim
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.FollowTitleMarker, Resources.UiStrings.ata).Trim

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        items.Add(sNewFeed)
                                    End If

                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    limitReached = True
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    Else
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.LikeNoteXPath) IsNot Nothing Then

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.LikeNoteXPath)
                                ' The key comes from the href-like HrefAttribute of the second
                                ' ChildLinkXPath child. A node with fewer than two such children is
                                ' skipped.
                                If node.SelectNodes(Resources.UiStrings.ChildLinkXPath) Is Nothing OrElse node.SelectNodes(Resources.UiStrings.ChildLinkXPath).Count < 2 Then Continue For
                                sNewFeed = node.SelectNodes(Resources.UiStrings.ChildLinkXPath)(1).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)

                                ' NoteHttpsPrefix is removed from the key before the duplicate
                                ' check, so keys that differ only by NoteHttpsPrefix collapse into
                                ' one entry.
                                sNewFeed = Replace(sNewFeed, Resources.UiStrings.NoteHttpsPrefix, Resources.UiStrings.ata)

                                If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                    items.Add(sNewFeed)
                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    limitReached = True
                                    Exit For
                                End If

                            Next
                        End If
                    End If
                ElseIf source = Resources.UiStrings.FollowingListSource Or source = Resources.UiStrings.FollowersListSource Then

                    ' Only the first BlogListXPath container is searched. If BlogListXPath matches
                    ' nothing, nothing is collected.
                    If doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogListXPath) IsNot Nothing AndAlso doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogListXPath)(0).SelectNodes(Resources.UiStrings.BlogLinkXPath) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogListXPath)(0).SelectNodes(Resources.UiStrings.BlogLinkXPath)
                            ' DoEvents lets the form handle pending messages during a long loop,
                            ' so UI events can run between nodes.
                            System.Windows.Forms.Application.DoEvents()
                            Try
                                ' Any failure while reading or reshaping the attribute through GetBetween
                                ' skips only this node.
                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                                sNewFeed = AppState.GetBetween(sNewFeed, Resources.UiStrings.DoubleSlash, Resources.UiStrings.DotText, False)
                            Catch
                                Continue For
                            End Try

                            ' Unlike the other branches, this one also rejects a key equal to ata.
                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False And sNewFeed <> Resources.UiStrings.ata Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next

                    End If
                ElseIf source = Resources.UiStrings.SearchSource Then

                    ' The loop bound comes from the AppState.CountOccurrences call on _lastResponse.
                    ' For … To includes the bound, so a result of 4 gives five passes.
                    Trace.TraceInformation(Resources.UiStrings.SearchResultsTrace & AppState.CountOccurrences(_lastResponse, Resources.UiStrings.BlogNameMarker))

                    For loopvar As Integer = 0 To AppState.CountOccurrences(_lastResponse, Resources.UiStrings.BlogNameMarker)
                        ' Each pass asks GetBetween for a fragment of the current _lastResponse. That
                        ' fragment is removed below, which changes what the next pass gets back.
                        sNewFeed = AppState.GetBetween(_lastResponse, Resources.UiStrings.BlogNameMarker, Resources.UiStrings.CommaText, True)
                        Trace.TraceInformation(Resources.UiStrings.SearchResultTrace & sNewFeed)
                        If sNewFeed.Contains(Resources.UiStrings.Colon) Then
                            ' Removing the matched fragment from _lastResponse changes the cached
                            ' page for later passes. It also changes the page for the next-page
                            ' step below, which reads _lastResponse again.
                            _lastResponse = Replace(_lastResponse, sNewFeed, Resources.UiStrings.ata)
                            sNewFeed = AppState.GetBetween(sNewFeed, Resources.UiStrings.Colon, Resources.UiStrings.CommaText, False)
                            ' The fragment is narrowed with GetBetween, and DoubleQuote is stripped
                            ' before the duplicate check.
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.DoubleQuote, Resources.UiStrings.ata)
                            If items.Contains(sNewFeed) = False And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If

                            ' This branch caps at pageSize alone, not pageSize times pageCount.
                            ' With pageSize 20 and pageCount 3, it stops at 20.
                            If items.Count >= pageSize Then
                                limitReached = True
                                Exit For
                            End If
                        End If
                    Next

                    ' This second pass over the parsed doc runs only when the first loop did not
                    ' reach the cap.
                    Trace.TraceInformation(Resources.UiStrings.NoSearchResultListTrace & (doc.DocumentNode.SelectNodes(Resources.UiStrings.SearchResultsXPath) Is Nothing).ToString)
                    If Not limitReached AndAlso doc.DocumentNode.SelectNodes(Resources.UiStrings.SearchResultsXPath) IsNot Nothing Then

                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.SearchResultsXPath)(0).SelectNodes(Resources.UiStrings.ListItemXPath)

                            ' The key is the text of the second ChildLinkXPath child. Unlike the other
                            ' branches, there is no SingleSpace filter here. A node with fewer than two
                            ' ChildLinkXPath children is skipped.
                            If node.SelectNodes(Resources.UiStrings.ChildLinkXPath) Is Nothing OrElse node.SelectNodes(Resources.UiStrings.ChildLinkXPath).Count < 2 Then Continue For
                            sNewFeed = node.SelectNodes(Resources.UiStrings.ChildLinkXPath)(1).InnerText
                            Trace.TraceInformation(Resources.UiStrings.SearchUserTrace & sNewFeed)

                            If items.Contains(sNewFeed) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= pageSize Then
                                limitReached = True
                                Exit For
                            End If
                        Next
                    End If
                End If
                Trace.TraceInformation(Resources.UiStrings.UsersCollectedTrace)
            ElseIf mode = Resources.UiStrings.PostsGatherMode Then
                If source = Resources.UiStrings.DashboardSource Or source = Resources.UiStrings.TagsSource Then

                    ' In PostsGatherMode the DashboardSource/TagsSource secondary layout builds keys
                    ' per postType. It also applies the LastBlogPostID stop rule.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.FullPostXPath) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.FullPostsFoundTrace)
                            ' The script result is discarded. The loop below still walks the doc
                            ' loaded at the top.
                            _mainBrowser.EvalScript(Resources.UiStrings.PageHtmlScript, False)
                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.FullPostXPath)
                                ' Each node has its own Try. A missing child or a bad index is
                                ' logged, and the loop moves on to the next node.
                                Try
                                    If postType = Resources.UiStrings.ReblogType Then
                                        ' A node without HrefLinkXPath matches makes SelectNodes return
                                        ' Nothing. Then .Count throws, and the inner Catch logs it
                                        ' and continues.
                                        If node.SelectNodes(Resources.UiStrings.HrefLinkXPath).Count = 0 Then
                                            Continue For
                                        Else
                                            ' The key is the second HrefLinkXPath link's
                                            ' HrefAttribute, then Pipe, then that link's text. If
                                            ' the node has only one HrefLinkXPath link, the index
                                            ' throws into the inner Catch.
                                            sNewFeed = node.SelectNodes(Resources.UiStrings.HrefLinkXPath)(1).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & node.SelectNodes(Resources.UiStrings.HrefLinkXPath)(1).InnerText
                                            ' Split on the pipe character takes the second
                                            ' segment. When it equals ata, the node is skipped. A
                                            ' key with no pipe throws, and the node is logged and
                                            ' skipped.
                                            If sNewFeed.Split("|"c)(1) = Resources.UiStrings.ata Then Continue For
                                        End If
                                    ElseIf postType = Resources.UiStrings.LikeType Or postType = Resources.UiStrings.CommentType Or postType = Resources.UiStrings.ScrapeType Then
                                        If node.SelectSingleNode(Resources.UiStrings.HrefLinkXPath) Is Nothing Then Continue For
                                        ' The first HrefLinkXPath link is used when its
                                        ' HrefAttribute contains PostLinkMarker. Otherwise the
                                        ' second HrefLinkXPath link is used, in the same "attribute,
                                        ' Pipe, text" form.
                                        If node.SelectSingleNode(Resources.UiStrings.HrefLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata).Contains(Resources.UiStrings.PostLinkMarker) Then
                                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.HrefLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & node.SelectSingleNode(Resources.UiStrings.HrefLinkXPath).InnerText
                                        Else
                                            sNewFeed = node.SelectNodes(Resources.UiStrings.HrefLinkXPath)(1).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & node.SelectNodes(Resources.UiStrings.HrefLinkXPath)(1).InnerText
                                        End If
                                        Trace.TraceInformation(Resources.UiStrings.PostKeyTrace & sNewFeed)
                                    Else
                                        ' For any other postType, the key is just the HrefAttribute
                                        ' attribute of the PermalinkXPath child. Nodes without one are
                                        ' skipped.
                                        If node.SelectSingleNode(Resources.UiStrings.PermalinkXPath) Is Nothing Then Continue For
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.PermalinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                                    End If

                                    ' Meeting the saved LastBlogPostID with stopAtLast set ends
                                    ' the loop before that key is added. Keys taken earlier in
                                    ' this pass stay in items.
                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                        Exit For

                                    Else
                                        ' LastBlogPostID is filled only while it equals ata, so it
                                        ' records the first key seen and is not replaced on later
                                        ' nodes.
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If

                                    ' LastBlogPostID is set above before this filter, so it may
                                    ' hold a key without PostLinkMarker that is never added to items.
                                    If sNewFeed.Contains(Resources.UiStrings.PostLinkMarker) Then

                                        If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                            Trace.TraceInformation(Resources.UiStrings.PostAddedTrace)
                                            items.Add(sNewFeed)
                                        End If
                                        If items.Count >= (pageSize * pageCount) Then
                                            limitReached = True
                                            Exit For
                                        End If
                                    End If
                                Catch ex As Exception
                                    Trace.TraceInformation(Resources.UiStrings.PostNodeErrorTrace & ex.Message)
                                End Try
                            Next
                            Trace.TraceInformation(Resources.UiStrings.PostsCollectedTrace)
                        End If
                    Else
                        ' When _isCaptchaShown is True the PostDivXPath existence check is skipped.
                        ' If PostDivXPath then matches nothing, the loop below has no nodes to walk.
                        If _isCaptchaShown Or (Not _isCaptchaShown AndAlso doc.DocumentNode.SelectSingleNode(Resources.UiStrings.PostDivXPath) IsNot Nothing) Then

                            Trace.TraceInformation(Resources.UiStrings.PostsFoundTrace)

                            For Each node As HtmlAgilityPack.HtmlNode In If(doc.DocumentNode.SelectNodes(Resources.UiStrings.PostDivXPath), Enumerable.Empty(Of HtmlAgilityPack.HtmlNode)())
                                Try
                                    If postType = Resources.UiStrings.ReblogType Then
                                        ' For ReblogType the key joins the ReblogButtonHrefAttribute
                                        ' and PostIdAttribute attributes of the ReblogButtonXPath
                                        ' child with Pipe, then strips ReblogQueryMarker. A missing
                                        ' ReblogButtonXPath throws into the inner Catch.
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.ReblogButtonXPath).GetAttributeValue(Resources.UiStrings.ReblogButtonHrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & node.SelectSingleNode(Resources.UiStrings.ReblogButtonXPath).GetAttributeValue(Resources.UiStrings.PostIdAttribute, Resources.UiStrings.ata)
                                        sNewFeed = Replace(sNewFeed, Resources.UiStrings.ReblogQueryMarker, Resources.UiStrings.ata)
                                    ElseIf postType = Resources.UiStrings.LikeType Or postType = Resources.UiStrings.CommentType Or postType = Resources.UiStrings.ScrapeType And mode = Resources.UiStrings.PostsGatherMode Then
                                        If node.SelectSingleNode(Resources.UiStrings.PermalinkXPath) Is Nothing Then Continue For
                                        ' The key joins the PermalinkXPath child's HrefAttribute
                                        ' with the ReblogButtonXPath child's
                                        ' ReblogButtonLinkAttribute. A missing ReblogButtonXPath
                                        ' throws into the inner Catch.
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.PermalinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & node.SelectSingleNode(Resources.UiStrings.ReblogButtonXPath).GetAttributeValue(Resources.UiStrings.ReblogButtonLinkAttribute, Resources.UiStrings.ata)
                                    Else
                                        If node.SelectSingleNode(Resources.UiStrings.PermalinkXPath) Is Nothing Then Continue For
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.PermalinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                                    End If

                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                        Exit For

                                    Else
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                    If items.Count >= (pageSize * pageCount) Then
                                        limitReached = True
                                        Exit For
                                    End If
                                Catch ex As Exception
                                    Trace.TraceInformation(Resources.UiStrings.PostNodeErrorTrace & ex.Message)
                                End Try
                            Next
                            Trace.TraceInformation(Resources.UiStrings.PostsCollectedTrace)
                        End If
                    End If
                ElseIf source.StartsWith(Resources.UiStrings.LikedBySource) Then

                    ' In PostsGatherMode this source is handled only for the secondary layout. Otherwise
                    ' nothing is collected.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.NodesFoundTrace & doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.BlogItemXPath)
                                ' Nodes need at least two ChildLinkXPath links. The first supplies
                                ' an id and the second supplies the address.
                                If node.SelectNodes(Resources.UiStrings.ChildLinkXPath) IsNot Nothing AndAlso node.SelectNodes(Resources.UiStrings.ChildLinkXPath).Count >= 2 Then
                                    sNewFeed = node.SelectNodes(Resources.UiStrings.ChildLinkXPath)(0).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)

                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.HttpsPrefix, Resources.UiStrings.ata)
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.BlogLinkHttpPrefix, Resources.UiStrings.ata)
                                    ' The key is cut at the first DotText. A link without DotText is
                                    ' skipped.
                                    If sNewFeed.IndexOf(Resources.UiStrings.DotText) < 0 Then Continue For
                                    sNewFeed = Mid(sNewFeed, 1, sNewFeed.IndexOf(Resources.UiStrings.DotText))

                                    ' The final key is the second link's HrefAttribute, then Pipe,
                                    ' then the id trimmed from the first link.
                                    sNewFeed = node.SelectNodes(Resources.UiStrings.ChildLinkXPath)(1).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata) & Resources.UiStrings.Pipe & sNewFeed 'added since there is no specific link now to video blog

                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                        Exit For

                                    Else
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If


                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                        Trace.TraceInformation(Resources.UiStrings.PostAddedKeyTrace & sNewFeed)
                                        items.Add(sNewFeed)
                                    Else
                                        Trace.TraceInformation(Resources.UiStrings.PostSkippedTrace & sNewFeed)
                                    End If

                                    If items.Count >= (pageSize * pageCount) Then
                                        ' Logs the item count, pageSize and pageCount that
                                        ' triggered the limit.
                                        Trace.TraceInformation(Resources.UiStrings.LimitReachedTrace & items.Count & Resources.UiStrings.CommaSpace & pageSize & Resources.UiStrings.CommaSpace & pageCount)
                                        limitReached = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If

                ElseIf source = Resources.UiStrings.BlogSource Then
                    ' sNewFeedTerminator is shared by all BlogSource layouts. In the
                    ' PostLinkXPathPrefix layout it carries the previous address from one node to
                    ' the next.
                    Dim sNewFeedTerminator As String = Resources.UiStrings.ata
                    ' The stop rule checks the id saved before this page, while LastBlogPostID
                    ' records the first key of this page for the next run.
                    Dim sLastPostID As String = AppSettingsModule.Settings.LastBlogPostID

                    ' Only the first layout that has at least one match is processed: ArticleXPath,
                    ' then PostPermalinkXPath, then PostReblogsXPath, then the PostLinkXPathPrefix
                    ' path, then PostListItemXPath.
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ArticleXPath) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.ArticleXPath)
                            If node.SelectSingleNode(Resources.UiStrings.ChildLinkXPath) Is Nothing Then Continue For
                            sNewFeedTerminator = node.SelectSingleNode(Resources.UiStrings.ChildLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)

                            ' ExtractCount turns the HrefAttribute of the node's ChildLinkXPath
                            ' child into the key.
                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                Exit For

                            Else
                                ' While LastBlogPostID still holds the saved id, the key replaces
                                ' it, so after the loop it holds the first key of this page.
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.PostPermalinkXPath) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.PostPermalinkXPath)

                            ' Here the address is read from the matched node itself, not from a
                            ' child.
                            sNewFeedTerminator = node.GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)

                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next

                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.PostReblogsXPath) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.PostReblogsXPath)
                            If node.SelectSingleNode(Resources.UiStrings.ReblogLinkXPath) Is Nothing Then Continue For
                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.ReblogLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                            ' InStr is one-based and returns 0 when ReblogPathMarker is absent. Mid
                            ' then starts 8 characters after the match position: with
                            ' ReblogPathMarker at 5 the key starts at 13, and with no match it
                            ' starts at 8.
                            sNewFeed = Mid(sNewFeed, InStr(sNewFeed, Resources.UiStrings.ReblogPathMarker, CompareMethod.Binary) + 8)
                            ' Every Slash is replaced with Pipe, so the key uses the same separator
                            ' as the PostsGatherMode keys.
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.Slash, Resources.UiStrings.Pipe)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.PostLinkXPathPrefix + baseUrl.TrimEnd(New Char() {"/"c}) + Resources.UiStrings.PostLinkXPathSuffix) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.PostLinkXPathPrefix + baseUrl.TrimEnd(New Char() {"/"c}) + Resources.UiStrings.PostLinkXPathSuffix) ':last() marks the last post address in feed
                            ' AppState.StopScraping is checked on every node, so setting it stops
                            ' this loop early. It also suppresses the next-page step below.
                            If AppState.StopScraping Then Exit For
                            ' A node whose address contains the previous node's address is
                            ' skipped. The first node is never skipped because sNewFeedTerminator
                            ' still equals ata then.
                            If sNewFeedTerminator <> Resources.UiStrings.ata And node.GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata).Contains(sNewFeedTerminator) Then Continue For

                            sNewFeedTerminator = node.GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)

                            If sNewFeedTerminator.StartsWith(Resources.UiStrings.JavaScriptUrlPrefix) Then
                                ' Addresses starting with JavaScriptUrlPrefix are narrowed through
                                ' GetBetween with HttpLinkPrefix and SingleQuote, and any trailing
                                ' apostrophes are removed.
                                sNewFeedTerminator = AppState.GetBetween(sNewFeedTerminator, Resources.UiStrings.HttpLinkPrefix, Resources.UiStrings.SingleQuote, True).TrimEnd(New Char() {"'"c})
                            End If

                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.PostListItemXPath) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.PostListItemXPath)
                            If node.SelectSingleNode(Resources.UiStrings.ReblogLinkXPath) Is Nothing Then Continue For
                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.ReblogLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                            ' Same extraction as the PostReblogsXPath layout: cut 8 characters past
                            ' ReblogPathMarker, then replace Slash with Pipe.
                            sNewFeed = Mid(sNewFeed, InStr(sNewFeed, Resources.UiStrings.ReblogPathMarker, CompareMethod.Binary) + 8)
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.Slash, Resources.UiStrings.Pipe)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.LastSeenPostTrace)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.SingleSpace) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                limitReached = True
                                Exit For
                            End If
                        Next
                    End If

                End If
                Trace.TraceInformation(Resources.UiStrings.UsersCollectedTrace)
            End If
            ' The next-page value is derived only when no limit was reached and StopScraping is not
            ' set. For LikedBySource sources nothing is assigned, so _captchaText keeps whatever it
            ' held before this call.
            If Not limitReached And Not AppState.StopScraping Then

                Trace.TraceInformation(Resources.UiStrings.LookingForNextPageTrace)

                If source = Resources.UiStrings.TagsSource Then
                    ' For TagsSource and DashboardSource the next-page value is SiteBaseUrl followed
                    ' by the HrefAttribute of the NextPageLinkXPath node. If NextPageLinkXPath is
                    ' absent, _captchaText is left unchanged.
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.NextPageLinkXPath) IsNot Nothing Then
                        _captchaText = Resources.UiStrings.SiteBaseUrl & doc.DocumentNode.SelectSingleNode(Resources.UiStrings.NextPageLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                    End If
                ElseIf source = Resources.UiStrings.DashboardSource Then
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.NextPageLinkXPath) IsNot Nothing Then
                        _captchaText = Resources.UiStrings.SiteBaseUrl & doc.DocumentNode.SelectSingleNode(Resources.UiStrings.NextPageLinkXPath).GetAttributeValue(Resources.UiStrings.HrefAttribute, Resources.UiStrings.ata)
                    End If
                ElseIf source = Resources.UiStrings.FollowingListSource Or source = Resources.UiStrings.FollowersListSource Then

                    ' For FollowingListSource and FollowersListSource the next-page value is always
                    ' the fixed NoNextPage string.
                    _captchaText = Resources.UiStrings.NoNextPage

                ElseIf source.StartsWith(Resources.UiStrings.LikedBySource) Then

                ElseIf source = Resources.UiStrings.SearchSource Then
                    ' This reads _lastResponse again, so any fragments the SearchSource loop removed
                    ' earlier in this call are no longer in it.
                    If _lastResponse.Contains(Resources.UiStrings.NextPageMarker) Then
                        ' get last video link from video page here
                        _captchaText = AppState.GetBetween(_lastResponse, Resources.UiStrings.SearchPath, Resources.UiStrings.CommaText, True)
                        ' The value is cut just before DoubleQuote. If DoubleQuote is absent,
                        ' IndexOf gives -1 and Mid throws into the outer Catch.
                        _captchaText = Mid(_captchaText, 1, _captchaText.IndexOf(Resources.UiStrings.DoubleQuote))
                        ' HtmlDecode turns HTML entities back into characters before the SearchBaseUrl
                        ' prefix is added.
                        _captchaText = Resources.UiStrings.SearchBaseUrl + HttpUtility.HtmlDecode(_captchaText)
                    End If

                End If
            Else

                ' Once a limit was reached or StopScraping was set, the return value is ata, so the
                ' caller gets no next page.
                _captchaText = Resources.UiStrings.ata

            End If

        Catch ex As Exception
            ' Any failure is logged and swallowed. Entries added before it stay in items, and the
            ' function returns ata, so the caller gets no next page.
            Trace.TraceInformation(Resources.UiStrings.ScrapeErrorTrace & ex.Message)
            _captchaText = Resources.UiStrings.ata
        End Try
        doc = Nothing
        ' The result is the _captchaText field itself, so the returned value and the field always
        ' agree after the call.
        Return _captchaText
    End Function

    ''' <summary>
    ''' The scraper panel: gathers posts or usernames from its source and target, up to its amount,
    ''' into its save-to file, one entry a line.
    ''' </summary>
    Private Sub StartScraping(ByVal sender As Object, ByVal e As EventArgs) Handles btnStartScraping.Click
        Dim items As New ArrayList
        If txtScrapeSaveToFile.Text = "" Or txtScrapeSaveToFile.Text.StartsWith("#") Then
            MsgBox("Choose the file to save the scraped entries to before starting.")
            Exit Sub
        End If
        If txtScrapeAmount.Text = "0" Or Len(txtScrapeAmount.Text) > 8 Or Not IsNumeric(txtScrapeAmount.Text) Then txtScrapeAmount.Text = 100
        GatherItems(Resources.UiStrings.ScrapeType, False, items, cboScrapeGatherFrom.SelectedItem.ToString(), If(radScrapeUsernames.Checked, Resources.UiStrings.UsersGatherMode, Resources.UiStrings.PostsGatherMode),
                    If(txtScrapeTarget.Text.StartsWith("#"), "", txtScrapeTarget.Text.Trim()), CInt(txtScrapeAmount.Text), "")
        IO.File.WriteAllLines(txtScrapeSaveToFile.Text, items.Cast(Of String)())
        MsgBox(items.Count & " entries scraped")
    End Sub

    Private Sub BrowseScrapeFile(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseFileSCR.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then txtScrapeSaveToFile.Text = SaveFileDialog1.FileName
    End Sub

End Class
