Imports System.IO
Imports System.Text

' 検索のスタンドイン（stubs/SearchStub/pages.txt）に向けて、Form1 を通して検索する
Public Class SearchTests

    ''' <summary>
    ''' Keywords the stub's pages yield under ダイエット. The tests pick them by index, so the expected
    ''' lists depend on this order.
    ''' </summary>
    Private Shared ReadOnly Diet As String() = {
        "ダイエット 食事 メニュー", "ダイエット 食事", "ダイエット 運動 効果", "ダイエット 運動",
        "ダイエット 成功 体験", "ダイエット 方法", "ダイエット 方法 簡単", "ダイエット 記録",
        "ダイエット サプリ", "ダイエット おやつ", "ダイエット 食事 メニュー 一週間", "ダイエット 食事 レシピ"}

    <Fact>
    Public Sub YahooSearchOfTwoSeedLines()
        Dim frm As Form1 = OpenSearchForm()
        ' 空行は除外語にならない
        File.WriteAllText("data/omitkeylist.txt", "サプリ" & vbLf & vbLf)
        File.WriteAllText("data/omitbloglist.txt", "hatena" & vbLf & vbLf)
        ' The two seed lines run one after the other, so 筋トレ and its keywords follow every ダイエット
        ' keyword.
        Dim found As List(Of String) = Search(frm, "ダイエット", "筋トレ")

        Dim expected As New List(Of String) From {"ダイエット"}
        ' ダイエット サプリ is dropped from the grid because it contains the omitted word サプリ. It is still
        ' written to the log, as the last assertion checks.
        expected.AddRange(Diet.Where(Function(k) k <> "ダイエット サプリ"))
        expected.AddRange({"筋トレ", "筋トレ 自宅 メニュー", "筋トレ 初心者"})
        Assert.Equal(expected, found)
        ' ブログは 1,3,5,6,8 位（8 位は除外）、ブログ数5 は上位五つだけ
        Assert.Equal("ダイエット,■■■■,10,3,4,1,Yahoo", RowOf("ダイエット"))
        Assert.Equal("ダイエット 食事 メニュー,■■■,2,2,2,3,Yahoo", RowOf("ダイエット 食事 メニュー"))
        Assert.Equal("筋トレ,■■,2,1,1,1,Yahoo", RowOf("筋トレ"))
        ' Row 12 is 筋トレ, after the seed ダイエット and its eleven kept keywords in rows 0 to 11. The
        ' stored URL is the real Yahoo address with p percent-encoded as UTF-8, because
        ' SEARCH_HOST changes only where the request goes.
        Assert.Equal("https://search.yahoo.co.jp/search?ei=UTF-8&p=%e7%ad%8b%e3%83%88%e3%83%ac", tblResult.Rows(12)("URL"))

        Dim log As String() = File.ReadAllLines("data/log/data.log", Encoding.GetEncoding("shift_jis"))
        ' The log stores the two middle counts in the opposite order to the grid: grid 10,3,4
        ' becomes log 10,4,3. The squares move after the level, and the second field is empty.
        Assert.Contains(log, Function(l) l.StartsWith("ダイエット,,10,4,3,1,") And l.Contains(",■■■■,Yahoo,"))
        Assert.Contains(log, Function(l) l.StartsWith("ダイエット サプリ,,"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub UpperRelatedListOnly()
        Dim frm As Form1 = OpenSearchForm()
        ' Only the upper related list is followed. The stub puts the first three matches there,
        ' and every row is tagged YahooU.
        frm.chkOnlyUp.Checked = True
        Dim found As List(Of String) = Search(frm, "ダイエット")
        Assert.Equal({"ダイエット", Diet(0), Diet(10), Diet(1), Diet(11), Diet(2)}, found)
        Assert.All(tblResult.Rows.Cast(Of DataRow), Sub(r) Assert.Equal("YahooU", r("検索エンジン")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoogleSuggestionsFollowedToLevelTwo()
        Dim frm As Form1 = OpenSearchForm()
        frm.chkYahooKensaku.Checked = False
        frm.chkGoogleKensaku.Checked = True
        Dim found As List(Of String) = Search(frm, "ダイエット")
        ' 最初の十件が 1 段目、その下の 2 段目に残りの二つ
        Dim expected As New List(Of String) From {"ダイエット", Diet(0), Diet(10), Diet(1), Diet(11)}
        ' Diet(2) to Diet(9) complete the ten first-level suggestions. No new keyword appears
        ' after them, because Diet(10) and Diet(11) were already reached at level two.
        expected.AddRange(Diet.Skip(2).Take(8))
        Assert.Equal(expected, found)
        Assert.Equal("ダイエット,■■■■,10,3,5,1,Google", RowOf("ダイエット"))
        Dim log As String() = File.ReadAllLines("data/log/data.log", Encoding.GetEncoding("shift_jis"))
        Assert.Contains(log, Function(l) l.StartsWith("ダイエット,,10,5,3,1,■■■■,Google,"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub LogCacheIsUsedAndAged()
        InTempDir()
        Directory.CreateDirectory("data/log")
        ' The field after the date lists the cached keyword's children, which is how 筋トレ 初心者 is
        ' reached from the cached 筋トレ. The 40-day-old line is too old to be used.
        File.WriteAllLines("data/log/data.log", {
            "筋トレ,,7,0,0,1,■,Yahoo," & Now.ToLongDateString() & ",筋トレ 初心者,",
            "筋トレ 初心者,,8,0,0,2,■,Yahoo," & Now.AddDays(-40).ToLongDateString() & ","}, Encoding.GetEncoding("shift_jis"))
        StartStub()
        Dim frm As Form1 = OpenForm()
        frm.cmbKensakuSokudo.SelectedIndex = 0
        ' Only the fresh line is loaded, so aging is applied when the log is read.
        Assert.Equal(1, sLogList.Count)
        Search(frm, "筋トレ")
        ' 筋トレ はログの数値（ページなら 2）、古い 筋トレ 初心者 はページから
        Assert.Equal("筋トレ,■,7,0,0,1,Yahoo", RowOf("筋トレ"))
        Assert.Equal("筋トレ 初心者,■,1,0,0,2,Yahoo", RowOf("筋トレ 初心者"))
        frm.Close()

        Dim frm2 As Form1 = OpenForm()
        ' The run appends the freshly fetched 筋トレ 初心者 to the log, so reopening finds two entries,
        ' with the new one second.
        Assert.Equal(2, sLogList.Count)
        Assert.StartsWith("筋トレ 初心者,,1,0,0,2,■,Yahoo,", sLogList(1))
        frm2.Close()
    End Sub

    <Fact>
    Public Sub CachedKeywordsListingEachOtherEndTheRun()
        InTempDir()
        Directory.CreateDirectory("data/log")
        File.WriteAllLines("data/log/data.log", {
            "猫,,5,2,2,1,■■■,Yahoo," & Now.ToLongDateString() & ",犬,",
            "犬,,3,1,1,2,■■,Yahoo," & Now.ToLongDateString() & ",猫,"}, Encoding.GetEncoding("shift_jis"))
        ' No stub is started here, so every value must come from the log. The loop between 猫 and 犬
        ' ends once 猫 has reappeared.
        Dim frm As Form1 = OpenForm()
        ' 起点の 猫 は一度だけ子としてもう一度出る（ページから読むときと同じ）
        Assert.Equal({"猫", "犬", "猫"}, Search(frm, "猫"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ChannelChoosesUserAgent()
        Dim frm As Form1 = OpenForm()
        frm.cmbType.SelectedIndex = 1
        ' チャンネル２ はリストの 7 番目から
        Assert.Equal("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; LCJB; rv:11.0) like Gecko", frm.GetUserAgent())
        frm.Close()
    End Sub

    <Fact>
    Public Sub StopEndsRunEarly()
        Dim frm As Form1 = OpenSearchForm()
        ' A WinForms Timer ticks only through the message loop, so this stop click can land
        ' mid-run only because the search processes messages while it works.
        Dim timer As New Timer With {.Interval = 700}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   frm.Button2.PerformClick()
                               End Sub
        timer.Start()
        Dim found As List(Of String) = Search(frm, "ダイエット")
        ' Stopping keeps at least the seed and at most the twelve keywords a full run would reach.
        Assert.InRange(found.Count, 1, 12)
        Assert.Equal("調査終了", frm.lblEnd.Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TrendChoicesFillInput()
        Dim frm As Form1 = OpenSearchForm()
        Dim words As String() = {"ダイエット", "食事", "メニュー", "運動", "方法"}
        For i As Integer = 0 To 1
            ' The input is cleared each time so the second trend choice is not appended to the
            ' first one's words.
            frm.cmdKeyClear.PerformClick()
            frm.cmbTrend.SelectedIndex = i
            ' Blank lines are ignored, so only the five words have to match.
            Assert.Equal(words, frm.txtInKey.Lines.Where(Function(l) l <> ""))
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub RefreshSelectedRowsAndCopyKeyword()
        Dim frm As Form1 = OpenSearchForm()
        AddRow("ダイエット 記録", "", "0", "0", "0", "2", "", "Yahoo")
        AddRow("筋トレ", "", "0", "0", "0", "1", "", "Yahoo")
        frm.gridRData.ClearSelection()
        ' Only row 1 (筋トレ) is selected, so only it is refreshed, and ダイエット 記録 keeps its zeros.
        frm.gridRData.Rows(1).Selected = True
        frm.最新に更新ToolStripMenuItem.PerformClick()
        Assert.Equal("筋トレ,■■,2,1,1,1,Yahoo", RowOf("筋トレ"))
        Assert.Equal("ダイエット 記録,,0,0,0,2,Yahoo", RowOf("ダイエット 記録"))
        frm.GridMenuItemKeyCopy.PerformClick()
        Assert.Equal("筋トレ", Clipboard.GetText())
        frm.Close()
    End Sub

    <Fact>
    Public Sub SpeedChoiceTakesEffect()
        Dim frm As Form1 = OpenSearchForm()
        Dim sw As Stopwatch = Stopwatch.StartNew()
        Search(frm, "筋トレ 初心者")
        ' 中速（初期値）なら少なくとも 2100 ms かかる
        Assert.InRange(sw.ElapsedMilliseconds, 0, 2099)
        frm.cmbKensakuSokudo.SelectedIndex = 1
        sw.Restart()
        Search(frm, "筋トレ 自宅 メニュー")
        ' Index 1 must take at least 1100 ms, which separates it from index 0.
        Assert.InRange(sw.ElapsedMilliseconds, 1100, 3000)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TrayMenuSearchesClipboardText()
        Dim frm As Form1 = OpenSearchForm()
        Assert.True(frm.NotifyIcon1.Visible)
        AddRow("ダイエット 記録", "", "0", "0", "0", "2", "", "Yahoo")
        Clipboard.SetText("筋トレ 初心者")
        ' Opening the menu builds the item's text from the clipboard. The menu is closed at once,
        ' and only the item is needed.
        frm.MenuNotifyIcon.Show(frm, 0, 0)
        frm.MenuNotifyIcon.Close()
        Assert.Equal("「筋トレ 初心者」で調査する", frm.MenuNotifyIconCheck.Text)
        frm.MenuNotifyIconCheck.PerformClick()
        ' The row added earlier is gone, so a tray search replaces the results instead of adding
        ' to them.
        Assert.Equal({"筋トレ 初心者"}, Keywords())
        frm.Close()
    End Sub

End Class
