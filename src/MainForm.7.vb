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
        For Each kind As String In New String() {Resources.UiStrings.buz, Resources.UiStrings.buy, Resources.UiStrings.bva, Resources.UiStrings.bvb}
            If mode.Contains(kind) Then postType = kind
        Next

        ' Follower and following lists hold users, whatever the caller's gather mode.
        If source = Resources.UiStrings.bvm Or source = Resources.UiStrings.bvl Then gatherMode = Resources.UiStrings.cbe

        If target.StartsWith(Resources.UiStrings.bab) Then
            url = target
        ElseIf source = Resources.UiStrings.buu Or source.StartsWith(Resources.UiStrings.buj) Then
            url = Resources.UiStrings.byp() & HttpUtility.UrlEncode(target) & Resources.UiStrings.byq()
        ElseIf source = Resources.UiStrings.buk Then
            url = Resources.UiStrings.cdj & Resources.UiStrings.cdi & HttpUtility.UrlEncode(target)
        ElseIf source = Resources.UiStrings.bul Then
            baseUrl = Resources.UiStrings.brs & target & ".tumblr.com"
            url = baseUrl
        ElseIf source = Resources.UiStrings.bvl Then
            url = Resources.UiStrings.bfm & "/blog/" & target & "/followers"
        ElseIf source = Resources.UiStrings.bvm Then
            url = Resources.UiStrings.bfm & "/following"
        Else
            url = Resources.UiStrings.bfm & Resources.UiStrings.bft()
        End If

        ' Each page is read whole and filtered, so entries FilterList drops don't count toward the
        ' limit. Stops at the limit, at the last page, or at a page that adds nothing new.
        Do
            Trace.TraceInformation("Gather page: " & url)
            _mainBrowser.LoadUrl(url).WaitOne()
            _lastStatus = If(CStr(_mainBrowser.EvalScript(Resources.UiStrings.bnx, False)), Resources.UiStrings.ata)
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
    ''' baseUrl is read only in the bul branch, and postType only in the bvc branch.
    ''' </summary>
    Private Function ScrapeEntries(ByVal mode As String, ByVal source As String, ByVal useScript As Boolean, ByRef items As ArrayList, ByVal stopAtLast As Boolean, ByVal baseUrl As String, ByRef counter As Integer, ByVal pageSize As Integer, ByVal pageCount As Integer, ByVal postType As String) As String

        ' doc is a snapshot taken once at the top. Later script calls in the browser never change
        ' the nodes that are iterated below.
        Dim doc As New HtmlAgilityPack.HtmlDocument

        ' IsMatching becomes True only when a size limit is reached. A stop at LastBlogPostID
        ' leaves it False, so the next-page step at the end still runs after such a stop.
        Dim IsMatching As Boolean = False
        ' sNewFeed holds the key built for the node being processed, and each loop overwrites it.
        Dim sNewFeed As String
        Try
            If useScript = True Then
                ' With useScript the page comes from the browser's script result. Otherwise it
                ' comes from the cached _lastStatus text, which the buk branch reads and rewrites
                ' later.
                doc.LoadHtml(CStr(_mainBrowser.EvalScript(Resources.UiStrings.bnx, False)))
            Else
                doc.LoadHtml(_lastStatus)
            End If


            ' Logs mode, source and the _isCaptchaShown flag before any branching, so each run can
            ' be matched to the branch it took.
            Trace.TraceInformation(Resources.UiStrings.cbb & mode)
            Trace.TraceInformation(Resources.UiStrings.cbc & source)
            Trace.TraceInformation(Resources.UiStrings.cbd & _isCaptchaShown)

            ' Only the cbe and bvc modes collect anything. Any other mode skips straight to the
            ' next-page step with IsMatching still False.
            If mode = Resources.UiStrings.cbe Then
                ' Because Or does not short-circuit, both comparisons are evaluated. Either source
                ' value leads into the same parsing code.
                If source = Resources.UiStrings.bvh Or source = Resources.UiStrings.buu Then

                    ' _hasSecondaryPage picks between the cbf-node layout and the cbl-node layout.
                    ' Both layouts feed the same items list and use the same limit.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf) IsNot Nothing Then

                            ' Each SelectNodes call runs the query again, so the count logged here
                            ' and the nodes iterated come from separate evaluations of the same
                            ' path.
                            Trace.TraceInformation(Resources.UiStrings.cbg & doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf)
                                ' A node without the cbh attribute yields ata. Such a node then
                                ' matches neither marker test below and adds nothing.
                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.cbh, Resources.UiStrings.ata)
                                ' If either marker is present, both markers are stripped. Whatever
                                ' text remains becomes the key.
                                If sNewFeed.Contains(Resources.UiStrings.cbi) Or sNewFeed.Contains(Resources.UiStrings.cbj) Then
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbi, Resources.UiStrings.ata).Trim
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbj, Resources.UiStrings.ata).Trim
                                    ' ArrayList.Contains scans the list with string equality, so
                                    ' each distinct key is added only once. Any key containing bbp
                                    ' is always rejected.
                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                ElseIf sNewFeed.Contains(Resources.UiStrings.cbk) Then
                                    ' IndexOf is zero-based and gives the number of characters
                                    ' before cbk, while Mid is one-based. For example, if cbk
                                    ' starts at index 6, Mid(s, 1, 6) keeps the first six
                                    ' characters, which is everything before the marker.
                                    sNewFeed = Mid(sNewFeed, 1, sNewFeed.IndexOf(Resources.UiStrings.cbk)).Trim
                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                End If
                                ' The limit is pageSize times pageCount. With pageSize 20 and
                                ' pageCount 3, collection stops once items holds 60 entries,
                                ' counting entries carried over from earlier calls.
                                If items.Count >= (pageSize * pageCount) Then
                                    IsMatching = True
                                    ' Reaching the limit blanks the return value. The Else at the
                                    ' end blanks it again whenever IsMatching is True.
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    Else
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbl) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.cbg & doc.DocumentNode.SelectNodes(Resources.UiStrings.cbl).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbl)

                                ' A cbl node without a bzv child is only logged and skipped, but
                                ' the limit check below still runs for it.
                                If node.SelectSingleNode(Resources.UiStrings.bzv) Is Nothing Then
                                    Trace.TraceInformation(Resources.UiStrings.cbm)
                                Else
                                    Trace.TraceInformation(Resources.UiStrings.cbn & node.SelectSingleNode(Resources.UiStrings.bzv).InnerText)
                                    ' Here the key is the text content of the bzv child, not an
                                    ' attribute.
                                    sNewFeed = node.SelectSingleNode(Resources.UiStrings.bzv).InnerText

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        items.Add(sNewFeed)
                                    End If

                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    IsMatching = True
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    End If

                ElseIf source.StartsWith(Resources.UiStrings.buj) Then

                    ' This branch mirrors the bvh/buu secondary layout, but it has no cbk
                    ' fallback. Keys without cbi or cbj are ignored.
                    If _hasSecondaryPage Then
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.cbg & doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf)

                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.cbh, Resources.UiStrings.ata)
                                If sNewFeed.Contains(Resources.UiStrings.cbi) Or sNewFeed.Contains(Resources.UiStrings.cbj) Then


                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbi, Resources.UiStrings.ata).Trim
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbj, Resources.UiStrings.ata).Trim

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        items.Add(sNewFeed)
                                    End If

                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    IsMatching = True
                                    _captchaText = Resources.UiStrings.ata
                                    Exit For
                                End If
                            Next

                        End If
                    Else
                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbo) IsNot Nothing Then

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbo)
                                ' The key comes from the href-like bzq attribute of the second bzv
                                ' child. A node with fewer than two such children is skipped.
                                If node.SelectNodes(Resources.UiStrings.bzv) Is Nothing OrElse node.SelectNodes(Resources.UiStrings.bzv).Count < 2 Then Continue For
                                sNewFeed = node.SelectNodes(Resources.UiStrings.bzv)(1).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)

                                ' cbp is removed from the key before the duplicate check, so keys
                                ' that differ only by cbp collapse into one entry.
                                sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbp, Resources.UiStrings.ata)

                                If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                    items.Add(sNewFeed)
                                End If
                                If items.Count >= (pageSize * pageCount) Then
                                    IsMatching = True
                                    Exit For
                                End If

                            Next
                        End If
                    End If
                ElseIf source = Resources.UiStrings.bvm Or source = Resources.UiStrings.bvl Then

                    ' Only the first cbq container is searched. If cbq matches nothing, nothing
                    ' is collected.
                    If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbq) IsNot Nothing AndAlso doc.DocumentNode.SelectNodes(Resources.UiStrings.cbq)(0).SelectNodes(Resources.UiStrings.cbr) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbq)(0).SelectNodes(Resources.UiStrings.cbr)
                            ' DoEvents lets the form handle pending messages during a long loop,
                            ' so UI events can run between nodes.
                            System.Windows.Forms.Application.DoEvents()
                            Try
                                ' Any failure while reading or reshaping the attribute through GetBetween
                                ' skips only this node.
                                sNewFeed = node.GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                                sNewFeed = CStr(AppState.GetBetween(sNewFeed, Resources.UiStrings.cat, Resources.UiStrings.bha, False))
                            Catch
                                Continue For
                            End Try

                            ' Unlike the other branches, this one also rejects a key equal to ata.
                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False And sNewFeed <> Resources.UiStrings.ata Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next

                    End If
                ElseIf source = Resources.UiStrings.buk Then

                    ' The loop bound comes from the two-argument ajg call on _lastStatus. For … To
                    ' includes the bound, so a result of 4 gives five passes.
                    Trace.TraceInformation(Resources.UiStrings.cbs & AppState.ajg(_lastStatus, Resources.UiStrings.cbt))

                    For loopvar As Integer = 0 To AppState.ajg(_lastStatus, Resources.UiStrings.cbt)
                        ' Each pass asks GetBetween for a fragment of the current _lastStatus. That
                        ' fragment is removed below, which changes what the next pass gets back.
                        sNewFeed = CStr(AppState.GetBetween(_lastStatus, Resources.UiStrings.cbt, Resources.UiStrings.awb, True))
                        Trace.TraceInformation(Resources.UiStrings.cbu & sNewFeed)
                        If sNewFeed.Contains(Resources.UiStrings.bfe) Then
                            ' Removing the matched fragment from _lastStatus changes the cached
                            ' page for later passes. It also changes the page for the next-page
                            ' step below, which reads _lastStatus again.
                            _lastStatus = Replace(_lastStatus, sNewFeed, Resources.UiStrings.ata)
                            sNewFeed = CStr(AppState.GetBetween(sNewFeed, Resources.UiStrings.bfe, Resources.UiStrings.awb, False))
                            ' The fragment is narrowed with GetBetween, and cbv is stripped before the
                            ' duplicate check.
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.cbv, Resources.UiStrings.ata)
                            If items.Contains(sNewFeed) = False And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If

                            ' This branch caps at pageSize alone, not pageSize times pageCount.
                            ' With pageSize 20 and pageCount 3, it stops at 20.
                            If items.Count >= pageSize Then
                                IsMatching = True
                                Exit For
                            End If
                        End If
                    Next

                    ' This second pass over the parsed doc runs only when the first loop did not
                    ' reach the cap.
                    Trace.TraceInformation(Resources.UiStrings.cbw & (doc.DocumentNode.SelectNodes(Resources.UiStrings.cbx) Is Nothing).ToString)
                    If Not IsMatching AndAlso doc.DocumentNode.SelectNodes(Resources.UiStrings.cbx) IsNot Nothing Then

                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbx)(0).SelectNodes(Resources.UiStrings.cby)

                            ' The key is the text of the second bzv child. Unlike the other
                            ' branches, there is no bbp filter here. A node with fewer than two
                            ' bzv children is skipped.
                            If node.SelectNodes(Resources.UiStrings.bzv) Is Nothing OrElse node.SelectNodes(Resources.UiStrings.bzv).Count < 2 Then Continue For
                            sNewFeed = node.SelectNodes(Resources.UiStrings.bzv)(1).InnerText
                            Trace.TraceInformation(Resources.UiStrings.cbz & sNewFeed)

                            If items.Contains(sNewFeed) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= pageSize Then
                                IsMatching = True
                                Exit For
                            End If
                        Next
                    End If
                End If
                Trace.TraceInformation(Resources.UiStrings.cca)
            ElseIf mode = Resources.UiStrings.bvc Then
                If source = Resources.UiStrings.bvh Or source = Resources.UiStrings.buu Then

                    ' In bvc mode the bvh/buu secondary layout builds keys per postType. It also
                    ' applies the LastBlogPostID stop rule.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ccb) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.ccc)
                            ' The script result is discarded. The loop below still walks the doc
                            ' loaded at the top.
                            _mainBrowser.EvalScript(Resources.UiStrings.bnx, False)
                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.ccb)
                                ' Each node has its own Try. A missing child or a bad index is
                                ' logged, and the loop moves on to the next node.
                                Try
                                    If postType = Resources.UiStrings.buz Then
                                        ' A node without ccd matches makes SelectNodes return
                                        ' Nothing. Then .Count throws, and the inner Catch logs it
                                        ' and continues.
                                        If node.SelectNodes(Resources.UiStrings.ccd).Count = 0 Then
                                            Continue For
                                        Else
                                            ' The key is the second ccd link's bzq attribute, then
                                            ' bth, then that link's text. If the node has only one
                                            ' ccd link, the index throws into the inner Catch.
                                            sNewFeed = node.SelectNodes(Resources.UiStrings.ccd)(1).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata) & Resources.UiStrings.bth & node.SelectNodes(Resources.UiStrings.ccd)(1).InnerText
                                            ' Split on the pipe character takes the second
                                            ' segment. When it equals ata, the node is skipped. A
                                            ' key with no pipe throws, and the node is logged and
                                            ' skipped.
                                            If sNewFeed.Split("|"c)(1) = Resources.UiStrings.ata Then Continue For
                                        End If
                                    ElseIf postType = Resources.UiStrings.buy Or postType = Resources.UiStrings.bva Or postType = Resources.UiStrings.bvb Then
                                        If node.SelectSingleNode(Resources.UiStrings.ccd) Is Nothing Then Continue For
                                        ' The first ccd link is used when its bzq attribute
                                        ' contains cce. Otherwise the second ccd link is used, in
                                        ' the same "attribute, bth, text" form.
                                        If node.SelectSingleNode(Resources.UiStrings.ccd).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata).Contains(Resources.UiStrings.cce) Then
                                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccd).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata) & Resources.UiStrings.bth & node.SelectSingleNode(Resources.UiStrings.ccd).InnerText
                                        Else
                                            sNewFeed = node.SelectNodes(Resources.UiStrings.ccd)(1).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata) & Resources.UiStrings.bth & node.SelectNodes(Resources.UiStrings.ccd)(1).InnerText
                                        End If
                                        Trace.TraceInformation(Resources.UiStrings.ccf & sNewFeed)
                                    Else
                                        ' For any other postType, the key is just the bzq
                                        ' attribute of the ccg child. Nodes without one are
                                        ' skipped.
                                        If node.SelectSingleNode(Resources.UiStrings.ccg) Is Nothing Then Continue For
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccg).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                                    End If

                                    ' Meeting the saved LastBlogPostID with stopAtLast set ends
                                    ' the loop before that key is added. Keys taken earlier in
                                    ' this pass stay in items.
                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.cch)
                                        Exit For

                                    Else
                                        ' LastBlogPostID is filled only while it equals ata, so it
                                        ' records the first key seen and is not replaced on later
                                        ' nodes.
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If

                                    ' LastBlogPostID is set above before this filter, so it may
                                    ' hold a key without cce that is never added to items.
                                    If sNewFeed.Contains(Resources.UiStrings.cce) Then

                                        If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                            Trace.TraceInformation(Resources.UiStrings.cci)
                                            items.Add(sNewFeed)
                                        End If
                                        If items.Count >= (pageSize * pageCount) Then
                                            IsMatching = True
                                            Exit For
                                        End If
                                    End If
                                Catch ex As Exception
                                    Trace.TraceInformation(Resources.UiStrings.ccj & ex.Message)
                                End Try
                            Next
                            Trace.TraceInformation(Resources.UiStrings.cck)
                        End If
                    Else
                        ' When _isCaptchaShown is True the ccl existence check is skipped. If ccl
                        ' then matches nothing, the loop below has no nodes to walk.
                        If _isCaptchaShown Or (Not _isCaptchaShown AndAlso doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ccl) IsNot Nothing) Then

                            Trace.TraceInformation(Resources.UiStrings.ccm)

                            For Each node As HtmlAgilityPack.HtmlNode In If(doc.DocumentNode.SelectNodes(Resources.UiStrings.ccl), Enumerable.Empty(Of HtmlAgilityPack.HtmlNode)())
                                Try
                                    If postType = Resources.UiStrings.buz Then
                                        ' For buz the key joins the cco and ccp attributes of the
                                        ' ccn child with bth, then strips ccq. A missing ccn
                                        ' throws into the inner Catch.
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccn).GetAttributeValue(Resources.UiStrings.cco, Resources.UiStrings.ata) & Resources.UiStrings.bth & node.SelectSingleNode(Resources.UiStrings.ccn).GetAttributeValue(Resources.UiStrings.ccp, Resources.UiStrings.ata)
                                        sNewFeed = Replace(sNewFeed, Resources.UiStrings.ccq, Resources.UiStrings.ata)
                                    ElseIf postType = Resources.UiStrings.buy Or postType = Resources.UiStrings.bva Or postType = Resources.UiStrings.bvb And mode = Resources.UiStrings.bvc Then
                                        If node.SelectSingleNode(Resources.UiStrings.ccg) Is Nothing Then Continue For
                                        ' The key joins the ccg child's bzq attribute with the ccn
                                        ' child's ccr attribute. A missing ccn throws into the
                                        ' inner Catch.
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccg).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata) & Resources.UiStrings.bth & node.SelectSingleNode(Resources.UiStrings.ccn).GetAttributeValue(Resources.UiStrings.ccr, Resources.UiStrings.ata)
                                    Else
                                        If node.SelectSingleNode(Resources.UiStrings.ccg) Is Nothing Then Continue For
                                        sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccg).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                                    End If

                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.cch)
                                        Exit For

                                    Else
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If

                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        items.Add(sNewFeed)
                                    End If
                                    If items.Count >= (pageSize * pageCount) Then
                                        IsMatching = True
                                        Exit For
                                    End If
                                Catch ex As Exception
                                    Trace.TraceInformation(Resources.UiStrings.ccj & ex.Message)
                                End Try
                            Next
                            Trace.TraceInformation(Resources.UiStrings.cck)
                        End If
                    End If
                ElseIf source.StartsWith(Resources.UiStrings.buj) Then

                    ' In bvc mode this source is handled only for the secondary layout. Otherwise
                    ' nothing is collected.
                    If _hasSecondaryPage Then
                        ' added for safety with latest HAP assumption SelectNodes returns null if no path matches not empty nodeslist

                        If doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf) IsNot Nothing Then

                            Trace.TraceInformation(Resources.UiStrings.cbg & doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf).Count)

                            For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cbf)
                                ' Nodes need at least two bzv links. The first supplies an id and
                                ' the second supplies the address.
                                If node.SelectNodes(Resources.UiStrings.bzv) IsNot Nothing AndAlso node.SelectNodes(Resources.UiStrings.bzv).Count >= 2 Then
                                    sNewFeed = node.SelectNodes(Resources.UiStrings.bzv)(0).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)

                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.brs, Resources.UiStrings.ata)
                                    sNewFeed = Replace(sNewFeed, Resources.UiStrings.brt, Resources.UiStrings.ata)
                                    ' The key is cut at the first bha. A link without bha is
                                    ' skipped.
                                    If sNewFeed.IndexOf(Resources.UiStrings.bha) < 0 Then Continue For
                                    sNewFeed = Mid(sNewFeed, 1, sNewFeed.IndexOf(Resources.UiStrings.bha))

                                    ' The final key is the second link's bzq attribute, then bth,
                                    ' then the id trimmed from the first link.
                                    sNewFeed = node.SelectNodes(Resources.UiStrings.bzv)(1).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata) & Resources.UiStrings.bth & sNewFeed 'added since there is no specific link now to video blog

                                    If stopAtLast = True And sNewFeed = AppSettingsModule.Settings.LastBlogPostID Then

                                        Trace.TraceInformation(Resources.UiStrings.cch)
                                        Exit For

                                    Else
                                        If AppSettingsModule.Settings.LastBlogPostID = Resources.UiStrings.ata Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                                    End If


                                    If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                        Trace.TraceInformation(Resources.UiStrings.ccs & sNewFeed)
                                        items.Add(sNewFeed)
                                    Else
                                        Trace.TraceInformation(Resources.UiStrings.cct & sNewFeed)
                                    End If

                                    If items.Count >= (pageSize * pageCount) Then
                                        ' Logs the item count, pageSize and pageCount that
                                        ' triggered the limit.
                                        Trace.TraceInformation(Resources.UiStrings.ccu & items.Count & Resources.UiStrings.bmw & pageSize & Resources.UiStrings.bmw & pageCount)
                                        IsMatching = True
                                        Exit For
                                    End If
                                End If
                            Next
                        End If
                    End If

                ElseIf source = Resources.UiStrings.bul Then
                    ' sNewFeedTerminator is shared by all bul layouts. In the cda layout it
                    ' carries the previous address from one node to the next.
                    Dim sNewFeedTerminator As String = Resources.UiStrings.ata
                    ' The stop rule checks the id saved before this page, while LastBlogPostID
                    ' records the first key of this page for the next run.
                    Dim sLastPostID As String = AppSettingsModule.Settings.LastBlogPostID

                    ' Only the first layout that has at least one match is processed: ccv, then
                    ' ccw, then ccx, then the cda path, then cdd.
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ccv) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.ccv)
                            If node.SelectSingleNode(Resources.UiStrings.bzv) Is Nothing Then Continue For
                            sNewFeedTerminator = node.SelectSingleNode(Resources.UiStrings.bzv).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)

                            ' ExtractCount turns the bzq attribute of the node's bzv child into
                            ' the key.
                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.cch)
                                Exit For

                            Else
                                ' While LastBlogPostID still holds the saved id, the key replaces
                                ' it, so after the loop it holds the first key of this page.
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ccw) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.ccw)

                            ' Here the address is read from the matched node itself, not from a
                            ' child.
                            sNewFeedTerminator = node.GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)

                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.cch)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If

                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next

                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.ccx) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.ccx)
                            If node.SelectSingleNode(Resources.UiStrings.ccy) Is Nothing Then Continue For
                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccy).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                            ' InStr is one-based and returns 0 when ccz is absent. Mid then starts
                            ' 8 characters after the match position: with ccz at 5 the key starts
                            ' at 13, and with no match it starts at 8.
                            sNewFeed = Mid(sNewFeed, InStr(sNewFeed, Resources.UiStrings.ccz, CompareMethod.Binary) + 8)
                            ' Every brn is replaced with bth, so the key uses the same separator
                            ' as the bvc keys.
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.brn, Resources.UiStrings.bth)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.cch)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cda + baseUrl.TrimEnd(New Char() {"/"c}) + Resources.UiStrings.cdb) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cda + baseUrl.TrimEnd(New Char() {"/"c}) + Resources.UiStrings.cdb) ':last() marks the last post address in feed
                            ' AppState.aiv is checked on every node, so setting it stops this loop
                            ' early. It also suppresses the next-page step below.
                            If AppState.aiv Then Exit For
                            ' A node whose address contains the previous node's address is
                            ' skipped. The first node is never skipped because sNewFeedTerminator
                            ' still equals ata then.
                            If sNewFeedTerminator <> Resources.UiStrings.ata And node.GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata).Contains(sNewFeedTerminator) Then Continue For

                            sNewFeedTerminator = node.GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)

                            If sNewFeedTerminator.StartsWith(Resources.UiStrings.cdc) Then
                                ' Addresses starting with cdc are narrowed through GetBetween with bab
                                ' and axu, and any trailing apostrophes are removed.
                                sNewFeedTerminator = AppState.GetBetween(sNewFeedTerminator, Resources.UiStrings.bab, Resources.UiStrings.axu, True).ToString.TrimEnd(New Char() {"'"c})
                            End If

                            sNewFeed = ExtractCount(sNewFeedTerminator)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.cch)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next
                    ElseIf doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cdd) IsNot Nothing Then
                        For Each node As HtmlAgilityPack.HtmlNode In doc.DocumentNode.SelectNodes(Resources.UiStrings.cdd)
                            If node.SelectSingleNode(Resources.UiStrings.ccy) Is Nothing Then Continue For
                            sNewFeed = node.SelectSingleNode(Resources.UiStrings.ccy).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                            ' Same extraction as the ccx layout: cut 8 characters past ccz, then
                            ' replace brn with bth.
                            sNewFeed = Mid(sNewFeed, InStr(sNewFeed, Resources.UiStrings.ccz, CompareMethod.Binary) + 8)
                            sNewFeed = Replace(sNewFeed, Resources.UiStrings.brn, Resources.UiStrings.bth)

                            If stopAtLast = True And sNewFeed = sLastPostID Then

                                Trace.TraceInformation(Resources.UiStrings.cch)
                                Exit For

                            Else
                                If AppSettingsModule.Settings.LastBlogPostID = sLastPostID Then AppSettingsModule.Settings.LastBlogPostID = sNewFeed
                            End If

                            If (items.Contains(sNewFeed) = False) And sNewFeed.Contains(Resources.UiStrings.bbp) = False Then
                                items.Add(sNewFeed)
                            End If
                            If items.Count >= (pageSize * pageCount) Then
                                IsMatching = True
                                Exit For
                            End If
                        Next
                    End If

                End If
                Trace.TraceInformation(Resources.UiStrings.cca)
            End If
            ' The next-page value is derived only when no limit was reached and aiv is not set.
            ' For buj sources nothing is assigned, so _captchaText keeps whatever it held before
            ' this call.
            If Not IsMatching And Not AppState.aiv Then

                Trace.TraceInformation(Resources.UiStrings.cde)

                If source = Resources.UiStrings.buu Then
                    ' For buu and bvh the next-page value is bfm followed by the bzq attribute of
                    ' the cdf node. If cdf is absent, _captchaText is left unchanged.
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cdf) IsNot Nothing Then
                        _captchaText = Resources.UiStrings.bfm & doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cdf).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                    End If
                ElseIf source = Resources.UiStrings.bvh Then
                    If doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cdf) IsNot Nothing Then
                        _captchaText = Resources.UiStrings.bfm & doc.DocumentNode.SelectSingleNode(Resources.UiStrings.cdf).GetAttributeValue(Resources.UiStrings.bzq, Resources.UiStrings.ata)
                    End If
                ElseIf source = Resources.UiStrings.bvm Or source = Resources.UiStrings.bvl Then

                    ' For bvm and bvl the next-page value is always the fixed cdg string.
                    _captchaText = Resources.UiStrings.cdg

                ElseIf source.StartsWith(Resources.UiStrings.buj) Then

                ElseIf source = Resources.UiStrings.buk Then
                    ' This reads _lastStatus again, so any fragments the buk loop removed earlier
                    ' in this call are no longer in it.
                    If _lastStatus.Contains(Resources.UiStrings.cdh) Then
                        ' get last video link from video page here
                        _captchaText = CStr(AppState.GetBetween(_lastStatus, Resources.UiStrings.cdi, Resources.UiStrings.awb, True))
                        ' The value is cut just before cbv. If cbv is absent, IndexOf gives -1 and
                        ' Mid throws into the outer Catch.
                        _captchaText = Mid(_captchaText, 1, _captchaText.IndexOf(Resources.UiStrings.cbv))
                        ' HtmlDecode turns HTML entities back into characters before the cdj
                        ' prefix is added.
                        _captchaText = Resources.UiStrings.cdj + HttpUtility.HtmlDecode(_captchaText)
                    End If

                End If
            Else

                ' Once a limit was reached or aiv was set, the return value is ata, so the caller
                ' gets no next page.
                _captchaText = Resources.UiStrings.ata

            End If

        Catch ex As Exception
            ' Any failure is logged and swallowed. Entries added before it stay in items, and the
            ' function returns ata, so the caller gets no next page.
            Trace.TraceInformation(Resources.UiStrings.cdk & ex.Message)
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
        GatherItems(Resources.UiStrings.bvb, False, items, cboScrapeGatherFrom.SelectedItem.ToString(), If(radScrapeUsernames.Checked, Resources.UiStrings.cbe, Resources.UiStrings.bvc),
                    If(txtScrapeTarget.Text.StartsWith("#"), "", txtScrapeTarget.Text.Trim()), CInt(txtScrapeAmount.Text), "")
        IO.File.WriteAllLines(txtScrapeSaveToFile.Text, items.Cast(Of String)())
        MsgBox(items.Count & " entries scraped")
    End Sub

    Private Sub BrowseScrapeFile(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseFileSCR.Click
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then txtScrapeSaveToFile.Text = SaveFileDialog1.FileName
    End Sub

End Class
