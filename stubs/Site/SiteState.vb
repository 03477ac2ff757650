' Stand-in for the blogging site: its state in memory (accounts, blogs, posts, follows, likes, reblogs, replies, messages, sessions), seeded at start.
Public Class Account
    Public Email As String
    Public Password As String
    Public Blogs As New List(Of String)
    Public Follows As New List(Of String)
    Public Likes As New List(Of Long)
End Class

Public Class Blog
    Public Name As String
    Public Title As String
    Public Owner As String
End Class

Public Class Post
    Public Id As Long
    Public Blog As String
    Public Type As String
    Public Body As String
    Public PhotoUrl As String
    Public SourceUrl As String
    Public Tags As New List(Of String)
    Public ReblogKey As String
    Public State As String
    Public Created As Date
    Public PublishOn As Date
    Public RebloggedFrom As Long
End Class

' A reply on a post (PostId) or a message to a blog (Target).
Public Class Note
    Public From As String
    Public Target As String
    Public PostId As Long
    Public Text As String
    Public Time As Date
End Class

Public Class Session
    Public Id As String
    Public Email As String
    Public FormKey As String
End Class

Public Module SiteState
    Public Const DailyPostLimit As Integer = 250
    Public ReadOnly Lock As New Object()
    Public Accounts As New Dictionary(Of String, Account)(StringComparer.OrdinalIgnoreCase)
    Public Blogs As New Dictionary(Of String, Blog)(StringComparer.OrdinalIgnoreCase)
    Public Posts As New List(Of Post)
    Public Replies As New List(Of Note)
    Public Messages As New List(Of Note)
    Public Sessions As New Dictionary(Of String, Session)
    Public Media As New Dictionary(Of String, Byte())(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' With a fixed seed, the seeded tags, likes, post ids and reblog keys come out the same on
    ''' every run, unlike the real site's data. Creation times still follow the current clock.
    ''' </summary>
    Private ReadOnly Rnd As New Random(4242)
    Private _nextId As Long = 712345678900

    Public Sub Seed()
        Dim people() As String = {"alice", "bob", "carol", "dave", "erin"}
        Dim names() As String = {"alice", "bobwalks", "carolcooks", "davesnaps", "erinreads"}
        Dim titles() As String = {"Alice draws", "Bob walks", "Carol cooks", "Dave snaps", "Erin reads"}
        Dim tags() As String = {"art", "photography", "food", "travel", "cats", "books"}
        Dim words() As String = {"a quiet morning", "new sketches", "market day", "rain again", "a long walk", "fresh bread", "old books", "the harbour", "a sleepy cat", "city lights"}
        Media("1.gif") = Convert.FromBase64String("R0lGODlhAQABAIAAAP///wAAACH5BAEAAAAALAAAAAABAAEAAAICRAEAOw==")
        For i As Integer = 0 To 4
            Dim acc As New Account With {.Email = people(i) & "@example.com", .Password = people(i) & "-pass-" & (i + 1)}
            acc.Blogs.Add(names(i))
            Accounts(acc.Email) = acc
            Blogs(names(i)) = New Blog With {.Name = names(i), .Title = titles(i), .Owner = acc.Email}
        Next
        Dim start As Date = Now.AddDays(-3)
        For n As Integer = 0 To 39
            Dim photo As Boolean = n Mod 3 = 0
            Dim postTags() As String = {tags(Rnd.Next(6)), tags(Rnd.Next(6))}
            AddPost(names(n Mod 5), If(photo, "photo", "text"), "Post " & (n \ 5 + 1) & " from " & names(n Mod 5) & ": " & words(Rnd.Next(words.Length)),
                    postTags, "published", start.AddMinutes(n * 97), If(photo, "https://www.tumblr.com/media/1.gif", ""), "", 0)
        Next
        Accounts("alice@example.com").Follows.AddRange({"bobwalks", "carolcooks"})
        Accounts("bob@example.com").Follows.AddRange({"alice", "erinreads"})
        Accounts("carol@example.com").Follows.AddRange({"alice", "bobwalks", "davesnaps"})
        Accounts("dave@example.com").Follows.Add("erinreads")
        Accounts("erin@example.com").Follows.Add("alice")
        For Each acc As Account In Accounts.Values
            Dim others As List(Of Post) = Posts.Where(Function(p) Not acc.Blogs.Contains(p.Blog)).ToList()
            For k As Integer = 1 To 3
                Dim liked As Long = others(Rnd.Next(others.Count)).Id
                If Not acc.Likes.Contains(liked) Then acc.Likes.Add(liked)
            Next
        Next
        Dim first As Post = Posts.First(Function(p) p.Blog = "alice")
        AddPost("carolcooks", first.Type, first.Body, first.Tags, "published", start.AddDays(2), first.PhotoUrl, "", first.Id)
        Replies.Add(New Note With {.From = "bobwalks", .PostId = first.Id, .Text = "Lovely lines!", .Time = start.AddDays(1)})
        Messages.Add(New Note With {.From = "bobwalks", .Target = "alice", .Text = "Hi Alice, are you coming to the sketch walk on Sunday?", .Time = start.AddDays(1)})
        Messages.Add(New Note With {.From = "carolcooks", .Target = "alice", .Text = "May I use your drawing on my recipe page?", .Time = start.AddDays(2)})
        AddPost("erinreads", "text", "Next week's reading list", {"books"}, "queued", Now, "", "", 0).PublishOn = Today.AddDays(2).AddHours(9)
        ' An account whose blog name has an apostrophe. It follows no one at start and its blog is not among Blogs, so no
        ' page lists or suggests it; it shows up as a follower once it follows a blog through the follow frame.
        Accounts("fiona@example.com") = New Account With {.Email = "fiona@example.com", .Password = "fiona-pass-6", .Blogs = New List(Of String) From {"o'hara"}}
    End Sub

    Public Function AddPost(blog As String, type As String, body As String, tags As IEnumerable(Of String), state As String, created As Date, photoUrl As String, sourceUrl As String, rebloggedFrom As Long) As Post
        _nextId += 1 + Rnd.Next(999)
        Dim key As String
        Do
            key = Rnd.Next(10000000, 100000000).ToString()
        Loop While Posts.Any(Function(p) p.ReblogKey = key)
        Dim post As New Post With {.Id = _nextId, .Blog = blog, .Type = type, .Body = body, .State = state, .Created = created, .PublishOn = created,
            .PhotoUrl = photoUrl, .SourceUrl = sourceUrl, .ReblogKey = key, .RebloggedFrom = rebloggedFrom}
        For Each raw As String In tags
            Dim t As String = raw.Trim().TrimStart("#"c).Trim()
            If t <> "" AndAlso Not post.Tags.Contains(t, StringComparer.OrdinalIgnoreCase) Then post.Tags.Add(t)
        Next
        Posts.Add(post)
        Return post
    End Function

    Public Function FindPost(id As String) As Post
        Return Posts.FirstOrDefault(Function(p) p.Id.ToString() = id)
    End Function

    Public Function PostByKey(key As String) As Post
        Return Posts.FirstOrDefault(Function(p) p.ReblogKey = key)
    End Function

    ' Published posts, newest first.
    Public Function Published() As List(Of Post)
        Return Posts.Where(Function(p) p.State = "published").OrderByDescending(Function(p) p.Created).ToList()
    End Function

    Public Function LikersOf(post As Post) As List(Of String)
        Return Accounts.Values.Where(Function(a) a.Likes.Contains(post.Id)).Select(Function(a) a.Blogs(0)).ToList()
    End Function

    Public Function ReblogsOf(post As Post) As List(Of Post)
        Return Posts.Where(Function(p) p.RebloggedFrom = post.Id AndAlso p.State = "published").ToList()
    End Function

    Public Function FollowersOf(blog As String) As List(Of String)
        Return Accounts.Values.Where(Function(a) a.Follows.Contains(blog)).Select(Function(a) a.Blogs(0)).ToList()
    End Function

    Public Function NewSession(acc As Account) As Session
        Dim s As New Session With {.Id = Guid.NewGuid().ToString("N"), .Email = acc.Email, .FormKey = Guid.NewGuid().ToString("N")}
        Sessions(s.Id) = s
        Return s
    End Function

    Public Function AccountByFormKey(formKey As String) As Account
        Dim s As Session = Sessions.Values.FirstOrDefault(Function(x) x.FormKey = formKey)
        Return If(s Is Nothing, Nothing, Accounts(s.Email))
    End Function

    Public Function PostsToday(acc As Account) As Integer
        Return Posts.Where(Function(p) acc.Blogs.Contains(p.Blog) AndAlso p.Created.Date = Today).Count()
    End Function

    ' The read-only state view (GET http://www.tumblr.com/__state).
    Public Function Dump() As String
        Dim sb As New StringBuilder()
        sb.AppendLine("[accounts]")
        For Each a As Account In Accounts.Values
            sb.AppendLine(a.Email & " blogs=" & String.Join(",", a.Blogs) & " follows=" & String.Join(",", a.Follows) & " likes=" & String.Join(",", a.Likes))
        Next
        sb.AppendLine("[blogs]")
        For Each b As Blog In Blogs.Values
            sb.AppendLine(b.Name & " owner=" & b.Owner & " followers=" & String.Join(",", FollowersOf(b.Name)) & " title=" & b.Title)
        Next
        sb.AppendLine("[posts]")
        For Each p As Post In Posts
            sb.AppendLine(p.Id & " blog=" & p.Blog & " type=" & p.Type & " state=" & p.State & " publish_on=" & p.PublishOn.ToString("yyyy-MM-dd HH:mm:ss") &
                          " tags=" & String.Join(",", p.Tags) & " reblog_key=" & p.ReblogKey & " reblogged_from=" & p.RebloggedFrom &
                          " likes=" & LikersOf(p).Count & " photo=" & p.PhotoUrl & " source=" & p.SourceUrl & " body=" & p.Body.Replace(vbLf, " "))
        Next
        sb.AppendLine("[replies]")
        For Each n As Note In Replies
            sb.AppendLine(n.PostId & " " & n.From & ": " & n.Text)
        Next
        sb.AppendLine("[messages]")
        For Each n As Note In Messages
            sb.AppendLine(n.From & " -> " & n.Target & ": " & n.Text)
        Next
        sb.AppendLine("[sessions] " & Sessions.Count)
        Return sb.ToString()
    End Function
End Module
