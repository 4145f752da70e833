Imports System.IO
Imports System.Text

Public Class OptionTests

    <Fact>
    Public Sub ScoringUsesDefaultPointsAndTitleBands()
        ' A fresh folder holds no saved point or save-setting files, so the defaults in the
        ' comment below apply.
        InTempDir()
        Dim frm As Form1 = OpenForm()
        RunEmpty(frm)
        ' 既定値: ブログ10=6, ブログ5=10, タイトル 6/3/0/-2/-4
        Assert.Equal("■■■", frm.ChkRival(4, 3, 2))
        ' Pairs such as (2,1,0) and (3,1,0) differ only in the first argument, so each pair pins
        ' where one title band ends and the next begins.
        Assert.Equal("■■", frm.ChkRival(2, 1, 0))
        Assert.Equal("■", frm.ChkRival(3, 1, 0))
        Assert.Equal("■■■", frm.ChkRival(4, 3, 0))
        Assert.Equal("■■", frm.ChkRival(5, 3, 0))
        Assert.Equal("■■", frm.ChkRival(6, 1, 1))
        Assert.Equal("■", frm.ChkRival(7, 1, 1))
        Assert.Equal("■■", frm.ChkRival(8, 2, 0))
        Assert.Equal("■", frm.ChkRival(9, 2, 0))
        '合計がマイナスなら四角はなし
        Assert.Equal("", frm.ChkRival(8, 0, 0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PointSettingsSavedAreReadBySearch()
        InTempDir()
        Dim dlg As New PointSet
        dlg.Show()
        ' The dialog shows the default 6 because nothing has been saved in this folder yet.
        Assert.Equal("6", dlg.txtBlog10.Text)
        dlg.txtBlog10.Text = "2.5"
        dlg.txtTitle2.Text = "9.6"
        dlg.cmdSave.PerformClick()
        ' A second dialog reads what cmdSave wrote, so 2.5 round-trips while the untouched blog5
        ' keeps its default 10.
        Dim dlg2 As New PointSet
        dlg2.Show()
        Assert.Equal("2.5", dlg2.txtBlog10.Text)
        Assert.Equal("10", dlg2.txtBlog5.Text)
        dlg2.Close()

        ' The form is opened after saving, so its run picks up 2.5 and 9.6 rather than the
        ' defaults.
        Dim frm As Form1 = OpenForm()
        RunEmpty(frm)
        ' 9.6 は小数のまま: 切り上げなら四角が二つになる
        Assert.Equal("■", frm.ChkRival(0, 0, 0))
        Assert.Equal("■■", frm.ChkRival(0, 4, 0))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SaveSettingsChooseCsvColumns()
        InTempDir()
        Dim frm As Form1 = OpenForm()
        ' Values follow tblResult's column order. The copy keeps the first seven and leaves out
        ' the engine column "Yahoo".
        AddRow("りんご", "■■", "3", "1", "2", "1", "http://example/", "Yahoo")
        frm.結果コピーToolStripMenuItem.PerformClick()
        Assert.Equal("りんご,■■,3,1,2,1,http://example/" & vbCrLf, Clipboard.GetText())

        Dim dlg As New SaveSet
        dlg.Show()
        Assert.True(dlg.chkURL.Checked)
        dlg.chkKyogo.Checked = False
        dlg.chkURL.Checked = False
        dlg.cmdSave.PerformClick()
        Dim dlg2 As New SaveSet
        dlg2.Show()
        Assert.False(dlg2.chkKyogo.Checked)
        Assert.True(dlg2.chkTitle.Checked)
        dlg2.Close()

        ' With kyogo off the ■■ column disappears and with URL off the address disappears, which
        ' shows the kyogo setting controls the squares column.
        Assert.Equal("りんご,3,1,2,1" & vbCrLf, frm.SetSaveDat())
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClearEmptiesResults()
        InTempDir()
        Dim frm As Form1 = OpenForm()
        AddRow("りんご", "■", "0", "0", "0", "1", "", "Yahoo")
        frm.cmdClear.PerformClick()
        ' Both the shared table and the grid bound to it must be empty.
        Assert.Equal(0, tblResult.Rows.Count)
        Assert.Equal(0, frm.gridRData.RowCount)
        frm.Close()
    End Sub

    <Fact>
    Public Sub DeleteLogEmptiesFile()
        InTempDir()
        Directory.CreateDirectory("data/log")
        ' The entry is dated today, so it is loaded into sLogList when the form opens.
        File.WriteAllText("data/log/data.log", "りんご,,1,0,0,1,■,Yahoo," & Now.ToLongDateString() & "," & vbCrLf, Encoding.GetEncoding("shift_jis"))
        Dim frm As Form1 = OpenForm()
        frm.ログ削除ToolStripMenuItem.PerformClick()
        Assert.Equal(0, sLogList.Count)
        ' The log file is emptied, not removed.
        Assert.Equal("", File.ReadAllText("data/log/data.log"))
        frm.Close()
    End Sub

End Class
