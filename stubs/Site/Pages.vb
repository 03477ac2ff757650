' Stand-in for the blogging site: its pages, forms and endpoints, answered from the state in SiteState.
Public Module Pages
    Private Const PageSize As Integer = 10
    Private Const Www As String = "https://www.tumblr.com"

    Public Function Handle(r As Request) As Response
        If r.Method = "CONNECT" Then Return Response.Text(405, "This stand-in answers proxy requests with an absolute http:// or https:// address; it has no CONNECT tunnel.")
        SyncLock SiteState.Lock
            If r.Host = "www.tumblr.com" OrElse r.Host = "tumblr.com" Then Return WwwPage(r)
            If r.Host.EndsWith(".tumblr.com") Then Return BlogPage(r, r.Host.Substring(0, r.Host.Length - ".tumblr.com".Length))
        End SyncLock
        Return FilePage(r)
    End Function

    Private Function WwwPage(r As Request) As Response
        Dim acc As Account = Current(r)
        Dim seg() As String = r.Path.Trim("/"c).Split("/"c).Select(Function(x) HttpUtility.UrlDecode(x)).ToArray()
        Dim isPost As Boolean = r.Method = "POST"
        Select Case seg(0)
            Case ""
                Return Response.Redirect(Local(r, If(acc Is Nothing, "/login", "/dashboard")))
            Case "login"
                If isPost Then Return DoLogin(r)
                If acc IsNot Nothing Then Return Response.Redirect(Local(r, "/dashboard"))
                Return LoginPage("")
            Case "logout"
                SiteState.Sessions.Remove(r.Cookie("sid"))
                Dim out As Response = Response.Redirect(Local(r, "/login"))
                out.Headers.Add("Set-Cookie: sid=; Path=/; Expires=Thu, 01 Jan 1970 00:00:00 GMT")
                Return out
            ' This page has no counterpart on the real site: it dumps the whole SiteState as plain
            ' text with no login check, because it is matched before the redirect for anonymous
            ' users.
            Case "__state"
                Return Response.Text(200, SiteState.Dump())
            Case "tagged"
                If seg.Length = 2 Then Return TagPage(r, acc, seg(1))
            Case "search"
                If seg.Length = 1 Then Return Response.Redirect(Local(r, "/search/" & Uri.EscapeDataString(r.Query("q") & "")))
                If seg.Length = 2 Then Return SearchPage(r, acc, seg(1))
            Case "media"
                If seg.Length = 2 AndAlso SiteState.Media.ContainsKey(seg(1)) Then
                    Return New Response With {.Body = SiteState.Media(seg(1)), .ContentType = ContentTypeOf(seg(1))}
                End If
            Case "svc"
                If isPost AndAlso r.Path = "/svc/post/update" Then Return PostUpdate(r)
                If isPost AndAlso r.Path = "/svc/post/upload_photo" Then Return UploadPhoto(r)
            Case "dashboard"
                If seg.Length = 2 AndAlso seg(1) = "iframe" Then Return TinyFollow(r, acc)
        End Select
        If acc Is Nothing Then Return Response.Redirect(Local(r, "/login"))
        Select Case seg(0)
            Case "dashboard"
                If seg.Length = 1 Then Return Dashboard(r, acc)
            Case "following"
                Return FollowingPage(acc)
            Case "likes"
                Return LikesPage(acc)
            Case "inbox"
                Return InboxPage(acc, "")
            Case "blog"
                If seg.Length = 2 Then Return Response.Redirect(BlogUrl(seg(1)))
                If seg.Length = 3 AndAlso seg(2) = "followers" Then Return FollowersPage(acc, seg(1))
                If seg.Length = 3 AndAlso seg(2) = "queue" Then Return QueuePage(acc, seg(1))
            Case "reblog"
                Return ReblogPage(r, acc, seg)
            Case "share"
                If seg.Length = 3 AndAlso seg(1) = "post" Then Return If(isPost, ShareSubmit(r, acc, seg(2)), SharePage(r, acc, seg(2)))
            Case "svc"
                If isPost AndAlso r.Path = "/svc/like" Then Return LikePost(r, acc)
                If isPost AndAlso r.Path = "/svc/post/reply" Then Return ReplyToPost(r, acc)
                If isPost AndAlso r.Path = "/svc/message" Then Return SendMessage(r, acc)
        End Select
        Return NotFound(acc)
    End Function

