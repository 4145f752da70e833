<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PointSet
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows Form デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows Form デザイナーで必要です。
    'Windows Form デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtBlog10 = New System.Windows.Forms.TextBox()
        Me.txtBlog5 = New System.Windows.Forms.TextBox()
        Me.txtTitle2 = New System.Windows.Forms.TextBox()
        Me.txtTitle4 = New System.Windows.Forms.TextBox()
        Me.txtTitle6 = New System.Windows.Forms.TextBox()
        Me.txtTitle8 = New System.Windows.Forms.TextBox()
        Me.txtTitle10 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "１０位以内のポイント"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 12)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "５位以内のポイント"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 129)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "タイトル一致数"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "０～２"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(55, 187)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 12)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "３～４"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(55, 219)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 12)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "５～６"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(55, 250)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 12)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "７～８"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(47, 283)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 12)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "９～１０"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 18)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 12)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "無料ブログ"
        '
        'txtBlog10
        '
        Me.txtBlog10.Location = New System.Drawing.Point(172, 50)
        Me.txtBlog10.Name = "txtBlog10"
        Me.txtBlog10.Size = New System.Drawing.Size(64, 19)
        Me.txtBlog10.TabIndex = 9
        Me.txtBlog10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtBlog5
        '
        Me.txtBlog5.Location = New System.Drawing.Point(172, 85)
        Me.txtBlog5.Name = "txtBlog5"
        Me.txtBlog5.Size = New System.Drawing.Size(64, 19)
        Me.txtBlog5.TabIndex = 10
        Me.txtBlog5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTitle2
        '
        Me.txtTitle2.Location = New System.Drawing.Point(172, 150)
        Me.txtTitle2.Name = "txtTitle2"
        Me.txtTitle2.Size = New System.Drawing.Size(64, 19)
        Me.txtTitle2.TabIndex = 11
        Me.txtTitle2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTitle4
        '
        Me.txtTitle4.Location = New System.Drawing.Point(172, 184)
        Me.txtTitle4.Name = "txtTitle4"
        Me.txtTitle4.Size = New System.Drawing.Size(64, 19)
        Me.txtTitle4.TabIndex = 12
        Me.txtTitle4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTitle6
        '
        Me.txtTitle6.Location = New System.Drawing.Point(172, 216)
        Me.txtTitle6.Name = "txtTitle6"
        Me.txtTitle6.Size = New System.Drawing.Size(64, 19)
        Me.txtTitle6.TabIndex = 13
        Me.txtTitle6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTitle8
        '
        Me.txtTitle8.Location = New System.Drawing.Point(172, 247)
        Me.txtTitle8.Name = "txtTitle8"
        Me.txtTitle8.Size = New System.Drawing.Size(64, 19)
        Me.txtTitle8.TabIndex = 14
        Me.txtTitle8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTitle10
        '
        Me.txtTitle10.Location = New System.Drawing.Point(172, 276)
        Me.txtTitle10.Name = "txtTitle10"
        Me.txtTitle10.Size = New System.Drawing.Size(64, 19)
        Me.txtTitle10.TabIndex = 15
        Me.txtTitle10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(242, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 16
        Me.Label10.Text = "ポイント"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(242, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(41, 12)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "ポイント"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(242, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 12)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "ポイント"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(242, 187)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(41, 12)
        Me.Label13.TabIndex = 19
        Me.Label13.Text = "ポイント"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(242, 219)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(41, 12)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "ポイント"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(242, 250)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(41, 12)
        Me.Label15.TabIndex = 21
        Me.Label15.Text = "ポイント"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(242, 283)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 12)
        Me.Label16.TabIndex = 22
        Me.Label16.Text = "ポイント"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(210, 323)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 33)
        Me.cmdSave.TabIndex = 23
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(131, 323)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 24
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'PointSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 368)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtTitle10)
        Me.Controls.Add(Me.txtTitle8)
        Me.Controls.Add(Me.txtTitle6)
        Me.Controls.Add(Me.txtTitle4)
        Me.Controls.Add(Me.txtTitle2)
        Me.Controls.Add(Me.txtBlog5)
        Me.Controls.Add(Me.txtBlog10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "PointSet"
        Me.Text = "PointSet"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents txtBlog10 As TextBox
    Friend WithEvents txtBlog5 As TextBox
    Friend WithEvents txtTitle2 As TextBox
    Friend WithEvents txtTitle4 As TextBox
    Friend WithEvents txtTitle6 As TextBox
    Friend WithEvents txtTitle8 As TextBox
    Friend WithEvents txtTitle10 As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents cmdSave As Button
    Friend WithEvents cmdCancel As Button
End Class
