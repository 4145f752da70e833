' スタンドイン: 検索エンジン（Yahoo の結果ページとリアルタイム、Google のサジェストとトレンド）の代わりに
' 動く小さな HTTP サーバー。本物のサーバーはここでは使えないので、同じフォルダーの pages.txt
' （URL<TAB>タイトル）から、プログラムが読むページをその場で組み立てて返す。
' プログラムは環境変数 SEARCH_HOST でここへ向けられる。
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Web

Public Module SearchStub

    Private pages As New List(Of String())

    Public Sub Main(args As String())
        Dim sPrefix As String = "http://127.0.0.1:8080/"
        If args.Length > 0 Then
            sPrefix = args(0)
        End If
        Start(sPrefix)
        Console.WriteLine("SearchStub: " & sPrefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    'pages.txt を読み、prefix で待ち受けを始める
    Public Sub Start(sPrefix As String)
        For Each sLine As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pages.txt"), Encoding.UTF8)
            If sLine.Contains(vbTab) Then
                pages.Add(sLine.Split(vbTab(0)))
            End If
        Next
        Dim listener As New HttpListener
        listener.Prefixes.Add(sPrefix)
        listener.Start()
        Dim th As New Thread(Sub()
                                 Do
                                     Answer(listener.GetContext())
                                 Loop
                             End Sub)
        th.IsBackground = True
        th.Start()
    End Sub

    Private Sub Answer(ctx As HttpListenerContext)
        Dim query = HttpUtility.ParseQueryString(ctx.Request.Url.Query)
        Dim sBody As String = Nothing
        Select Case ctx.Request.Url.AbsolutePath
            Case "/search" : sBody = ResultPage(query("p"))
            Case "/complete/search" : sBody = Suggestions(query("q"))
            Case "/realtime" : sBody = Realtime()
            Case "/trends/trendingsearches/daily/rss" : sBody = Trends()
        End Select
        If sBody Is Nothing Then
            ctx.Response.StatusCode = 404
        Else
            Dim data As Byte() = Encoding.UTF8.GetBytes(sBody)
            ctx.Response.ContentType = "text/html; charset=utf-8"
            ctx.Response.OutputStream.Write(data, 0, data.Length)
        End If
        ctx.Response.Close()
    End Sub

    'タイトルが検索語の単語をすべて含むページ（ファイル順）
    Private Function Matching(sQuery As String) As List(Of String())
        Dim words As String() = sQuery.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        ' Only the titles listed in pages.txt are searched, and a page matches only when its title
        ' contains every space-separated word of the query as a case-sensitive substring, kept in
        ' file order; a real search engine ranks pages from the web instead. 104: Suggestions here
        ' are just distinct page titles that start with the typed text (ordinal comparison, at
        ' most ten), unlike real suggestions, which come from other users' queries.
        Return pages.Where(Function(p) words.All(Function(w) p(1).Contains(w))).ToList()
    End Function

    Private Function ResultPage(sQuery As String) As String
        Dim found As List(Of String()) = Matching(sQuery)
        Dim sb As New StringBuilder("<html><body>" & vbLf)
        For Each p As String() In found.Take(10)
            sb.Append("<li><h3 class=""sw-Card__titleMain sw-Card__titleMain--clamp util-Clamps--2"">" & p(1) &
                      "</h3><a href=""" & p(0) & """><cite>" & p(0) & "</cite></a></li>" & vbLf)
        Next
        Dim others As List(Of String) = found.Select(Function(p) p(1)).Where(Function(t) t <> sQuery).ToList()
        sb.Append(Related(others.Take(3)))
        sb.Append(Related(others))
        Return sb.Append("</body></html>").ToString()
    End Function

    Private Function Related(titles As IEnumerable(Of String)) As String
        Dim sb As New StringBuilder("<div>関連検索ワード<ul class=""Unit__list"">")
        For Each t As String In titles
            sb.Append("<li><a href=""/search?p=" & HttpUtility.UrlEncode(t) & """>" & t & "</a></li>")
        Next
        Return sb.Append("</ul></div>" & vbLf).ToString()
    End Function

    Private Function Suggestions(sQuery As String) As String
        Dim sb As New StringBuilder("<?xml version=""1.0""?><toplevel>")
        For Each t As String In pages.Select(Function(p) p(1)).Distinct().Where(Function(x) x.StartsWith(sQuery, StringComparison.Ordinal) And x <> sQuery).Take(10)
            sb.Append("<CompleteSuggestion><suggestion data=""" & t & """/></CompleteSuggestion>")
        Next
        Return sb.Append("</toplevel>").ToString()
    End Function

    'タイトル全体で多く出てくる単語の上位五つ
    Private Function TopWords() As IEnumerable(Of String)
        Return pages.SelectMany(Function(p) p(1).Split(" "c)).GroupBy(Function(w) w).
            OrderByDescending(Function(g) g.Count()).Take(5).Select(Function(g) g.Key)
    End Function

    Private Function Realtime() As String
        Dim sb As New StringBuilder("<html><body>" & vbLf & "<div class=""dtl words cf"">")
        For Each w As String In TopWords()
            sb.Append("<div><p><a href=""/search?p=" & HttpUtility.UrlEncode(w) & """ class=""rts_top_bzmod"">" & w & "</a></p></div>")
        Next
        Return sb.Append("</div></body></html>").ToString()
    End Function

    Private Function Trends() As String
        Dim sb As New StringBuilder("<?xml version=""1.0"" encoding=""UTF-8""?><rss version=""2.0""><channel><title>Daily Search Trends</title>")
        For Each w As String In TopWords()
            sb.Append("<item><title>" & w & "</title></item>")
        Next
        Return sb.Append("</channel></rss>").ToString()
    End Function

End Module
