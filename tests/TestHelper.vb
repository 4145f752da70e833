Imports System.IO
Imports System.Net
Imports System.Net.Sockets

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' テストはモジュールの状態を共有するので一つずつ、それぞれ一時作業フォルダーで動かす
Module TestHelper

    ''' <summary>
    ''' Each call moves to a new empty folder under the temp path. The program's relative .\data
    ''' paths then start empty, and no files carry over between tests.
    ''' </summary>
    Public Sub InTempDir()
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "kwtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        Environment.CurrentDirectory = sDir
    End Sub

    ''' <summary>
    ''' Holds the stub's address once it has started, so the stub starts at most once per process.
    ''' </summary>
    Private sStubHost As String

    '検索のスタンドインをこのプロセスで一度だけ起動し、SEARCH_HOST をそこへ向ける
    Public Sub StartStub()
        If sStubHost Is Nothing Then
            ' Port 0 asks the system for a free loopback port. The port number is read, then
            ' released for HttpListener to bind.
            Dim tcp As New TcpListener(IPAddress.Loopback, 0)
            tcp.Start()
            Dim sHost As String = "http://127.0.0.1:" & CType(tcp.LocalEndpoint, IPEndPoint).Port
            tcp.Stop()
            SearchStub.SearchStub.Start(sHost & "/")
            sStubHost = sHost
        End If
        ' Set on every call so each search test points GetWebHttp at the stub.
        Environment.SetEnvironmentVariable("SEARCH_HOST", sStubHost)
    End Sub

    '一時作業フォルダーで、スタンドインに向けて最速で検索するフォーム
    Public Function OpenSearchForm() As Form1
        InTempDir()
        StartStub()
        Dim frm As Form1 = OpenForm()
        frm.cmbKensakuSokudo.SelectedIndex = 0
        Return frm
    End Function

    Public Function Search(frm As Form1, ParamArray lines() As String) As List(Of String)
        frm.txtInKey.Text = String.Join(vbLf, lines)
        ' PerformClick runs the whole search before returning, so Keywords sees the finished
        ' results.
        frm.cmdKaishi.PerformClick()
        Return Keywords()
    End Function

    Public Function Keywords() As List(Of String)
        Return tblResult.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("キーワード"))).ToList()
    End Function

    Public Function RowOf(sKeyWord As String) As String
        Dim row As DataRow = tblResult.Rows.Cast(Of DataRow).First(Function(r) CStr(r("キーワード")) = sKeyWord)
        Return String.Join(",", row.ItemArray.Where(Function(v, i) i <> 6))
    End Function

    Public Function OpenForm() As Form1
        ' A new table is made before the form, so the form works on an empty one and rows from an
        ' earlier test are gone.
        tblResult = New DataTable
        Dim frm As New Form1
        frm.Show()
        ' Lets the messages raised by showing the form run before the test acts on it.
        Application.DoEvents()
        Return frm
    End Function

    '空の入力で開始する（MaeShori と AtoShori だけが動く）
    Public Sub RunEmpty(frm As Form1)
        frm.txtInKey.Text = ""
        frm.cmdKaishi.PerformClick()
    End Sub

    Public Sub AddRow(ParamArray values() As String)
        Dim row As DataRow = tblResult.NewRow()
        ' Values must be in tblResult's column order.
        row.ItemArray = values
        tblResult.Rows.Add(row)
        ' Lets the bound grid show the new row before the test selects or reads it.
        Application.DoEvents()
    End Sub

End Module
