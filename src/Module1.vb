Imports System.IO
Imports System.Net
Imports System.Text

Module Module1

    '検索結果（グリッドのデータソース）
    Public tblResult As New DataTable

    Public sBlogList As New List(Of String)
    Public sUserAgentList As New List(Of String)
    Public sLogList As New List(Of String)
    Public sOmitBlogList As New List(Of String)
    Public sOmitKeyList As New List(Of String)
    Public sKeywordList As New List(Of String)
    Public sBaseKeyList As New List(Of String)
    Public sBaseKey As String

    'ポイント設定
    Public iPointBlog10 As Double
    ''' <summary>
    ''' These are Doubles, so a fractional point such as 9.6 keeps its fraction when scoring, as
    ''' OptionTests checks.
    ''' </summary>
    Public iPointBlog5 As Double
    Public iPointTitle2 As Double
    Public iPointTitle4 As Double
    Public iPointTitle6 As Double
    Public iPointTitle8 As Double
    Public iPointTitle10 As Double

    Public bCancelFlg As Boolean
    Public bErrFlg As Boolean
    Public bUseBrowser As Boolean
    Public sErrMsg As String

    'ChkRivalCount の結果
    Public P_iRivalTitleCnt As String
    Public P_iRivalBlogCnt As String
    Public P_iRivalBlog5Cnt As String

    '保存設定
    Public bChkKeyWord As Boolean
    Public bChkKyogo As Boolean
    Public bChkTitle As Boolean
    Public bChkBlog5 As Boolean
    Public bChkBlog10 As Boolean
    Public bChkKaisou As Boolean
    Public bChkURL As Boolean

    Public Enum enumEdition
        Free = 1
    End Enum

    Public sEditonType As Integer

    '保存設定ファイルを読み込む（ファイルがない場合はすべて出力）
    Public Sub LoadSaveSet()
        ' Every column starts enabled, so a missing file, a key absent from the file or an unknown
        ' key leaves that column exported.
        bChkKeyWord = True
        bChkKyogo = True
        bChkTitle = True
        bChkBlog5 = True
        bChkBlog10 = True
        bChkKaisou = True
        bChkURL = True
        ' The path is relative, so it resolves against the current directory; this is why the
        ' tests switch Environment.CurrentDirectory to a fresh folder before opening forms.
        If File.Exists(".\data\SaveSet.dat") = False Then
            Exit Sub
        End If
        ' Each line is key:value. The value counts as True only when it equals exactly the text
        ' SetTrueFalse(True) gives, so "true" in lower case reads as False. If a key appears
        ' twice, the later line wins.
        For Each sLine As String In File.ReadAllLines(".\data\SaveSet.dat", Encoding.GetEncoding("shift_jis"))
            Dim w As String() = sLine.Split(":"c)
            Dim bValue As Boolean = (w(1) = SetTrueFalse(True))
            Select Case w(0)
                Case "keyword" : bChkKeyWord = bValue
                Case "kyogo" : bChkKyogo = bValue
                Case "title" : bChkTitle = bValue
                Case "blog5" : bChkBlog5 = bValue
                Case "blog10" : bChkBlog10 = bValue
                Case "kaisou" : bChkKaisou = bValue
                Case "url" : bChkURL = bValue
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Gives the same text as Boolean.ToString, and LoadSaveSet compares against this text when it
    ''' reads the settings file back.
    ''' </summary>
    Public Function SetTrueFalse(bValue As Boolean) As String
        If bValue Then
            Return "True"
        End If
        Return "False"
    End Function

    ' 1回の GET でページを UTF-8 の文字列として取得する。失敗した場合は "ERROR" を返す。
    ' 環境変数 SEARCH_HOST（例 http://127.0.0.1:8080）があれば、パスとクエリはそのままで
    ' スキーム・ホスト・ポートだけをそこへ向ける。
    Public Function GetWebHttp(sUrl As String, sUserAgent As String) As String
        Try
            Dim sHost As String = Environment.GetEnvironmentVariable("SEARCH_HOST")
            If Not String.IsNullOrEmpty(sHost) Then
                Dim objHost As New Uri(sHost)
                Dim objUrl As New UriBuilder(sUrl)
                objUrl.Scheme = objHost.Scheme
                objUrl.Host = objHost.Host
                objUrl.Port = objHost.Port
                sUrl = objUrl.Uri.AbsoluteUri
            End If
            Dim req As HttpWebRequest = CType(WebRequest.Create(sUrl), HttpWebRequest)
            ' An empty agent leaves HttpWebRequest's default in place instead of sending an empty
            ' header.
            If sUserAgent <> "" Then
                req.UserAgent = sUserAgent
            End If
            Using res As WebResponse = req.GetResponse()
                ' The body is decoded as UTF-8 whatever charset the response declares.
                Using sr As New StreamReader(res.GetResponseStream(), Encoding.UTF8)
                    Return sr.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            ' Any failure gives this marker instead of an exception. That includes a malformed
            ' SEARCH_HOST and a non-success status, which GetResponse raises as a WebException.
            Return "ERROR"
        End Try
    End Function

End Module
