' A settings dialog that fills seven checkboxes from shared flags on load and, on save, writes
' each state as a key:value line to a Shift-JIS file under .\data.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text

Public Class SaveSet

    Private Sub SaveSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Runs before the flags below are copied, so any values it sets reach the checkboxes.
        Call LoadSaveSet()

        chkKeyWord.Checked = bChkKeyWord
        chkKyogo.Checked = bChkKyogo
        chkTitle.Checked = bChkTitle
        chkBlog5.Checked = bChkBlog5
        chkBlog10.Checked = bChkBlog10
        chkKaisou.Checked = bChkKaisou

        chkURL.Checked = bChkURL

        ' Free edition disables three options but keeps their checked state, so saving still
        ' writes them.
        Select Case sEditonType
            Case enumEdition.Free
                chkBlog5.Enabled = False

                chkKyogo.Enabled = False
                chkKaisou.Enabled = False
        End Select

    End Sub

    ''' <summary>
    ''' Closing without writing discards any checkbox changes.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.Close()

    End Sub

    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click

        ' The relative path depends on the current working directory.
        If IO.Directory.Exists(".\data") = True Then
            '擬似 GoTo
        Else
            '指定フォルダが存在しない場合は作成する
            IO.Directory.CreateDirectory(".\data")
        End If

        'データを書き込む
        Dim cStreamWriter As New StreamWriter(
            ".\data\SaveSet.dat",
            False,
            Encoding.GetEncoding("shift_jis"))

        Dim strValue As String

        ' The file is overwritten with seven lines in this fixed order.
        strValue = ""
        strValue = strValue & "keyword:" & SetTrueFalse(chkKeyWord.Checked) & ControlChars.NewLine
        strValue = strValue & "kyogo:" & SetTrueFalse(chkKyogo.Checked) & ControlChars.NewLine
        strValue = strValue & "title:" & SetTrueFalse(chkTitle.Checked) & ControlChars.NewLine
        strValue = strValue & "blog5:" & SetTrueFalse(chkBlog5.Checked) & ControlChars.NewLine
        strValue = strValue & "blog10:" & SetTrueFalse(chkBlog10.Checked) & ControlChars.NewLine
        strValue = strValue & "kaisou:" & SetTrueFalse(chkKaisou.Checked) & ControlChars.NewLine
        strValue = strValue & "url:" & SetTrueFalse(chkURL.Checked) & ControlChars.NewLine

        cStreamWriter.Write(strValue)

        ' Close flushes buffered text to the file.
        cStreamWriter.Close()

        Me.Close()

    End Sub
End Class
