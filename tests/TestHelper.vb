Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' テストはモジュールの状態を共有するので一つずつ、それぞれ一時作業フォルダーで動かす
Module TestHelper

    Public Sub InTempDir()
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "kwtest_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(sDir)
        Environment.CurrentDirectory = sDir
    End Sub

    Public Function OpenForm() As Form1
        tblResult = New DataTable
        Dim frm As New Form1
        frm.Show()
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
        row.ItemArray = values
        tblResult.Rows.Add(row)
        Application.DoEvents()
    End Sub

End Module