#Region "Helpers"
    Private Function E(text As String) As String
        Return HttpUtility.HtmlEncode(text)
    End Function

    ' An address on www with the scheme the request used.
    Private Function Local(r As Request, path As String) As String
        Return r.Scheme & "://www.tumblr.com" & path
    End Function

    Private Function BlogUrl(name As String) As String
        Return "https://" & name & ".tumblr.com"
    End Function

    Private Function Permalink(p As Post) As String
        Dim slug As String = Regex.Replace(p.Body.ToLowerInvariant(), "[^a-z0-9]+", "-").Trim("-"c)
        Return BlogUrl(p.Blog) & "/post/" & p.Id & "/" & If(slug.Length > 40, slug.Substring(0, 40).Trim("-"c), slug)
    End Function

    Private Function TinyFollowUrl(blog As String, action As String) As String
        Return Www & "/dashboard/iframe?url=%2Fsvc%2Fpost%2Ftinyfollow&post_id=" & blog & "&action=" & action
    End Function

    Private Function CurrentSession(r As Request) As Session
        Dim s As Session = Nothing
        SiteState.Sessions.TryGetValue(r.Cookie("sid"), s)
        Return s
    End Function

    Private Function Current(r As Request) As Account
        Dim s As Session = CurrentSession(r)
        Return If(s Is Nothing, Nothing, SiteState.Accounts(s.Email))
    End Function

    Private Function PageNumber(r As Request) As Integer
        Dim n As Integer
        If Integer.TryParse(r.Query("page"), n) AndAlso n > 1 Then Return n
        Return 1
    End Function

    Private Function Paged(Of T)(items As List(Of T), page As Integer, ByRef more As Boolean) As List(Of T)
        more = items.Count > page * PageSize
        Return items.Skip((page - 1) * PageSize).Take(PageSize).ToList()
    End Function

    Private Function NextLinks(href As String) As String
        Return "<div id=""pagination""><a id=""next_page"" href=""" & href & """>Next page</a> <a id=""next_page_link"" href=""" & href & """>Older posts</a></div>"
    End Function

    ' A post back to a page on the site returns there; anything else goes to the fallback.
    Private Function Back(target As String, fallback As String) As Response
        Dim ok As Boolean = (target & "").StartsWith("http") AndAlso (target & "").Contains(".tumblr.com")
        Return Response.Redirect(If(ok, target, fallback))
    End Function

    Private Function Layout(title As String, body As String, acc As Account, Optional head As String = "") As String
        Dim nav As String = "<a href=""" & Www & "/login"">Log in</a>"
        If acc IsNot Nothing Then
            nav = "<a href=""" & Www & "/dashboard"">Dashboard</a> <a href=""" & Www & "/inbox"">Inbox</a> <a href=""" & BlogUrl(acc.Blogs(0)) & """>" & acc.Blogs(0) & "</a> <a href=""" & Www & "/logout"">Log out</a>"
        End If
        Return "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>" & E(title) & "</title>" & head & "</head><body>" &
            "<div id=""header""><a class=""logo"" href=""" & Www & "/"">Home</a> " & nav &
            " <form class=""search_form"" method=""get"" action=""" & Www & "/search""><input type=""text"" name=""q"" placeholder=""Search""></form></div>" &
            "<div id=""content"">" & body & "</div></body></html>"
    End Function

    Private Function Render(title As String, body As String, acc As Account, Optional status As Integer = 200) As Response
        Return Response.Html(Layout(title, body, acc), status)
    End Function

    Private Function NotFound(acc As Account) As Response
        Return Render("Not found", "<h1>Page not found</h1><p>There's nothing here.</p>", acc, 404)
    End Function

    Private Function ContentTypeOf(name As String) As String
        Select Case Path.GetExtension(name).ToLowerInvariant()
            Case ".txt" : Return "text/plain; charset=utf-8"
            Case ".html", ".htm" : Return "text/html; charset=utf-8"
            Case ".gif" : Return "image/gif"
            Case ".png" : Return "image/png"
            Case ".jpg", ".jpeg" : Return "image/jpeg"
            Case Else : Return "application/octet-stream"
        End Select
    End Function

    Private Function Content(p As Post) As String
        Dim sb As New StringBuilder("<div class=""post_content"">")
        Dim source As Post = SiteState.FindPost(p.RebloggedFrom.ToString())
        If source IsNot Nothing Then sb.Append("<p class=""reblog_header"">reblogged from <a href=""" & BlogUrl(source.Blog) & """>" & source.Blog & "</a></p>")
        If p.Type = "photo" Then sb.Append("<div class=""photo""><img src=""" & E(p.PhotoUrl) & """ alt=""photo""></div>")
        sb.Append("<div class=""body""><p>" & E(p.Body) & "</p></div>")
        If p.SourceUrl <> "" Then sb.Append("<p class=""source"">Source: <a href=""" & E(p.SourceUrl) & """>" & E(p.SourceUrl) & "</a></p>")
        Return sb.Append("</div>").ToString()
    End Function

    Private Function TagLinks(p As Post) As String
        Return "<div class=""tags"">" & String.Join(" ", p.Tags.Select(Function(t) "<a class=""tag"" href=""" & Www & "/tagged/" & Uri.EscapeDataString(t) & """>#" & E(t) & "</a>")) & "</div>"
    End Function

    Private Function NoteCount(p As Post) As Integer
        Return SiteState.LikersOf(p).Count + SiteState.ReblogsOf(p).Count + SiteState.Replies.Where(Function(n) n.PostId = p.Id).Count()
    End Function

    Private Function NotesList(p As Post) As String
        Dim sb As New StringBuilder("<ol class=""notes"">")
        For Each b As String In SiteState.LikersOf(p)
            sb.Append("<li class=""note like""><a class=""avatar"" href=""" & BlogUrl(b) & """><img src=""" & Www & "/media/1.gif"" alt=""""></a> <a href=""" & BlogUrl(b) & """>" & b & "</a> likes this</li>")
        Next
        For Each rb As Post In SiteState.ReblogsOf(p)
            sb.Append("<li class=""note reblog""><a href=""" & BlogUrl(rb.Blog) & """>" & rb.Blog & "</a> reblogged this</li>")
        Next
        For Each n As Note In SiteState.Replies.Where(Function(x) x.PostId = p.Id)
            sb.Append("<li class=""note reply""><a href=""" & BlogUrl(n.From) & """>" & n.From & "</a>: " & E(n.Text) & "</li>")
        Next
        Return sb.Append("</ol>").ToString()
    End Function

    ' A post in the dashboard, tag and likes streams.
    Private Function StreamPost(p As Post) As String
        Return "<div class=""post"" id=""post_" & p.Id & """>" &
            "<div class=""user""><a href=""" & BlogUrl(p.Blog) & """>" & p.Blog & "</a></div>" &
            Content(p) & TagLinks(p) &
            "<a class=""permalink"" href=""" & Permalink(p) & """>" & NoteCount(p) & " notes</a> " &
            "<a class=""reblog_button"" href=""/reblog?ReblogKey=" & p.ReblogKey & """ data-post-id=""" & p.Id & """>Reblog</a>" &
            NotesList(p) & "</div>"
    End Function

    ' Blog names from a follow target: a name, a blog address, or a post id.
    Private Function BlogFromId(id As String) As String
        Dim s As String = (id & "").Trim().Replace("https://", "").Replace("http://", "")
        Dim dot As Integer = s.IndexOf(".tumblr.com", StringComparison.OrdinalIgnoreCase)
        If dot >= 0 Then s = s.Substring(0, dot)
        s = s.Trim("/"c)
        Dim b As Blog = Nothing
        If SiteState.Blogs.TryGetValue(s, b) Then Return b.Name
        Dim p As Post = SiteState.FindPost(s)
        Return If(p Is Nothing, Nothing, p.Blog)
    End Function
#End Region

#Region "Pages"
    Private Function LoginPage(errorText As String) As Response
        Return Render("Log in", "<h1>Log in</h1>" & If(errorText = "", "", "<p class=""error"" id=""login_error"">" & E(errorText) & "</p>") &
            "<form id=""signup_form"" method=""post"" action=""/login"">" &
            "<input type=""email"" id=""signup_email"" name=""email"" placeholder=""Email"">" &
            "<input type=""password"" id=""signup_password"" name=""password"" placeholder=""Password"">" &
            "<button type=""submit"" id=""signup_forms_submit"">Log in</button></form>", Nothing)
    End Function

    Private Function DoLogin(r As Request) As Response
        Dim acc As Account = Nothing
        If SiteState.Accounts.TryGetValue((r.Form("email") & "").Trim(), acc) AndAlso acc.Password = r.Form("password") Then
            Dim out As Response = Response.Redirect(Local(r, "/dashboard"))
            out.Headers.Add("Set-Cookie: sid=" & SiteState.NewSession(acc).Id & "; Path=/; HttpOnly")
            Return out
        End If
        Return LoginPage("Your email or password were incorrect.")
    End Function

    Private Function Dashboard(r As Request, acc As Account) As Response
        Dim stream As List(Of Post) = SiteState.Published().Where(Function(p) acc.Follows.Contains(p.Blog) OrElse acc.Blogs.Contains(p.Blog)).ToList()
        Dim page As Integer = PageNumber(r)
        Dim more As Boolean
        Dim sb As New StringBuilder("<div id=""blog_stats"">")
        For Each b As String In acc.Blogs
            sb.Append("<a class=""posts"" data-blog=""" & b & """ href=""" & Www & "/blog/" & b & """>" & SiteState.Published().Where(Function(p) p.Blog = b).Count() & " posts</a> ")
            sb.Append("<a class=""queue"" href=""" & Www & "/blog/" & b & "/queue"">Queue " & SiteState.Posts.Where(Function(p) p.Blog = b AndAlso p.State = "queued").Count() & "</a> ")
        Next
        sb.Append("<a class=""following"" href=""" & Www & "/following"">Following " & acc.Follows.Count & "</a> ")
        sb.Append("<a class=""likes"" href=""" & Www & "/likes"">Likes " & acc.Likes.Count & "</a> ")
        sb.Append("<a class=""followers"" href=""" & Www & "/blog/" & acc.Blogs(0) & "/followers"">Followers " & SiteState.FollowersOf(acc.Blogs(0)).Count & "</a></div><div id=""posts"">")
        For Each p As Post In Paged(stream, page, more)
            sb.Append(StreamPost(p))
        Next
        If stream.Count = 0 Then sb.Append("<p>No posts found</p>")
        sb.Append("</div><div id=""recommended""><h2>Check out these blogs</h2>")
        For Each b As String In SiteState.Blogs.Keys.Where(Function(x) Not acc.Blogs.Contains(x) AndAlso Not acc.Follows.Contains(x))
            sb.Append("<div class=""user""><a href=""" & BlogUrl(b) & """>" & b & "</a></div>")
        Next
        sb.Append("</div>")
        If more Then sb.Append(NextLinks("/dashboard?page=" & (page + 1)))
        Dim head As String = "<meta name=""tumblr-form-key"" id=""tumblr_form_key"" content=""" & CurrentSession(r).FormKey & """>"
        Return Response.Html(Layout("Dashboard", sb.ToString(), acc, head))
    End Function

    Private Function TagPage(r As Request, acc As Account, tag As String) As Response
        Dim list As List(Of Post) = SiteState.Published().Where(Function(p) p.Tags.Contains(tag, StringComparer.OrdinalIgnoreCase)).ToList()
        Dim page As Integer = PageNumber(r)
        Dim more As Boolean
        Dim sb As New StringBuilder("<h1 class=""tag_title"">#" & E(tag) & "</h1><div id=""posts"">")
        For Each p As Post In Paged(list, page, more)
            sb.Append(StreamPost(p))
        Next
        If list.Count = 0 Then sb.Append("<p>No posts found</p>")
        sb.Append("</div>")
        If more Then sb.Append(NextLinks("/tagged/" & Uri.EscapeDataString(tag) & "?page=" & (page + 1)))
        Return Render("#" & tag, sb.ToString(), acc)
    End Function

    ' Blogs whose name or title holds the words, or that tagged a post with them; the list also comes as JSON.
    Private Function SearchPage(r As Request, acc As Account, q As String) As Response
        Dim found As List(Of String) = SiteState.Blogs.Values.Where(Function(b) b.Name.IndexOf(q, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
            b.Title.IndexOf(q, StringComparison.OrdinalIgnoreCase) >= 0 OrElse
            SiteState.Published().Any(Function(p) p.Blog = b.Name AndAlso p.Tags.Contains(q, StringComparer.OrdinalIgnoreCase))).Select(Function(b) b.Name).ToList()
        Dim page As Integer = PageNumber(r)
        Dim more As Boolean
        Dim shown As List(Of String) = Paged(found, page, more)
        Dim json As String = "{" & If(more, """next_page"":""/search/" & Uri.EscapeDataString(q) & "?page=" & (page + 1) & """,", "") &
            """blogs"":[" & String.Join(",", shown.Select(Function(b) "{""blog_name"":""" & b & """,""url"":""" & BlogUrl(b) & """}")) & "]}"
        Dim sb As New StringBuilder("<script type=""application/json"" id=""search_data"">" & json & "</script><h1>Search: " & E(q) & "</h1><ul class=""search_results"">")
        For Each b As String In shown
            sb.Append("<li><a class=""avatar"" href=""" & BlogUrl(b) & """><img src=""" & Www & "/media/1.gif"" alt=""""></a> <a href=""" & BlogUrl(b) & """>" & b & "</a> " & E(SiteState.Blogs(b).Title) & "</li>")
        Next
        sb.Append("</ul>")
        If found.Count = 0 Then sb.Append("<p>No results</p>")
        Return Render("Search: " & q, sb.ToString(), acc)
    End Function

    ' The small follow frame: follows or unfollows the blog named by post_id when action asks, and shows the outcome.
    Private Function TinyFollow(r As Request, acc As Account) As Response
        Dim target As String = BlogFromId(r.Query("post_id"))
        Dim action As String = (r.Query("action") & "").ToLowerInvariant()
        Dim status As String = "ready"
        If acc Is Nothing Then
            status = "error: not logged in"
        ElseIf target Is Nothing Then
            status = "error: no such blog"
        ElseIf acc.Blogs.Contains(target) Then
            status = "error: that is your own blog"
        ElseIf action = "follow" Then
            status = If(acc.Follows.Contains(target), "already following", "followed")
            If Not acc.Follows.Contains(target) Then acc.Follows.Add(target)
        ElseIf action = "unfollow" Then
            status = If(acc.Follows.Contains(target), "unfollowed", "not following")
            acc.Follows.Remove(target)
        End If
        Dim sb As New StringBuilder("<div id=""tinyfollow""><span id=""unfollow_status"">" & status & "</span>")
        If Not status.StartsWith("error") Then
            Dim following As Boolean = acc.Follows.Contains(target)
            sb.Append(" <a class=""follow_target"" href=""" & BlogUrl(target) & """>" & target & "</a> ")
            sb.Append("<a class=""follow"" href=""" & E(TinyFollowUrl(target, If(following, "unfollow", "follow"))) & """>" & If(following, "Following", "Follow") & "</a>")
        End If
        Return Render("Follow", sb.Append("</div>").ToString(), acc)
    End Function

    Private Function FollowingPage(acc As Account) As Response
        Dim sb As New StringBuilder("<h1>Following</h1><ul class=""blog_list"">")
        For Each b As String In acc.Follows
            sb.Append("<li><a class=""blog_link"" href=""" & BlogUrl(b) & """>" & b & "</a> <a class=""unfollow"" href=""" & E(TinyFollowUrl(b, "unfollow")) & """>Unfollow</a></li>")
        Next
        sb.Append("</ul>")
        If acc.Follows.Count = 0 Then sb.Append("<p>You are not following anyone yet.</p>")
        Return Render("Following", sb.ToString(), acc)
    End Function

    Private Function FollowersPage(acc As Account, name As String) As Response
        Dim b As Blog = Nothing
        If Not SiteState.Blogs.TryGetValue(name, b) Then Return NotFound(acc)
        Dim followers As List(Of String) = SiteState.FollowersOf(b.Name)
        Dim sb As New StringBuilder("<h1>Followers of " & b.Name & "</h1><ul class=""blog_list"">")
        For Each f As String In followers
            sb.Append("<li><a class=""blog_link"" href=""" & BlogUrl(f) & """>" & f & "</a></li>")
        Next
        sb.Append("</ul>")
        If followers.Count = 0 Then sb.Append("<p>No followers yet</p>")
        Return Render("Followers", sb.ToString(), acc)
    End Function

    Private Function LikesPage(acc As Account) As Response
        Dim liked As List(Of Post) = SiteState.Published().Where(Function(p) acc.Likes.Contains(p.Id)).ToList()
        Dim sb As New StringBuilder("<h1>Likes</h1><div id=""posts"">")
        For Each p As Post In liked
            sb.Append(StreamPost(p))
        Next
        If liked.Count = 0 Then sb.Append("<p>No posts found</p>")
        Return Render("Likes", sb.Append("</div>").ToString(), acc)
    End Function

    Private Function QueuePage(acc As Account, name As String) As Response
        Dim own As String = acc.Blogs.FirstOrDefault(Function(b) String.Equals(b, name, StringComparison.OrdinalIgnoreCase))
        If own Is Nothing Then Return Render("Queue", "<h1>Not your blog</h1>", acc, 403)
        Dim queued As List(Of Post) = SiteState.Posts.Where(Function(p) p.Blog = own AndAlso p.State = "queued").OrderBy(Function(p) p.PublishOn).ToList()
        Dim sb As New StringBuilder("<h1>Queue of " & own & "</h1>")
        For Each p As Post In queued
            sb.Append("<div class=""queued_post"" id=""post_" & p.Id & """ data-publish-on=""" & p.PublishOn.ToString("yyyy-MM-dd HH:mm:ss") & """>" & Content(p) & TagLinks(p) &
                      "<p class=""publish_on"">Publishes on " & p.PublishOn.ToString("yyyy-MM-dd HH:mm") & "</p></div>")
        Next
        If queued.Count = 0 Then sb.Append("<p>Your queue is empty.</p>")
        Return Render("Queue", sb.ToString(), acc)
    End Function

    Private Function InboxPage(acc As Account, notice As String) As Response
        Dim sb As New StringBuilder("<h1>Inbox</h1>" & notice & "<ul class=""messages"">")
        For Each m As Note In SiteState.Messages.Where(Function(x) acc.Blogs.Contains(x.Target) OrElse acc.Blogs.Contains(x.From)).OrderByDescending(Function(x) x.Time)
            sb.Append("<li class=""message""><a href=""" & BlogUrl(m.From) & """>" & m.From & "</a> to <a href=""" & BlogUrl(m.Target) & """>" & m.Target & "</a>: " & E(m.Text) & "</li>")
        Next
        sb.Append("</ul><form id=""message_form"" method=""post"" action=""/svc/message""><input type=""text"" id=""message_to"" name=""to"" placeholder=""Blog name"">" &
                  "<textarea id=""message_text"" name=""message""></textarea><button type=""submit"" id=""message_submit"">Send</button></form>")
        Return Render("Inbox", sb.ToString(), acc)
    End Function

    Private Function SendMessage(r As Request, acc As Account) As Response
        Dim target As String = BlogFromId(r.Form("to"))
        Dim text As String = (r.Form("message") & "").Trim()
        If target Is Nothing OrElse text = "" Then Return InboxPage(acc, "<p class=""error"">Name a blog and write a message.</p>")
        SiteState.Messages.Add(New Note With {.From = acc.Blogs(0), .Target = target, .Text = text, .Time = Now})
        Return Response.Redirect(Local(r, "/inbox"))
    End Function

    Private Function LikePost(r As Request, acc As Account) As Response
        Dim p As Post = SiteState.FindPost(r.Form("post_id") & "")
        If p Is Nothing Then Return NotFound(acc)
        If Not acc.Likes.Contains(p.Id) Then acc.Likes.Add(p.Id)
        Return Back(r.Form("redirect_to"), Permalink(p))
    End Function

    Private Function ReplyToPost(r As Request, acc As Account) As Response
        Dim p As Post = SiteState.FindPost(r.Form("post_id") & "")
        If p Is Nothing Then Return NotFound(acc)
        Dim text As String = (r.Form("reply_text") & "").Trim()
        If text <> "" Then SiteState.Replies.Add(New Note With {.From = acc.Blogs(0), .PostId = p.Id, .Text = text, .Time = Now})
        Return Back(r.Form("redirect_to"), Permalink(p))
    End Function

    ' /reblog?ReblogKey=k and /reblog/ReblogKey=k/id lead to /reblog/id/k, the page that offers the reblog.
    Private Function ReblogPage(r As Request, acc As Account, seg() As String) As Response
        If seg.Length = 1 Then
            Dim byKey As Post = SiteState.PostByKey(r.Query("ReblogKey") & "")
            If byKey Is Nothing Then Return NotFound(acc)
            Return Response.Redirect(Local(r, "/reblog/" & byKey.Id & "/" & byKey.ReblogKey))
        End If
        If seg.Length <> 3 Then Return NotFound(acc)
        If seg(1).StartsWith("ReblogKey=") Then Return Response.Redirect(Local(r, "/reblog/" & seg(2) & "/" & seg(1).Substring(10)))
        Dim p As Post = SiteState.FindPost(seg(1))
        If p Is Nothing OrElse p.ReblogKey <> seg(2) OrElse p.State <> "published" Then Return NotFound(acc)
        Dim till As Long = DateTimeOffset.UtcNow.AddHours(1).ToUnixTimeSeconds()
        Return Render("Reblog", "<div id=""reblog_page""><h1>Reblog " & p.Blog & "'s post</h1>" & Content(p) & TagLinks(p) &
            "<input type=""hidden"" id=""post_three"" name=""post_three"" value=""" & Www & "/reblog/" & p.ReblogKey & "?/till/" & till & """>" &
            "<a id=""reblog_continue"" href=""" & Www & "/share/post/" & p.ReblogKey & """>Continue</a></div>", acc)
    End Function

    Private Function SharePage(r As Request, acc As Account, key As String) As Response
        Dim p As Post = SiteState.PostByKey(key)
        If p Is Nothing Then Return NotFound(acc)
        Return Render("Reblog", "<div id=""post_editor""><h1>Reblog " & p.Blog & "'s post</h1>" &
            "<form id=""post_form"" method=""post"" action=""" & Www & "/share/post/" & key & """>" &
            "<input type=""hidden"" name=""form_key"" value=""" & CurrentSession(r).FormKey & """>" &
            "<input type=""hidden"" id=""post_three"" name=""post_three"" value=""" & key & """>" &
            If(p.Type = "photo", "<div class=""ls_photo""><img src=""" & E(p.PhotoUrl) & """ alt=""photo""></div>", "") &
            "<div class=""body""><p>" & E(p.Body) & "</p></div>" &
            "<label>Add a comment <textarea id=""post_caption"" name=""caption""></textarea></label>" &
            "<label>Tags <input type=""text"" id=""post_tags"" name=""tags"" value=""" & E(String.Join(", ", p.Tags)) & """></label>" &
            "<label>Schedule <input type=""date"" id=""schedule_day_control"" name=""schedule_day"" value=""""> " &
            "<input type=""time"" id=""schedule_time_control"" name=""schedule_time"" value=""12:00""></label>" &
            "<button type=""submit"" id=""post_form_submit"" name=""post_form_submit"" value=""reblog"">Reblog</button></form></div>" &
            "<div class=""swal2-container"" style=""display:none""><div class=""swal2-popup""><p>Discard this post?</p>" &
            "<a id=""swal2-confirm"" class=""swal2-confirm"" href=""" & Www & "/dashboard"">Discard</a></div></div>", acc)
    End Function

    ' The reblog lands on the account's first blog with the post's tags (and any added), now or on the schedule day.
    Private Function ShareSubmit(r As Request, acc As Account, key As String) As Response
        Dim source As Post = SiteState.PostByKey(key)
        If source Is Nothing Then Return NotFound(acc)
        If r.Form("form_key") <> CurrentSession(r).FormKey Then Return Render("Error", "<h1>Something went wrong</h1><p>The form has expired; open the reblog again.</p>", acc, 403)
        If SiteState.PostsToday(acc) >= SiteState.DailyPostLimit Then Return Render("Blocked", "<h1>Posting blocked</h1><p>You have reached today's post limit.</p>", acc, 403)
        Dim state As String = "published"
        Dim at As Date = Now
        Dim day As String = (r.Form("schedule_day") & "").Trim()
        If day <> "" Then
            Dim time As String = (r.Form("schedule_time") & "").Trim()
            If Not Date.TryParse(day & " " & If(time = "", "00:00", time), CultureInfo.InvariantCulture, DateTimeStyles.None, at) Then
                Return Render("Error", "<h1>Something went wrong</h1><p>The schedule date is not a date.</p>", acc, 400)
            End If
            state = "queued"
        End If
        Dim caption As String = (r.Form("caption") & "").Trim()
        Dim p As Post = SiteState.AddPost(acc.Blogs(0), source.Type, source.Body & If(caption = "", "", vbLf & caption), source.Tags.Concat((r.Form("tags") & "").Split(","c)),
                                          state, Now, source.PhotoUrl, source.SourceUrl, source.Id)
        p.PublishOn = at
        Return Response.Redirect(Local(r, "/dashboard"))
    End Function

    Private Function BlogPage(r As Request, name As String) As Response
        Dim b As Blog = Nothing
        If Not SiteState.Blogs.TryGetValue(name, b) Then Return NotFound(Nothing)
        Dim seg() As String = r.Path.Trim("/"c).Split("/"c)
        Dim page As Integer = 1
        If seg(0) = "post" AndAlso seg.Length >= 2 Then
            Dim p As Post = SiteState.FindPost(seg(1))
            If p Is Nothing OrElse p.Blog <> b.Name OrElse p.State <> "published" Then Return NotFound(Nothing)
            Return PostPage(p)
        ElseIf seg(0) = "page" AndAlso seg.Length = 2 AndAlso Integer.TryParse(seg(1), page) AndAlso page >= 1 Then
        ElseIf seg(0) <> "" Then
            Return NotFound(Nothing)
        End If
        Dim list As List(Of Post) = SiteState.Published().Where(Function(p) p.Blog = b.Name).ToList()
        Dim more As Boolean
        Dim sb As New StringBuilder("<div id=""blog_header""><h1 class=""blog_title"">" & E(b.Title) & "</h1><a class=""blog_name"" href=""" & BlogUrl(b.Name) & """>" & b.Name & "</a> " &
                                    "<a class=""follow_button"" href=""" & E(TinyFollowUrl(b.Name, "follow")) & """>Follow</a></div>")
        For Each p As Post In Paged(list, page, more)
            sb.Append("<div class=""blog_post"" id=""post_" & p.Id & """>" & Content(p) & TagLinks(p) &
                      "<a class=""permalink"" href=""" & Permalink(p) & """>" & p.Created.ToString("d MMM yyyy", CultureInfo.InvariantCulture) & "</a>" &
                      "<div class=""post_reblogs""><a href=""" & Www & "/reblog/ReblogKey=" & p.ReblogKey & "/" & p.Id & """>Reblog</a> <span class=""note_count"">" & NoteCount(p) & " notes</span></div></div>")
        Next
        If list.Count = 0 Then sb.Append("<p>No posts found</p>")
        If more Then sb.Append("<div id=""pagination""><a id=""next_page"" href=""/page/" & (page + 1) & """>Next page</a></div>")
        Return Render(b.Title, sb.ToString(), Nothing)
    End Function

    Private Function PostPage(p As Post) As Response
        Return Render(p.Blog, "<div class=""post_page"" id=""post_" & p.Id & """>" & Content(p) & TagLinks(p) &
            "<form id=""like_form"" method=""post"" action=""" & Www & "/svc/like""><input type=""hidden"" name=""post_id"" value=""" & p.Id & """>" &
            "<input type=""hidden"" name=""redirect_to"" value=""" & Permalink(p) & """><button type=""submit"" id=""like_button"">Like</button></form>" &
            "<a class=""reblog_link"" href=""" & Www & "/reblog/" & p.Id & "/" & p.ReblogKey & """>Reblog</a>" &
            "<form id=""reply_form"" method=""post"" action=""" & Www & "/svc/post/reply""><input type=""hidden"" name=""post_id"" value=""" & p.Id & """>" &
            "<input type=""hidden"" name=""redirect_to"" value=""" & Permalink(p) & """><input type=""text"" id=""reply_text"" name=""reply_text"">" &
            "<button type=""submit"" id=""reply_button"">Reply</button></form>" &
            "<h2>" & NoteCount(p) & " notes</h2>" & NotesList(p) & "</div>", Nothing)
    End Function

    Private Function FilePage(r As Request) As Response
        Dim name As String = HttpUtility.UrlDecode(r.Path).TrimStart("/"c)
        If name.StartsWith("licence", StringComparison.OrdinalIgnoreCase) Then Return Response.Text(403, "Licence server stand-in: every request is refused.")
        Dim full As String = Path.Combine(Program.FilesFolder, name)
        If name = "" OrElse name.Contains("..") OrElse Not File.Exists(full) Then Return Response.Text(404, "Not found: " & r.Path)
        Return New Response With {.Body = File.ReadAllBytes(full), .ContentType = ContentTypeOf(name)}
    End Function
#End Region

#Region "Program endpoints"
    ' The post body is JSON-like text ({"form_key":"…","blog":"…",…}); a form-encoded body is read as a form.
    Private Function LooseFields(r As Request) As NameValueCollection
        Dim text As String = r.BodyText.Trim()
        If Not text.StartsWith("{") Then Return r.Form
        Dim fields As New NameValueCollection()
        For Each m As Match In Regex.Matches(text, """(\w+)"":""(.*?)""(?=\s*,\s*""\w+"":|\s*\}\s*$)", RegexOptions.Singleline)
            fields(m.Groups(1).Value) = m.Groups(2).Value.Replace("\/", "/").Replace("\""", """").Replace("\n", vbLf)
        Next
        Return fields
    End Function

    Private Function JsonError(status As Integer, message As String) As Response
        Return Response.Json(status, "{""status"":""error"",""message"":""" & message & """}")
    End Function

    ' POST /svc/post/update: a text or photo post on one of the form key's account's blogs, published, queued or scheduled.
    Private Function PostUpdate(r As Request) As Response
        Dim f As NameValueCollection = LooseFields(r)
        Dim acc As Account = SiteState.AccountByFormKey(f("form_key") & "")
        If acc Is Nothing Then Return JsonError(403, "invalid form key")
        Dim blog As String = If(f("blog") & "" = "", acc.Blogs(0), acc.Blogs.FirstOrDefault(Function(b) String.Equals(b, f("blog"), StringComparison.OrdinalIgnoreCase)))
        If blog Is Nothing Then Return JsonError(403, "not your blog")
        If SiteState.PostsToday(acc) >= SiteState.DailyPostLimit Then Return Response.Json(200, "{""status"":""blocked"",""message"":""daily post limit reached""}")
        Dim type As String = If(f("type") & "" = "", "text", f("type").ToLowerInvariant())
        Dim photo As String = If(f("photo_url") & "" = "", f("photo_source_url") & "", f("photo_url"))
        Dim text As String = HttpUtility.HtmlDecode(If(type = "photo", f("caption"), f("body")) & "")
        If (type = "photo" AndAlso photo = "") OrElse (type = "text" AndAlso text.Trim() = "") OrElse (type <> "photo" AndAlso type <> "text") Then Return JsonError(400, "missing post content")
        Dim state As String = (f("state") & "").ToLowerInvariant()
        Select Case state
            Case "", "published" : state = "published"
            Case "queue", "queued" : state = "queued"
            Case "draft", "private"
            Case Else : Return JsonError(400, "unknown state")
        End Select
        Dim at As Date = Now
        If f("publish_on") & "" <> "" Then
            If Not Date.TryParse(f("publish_on"), CultureInfo.InvariantCulture, DateTimeStyles.None, at) Then Return JsonError(400, "publish_on is not a date")
            state = "queued"
        End If
        Dim p As Post = SiteState.AddPost(blog, type, text, (f("tags") & "").Split(","c), state, Now, photo, f("source_url") & "", 0)
        p.PublishOn = at
        Return Response.Json(200, "{""status"":""ok"",""id"":""" & p.Id & """,""state"":""" & p.State & """,""url"":""" & Permalink(p) & """}")
    End Function

    ' POST /svc/post/upload_photo (multipart): keeps the file and answers its address.
    Private Function UploadPhoto(r As Request) As Response
        Dim fileBytes As Byte() = Nothing
        Dim fileType As String = ""
        Dim f As NameValueCollection = ParseMultipart(r, fileBytes, fileType)
        Dim acc As Account = SiteState.AccountByFormKey(f("form_key") & "")
        If acc Is Nothing Then Return JsonError(403, "invalid form key")
        If f("blog") & "" <> "" AndAlso Not acc.Blogs.Contains(f("blog"), StringComparer.OrdinalIgnoreCase) Then Return JsonError(403, "not your blog")
        If fileBytes Is Nothing OrElse fileBytes.Length = 0 Then Return JsonError(400, "no file")
        Dim name As String = (SiteState.Media.Count + 1) & If(fileType.Contains("png"), ".png", If(fileType.Contains("gif"), ".gif", ".jpg"))
        SiteState.Media(name) = fileBytes
        Return Response.Json(200, "{""status"":""ok"",""url"":""" & Www & "/media/" & name & """}")
    End Function

    ' Parts may end their lines with CR LF or LF alone.
    Private Function ParseMultipart(r As Request, ByRef fileBytes As Byte(), ByRef fileType As String) As NameValueCollection
        Dim fields As New NameValueCollection()
        Dim ct As String = r.Headers("Content-Type") & ""
        Dim at As Integer = ct.IndexOf("boundary=")
        If at < 0 Then Return fields
        Dim marker As Byte() = Encoding.ASCII.GetBytes("--" & ct.Substring(at + 9).Trim(""""c))
        Dim body As Byte() = r.Body
        Dim starts As New List(Of Integer)
        For i As Integer = 0 To body.Length - marker.Length
            Dim j As Integer = 0
            While j < marker.Length AndAlso body(i + j) = marker(j)
                j += 1
            End While
            If j = marker.Length Then starts.Add(i)
        Next
        For k As Integer = 0 To starts.Count - 2
            Dim a As Integer = starts(k) + marker.Length
            Dim b As Integer = starts(k + 1)
            If a < b AndAlso body(a) = 13 Then a += 1
            If a < b AndAlso body(a) = 10 Then a += 1
            If b > a AndAlso body(b - 1) = 10 Then b -= 1
            If b > a AndAlso body(b - 1) = 13 Then b -= 1
            Dim h As Integer = a
            Dim contentStart As Integer = -1
            While h < b - 1
                If body(h) = 10 AndAlso body(h + 1) = 10 Then contentStart = h + 2 : Exit While
                If body(h) = 10 AndAlso h + 2 < b AndAlso body(h + 1) = 13 AndAlso body(h + 2) = 10 Then contentStart = h + 3 : Exit While
                h += 1
            End While
            If contentStart < 0 Then Continue For
            Dim headers As String = Encoding.UTF8.GetString(body, a, h - a)
            Dim content(b - contentStart - 1) As Byte
            Array.Copy(body, contentStart, content, 0, content.Length)
            Dim name As String = Regex.Match(headers, "name=""([^""]*)""").Groups(1).Value
            If Regex.IsMatch(headers, "filename=""") Then
                fileBytes = content
                fileType = Regex.Match(headers, "Content-Type:\s*(\S+)", RegexOptions.IgnoreCase).Groups(1).Value
            Else
                fields.Add(name, Encoding.UTF8.GetString(content))
            End If
        Next
        Return fields
    End Function
#End Region
End Module
