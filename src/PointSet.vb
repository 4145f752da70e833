' Lets the user edit seven numeric settings and keeps them in a small Key:Value text file. On
' load, the form fills its seven text boxes from .\data\PointSet.dat if that file exists, and from
' built-in defaults otherwise. Save checks each box in turn, stopping at the first one that is
' blank or not a Double. It then rewrites the file and closes the form, while Cancel closes
' without writing.
Imports System.IO

Public Class PointSet
    ''' <summary>
    ''' Every failure shows the same message, so the user is not told which box is wrong. The parsed
    ''' Doubles serve only as checks; the raw box text is what gets written.
    ''' </summary>
    Private Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        If Me.txtBlog10.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        Dim dblBlog10 As Double

        ' TryParse's default style allows surrounding whitespace, so " 6 " passes and is saved
        ' with its spaces.
        If Double.TryParse(Me.txtBlog10.Text, dblBlog10) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtBlog5.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblBlog5 As Double

        If Double.TryParse(Me.txtBlog5.Text, dblBlog5) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtTitle2.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblTitle2 As Double

        If Double.TryParse(Me.txtTitle2.Text, dblTitle2) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtTitle4.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblTitle4 As Double

        If Double.TryParse(Me.txtTitle4.Text, dblTitle4) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtTitle6.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblTitle6 As Double

        If Double.TryParse(Me.txtTitle6.Text, dblTitle6) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtTitle8.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblTitle8 As Double

        If Double.TryParse(Me.txtTitle8.Text, dblTitle8) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        If Me.txtTitle10.Text.Trim() = "" Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If
        Dim dblTitle10 As Double

        If Double.TryParse(Me.txtTitle10.Text, dblTitle10) = False Then
            MessageBox.Show("すべてのテキストボックスに、数値を入力してください。")
            Exit Sub
        End If

        'dataフォルダが存在しない場合作成する
        If System.IO.Directory.Exists(".\data") = True Then
        Else
            ' The .\data path is relative to the process's current directory, which need not be
            ' the executable's folder.
            System.IO.Directory.CreateDirectory(".\data")
        End If

        ' Passing False overwrites any existing file. The file is written as Shift_JIS, while the
        ' loader reads it with Encoding.Default.
        Dim sw As New StreamWriter(".\data\PointSet.dat", False,
                System.Text.Encoding.GetEncoding("shift_jis"))
        Dim stBuf As String = ""

        '書き込むデータを作成する
        stBuf = stBuf & "Blog10" & ":" & Me.txtBlog10.Text & vbCrLf
        stBuf = stBuf & "Blog5" & ":" & Me.txtBlog5.Text & vbCrLf
        stBuf = stBuf & "Title2" & ":" & Me.txtTitle2.Text & vbCrLf
        stBuf = stBuf & "Title4" & ":" & Me.txtTitle4.Text & vbCrLf
        stBuf = stBuf & "Title6" & ":" & Me.txtTitle6.Text & vbCrLf
        stBuf = stBuf & "Title8" & ":" & Me.txtTitle8.Text & vbCrLf
        ' Each line has the form Key:Value followed by CRLF. A value containing ':' would be cut
        ' at that colon on reload, because the loader keeps only the second piece of the split.
        stBuf = stBuf & "Title10" & ":" & Me.txtTitle10.Text & vbCrLf

        sw.Write(stBuf)
        sw.Close()

        ' The form closes only after the file has been written and closed.
        Me.Close()

    End Sub

    Private Sub PointSet_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If IO.File.Exists(".\data\PointSet.dat") Then
            'iniファイルを開く
            Dim stReader As New StreamReader(".\data\PointSet.dat",
                System.Text.Encoding.Default)
            Dim stBuf As String
            Dim stSplit As String()
            Dim dic1 As New Dictionary(Of String, String)

            '最後まで繰り返す
            While stReader.Peek() >= 0
                stBuf = stReader.ReadLine
                stSplit = stBuf.Split(":"c)
                ' A line without ':' leaves stSplit(1) out of range, and a repeated key makes Add
                ' throw.
                dic1.Add(stSplit(0), stSplit(1))
            End While

            stReader.Close()

            ' All seven keys must be present, or Item throws KeyNotFoundException.
            Me.txtBlog10.Text = dic1.Item("Blog10")
            Me.txtBlog5.Text = dic1.Item("Blog5")
            Me.txtTitle2.Text = dic1.Item("Title2")
            Me.txtTitle4.Text = dic1.Item("Title4")
            Me.txtTitle6.Text = dic1.Item("Title6")
            Me.txtTitle8.Text = dic1.Item("Title8")
            Me.txtTitle10.Text = dic1.Item("Title10")
        Else
            ' These defaults are used until a file has been saved; nothing is written until Save
            ' succeeds.
            Me.txtBlog10.Text = "6"
            Me.txtBlog5.Text = "10"
            Me.txtTitle2.Text = "6"
            Me.txtTitle4.Text = "3"
            Me.txtTitle6.Text = "0"
            Me.txtTitle8.Text = "-2"
            Me.txtTitle10.Text = "-4"
        End If
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Discards any edits and leaves the file untouched.
        Me.Close()
    End Sub
End Class
