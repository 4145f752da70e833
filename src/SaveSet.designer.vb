<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SaveSet))
        Me.chkKeyWord = New System.Windows.Forms.CheckBox()
        Me.chkKyogo = New System.Windows.Forms.CheckBox()
        Me.chkTitle = New System.Windows.Forms.CheckBox()
        Me.chkBlog5 = New System.Windows.Forms.CheckBox()
        Me.chkBlog10 = New System.Windows.Forms.CheckBox()
        Me.chkKaisou = New System.Windows.Forms.CheckBox()
        Me.chkURL = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkKeyWord
        '
        Me.chkKeyWord.AutoSize = True
        Me.chkKeyWord.Location = New System.Drawing.Point(31, 22)
        Me.chkKeyWord.Name = "chkKeyWord"
        Me.chkKeyWord.Size = New System.Drawing.Size(72, 16)
        Me.chkKeyWord.TabIndex = 0
        Me.chkKeyWord.Text = "キーワード"
        Me.chkKeyWord.UseVisualStyleBackColor = True
        '
        'chkKyogo
        '
        Me.chkKyogo.AutoSize = True
        Me.chkKyogo.Location = New System.Drawing.Point(31, 61)
        Me.chkKyogo.Name = "chkKyogo"
        Me.chkKyogo.Size = New System.Drawing.Size(48, 16)
        Me.chkKyogo.TabIndex = 1
        Me.chkKyogo.Text = "競合"
        Me.chkKyogo.UseVisualStyleBackColor = True
        '
        'chkTitle
        '
        Me.chkTitle.AutoSize = True
        Me.chkTitle.Location = New System.Drawing.Point(31, 97)
        Me.chkTitle.Name = "chkTitle"
        Me.chkTitle.Size = New System.Drawing.Size(95, 16)
        Me.chkTitle.TabIndex = 2
        Me.chkTitle.Text = "タイトル一致数"
        Me.chkTitle.UseVisualStyleBackColor = True
        '
        'chkBlog5
        '
        Me.chkBlog5.AutoSize = True
        Me.chkBlog5.Location = New System.Drawing.Point(31, 138)
        Me.chkBlog5.Name = "chkBlog5"
        Me.chkBlog5.Size = New System.Drawing.Size(69, 16)
        Me.chkBlog5.TabIndex = 3
        Me.chkBlog5.Text = "ブログ数5"
        Me.chkBlog5.UseVisualStyleBackColor = True
        '
        'chkBlog10
        '
        Me.chkBlog10.AutoSize = True
        Me.chkBlog10.Location = New System.Drawing.Point(31, 180)
        Me.chkBlog10.Name = "chkBlog10"
        Me.chkBlog10.Size = New System.Drawing.Size(75, 16)
        Me.chkBlog10.TabIndex = 4
        Me.chkBlog10.Text = "ブログ数10"
        Me.chkBlog10.UseVisualStyleBackColor = True
        '
        'chkKaisou
        '
        Me.chkKaisou.AutoSize = True
        Me.chkKaisou.Location = New System.Drawing.Point(31, 222)
        Me.chkKaisou.Name = "chkKaisou"
        Me.chkKaisou.Size = New System.Drawing.Size(48, 16)
        Me.chkKaisou.TabIndex = 5
        Me.chkKaisou.Text = "階層"
        Me.chkKaisou.UseVisualStyleBackColor = True
        '
        'chkURL
        '
        Me.chkURL.AutoSize = True
        Me.chkURL.Location = New System.Drawing.Point(31, 263)
        Me.chkURL.Name = "chkURL"
        Me.chkURL.Size = New System.Drawing.Size(46, 16)
        Me.chkURL.TabIndex = 6
        Me.chkURL.Text = "URL"
        Me.chkURL.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(29, 311)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(73, 33)
        Me.cmdCancel.TabIndex = 26
        Me.cmdCancel.Text = "キャンセル"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(108, 311)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(73, 33)
        Me.cmdSave.TabIndex = 25
        Me.cmdSave.Text = "保存"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'SaveSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(218, 356)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.chkURL)
        Me.Controls.Add(Me.chkKaisou)
        Me.Controls.Add(Me.chkBlog10)
        Me.Controls.Add(Me.chkBlog5)
        Me.Controls.Add(Me.chkTitle)
        Me.Controls.Add(Me.chkKyogo)
        Me.Controls.Add(Me.chkKeyWord)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SaveSet"
        Me.Text = "保存設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkKeyWord As System.Windows.Forms.CheckBox
    Friend WithEvents chkKyogo As System.Windows.Forms.CheckBox
    Friend WithEvents chkTitle As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlog5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlog10 As System.Windows.Forms.CheckBox
    Friend WithEvents chkKaisou As System.Windows.Forms.CheckBox
    Friend WithEvents chkURL As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
End Class
