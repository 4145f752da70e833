' Drives a keyword-research window. For each input line it fetches Yahoo result pages and Google
' suggestions, scores how many blog-hosted results and title matches each keyword faces, and
' recursively expands related or suggested keywords into rows of a DataTable. cmdKaishi_Click
' wraps the run in MaeShori, which loads the omit lists and point weights, resets the flags and
' the pacing clock, and locks the controls, and AtoShori, which saves the log, unlocks the
' controls and reports errors. In between it calls ChkYahoo, then ChkGoogle, for each line. Pages
' come through GetWeb, which paces requests and rotates user agents. ChkRivalCount turns each page
' into counts passed back through the shared P_ variables, and ChkRival turns those counts into a
' bar of squares. Each fetched keyword also becomes a log line that serves as a cache for later
' lookups and is kept on disk for 30 days.
Imports System.Threading
Imports System.Web
Imports System.IO
Imports System.Text.RegularExpressions

Public Class Form1

    ''' <summary>
    ''' Index of the next row to fill in tblResult. Rows are added with Rows.Add() and then
    ''' addressed as Rows(iTblCnt), so this must equal the table's row count; cmdClear_Click resets
    ''' both together.
    ''' </summary>
    Private iTblCnt As Long
    ''' <summary>
    ''' Word count of the keyword last scored by ChkRivalCount, shown in the 階層 column. It is
    ''' overwritten by every scoring call, including calls for child keywords.
    ''' </summary>
    Private iLevel As Integer
    ''' <summary>
    ''' Position within the current channel's block of six user agents. GetUserAgent cycles it
    ''' through 0..5.
    ''' </summary>
    Private iUserAgentCnt As Integer
    ''' <summary>
    ''' Toggle counter for GetMoving; its parity picks the arrow shown beside 調査中.
    ''' </summary>
    Private iMoveCnt As Integer
    ''' <summary>
    ''' Base sleep before each request, in milliseconds. GetWeb multiplies it by a random 1.0 to
    ''' 1.4.
    ''' </summary>
    Private iSInterval As Integer '検索間隔
    ''' <summary>
    ''' Length of the long pause, in milliseconds, taken once more than iSMax seconds have passed
    ''' since startDt.
    ''' </summary>
    Private iSRest As Integer '休止
    ''' <summary>
    ''' Seconds of activity allowed since startDt before GetWeb takes the long iSRest pause and
    ''' restarts the clock.
    ''' </summary>
    Private iSMax As Integer '休止する条件  

    ''' <summary>
    ''' Start of the current pacing window. MaeShori, the grid menu handlers and cmbTrend reset it
    ''' so that a new burst of requests starts with short sleeps only.
    ''' </summary>
    Private startDt As DateTime

    ''' <summary>
    ''' The fixed seed gives the same sequence of sleep multipliers on every run of the program.
    ''' </summary>
    Private r As New Random(1000)

    ''' <summary>
    ''' Prepares folders, table columns, the grid and the combo lists, and loads the saved log.
    ''' Selecting the speed index here fires cmbKensakuSokudo_SelectedIndexChanged, so the pacing
    ''' fields hold the 中速 values before any search can start.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load

        '必要なフォルダーがない場合新しく作成
        If System.IO.Directory.Exists(".\data") = True Then
        Else
            ' Everything under .\data is opened by relative path, so it resolves against the
            ' process's current directory.
            Call System.IO.Directory.CreateDirectory(".\data")
        End If

        If System.IO.Directory.Exists(".\data\log") = True Then
        Else
            Call System.IO.Directory.CreateDirectory(".\data\log")
        End If

        ' Edition 3 matches no branch of the Select Case below, so all controls and columns stay
        ' visible. Editions 1 and 2 hide features, and SetSaveDat also reads this value.
        sEditonType = 3

        ' These column names are used as string keys throughout the form, including the grid
        ' column lookups and SetSaveDat. Renaming one means changing every lookup.
        tblResult.Columns.Add(New DataColumn("キーワード"))
        tblResult.Columns.Add(New DataColumn("競合"))
        tblResult.Columns.Add(New DataColumn("タイトル一致数"))
        tblResult.Columns.Add(New DataColumn("ブログ数5"))
        tblResult.Columns.Add(New DataColumn("ブログ数10"))
        tblResult.Columns.Add(New DataColumn("階層"))
        tblResult.Columns.Add(New DataColumn("URL"))
        tblResult.Columns.Add(New DataColumn("検索エンジン"))

        '表示処理
        gridRData.AllowUserToAddRows = False
        gridRData.AllowUserToDeleteRows = False
        gridRData.RowHeadersVisible = False
        gridRData.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        gridRData.DataSource = tblResult
        gridRData.Columns("キーワード").Width = 300
        gridRData.Columns("URL").Width = 100

        Select Case sEditonType
            Case 1 'ライバルチェック
                Me.Text = "ライバルチェック"
                txtInKey.Multiline = False
                chkOnlyUp.Visible = False
                chkGoogleKensaku.Visible = False
                chkYahooKensaku.Visible = False
                lblKyougou.Visible = False
                cmbTrend.Visible = False
                cmdKeyClear.Visible = False
                gridRData.Columns("ブログ数5").Visible = False
                gridRData.Columns("競合").Visible = False
                gridRData.Columns("階層").Visible = False
                GridMenuItemBlog5.Visible = False
                ポイント設定ToolStripMenuItem.Visible = False
                除外無料ブログToolStripMenuItem.Visible = False
                除外キーワードToolStripMenuItem.Visible = False
                ' With the trend and keyword-clear controls hidden, the progress label moves left
                ' to the type label's position, and the window is narrowed.
                lblKeika.Left = lblType.Left
                Me.Width = 1000

            Case 2 'キーワードフラッシュ
                Me.Text = "ライバルチェック"
                txtInKey.Multiline = False
                cmbTrend.Visible = False
                cmdKeyClear.Visible = False
                ポイント設定ToolStripMenuItem.Visible = False
                除外無料ブログToolStripMenuItem.Visible = False
                除外キーワードToolStripMenuItem.Visible = False

            Case 3 'キーワードフラッシュ
                'なし

        End Select

        ' URL fragments matched case-insensitively against each result's cite text in
        ' ChkRivalCount. A result counts as a blog when any fragment occurs anywhere in its URL.
        sBlogList.Add(".blog.so-net.ne.jp")
        sBlogList.Add(".blog.fc2.com")
        sBlogList.Add("http://ameblo.jp/")
        sBlogList.Add(".seesaa.net")
        sBlogList.Add("http://blog.livedoor.jp/")
        sBlogList.Add("http://d.hatena.ne.jp/")
        sBlogList.Add(".blogspot.com")
        sBlogList.Add(".jugem.jp")
        sBlogList.Add("http://yaplog.jp/")
        sBlogList.Add("http://blog.goo.ne.jp/")
        sBlogList.Add(".grapecity.com")

        ' Eighteen agents in three blocks of six. GetUserAgent takes channel 1 from indices 0-5,
        ' channel 2 from 6-11 and channel 3 from 12-17, so each block must keep exactly six
        ' entries.
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; ASU2JS; rv:11.0) like Gecko")
        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; ARM; Trident/6.0)")
        sUserAgentList.Add("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; .NET CLR 2.0.50727; .NET CLR 3.0.04506.30; .NET CLR 3.0.04506.648)")
        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.0; Trident/5.0)")

        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; Win64; x64; Trident/6.0)")
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; MAFSJS; rv:11.0) like Gecko")
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; LCJB; rv:11.0) like Gecko")
        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; Trident/6.0)")

        sUserAgentList.Add("Mozilla/4.0 (compatible; GoogleToolbar 5.0.2124.2070; Windows 6.0; MSIE 8.0.6001.18241)")
        'Sleipnir
        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0; Sleipnir/2.9.8)")

        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; Win64; x64; Trident/6.0)")
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; MALNJS; rv:11.0) like Gecko")
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; MAARJS; rv:11.0) like Gecko")

        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.1; Trident/6.0)")
        sUserAgentList.Add("Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1; Trident/4.0; EasyBits GO v1.0; InfoPath.1; .NET CLR 2.0.50727; .NET CLR 3.0.4506.2152; .NET CLR 3.5.30729)")

        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 9.0; Windows NT 6.1; WOW64; Trident/5.0)")
        sUserAgentList.Add("Mozilla/5.0 (compatible; MSIE 10.0; Windows NT 6.2; WOW64; Trident/6.0)")
        sUserAgentList.Add("Mozilla/5.0 (Windows NT 6.3; WOW64; Trident/7.0; MASPJS; rv:11.0) like Gecko")

        cmbType.Items.Add("チャンネル１")
        cmbType.Items.Add("チャンネル２")
        cmbType.Items.Add("チャンネル３")
        cmbType.SelectedIndex = 0

        cmbKensakuSokudo.Items.Add("超高速")
        cmbKensakuSokudo.Items.Add("高速")
        cmbKensakuSokudo.Items.Add("中速")
        cmbKensakuSokudo.Items.Add("低速")
        cmbKensakuSokudo.Items.Add("超低速")
        ' Index 2 (中速) is the default pacing: about 2.1 to 2.9 seconds between requests and a
        ' 30-second pause every 90 seconds.
        cmbKensakuSokudo.SelectedIndex = 2

        gridRData.ReadOnly = True

        ToolTip1.SetToolTip(lblType, "エラーが発生する場合、チャンネルを変更して再実行してください。")
        ToolTip1.SetToolTip(cmbType, "エラーが発生する場合、チャンネルを変更して再実行してください。")
        ToolTip1.SetToolTip(lblKensakuHayasa, "エラーが発生する場合、速度を遅くして再実行してください。")
        ToolTip1.SetToolTip(cmbKensakuSokudo, "エラーが発生する場合、速度を遅くして再実行してください。")

        'ログファイルを読み込む
        sLogList.Clear()
        ' Each log line is a comma-joined record: keyword, blank, title count, blog10, blog5,
        ' level, bar, engine tag, long date, then the child keywords with a trailing comma. Only
        ' lines whose date field plus 30 days is still in the future are kept, so older entries
        ' disappear the next time AtoShori rewrites the file.
        If System.IO.File.Exists(".\data\log\data.log") = True Then
            ' The log is read and written as Shift_JIS, so keywords must be representable in that
            ' encoding to round-trip.
            Dim objStreamReader As New System.IO.StreamReader(".\data\log\data.log", System.Text.Encoding.GetEncoding("shift_jis"))
            Do While objStreamReader.Peek() >= 0 '読み込みできる文字がなくなるまで繰り返す
                ' StreamReaderから1行読み込む
                Dim readString As String = objStreamReader.ReadLine()
                Dim writeSplits As String() = {}
                writeSplits = readString.Split(",")
                Dim dt As New Date
                '日付が30日以内ならリスト入り
                If DateTime.TryParse(writeSplits(8), dt) Then
                    dt = dt.AddDays(30)
                    If DateTime.Compare(dt, Now) > 0 Then
                        sLogList.Add(readString)
                    End If
                End If
            Loop

            objStreamReader.Close()
        End If

        iUserAgentCnt = 0

    End Sub

    ''' <summary>
    ''' Maps the speed choice to the three pacing values used by GetWeb. For example, 低速 sleeps 4.1
    ''' to 5.7 seconds per request and rests 60 seconds once more than 60 seconds have passed since
    ''' the window started.
    ''' </summary>
    Private Sub cmbKensakuSokudo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKensakuSokudo.SelectedIndexChanged
        Select Case cmbKensakuSokudo.SelectedIndex
            ' SelectedIndex is an Integer, so each string case label is converted before the
            ' comparison. Index -1 matches nothing and leaves the previous values in place.
            Case "0" '超高速
                iSInterval = 300 '検索間隔
                iSRest = 10000  '休止     
                iSMax = 180 '休止する条件
            Case "1" '高速
                iSInterval = 1100 '検索間隔
                iSRest = 30000  '休止  
                iSMax = 180 '休止する条件
            Case "2" '中速
                iSInterval = 2100 '検索間隔
                iSRest = 30000  '休止  
                iSMax = 90 '休止する条件
            Case "3" '低速
                iSInterval = 4100 '検索間隔
                iSRest = 60000  '休止    
                iSMax = 60 '休止する条件
            Case "4" '超低速
                iSInterval = 8100 '検索間隔
                iSRest = 80000  '休止  
                iSMax = 45 '休止する条件
        End Select
    End Sub

    ''' <summary>
    ''' Per-run setup shared by the start button and the refresh menu. It reloads the user-editable
    ''' lists and point weights from disk on every run, so edits take effect without restarting. It
    ''' then resets the cancel and error state, starts a fresh pacing window and locks the input
    ''' controls.
    ''' </summary>
    Private Sub MaeShori()

        '除外無料ブログリストの読み込み
        sOmitBlogList.Clear()
        If System.IO.File.Exists(".\data\omitbloglist.txt") = True Then
            Dim objStreamReader As New System.IO.StreamReader(".\data\omitbloglist.txt", System.Text.Encoding.Default)
            Do While objStreamReader.Peek() >= 0 '読み込みできる文字がなくなるまで繰り返す
                ' StreamReaderから1行読み込む
                Dim readString As String = objStreamReader.ReadLine()
                ' Blank lines are skipped. A non-blank entry is used as-is, including surrounding
                ' spaces, in the substring matches.
                If readString.Trim <> "" Then
                    sOmitBlogList.Add(readString)
                End If
            Loop

            objStreamReader.Close()
        End If

        '除外キーワードリストの読み込み
        sOmitKeyList.Clear()
        If System.IO.File.Exists(".\data\omitkeylist.txt") = True Then
            Dim objStreamReader As New System.IO.StreamReader(".\data\omitkeylist.txt", System.Text.Encoding.Default)
            Do While objStreamReader.Peek() >= 0 '読み込みできる文字がなくなるまで繰り返す
                ' StreamReaderから1行読み込む
                Dim readString As String = objStreamReader.ReadLine()
                If readString.Trim <> "" Then
                    sOmitKeyList.Add(readString)
                End If
            Loop

            objStreamReader.Close()
        End If

        'ポイント設定ファイル
        If System.IO.File.Exists(".\data\PointSet.dat") = True Then

            Dim obj As New Dictionary(Of String, String)
            Dim w As String()

            ' Each line is key:value split on the first colon only at index 1. Every one of the
            ' seven keys read below must be present, or the dictionary lookup throws. A repeated
            ' key makes Dictionary.Add throw.
            Using objStreamReader As New System.IO.StreamReader(".\data\PointSet.dat", System.Text.Encoding.Default)
                Do While objStreamReader.Peek() >= 0 '読み込みできる文字がなくなるまで繰り返す
                    ' StreamReaderから1行読み込む
                    Dim readString As String = objStreamReader.ReadLine()
                    w = readString.Split(":")
                    obj.Add(w(0), w(1))
                Loop
            End Using

            ' The string values are converted implicitly to the numeric point fields.
            iPointBlog10 = obj("Blog10")
            iPointBlog5 = obj("Blog5")
            iPointTitle2 = obj("Title2")
            iPointTitle4 = obj("Title4")
            iPointTitle6 = obj("Title6")
            iPointTitle8 = obj("Title8")
            iPointTitle10 = obj("Title10")

        Else
            'ない場合はデフォルトを使用
            iPointBlog10 = 6
            iPointBlog5 = 10
            iPointTitle2 = 6
            iPointTitle4 = 3
            iPointTitle6 = 0
            iPointTitle8 = -2
            iPointTitle10 = -4
        End If

        ' These flags are shared with the recursive walkers and GetWeb. Clearing them here ensures
        ' that a cancel or error from the previous run does not stop or flag this one.
        bCancelFlg = False
        bErrFlg = False
        sErrMsg = ""

        If chkBrowser.Checked = True Then
            bUseBrowser = True
        Else
            bUseBrowser = False
        End If

        startDt = DateTime.Now 'ブラウザ使用により

        iMoveCnt = 0

        DoEnableFalse()
        lblEnd.Visible = True
        lblEnd.Text = "調査中"
        lblEnd.BackColor = Color.DarkCyan
        ' Lets the disabled controls and the 調査中 label repaint before the long synchronous run
        ' begins on the UI thread.
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Finishes a run: unlocks the controls and rewrites the whole log file from sLogList. The file
    ''' therefore holds only lines that were loaded within 30 days or added since, capped at 1000.
    ''' </summary>
    Private Sub AtoShori()
        My.Application.Log.WriteEntry(Now() & ":検索終了")
        DoEnableTrue()
        lblEnd.Text = "調査終了"
        lblEnd.BackColor = Color.CornflowerBlue
        ' The file is opened for overwrite, not append, so entries removed from sLogList in memory
        ' also vanish from disk.
        Dim objStreamWriter As New System.IO.StreamWriter(".\data\log\data.log", False, System.Text.Encoding.GetEncoding("shift_jis"))
            For x As Integer = 0 To sLogList.Count - 1
                objStreamWriter.WriteLine(sLogList(x))
            Next
        objStreamWriter.Close()
        ' The per-keyword Catch blocks and GetWeb set bErrFlg. Only the last message stored in
        ' sErrMsg is shown.
        If bErrFlg = True Then
            MessageBox.Show("処理中にエラーが発生しました。" & vbCrLf & sErrMsg & vbCrLf & "エラーが発生する場合、チャンネルを変更、速度を遅くするなどして再度お試しください。")
        End If
    End Sub

    '開始
    Private Sub cmdKaishi_Click(sender As Object, e As EventArgs) Handles cmdKaishi.Click
        ' The three checkbox states are concatenated as True/False text to record which searches
        ' were requested.
        My.Application.Log.WriteEntry(Now() & ":検索開始" & chkYahooKensaku.Checked.ToString + chkOnlyUp.Checked.ToString + chkGoogleKensaku.Checked.ToString())

        ' MaeShori must run first: it resets bCancelFlg and startDt and loads the omit lists that
        ' the walkers read.
        Call MaeShori()

        Dim astrKeyWord() As String
        ' Reset per run, but ChkRivalCount and cache hits overwrite it for each keyword.
        iLevel = 0

        '改行区切りでキーワードを配列に
        astrKeyWord = txtInKey.Lines
        ' Each line of the text box is an independent seed. Blank lines return immediately inside
        ' both walkers.
        For i As Integer = 0 To astrKeyWord.Count - 1
            sBaseKey = astrKeyWord(i)
            '空白は半角になおす
            sBaseKey = sBaseKey.Replace("　", " ")
            Dim ws() As String
            '基準キーを半角対応で配列に入れる
            ws = sBaseKey.Split(" ")
            For wi As Integer = 0 To ws.Count - 1
                ' sBaseKeyList is only added to here and never cleared in this form, so it grows
                ' across lines and runs.
                sBaseKeyList.Add(ws(wi))
            Next
            ' Cleared once per seed line, before both engines run. Keywords Yahoo reaches are
            ' therefore skipped when they reappear among Google suggestions for the same line, and
            ' vice versa within each walk.
            sKeywordList.Clear()
            If chkYahooKensaku.Checked = True Then
                My.Application.Log.WriteEntry(Now() & ":Call ChkYahoo:" & base64.Encode(astrKeyWord(i)))
                ChkYahoo(sBaseKey, 0)
            End If
            If chkGoogleKensaku.Checked = True Then
                My.Application.Log.WriteEntry(Now() & ":Call ChkGoogle:" & base64.Encode(astrKeyWord(i)))
                ChkGoogle(sBaseKey, 0)
            End If
        Next

        Call AtoShori()

    End Sub

    ''' <summary>
    ''' Scores a keyword from the Google side and walks its suggestions. The suggestion XML comes
    ''' from GetWebHttp directly, so it skips GetWeb's pacing and retries. The competition counts
    ''' come from the Yahoo result page fetched through GetWeb, so a row labelled Google is still
    ''' measured on Yahoo. It returns that Yahoo HTML, or "" on early exit, on a cache hit, or on
    ''' error.
    ''' </summary>
    Public Function ChkGoogle(sKeyWord As String, iMenu As Integer) As String
        ChkGoogle = ""
        If sKeyWord.Trim = "" Then
            Exit Function
        End If
        If bCancelFlg Then
            Exit Function
        End If
        ' Depth limit: the seed runs at 0 and its children at 1 and 2. Calls at depth 3 return
        ' immediately, so suggestions are expanded at most two levels below the seed.
        If iMenu > 2 Then
            Exit Function
        End If

        ' Updating the label and pumping messages also lets the cancel button's click set
        ' bCancelFlg between keywords.
        lblEnd.Text = "調査中 " & GetMoving()
        lblEnd.BackColor = Color.DarkCyan
        System.Windows.Forms.Application.DoEvents()

        Dim bChkYahoo As Boolean = False

        Try

            Dim sUserAgent As String = ""

            ' Fetched before the cache check, so suggestions are requested from Google even when
            ' the counts come from the log.
            Dim html As String = GetWebHttp(KeyToGoogleSuggestUrl(sKeyWord), sUserAgent)

            Dim sRivalList() As String = {}

            Dim bCache As Boolean = False

            'ログがあるか
            If chkLogUse.Checked = True Then
                ' Scans from the newest line backwards, so the most recent record for a keyword
                ' wins. Unlike ChkYahoo, the engine tag in field 7 is not compared, so a
                ' Yahoo-tagged line can supply these counts.
                For lc As Integer = sLogList.Count - 1 To 0 Step -1
                    sRivalList = sLogList(lc).Split(",") '　キーワードのリストができる
                    If sKeyWord = sRivalList(0) Then
                        bCache = True
                        Exit For
                    End If
                Next
            End If

            Dim sBLogCaiRate As String = ""
            Dim sATitleCnt As String = ""
            Dim sABlogCnt As String = ""
            Dim sABlog5Cnt As String = ""
            sATitleCnt = ""
            sABlogCnt = ""
            sABlog5Cnt = ""
            If bCache = True Then
                sATitleCnt = sRivalList(2)
                sABlogCnt = sRivalList(3)
                sABlog5Cnt = sRivalList(4)
                ' The field is text and is converted implicitly to the Integer iLevel.
                iLevel = sRivalList(5)
                sBLogCaiRate = sRivalList(6)
            Else
                Dim makeHtml As String
                makeHtml = CStr(GetWeb(KeyToYahooUrl(sKeyWord), sUserAgent))
                bChkYahoo = True
                ChkGoogle = makeHtml

                ' Type 0 opens no browser pages; this call only fills P_iRivalTitleCnt,
                ' P_iRivalBlogCnt and P_iRivalBlog5Cnt and sets iLevel.
                ChkRivalCount(makeHtml, sKeyWord, 0, False, 2)  '＆mの1番目から10番目を取得
                sATitleCnt = P_iRivalTitleCnt
                sABlogCnt = P_iRivalBlogCnt
                sABlog5Cnt = P_iRivalBlog5Cnt
                ' The string counts are converted implicitly to ChkRival's Integer parameters.
                sBLogCaiRate = ChkRival(sATitleCnt, sABlogCnt, sABlog5Cnt)

            End If
            lblKeika.Text = "キーワード：" & sKeyWord
            lblKyougou.Text = "競合：" & sBLogCaiRate

            '除外キーワードリストに入っているか判定
            Dim bCheckOmitKey As Boolean = False
            For i As Integer = 0 To sOmitKeyList.Count - 1
                ' Any omit entry appearing anywhere in the keyword, ignoring case, hides its row.
                ' The keyword is still expanded and logged.
                If Not sKeyWord.IndexOf(sOmitKeyList(i), StringComparison.OrdinalIgnoreCase) = -1 Then
                    bCheckOmitKey = True
                End If
            Next
            If bCheckOmitKey = False Then
                tblResult.Rows.Add()
                tblResult.Rows(iTblCnt)("キーワード") = sKeyWord
                tblResult.Rows(iTblCnt)("URL") = KeyToYahooUrl(sKeyWord)
                tblResult.Rows(iTblCnt)("タイトル一致数") = sATitleCnt
                tblResult.Rows(iTblCnt)("ブログ数10") = sABlogCnt
                tblResult.Rows(iTblCnt)("ブログ数5") = sABlog5Cnt
                tblResult.Rows(iTblCnt)("階層") = iLevel
                tblResult.Rows(iTblCnt)("競合") = sBLogCaiRate
                tblResult.Rows(iTblCnt)("検索エンジン") = "Google"
                System.Windows.Forms.Application.DoEvents()
                iTblCnt = iTblCnt + 1
            End If

            ' Extracts each suggestion's text from the XML returned by the suggest endpoint.
            ' Entity-encoded characters are left as they appear in the markup.
            Dim objRegex As New Regex("<suggestion data=""(.*?)""/>",
                                    RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim matches = objRegex.Matches(html)

            Dim sKeywordList2 As New List(Of String)
            Dim sKeywordList3 As New List(Of String)
            Dim iKensu As Integer
            Dim iKensuK As Integer
            iKensu = matches.Count
            iKensuK = iKensu
            For i As Integer = 0 To iKensu - 1
                Dim sReadUrl As String = KeyToYahooUrl(matches(i).Groups(1).Value)
                Dim sKeyWordR As String = matches(i).Groups(1).Value
                Dim bCheckAlreadyHit As Boolean = False
                ' A suggestion already reached for this seed line (from either engine) is dropped
                ' and iKensuK shrinks, so sKeywordList2 holds only new keywords. For example, 10
                ' matches with 3 repeats leave 7 children.
                For kc As Integer = 0 To sKeywordList.Count - 1
                    If sKeywordList(kc) = sKeyWordR Then
                        bCheckAlreadyHit = True
                        Exit For
                    End If
                Next
                If bCheckAlreadyHit = True Then
                    iKensuK = iKensuK - 1
                Else
                    sKeywordList.Add(sKeyWordR)
                    sKeywordList2.Add(sKeyWordR)
                    sKeywordList3.Add(sReadUrl)
                End If
            Next
            iKensu = iKensuK
            ' The children's ChkRivalCount overwrites iLevel, so the keyword's own level is kept for
            ' its log entry.
            Dim iOwnLevel As Integer = iLevel
            Dim sKeywordList_ As String = ""
            Dim cnt2 As Integer = 0
            ' Children recurse one level deeper. Each child appends to tblResult, sLogList and
            ' sKeywordList, and overwrites iLevel and the P_ counts.
            For i As Integer = 0 To iKensu - 1
                If bCancelFlg = True Then
                    Exit For
                End If
                cnt2 += 1
                Call ChkGoogle(sKeywordList2(i), iMenu + 1)
                sKeywordList_ = sKeywordList_ & sKeywordList2(i) & ","
            Next
            ' Only freshly fetched keywords are logged; cache hits add nothing. If cancel stopped
            ' the loop early, the child list is rebuilt from every new suggestion so the log line
            ' still records all of them.
            If bCache = False And bChkYahoo = True Then
                If Not cnt2 = iKensu Then
                    sKeywordList_ = ""
                    For i As Integer = 0 To iKensu - 1
                        sKeywordList_ = sKeywordList_ & sKeywordList2(i) & ","
                    Next
                End If
                Dim aLogData As String() = {sKeyWord, "", sATitleCnt.ToString(), sABlogCnt.ToString(), sABlog5Cnt.ToString(), iOwnLevel.ToString(), sBLogCaiRate, "Google", DateTime.Now.ToLongDateString(), sKeywordList_}
                Dim aLogData2 As String
                aLogData2 = String.Join(",", aLogData)
                sLogList.Add(aLogData2)
                ' Keeps at most 1000 lines by dropping the oldest, which sit at the front because
                ' new lines are appended.
                Do While (sLogList.Count > 1000)
                    sLogList.RemoveAt(0)
                Loop
            End If
        Catch ex As Exception
            ' The keyword is Base64-encoded before going into the application log.
            My.Application.Log.WriteException(New Exception(Now() & ":ChkGoogle:" & base64.Encode(sKeyWord) & ":" & ex.Message))
            sErrMsg = "ChkGoogle:" & ex.Message
            bErrFlg = True
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Scores a keyword on Yahoo and walks the related-search list from the result page. Each child
    ''' is visited with ChkYahoo(child, 0), so there is no depth limit. The walk ends when no
    ''' unvisited related keyword remains for the seed line or cancel is set. It returns the fetched
    ''' HTML, or "" on an early exit, a cache hit or an error.
    ''' </summary>
    Public Function ChkYahoo(sKeyWord As String, iMenu As Integer) As String
        If sKeyWord.Trim = "" Then
            Return ""
        End If

        Dim bChkYahoo As Boolean = False

        Try

            lblEnd.Text = "調査中 " & GetMoving()
            lblEnd.BackColor = Color.DarkCyan
            System.Windows.Forms.Application.DoEvents()

            'キャンセルされたときの処理
            If bCancelFlg Then
                Return ""
            End If

            Dim iKensuK As Integer
            Dim iFCnt As Integer

            Dim sRivalList() As String = {}

            Dim bCache As Boolean = False

            'ログがあるか
            If chkLogUse.Checked = True Then
                For lc As Integer = sLogList.Count - 1 To 0 Step -1
                    sRivalList = sLogList(lc).Split(",") '　キーワードのリスト
                    If sKeyWord = sRivalList(0) Then
                        ' The log can serve as a cache only when the tag matches the current mode.
                        ' YahooU lines serve only runs with chkOnlyUp checked, and Yahoo lines
                        ' only runs without it.
                        If (chkOnlyUp.Checked = True And sRivalList(7) = "YahooU") Or (chkOnlyUp.Checked = False And sRivalList(7) = "Yahoo") Then
                            bCache = True '検索種別が同じだった場合のみキャッシュを使用
                            Exit For
                        End If
                    End If
                Next
            End If

            iFCnt = 0

            Dim sKeywordList0 As New List(Of String)
            Dim sKeywordList3 As New List(Of String)
            Dim sKeywordList2 As String = ""
            Dim sSearchEngine As String = ""
            Dim sBLogCaiRate As String = ""
            Dim sATitleCnt As String = ""
            Dim sABlogCnt As String = ""
            Dim sABlog5Cnt As String = ""

            '＊＊＊＊＊キャッシュの場合＊＊＊＊＊＊＊＊＊
            If bCache = True Then
                ' On a cache hit nothing is fetched. Counts, level and bar come from the log line,
                ' and the children recorded in it are expanded instead of related searches.
                System.Console.WriteLine(sKeyWord) 'キー：キーワードがある
                '除外キーワードリストに入っているか判定
                Dim bCheckOmitKey As Boolean = False
                For i As Integer = 0 To sOmitKeyList.Count - 1
                    If Not sKeyWord.IndexOf(sOmitKeyList(i), StringComparison.OrdinalIgnoreCase) = -1 Then
                        bCheckOmitKey = True
                    End If
                Next
                ' If the cached keyword is omitted, iFCnt stays 0, so its recorded children are
                ' not expanded either.
                If bCheckOmitKey = False Then
                    sATitleCnt = sRivalList(2)
                    sABlogCnt = sRivalList(3)
                    sABlog5Cnt = sRivalList(4)
                    iLevel = sRivalList(5)
                    sBLogCaiRate = sRivalList(6)
                    lblKeika.Text = "キーワード：" & sKeyWord
                    lblKyougou.Text = "競合：" & sBLogCaiRate
                    tblResult.Rows.Add()
                    tblResult.Rows(iTblCnt)("キーワード") = sKeyWord
                    tblResult.Rows(iTblCnt)("URL") = KeyToYahooUrl(sKeyWord)
                    tblResult.Rows(iTblCnt)("タイトル一致数") = sATitleCnt
                    tblResult.Rows(iTblCnt)("ブログ数10") = sABlogCnt
                    tblResult.Rows(iTblCnt)("ブログ数5") = sABlog5Cnt
                    tblResult.Rows(iTblCnt)("階層") = iLevel
                    tblResult.Rows(iTblCnt)("競合") = sBLogCaiRate
                    If chkOnlyUp.Checked = True Then
                        sSearchEngine = "YahooU"
                    Else
                        sSearchEngine = "Yahoo"
                    End If
                    tblResult.Rows(iTblCnt)("検索エンジン") = sSearchEngine
                    ' Children start at field 9. The empty field left by the trailing comma, and a
                    ' child already reached for this seed line, are skipped.
                    For i As Integer = 9 To sRivalList.Count - 1
                        If sRivalList(i).Trim <> "" And Not sKeywordList.Contains(sRivalList(i)) Then
                            sKeywordList.Add(sRivalList(i))
                            sKeywordList0.Add(sRivalList(i))
                        End If
                    Next
                    iFCnt = sKeywordList0.Count
                    iTblCnt = iTblCnt + 1
                End If
            Else
                'ヤフー検索結果HTMLを取得
                Dim sUserAgent As String = ""

                ' GetWeb applies pacing and retries. On repeated failure it returns "ERROR", which
                ' produces zero counts and no related keywords.
                Dim html As String = CStr(GetWeb(KeyToYahooUrl(sKeyWord), sUserAgent))

                bChkYahoo = True

                Dim html2 As String = html
                ChkYahoo = html2
                Dim iCnt As Integer = 0

                'ヤフー検索結果HTMLから、競合リストを生成

                'HTMLから必要な物を抜き出す！！
                ChkRivalCount(html, sKeyWord, 0, True, 1) '1ページから10サイトを取得

                sATitleCnt = P_iRivalTitleCnt
                sABlogCnt = P_iRivalBlogCnt
                sABlog5Cnt = P_iRivalBlog5Cnt
                sBLogCaiRate = ChkRival(sATitleCnt, sABlogCnt, sABlog5Cnt)
                lblKeika.Text = "キーワード：" & sKeyWord
                lblKyougou.Text = "競合：" & sBLogCaiRate


                '除外キーワードリストに入っているか判定
                Dim bCheckOmitKey As Boolean = False
                For i As Integer = 0 To sOmitKeyList.Count - 1
                    If Not sKeyWord.IndexOf(sOmitKeyList(i), StringComparison.OrdinalIgnoreCase) = -1 Then
                        bCheckOmitKey = True
                    End If
                Next

                ' If the keyword is omitted, sSearchEngine stays "", so the log line written below
                ' carries an empty engine tag. The Yahoo cache lookup never matches such a line.
                If bCheckOmitKey = False Then

                    tblResult.Rows.Add()
                    tblResult.Rows(iTblCnt)("キーワード") = sKeyWord
                    tblResult.Rows(iTblCnt)("URL") = KeyToYahooUrl(sKeyWord)
                    tblResult.Rows(iTblCnt)("タイトル一致数") = sATitleCnt
                    tblResult.Rows(iTblCnt)("ブログ数10") = sABlogCnt
                    tblResult.Rows(iTblCnt)("ブログ数5") = sABlog5Cnt
                    tblResult.Rows(iTblCnt)("階層") = iLevel
                    tblResult.Rows(iTblCnt)("競合") = sBLogCaiRate
                    If chkOnlyUp.Checked = True Then
                        sSearchEngine = "YahooU"
                    Else
                        sSearchEngine = "Yahoo"
                    End If
                    tblResult.Rows(iTblCnt)("検索エンジン") = sSearchEngine
                    System.Windows.Forms.Application.DoEvents()
                    iTblCnt = iTblCnt + 1
                End If

                'ヤフー検索結果HTMLから、下部関連リスト
                Dim iTopPos As Integer
                ' A position of 0 is treated the same as not found in the checks below.
                iTopPos = html2.IndexOf("関連検索ワード")

                ' When only the upper list is wanted, the first occurrence of the heading is used.
                ' Otherwise the search moves to the second occurrence, and if there is none the
                ' related list is skipped.
                If chkOnlyUp.Checked = False Then
                    If iTopPos > 0 Then
                        iTopPos = html2.IndexOf("関連検索ワード", iTopPos + "関連検索ワード".Length)
                    End If
                End If

                If iTopPos > 0 Then
                    '不要な前の方を切る
                    html2 = html2.Substring(iTopPos)
                    iTopPos = html2.IndexOf("</div>")
                    If iTopPos > 0 Then
                        '必要なリストのみの状態
                        html2 = html2.Substring(0, iTopPos)
                    End If
                    '"Unit__list"から始まるul要素を残す
                    html2 = html2.Substring(html2.IndexOf("Unit__list"))
                    '"/ul"までを取得(1番目のリストに限る)
                    html2 = html2.Substring(0, html2.IndexOf("/ul"))
                    ' Emphasis tags are removed, so the anchor text read below is the bare
                    ' keyword.
                    html2 = html2.Replace("<em>", "")
                    html2 = html2.Replace("</em>", "")
                    html2 = html2.Replace("<strong>", "")
                    html2 = html2.Replace("</strong>", "")

                    ' Splitting on </a> leaves one piece per anchor plus a trailing remainder.
                    ' That is why the count is pieces minus one: 8 anchors give 9 pieces and 8
                    ' candidates.
                    Dim asTemp As String() = Split(html2, "</a>")
                    iFCnt = asTemp.Count - 1
                    iKensuK = iFCnt
                    For i As Integer = 0 To iFCnt - 1
                        '1行目にアドレスとキーワードがある
                        Dim kwu As String
                        kwu = asTemp(i)
                        Dim x As Integer = kwu.IndexOf("</a>")
                        If x > 0 Then
                            kwu = kwu.Substring(0, x)
                        End If
                        ' Skips past the 9 characters of <a href=" so the piece starts at the URL.
                        ' For a piece like <a href="U">kw, kwu becomes U and kw becomes kw.
                        kwu = kwu.Substring(kwu.IndexOf("<a href=""") + 9)
                        Dim kw As String
                        kw = kwu
                        kw = kw.Substring(kw.IndexOf(""">") + 2)
                        kwu = kwu.Substring(0, kwu.IndexOf(""""))


                        Dim bCheckAlreadyHit As Boolean = False
                        ' Same per-line deduplication as in ChkGoogle. Repeats are dropped and
                        ' iKensuK is reduced, so sKeywordList0 holds only new keywords, in page
                        ' order.
                        For kc As Integer = 0 To sKeywordList.Count - 1
                            If sKeywordList(kc) = kw Then
                                bCheckAlreadyHit = True
                                Exit For
                            End If
                        Next
                        If bCheckAlreadyHit = True Then
                            iKensuK = iKensuK - 1
                        Else
                            sKeywordList.Add(kw)
                            sKeywordList0.Add(kw)
                            sKeywordList3.Add(kwu)
                        End If
                    Next
                    iFCnt = iKensuK
                End If
            End If

            ' The children's ChkRivalCount overwrites iLevel, so the keyword's own level is kept for
            ' its log entry.
            Dim iOwnLevel As Integer = iLevel
            sKeywordList2 = ""
            Dim cnt2 As Integer = 0
            For i As Integer = 0 To iFCnt - 1
                If bCancelFlg = True Then
                    Exit For
                End If
                ' Recursion restarts at menu level 0 for every child, so only the shared
                ' sKeywordList and the cancel flag bound the walk.
                Call ChkYahoo(sKeywordList0(i), 0)
                cnt2 += 1
                sKeywordList2 = sKeywordList2 & sKeywordList0(i) & ","
            Next

            ' Mirrors ChkGoogle: only fetched keywords are logged. If cancel cut the loop short,
            ' the child list is rebuilt in full.
            If bCache = False And bChkYahoo = True Then
                If Not cnt2 = iFCnt Then
                    sKeywordList2 = ""
                    For i As Integer = 0 To iFCnt - 1
                        sKeywordList2 = sKeywordList2 & sKeywordList0(i) & ","
                    Next
                End If

                Dim aLogData As String() = {sKeyWord, "", sATitleCnt.ToString(), sABlogCnt.ToString(), sABlog5Cnt.ToString(), iOwnLevel.ToString(), sBLogCaiRate, sSearchEngine, DateTime.Now.ToLongDateString(), sKeywordList2}
                Dim aLogData2 As String
                aLogData2 = String.Join(",", aLogData)
                sLogList.Add(aLogData2)
                Do While (sLogList.Count > 1000)
                    sLogList.RemoveAt(0)
                Loop

            End If


        Catch ex As Exception
            My.Application.Log.WriteException(New Exception(Now() & ":ChkYahoo:" & base64.Encode(sKeyWord) & ":" & ex.Message))
            sErrMsg = "ChkYahoo:" & ex.Message
            bErrFlg = True
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Only sets the flag. Each walker checks it on entry and before each child, so the run unwinds
    ''' at the next check, and AtoShori still runs afterwards.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        bCancelFlg = True
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        ' Resets the row counter together with the table, because the walkers address new rows as
        ' Rows(iTblCnt).
        iTblCnt = 0
        lblEnd.Visible = False
        tblResult.DefaultView.Sort = String.Empty
        tblResult.Clear()
    End Sub

    Private Sub gridRData_DoubleClick(sender As Object, e As EventArgs) Handles gridRData.DoubleClick

    End Sub

    ''' <summary>
    ''' Builds the Yahoo search URL for a keyword. The earlier assignment is replaced, so the
    ''' shorter ei/p form is the one returned. UrlEncode turns spaces into +, and multi-word
    ''' keywords keep their words as separate search terms.
    ''' </summary>
    Public Function KeyToYahooUrl(sKeyWord) As String
        KeyToYahooUrl = ""
        sKeyWord = HttpUtility.UrlEncode(sKeyWord)
        KeyToYahooUrl = "https://search.yahoo.co.jp/search?tt=c&ei=UTF-8&fr=sfp_as&aq=-1&n=10&oq=&p=" & sKeyWord
        KeyToYahooUrl = "https://search.yahoo.co.jp/search?ei=UTF-8&p=" & sKeyWord
    End Function

    ''' <summary>
    ''' Suggest endpoint in toolbar format, which returns XML with &lt;suggestion data="..."/&gt;
    ''' elements that ChkGoogle's regex reads.
    ''' </summary>
    Public Function KeyToGoogleSuggestUrl(sKeyWord) As String
        KeyToGoogleSuggestUrl = ""
        sKeyWord = HttpUtility.UrlEncode(sKeyWord)
        KeyToGoogleSuggestUrl = "http://www.google.com/complete/search?ie=utf_8&oe=utf_8&hl=ja&output=toolbar&q=" & sKeyWord
    End Function

    ''' <summary>
    ''' Google result URL asking for 15 Japanese-language results.
    ''' </summary>
    Public Function KeyToGoogleUrl(sKeyWord) As String
        KeyToGoogleUrl = ""
        sKeyWord = HttpUtility.UrlEncode(sKeyWord)
        KeyToGoogleUrl = "http://www.google.com/search?hl=ja&lr=lang_ja&ie=utf-8&oe=utf-8&num=15&q=" & sKeyWord
    End Function

    ''' <summary>
    ''' Counts competition on one result page. Each result card runs from the title header through
    ''' its &lt;/cite&gt;. A card counts only when both title and cite text are present. A blog is
    ''' counted when the cite text contains a blog fragment not also containing an omit entry.
    ''' Results go to P_iRivalBlogCnt, P_iRivalBlog5Cnt and P_iRivalTitleCnt as strings, and the
    ''' word count goes to iLevel. iType 1 opens every counted blog in the browser, iType 2 only
    ''' those among the first five cards, and iType 0 none.
    ''' </summary>
    Private Sub ChkRivalCount(html As String, sKeyWord As String, iType As Integer, bOnlyUp As Boolean, iGY As Integer)
        Dim iRivalBlogCnt As Integer = 0
        Dim iTitleCnt As Integer = 0
        Dim iRivalBlog5Cnt As Integer = 0
        Dim cnt As Integer = 0
        ' Without options the pattern's dot does not cross line breaks, so a card split over
        ' several lines is not matched.
        Dim matches = Regex.Matches(html, "<h3 class=""sw-Card__titleMain sw-Card__titleMain--clamp util-Clamps--2"">(.*?)</cite>")
        For Each m As Match In matches
            Dim sReadUrl As String = ""
            Dim sTitle As String = ""
            Dim objRegex As New Regex("<h3 class=""sw-Card__titleMain sw-Card__titleMain--clamp util-Clamps--2"">(.*?)</h3>",
                        RegexOptions.IgnoreCase)
            Dim m2 As Match = objRegex.Match(m.Value)
            If m2.Success = True Then
                Console.WriteLine(m2.Groups(1).Value)
                sTitle = m2.Groups(1).Value
                ' Bold tags are stripped so the title and URL compare as plain text.
                sTitle = sTitle.Replace("<b>", "")
                sTitle = sTitle.Replace("</b>", "")
            End If

            objRegex = New Regex("<cite>(.*?)</cite>",
                        RegexOptions.IgnoreCase)
            m2 = objRegex.Match(m.Value)
            If m2.Success = True Then
                Console.WriteLine(m2.Groups(1).Value)
                sReadUrl = m2.Groups(1).Value
                sReadUrl = sReadUrl.Replace("<b>", "")
                sReadUrl = sReadUrl.Replace("</b>", "")
            End If



            If sReadUrl <> "" And sTitle <> "" Then
                For i As Integer = 0 To sBlogList.Count - 1
                    ' Fragments are tried in list order. The first fragment that matches and is
                    ' not omitted counts the result once; an omitted match moves on to the next
                    ' fragment.
                    If Not sReadUrl.IndexOf(sBlogList(i), StringComparison.OrdinalIgnoreCase) = -1 Then
                        Dim bOmit As Boolean = False
                        For I2 As Integer = 0 To sOmitBlogList.Count - 1
                            If Not sReadUrl.IndexOf(sOmitBlogList(I2), StringComparison.OrdinalIgnoreCase) = -1 Then
                                bOmit = True
                            End If
                        Next
                        If bOmit = False Then
                            iRivalBlogCnt = iRivalBlogCnt + 1
                            ' cnt is the zero-based index of the result, so results 0 through 4
                            ' (the top five) count here.
                            If cnt < 5 Then
                                iRivalBlog5Cnt = iRivalBlog5Cnt + 1
                                If iType = 2 Then
                                    OpenWebPage(sReadUrl)
                                End If
                            End If
                            If iType = 1 Then
                                OpenWebPage(sReadUrl)
                            End If
                            Exit For
                        End If
                    End If

                Next

                '半角空白でわける
                Dim temp As String()
                ' Level is the number of space-separated words, so "a b c" gives 3. It is set only
                ' when some card has both title and URL; otherwise iLevel keeps its earlier value.
                temp = Split(sKeyWord, " ")
                Dim bTitlePlus As Boolean = True
                iLevel = temp.Count
                For i As Integer = 0 To temp.Count - 1
                    ' A title counts only if it contains every word of the keyword, ignoring case.
                    ' With "a b", a title containing only "a" adds nothing.
                    If sTitle.IndexOf(temp(i), StringComparison.OrdinalIgnoreCase) = -1 Then
                        bTitlePlus = False
                        Exit For
                    End If
                Next
                If bTitlePlus = True Then
                    iTitleCnt = iTitleCnt + 1
                End If
            End If
            ' Incremented for every matched card, including skipped ones, so cnt is the card's
            ' position on the page.
            cnt = cnt + 1
        Next


        P_iRivalBlogCnt = CStr(iRivalBlogCnt)
        P_iRivalTitleCnt = CStr(iTitleCnt)
        P_iRivalBlog5Cnt = CStr(iRivalBlog5Cnt)

    End Sub

    'http/https のアドレスのみブラウザで開く
    Private Sub OpenWebPage(sUrl As String)
        ' Only absolute http or https addresses are passed to the shell. Cite text that does not
        ' parse as such a URI opens nothing.
        Dim objUri As Uri = Nothing
        If Uri.TryCreate(sUrl, UriKind.Absolute, objUri) AndAlso
            (objUri.Scheme = Uri.UriSchemeHttp OrElse objUri.Scheme = Uri.UriSchemeHttps) Then
            System.Diagnostics.Process.Start(objUri.AbsoluteUri)
        End If
    End Sub

    ''' <summary>
    ''' Scores competition as points divided into tens. Top-ten blogs earn Blog10 each. Top-five
    ''' blogs are also in the top-ten count, so they add the difference to reach Blog5 each. The
    ''' title bonus depends on the match count. Example with defaults: 3 blogs, 2 in the top five, 4
    ''' title matches gives 18 + 8 + 3 = 29, floor 2, and the loop from 0 to 2 yields three squares.
    ''' </summary>
    Public Function ChkRival(iTitleCnt As Integer, iBlogCnt As Integer, iBlog5Cnt As Integer) As String

        Dim iRateKyogo As Integer  '競合ため率（10段階）
        Dim iRateKyogoP As Double  '競合ため率（点）
        Dim iTitlePoint As Double = 0
        iRateKyogoP = 0
        ChkRival = ""

        iRateKyogoP += iBlogCnt * iPointBlog10
        iRateKyogoP += iBlog5Cnt * (iPointBlog5 - iPointBlog10)

        ' Bands for the title bonus: 0-2 matches, 3-4, 5-6, 7-8 and 9 or more.
        Select Case iTitleCnt
            Case Is < 3 : iTitlePoint = iPointTitle2
            Case Is < 5 : iTitlePoint = iPointTitle4
            Case Is < 7 : iTitlePoint = iPointTitle6
            Case Is < 9 : iTitlePoint = iPointTitle8
            Case Is > 8 : iTitlePoint = iPointTitle10
        End Select
        iRateKyogoP += iTitlePoint

        ' Math.Floor returns a Double that is narrowed into the Integer. A negative total such as
        ' -4 gives -1, the loop below runs zero times, and the result is an empty string.
        iRateKyogo = Math.Floor(iRateKyogoP / 10)

        Dim ts As String = ""

        ' The loop runs iRateKyogo + 1 times, so a score of 0-9 already gives one square.
        For i As Integer = 0 To iRateKyogo
            ts = ts & "■"
        Next

        ChkRival = ts

    End Function

    ''' <summary>
    ''' Opens every counted blog result for the selected row's keyword in the browser, using
    ''' ChkRivalCount type 1. The Yahoo page is fetched again, which also overwrites the P_ counts
    ''' and iLevel. The row itself is not updated.
    ''' </summary>
    Private Sub GridMenuItemBlog10_Click(sender As Object, e As EventArgs) Handles GridMenuItemBlog10.Click
        If gridRData.SelectedRows.Count > 0 Then
            ' The cell holds text and is compared to 0 after an implicit conversion. Rows with no
            ' top-ten blogs do nothing.
            If gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("ブログ数10").Index).Value > 0 Then
                Dim sKeyWord As String = gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("キーワード").Index).Value.ToString()
                Dim sUserAgent As String = ""
                Dim bChkYahoo As Boolean = False

                ' A fresh pacing window, so this one-off fetch gets only the short random sleep.
                startDt = DateTime.Now 'ブラウザ使用により

                Dim iEngentype As Integer
                If gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("検索エンジン").Index).Value = "Google" Then
                    iEngentype = 2
                Else
                    iEngentype = 1
                End If
                ChkRivalCount(CStr(GetWeb(KeyToYahooUrl(sKeyWord), sUserAgent)), sKeyWord, 1, bChkYahoo, iEngentype)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the top-ten action but with ChkRivalCount type 2, which opens only the counted blogs
    ''' among the first five cards.
    ''' </summary>
    Private Sub GridMenuItemBlog5_Click(sender As Object, e As EventArgs) Handles GridMenuItemBlog5.Click
        If gridRData.SelectedRows.Count > 0 Then
            If gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("ブログ数5").Index).Value > 0 Then
                Dim sKeyWord As String = gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("キーワード").Index).Value.ToString()
                Dim sUserAgent As String = ""
                Dim bChkYahoo As Boolean = False

                startDt = DateTime.Now 'ブラウザ使用により

                Dim iEngentype As Integer
                If gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("検索エンジン").Index).Value = "Google" Then
                    iEngentype = 2
                Else
                    iEngentype = 1
                End If
                ChkRivalCount(CStr(GetWeb(KeyToYahooUrl(sKeyWord), sUserAgent)), sKeyWord, 2, bChkYahoo, iEngentype)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the row's stored Yahoo search URL. It reads CurrentRow, the row holding the focus, not
    ''' SelectedRows(0).
    ''' </summary>
    Private Sub GridMenuItemSite_Click(sender As Object, e As EventArgs) Handles GridMenuItemSite.Click
        If gridRData.SelectedRows.Count > 0 Then
            System.Diagnostics.Process.Start(gridRData.Rows(gridRData.CurrentRow.Index).Cells(gridRData.Columns.Item("URL").Index).Value)
        End If
    End Sub

    '選択中の行のキーワードをクリップボードにコピー
    Private Sub GridMenuItemKeyCopy_Click(sender As Object, e As EventArgs) Handles GridMenuItemKeyCopy.Click
        If gridRData.SelectedRows.Count > 0 Then
            Dim sKeyWord As String = gridRData.Rows(gridRData.SelectedRows(0).Index).Cells(gridRData.Columns.Item("キーワード").Index).Value.ToString()
            Clipboard.SetText(sKeyWord)
        End If
    End Sub

    ''' <summary>
    ''' Fills the keyword box from a trend source. Scraped phrases are appended one per line after
    ''' any existing text, so they become seeds for the next run. If the marker is not found
    ''' (position 0 or less), nothing is added.
    ''' </summary>
    Private Sub cmbTrend_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTrend.SelectedIndexChanged
        Dim shtml As String = ""
        Dim asKey() As String = {}
        Dim keyList As New List(Of String)
        startDt = DateTime.Now 'ブラウザ使用により

        Select Case cmbTrend.SelectedItem
            Case "Yahooリアルタイム"
                Dim sUrl As String = "https://search.yahoo.co.jp/realtime"
                Dim sWebHtml As String = CStr(GetWeb(sUrl, ""))
                ' Matches are searched only after this marker, so links earlier in the page are
                ' ignored.
                Dim iPos As Integer = sWebHtml.IndexOf("class=""dtl words cf""")
                If iPos > 0 Then
                    sWebHtml = sWebHtml.Substring(iPos)
                    Dim matches = Regex.Matches(sWebHtml, "rts_top_bzmod"">(.*?)</a></p></div>")
                    For Each m As Match In matches
                        keyList.Add(m.Groups(1).Value)
                    Next
                    asKey = keyList.ToArray
                End If
            Case "Googleトレンド"
                Dim sUrl As String = "https://trends.google.co.jp/trends/trendingsearches/daily/rss?geo=JP"
                Dim sWebHtml As String = CStr(GetWeb(sUrl, ""))
                ' Starting at the first <item> skips the feed's channel title, so only item titles
                ' become keywords. Entity-encoded text is kept as it appears in the feed.
                Dim iPos As Integer = sWebHtml.IndexOf("<item>")
                If iPos > 0 Then
                    sWebHtml = sWebHtml.Substring(iPos)
                    Dim matches = Regex.Matches(sWebHtml, "<title>(.*?)</title>")
                    For Each m As Match In matches
                        keyList.Add(m.Groups(1).Value)
                    Next
                    asKey = keyList.ToArray
                End If
        End Select

        For i As Integer = 0 To asKey.Count - 1
            shtml = shtml & asKey(i) & vbCrLf
        Next
        If txtInKey.Text = "" Then
            txtInKey.Text = shtml
        Else
            txtInKey.Text = txtInKey.Text & vbCrLf & shtml
        End If

    End Sub

    ''' <summary>
    ''' Unlocks the inputs locked by DoEnableFalse. The cancel button is never disabled, so it stays
    ''' usable during a run.
    ''' </summary>
    Public Sub DoEnableTrue()
        MenuNotifyIconShorichu.Visible = False
        MenuNotifyIconCheck.Enabled = True
        cmdClear.Enabled = True
        txtInKey.Enabled = True
        cmbTrend.Enabled = True
        chkOnlyUp.Enabled = True
        cmdKaishi.Enabled = True
        cmdKeyClear.Enabled = True
        chkGoogleKensaku.Enabled = True
        chkYahooKensaku.Enabled = True
        chkLogUse.Enabled = True
    End Sub

    Public Sub DoEnableFalse()
        MenuNotifyIconShorichu.Visible = True
        MenuNotifyIconCheck.Enabled = False
        cmdClear.Enabled = False
        txtInKey.Enabled = False
        cmbTrend.Enabled = False
        chkOnlyUp.Enabled = False
        cmdKaishi.Enabled = False
        cmdKeyClear.Enabled = False
        chkGoogleKensaku.Enabled = False
        chkYahooKensaku.Enabled = False
        chkLogUse.Enabled = False
    End Sub

    Private Sub cmdKeyClear_Click(sender As Object, e As EventArgs) Handles cmdKeyClear.Click
        txtInKey.Text = ""
    End Sub

    '終了
    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' Ensures the blog omit list exists, then opens it with the shell's default handler for .txt.
    ''' Edits are read by MaeShori at the next run.
    ''' </summary>
    Private Sub 除外無料ブログToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 除外無料ブログToolStripMenuItem.Click
        If System.IO.File.Exists(".\data\omitbloglist.txt") = False Then
            ' ファイルが存在しない場合のみ、新規作成　※既に存在する場合は作らない
            Using File.Create(".\data\omitbloglist.txt")
            End Using
            ' テキストファイルを開く
            Call Process.Start(".\data\omitbloglist.txt")
        Else
            ' テキストファイルを開く
            Call Process.Start(".\data\omitbloglist.txt")
        End If
    End Sub

    Private Sub 除外キーワードToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 除外キーワードToolStripMenuItem.Click
        If System.IO.File.Exists(".\data\omitkeylist.txt") = False Then
            ' ファイルが存在しない場合のみ、新規作成　※既に存在する場合は作らない
            Using File.Create(".\data\omitkeylist.txt")
            End Using
            ' テキストファイルを開く
            Call Process.Start(".\data\omitkeylist.txt")
        Else
            ' テキストファイルを開く
            Call Process.Start(".\data\omitkeylist.txt")
        End If
    End Sub

    ''' <summary>
    ''' The point weights are read from .\data\PointSet.dat by MaeShori at the start of each run.
    ''' </summary>
    Private Sub ポイント設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ポイント設定ToolStripMenuItem.Click
        Dim frm As New PointSet
        Call frm.ShowDialog()
        Call frm.Dispose()
    End Sub

    Private Sub MenuNotifyIconEnd_Click(sender As Object, e As EventArgs) Handles MenuNotifyIconEnd.Click
        Close()
    End Sub

    ''' <summary>
    ''' Clipboard text captured when the tray menu opens, used as the seed by the check item. If the
    ''' clipboard held no text, it keeps the previous value.
    ''' </summary>
    Dim sChkClipText As String
    ''' <summary>
    ''' Runs a fresh search on the captured clipboard text by clicking the clear and start buttons
    ''' in code. The text replaces the keyword box, and each line becomes a seed.
    ''' </summary>
    Private Sub MenuNotifyIconCheck_Click(sender As Object, e As EventArgs) Handles MenuNotifyIconCheck.Click

        cmdClear.PerformClick()
        txtInKey.Text = sChkClipText
        cmdKaishi.PerformClick()

    End Sub

    Private Sub MenuNotifyIcon_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MenuNotifyIcon.Opening
        ' クリップボード内容を取得
        If Clipboard.ContainsText Then
            ' The label shows at most 12 characters followed by ・・. For example, a 20-character
            ' text shows its first 12 characters.
            sChkClipText = Clipboard.GetText()
            Dim sChkClipTextDisp As String = sChkClipText
            ' テキストがある場合
            If sChkClipText.Length > 12 Then
                sChkClipTextDisp = sChkClipText.Substring(0, 12) & "・・"
            End If
            MenuNotifyIconCheck.Text = "「" & sChkClipTextDisp & "」で調査する"
        End If

    End Sub

    Private Sub 保存設定ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存設定ToolStripMenuItem.Click
        Dim frm As New SaveSet
        Call frm.ShowDialog()
        Call frm.Dispose()
    End Sub

    ''' <summary>
    ''' Saves the CSV built by SetSaveDat as Shift_JIS. An empty grid produces "" and no dialog.
    ''' </summary>
    Private Sub 保存ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 保存ToolStripMenuItem.Click
        Dim sSaveDat As String = SetSaveDat()
        If sSaveDat = "" Then
            Exit Sub
        End If
        Dim objSaveFileDialog As New SaveFileDialog()
        objSaveFileDialog.FileName = "新しいファイル.csv"
        objSaveFileDialog.InitialDirectory = "C:\"

        '[ファイルの種類]に表示される選択肢を指定する
        'オプションを指定しない場合はすべてのファイルが表示される
        objSaveFileDialog.Filter = _
            "CSVファイル(*.csv)|*.csv|" & _
            "テキストファイル(*.txt)|*.txt|" & _
            "すべてのファイル(*.*)|*.*"
        '[ファイルの種類]ではじめに選択されるものを指定する
        objSaveFileDialog.FilterIndex = 0
        'タイトルを設定する
        objSaveFileDialog.Title = "保存先のファイルを選択してください"
        'ダイアログボックスを閉じる前に現在のディレクトリを復元するようにする
        objSaveFileDialog.RestoreDirectory = True
        '既に存在するファイル名を指定したとき警告する
        'デフォルトでTrueなので指定する必要はない
        objSaveFileDialog.OverwritePrompt = True
        '存在しないパスが指定されたとき警告を表示する
        'デフォルトでTrueなので指定する必要はない
        objSaveFileDialog.CheckPathExists = True
        If (objSaveFileDialog.ShowDialog() = DialogResult.OK) Then
            Dim objStreamWriter As New System.IO.StreamWriter(objSaveFileDialog.FileName, False, System.Text.Encoding.GetEncoding("shift_jis"))
            objStreamWriter.Write(sSaveDat)
            objStreamWriter.Close()
        End If
    End Sub

    Private Sub 結果コピーToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 結果コピーToolStripMenuItem.Click
        Dim sSaveDat As String = SetSaveDat()
        If Not sSaveDat = "" Then
            Clipboard.SetText(sSaveDat)
        End If
    End Sub

    ''' <summary>
    ''' Builds CSV text from the grid in its displayed order, one line per row. It includes only the
    ''' columns whose flags LoadSaveSet set, always in the order keyword, bar, title, blog5, blog10,
    ''' level, URL. No header line is written, and values are not quoted, so a comma inside a value
    ''' adds a field.
    ''' </summary>
    Public Function SetSaveDat() As String
        Dim sRtnDat As String = ""
        Dim sCsvDat As String = ""
        Call LoadSaveSet()

        Select Case sEditonType
            ' Edition 1 hides these columns, so they are excluded from the export whatever the
            ' saved settings say.
            Case 1
                'ライバルチェック
                bChkBlog5 = False
                bChkKyogo = False
                bChkKaisou = False
            Case 2
                'キーワードフラッシュ

        End Select

        Dim colCount As Integer
        For colCount = 0 To gridRData.RowCount - 1

            If bChkKeyWord Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("キーワード").Index).Value + ","
            End If
            If bChkKyogo Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("競合").Index).Value + ","
            End If
            If bChkTitle Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("タイトル一致数").Index).Value + ","
            End If
            If bChkBlog5 Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("ブログ数5").Index).Value + ","
            End If
            If bChkBlog10 Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("ブログ数10").Index).Value + ","
            End If
            If bChkKaisou Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("階層").Index).Value + ","
            End If
            If bChkURL Then
                sCsvDat = sCsvDat + gridRData.Rows(colCount).Cells(gridRData.Columns.Item("URL").Index).Value + ","
            End If
            ' Removes the separator after the last chosen field of this line before the line break
            ' is added.
            sCsvDat = sCsvDat.TrimEnd(",")
            sCsvDat = sCsvDat + vbCrLf
        Next
        sRtnDat = sCsvDat
        SetSaveDat = sRtnDat


    End Function

    ''' <summary>
    ''' Fetches one page with pacing. Each call sleeps 1.0 to 1.4 times iSInterval, or, once more
    ''' than iSMax seconds have passed since startDt, sleeps iSRest and restarts the window. For
    ''' example, 中速 sleeps 2.1-2.9 seconds per call and pauses 30 seconds after 90 seconds. The
    ''' sUserAgent argument is not read; the HTTP path picks an agent with GetUserAgent.
    ''' </summary>
    Public Function GetWeb(sRequestUriString As String, sUserAgent As String)
        Dim newNow As DateTime = DateTime.Now 'ブラウザ使用により

        Dim tsp As TimeSpan = newNow - startDt

        System.Console.WriteLine(tsp.TotalSeconds)

        If tsp.TotalSeconds > iSMax Then
            lblEnd.Text = CStr(iSRest / 1000) & "秒待機"
            lblEnd.BackColor = Color.YellowGreen
            System.Windows.Forms.Application.DoEvents()
            System.Windows.Forms.Application.DoEvents()
            Call System.Threading.Thread.Sleep(iSRest)
            startDt = DateTime.Now
        Else
            ' Next(10, 15) returns 10 to 14, giving multipliers 1.0 to 1.4.
            Dim iRandam As Integer = r.Next(10, 15)
            Dim fRandam As Double = iRandam / 10
            System.Console.WriteLine(iRandam)
            System.Console.WriteLine(fRandam)

            Call System.Threading.Thread.Sleep(CInt(iSInterval * fRandam))
        End If


        ' The browser path pumps messages until the control reports Complete and not busy, so UI
        ' events, including cancel, run during the wait. It returns the control's document text.
        If bUseBrowser = True Then
            webSourceGet.Navigate(sRequestUriString)
            Do
                '★重要
                System.Windows.Forms.Application.DoEvents()
            Loop While webSourceGet.ReadyState <> WebBrowserReadyState.Complete Or
                webSourceGet.IsBusy = True
            Return webSourceGet.DocumentText
        Else
            Dim result As String
            Dim uaAgent As String = CStr(GetUserAgent())

            System.Console.WriteLine("***********ua ******** " & uaAgent)

            result = GetWebHttp(sRequestUriString, uaAgent)
            ' GetWebHttp signals failure with the text "ERROR". There are up to three attempts,
            ' each retry after a one-second sleep and with the next agent in rotation. After three
            ' failures bErrFlg is set and "ERROR" is returned to the caller as if it were the
            ' page.
            If result = "ERROR" Then
                Call System.Threading.Thread.Sleep(1000)
                result = GetWebHttp(sRequestUriString, CStr(GetUserAgent()))
            End If

            If result = "ERROR" Then
                Call System.Threading.Thread.Sleep(1000)
                result = GetWebHttp(sRequestUriString, CStr(GetUserAgent()))
            End If

            If result = "ERROR" Then
                bErrFlg = True
            End If
            Return result
        End If

    End Function

    ''' <summary>
    ''' Returns the next user agent for the selected channel. The counter runs 0,1,2,3,4,5 and then
    ''' back to 0, offset by 0, 6 or 12. For example, channel 2 cycles through indices 6-11. With no
    ''' channel selected the offset is 0.
    ''' </summary>
    Public Function GetUserAgent()

        Dim iAgentIndex As Integer
        Select Case cmbType.SelectedIndex
            Case 0
                iAgentIndex = iUserAgentCnt
            Case 1
                iAgentIndex = iUserAgentCnt + 6
            Case 2
                iAgentIndex = iUserAgentCnt + 12
        End Select
        If iUserAgentCnt < 5 Then
            iUserAgentCnt = iUserAgentCnt + 1
        Else
            iUserAgentCnt = 0
        End If
        GetUserAgent = sUserAgentList(iAgentIndex)
    End Function

    ''' <summary>
    ''' Returns △ on even counts and ▼ on odd ones, so successive status updates alternate between
    ''' the two.
    ''' </summary>
    Public Function GetMoving()
        If iMoveCnt Mod 2 <> 0 Then
            GetMoving = "▼"
        Else
            GetMoving = "△"
        End If
        iMoveCnt = iMoveCnt + 1

    End Function

    ''' <summary>
    ''' Clears the in-memory log and truncates the file. The write loop has nothing to write because
    ''' the list was just emptied.
    ''' </summary>
    Private Sub ログ削除ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ログ削除ToolStripMenuItem.Click
        'ログファイルを初期化する

        'ログリストを空にする
        sLogList.Clear()
        Dim objStreamWriter As New System.IO.StreamWriter(".\data\log\data.log", False, System.Text.Encoding.GetEncoding("shift_jis"))
        For x As Integer = 0 To sLogList.Count - 1
            objStreamWriter.WriteLine(sLogList(x))
        Next
        objStreamWriter.Close()

    End Sub

    ''' <summary>
    ''' Re-scores each selected grid row against a fresh Yahoo page and writes the new counts, bar
    ''' and URL straight into the bound grid cells. The level column and the log are not updated.
    ''' MaeShori and AtoShori still run, so controls lock during the refresh and the log file is
    ''' rewritten afterwards.
    ''' </summary>
    Private Sub 最新に更新ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 最新に更新ToolStripMenuItem.Click

        Call MaeShori()

        For rowCount As Integer = 0 To gridRData.RowCount - 1
            If gridRData.Rows(rowCount).Selected = True Then
                Dim sBLogCaiRate As String = ""
                Dim sATitleCnt As String = ""
                Dim sABlogCnt As String = ""
                Dim sABlog5Cnt As String = ""
                Dim sKeyWord As String = ""
                sKeyWord = CStr(gridRData.Rows(rowCount).Cells("キーワード").Value)
                Dim makeHtml As String
                ' Each row goes through GetWeb, so the usual pacing applies between rows.
                makeHtml = CStr(GetWeb(KeyToYahooUrl(sKeyWord), ""))
                ChkRivalCount(makeHtml, sKeyWord, 0, False, 2)  '＆mの1番目から10番目を取得
                sATitleCnt = P_iRivalTitleCnt
                sABlogCnt = P_iRivalBlogCnt
                sABlog5Cnt = P_iRivalBlog5Cnt
                sBLogCaiRate = ChkRival(sATitleCnt, sABlogCnt, sABlog5Cnt)
                gridRData.Rows(rowCount).Cells("URL").Value = KeyToYahooUrl(sKeyWord)
                gridRData.Rows(rowCount).Cells("タイトル一致数").Value = sATitleCnt
                gridRData.Rows(rowCount).Cells("ブログ数10").Value = sABlogCnt
                gridRData.Rows(rowCount).Cells("ブログ数5").Value = sABlog5Cnt
                gridRData.Rows(rowCount).Cells("競合").Value = sBLogCaiRate
                lblKeika.Text = "キーワード：" & sKeyWord
                lblKyougou.Text = "競合：" & sBLogCaiRate
            End If
        Next

        Call AtoShori()

    End Sub
End Class
