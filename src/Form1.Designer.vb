<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.cmdKaishi = New System.Windows.Forms.Button()
        Me.txtInKey = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.gridRData = New System.Windows.Forms.DataGridView()
        Me.GridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.GridMenuItemSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItemBlog10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItemBlog5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridMenuItemKeyCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.最新に更新ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblKeika = New System.Windows.Forms.Label()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.chkOnlyUp = New System.Windows.Forms.CheckBox()
        Me.lblKyougou = New System.Windows.Forms.Label()
        Me.cmbTrend = New System.Windows.Forms.ComboBox()
        Me.cmdKeyClear = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.結果コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.オプションToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.除外無料ブログToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.除外キーワードToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ポイント設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保存設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ログ削除ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblEnd = New System.Windows.Forms.Label()
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.MenuNotifyIcon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuNotifyIconShorichu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNotifyIconCheck = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuNotifyIconEnd = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkGoogleKensaku = New System.Windows.Forms.CheckBox()
        Me.chkYahooKensaku = New System.Windows.Forms.CheckBox()
        Me.chkBrowser = New System.Windows.Forms.CheckBox()
        Me.webSourceGet = New System.Windows.Forms.WebBrowser()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.lblKensakuHayasa = New System.Windows.Forms.Label()
        Me.cmbKensakuSokudo = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkLogUse = New System.Windows.Forms.CheckBox()
        CType(Me.gridRData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridMenu.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.MenuNotifyIcon.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdKaishi
        '
        Me.cmdKaishi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdKaishi.Location = New System.Drawing.Point(12, 481)
        Me.cmdKaishi.Name = "cmdKaishi"
        Me.cmdKaishi.Size = New System.Drawing.Size(72, 37)
        Me.cmdKaishi.TabIndex = 0
        Me.cmdKaishi.Text = "開始"
        Me.cmdKaishi.UseVisualStyleBackColor = True
        '
        'txtInKey
        '
        Me.txtInKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInKey.Location = New System.Drawing.Point(13, 29)
        Me.txtInKey.Multiline = True
        Me.txtInKey.Name = "txtInKey"
        Me.txtInKey.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtInKey.Size = New System.Drawing.Size(150, 312)
        Me.txtInKey.TabIndex = 1
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(90, 482)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 36)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "停止"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'gridRData
        '
        Me.gridRData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridRData.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridRData.ContextMenuStrip = Me.GridMenu
        Me.gridRData.Location = New System.Drawing.Point(168, 27)
        Me.gridRData.Name = "gridRData"
        Me.gridRData.RowTemplate.Height = 21
        Me.gridRData.Size = New System.Drawing.Size(796, 438)
        Me.gridRData.TabIndex = 3
        '
        'GridMenu
        '
        Me.GridMenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.GridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GridMenuItemSite, Me.GridMenuItemBlog10, Me.GridMenuItemBlog5, Me.GridMenuItemKeyCopy, Me.最新に更新ToolStripMenuItem})
        Me.GridMenu.Name = "GridMenu"
        Me.GridMenu.Size = New System.Drawing.Size(156, 114)
        '
        'GridMenuItemSite
        '
        Me.GridMenuItemSite.Name = "GridMenuItemSite"
        Me.GridMenuItemSite.Size = New System.Drawing.Size(155, 22)
        Me.GridMenuItemSite.Text = "検索結果を表示"
        '
        'GridMenuItemBlog10
        '
        Me.GridMenuItemBlog10.Name = "GridMenuItemBlog10"
        Me.GridMenuItemBlog10.Size = New System.Drawing.Size(155, 22)
        Me.GridMenuItemBlog10.Text = "ブログ10を表示"
        '
        'GridMenuItemBlog5
        '
        Me.GridMenuItemBlog5.Name = "GridMenuItemBlog5"
        Me.GridMenuItemBlog5.Size = New System.Drawing.Size(155, 22)
        Me.GridMenuItemBlog5.Text = "ブログ5を表示"
        '
        'GridMenuItemKeyCopy
        '
        Me.GridMenuItemKeyCopy.Name = "GridMenuItemKeyCopy"
        Me.GridMenuItemKeyCopy.Size = New System.Drawing.Size(155, 22)
        Me.GridMenuItemKeyCopy.Text = "キーワードをコピー"
        '
        '最新に更新ToolStripMenuItem
        '
        Me.最新に更新ToolStripMenuItem.Name = "最新に更新ToolStripMenuItem"
        Me.最新に更新ToolStripMenuItem.Size = New System.Drawing.Size(155, 22)
        Me.最新に更新ToolStripMenuItem.Text = "選択行を更新"
        '
        'lblKeika
        '
        Me.lblKeika.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblKeika.AutoSize = True
        Me.lblKeika.Location = New System.Drawing.Point(278, 498)
        Me.lblKeika.Name = "lblKeika"
        Me.lblKeika.Size = New System.Drawing.Size(53, 12)
        Me.lblKeika.TabIndex = 4
        Me.lblKeika.Text = "キーワード"
        '
        'cmdClear
        '
        Me.cmdClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClear.Location = New System.Drawing.Point(886, 481)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(77, 36)
        Me.cmdClear.TabIndex = 5
        Me.cmdClear.Text = "クリア"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'chkOnlyUp
        '
        Me.chkOnlyUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkOnlyUp.AutoSize = True
        Me.chkOnlyUp.Location = New System.Drawing.Point(25, 421)
        Me.chkOnlyUp.Name = "chkOnlyUp"
        Me.chkOnlyUp.Size = New System.Drawing.Size(127, 16)
        Me.chkOnlyUp.TabIndex = 6
        Me.chkOnlyUp.Text = "上部のキーワードのみ"
        Me.chkOnlyUp.UseVisualStyleBackColor = True
        '
        'lblKyougou
        '
        Me.lblKyougou.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblKyougou.AutoSize = True
        Me.lblKyougou.Location = New System.Drawing.Point(168, 498)
        Me.lblKyougou.Name = "lblKyougou"
        Me.lblKyougou.Size = New System.Drawing.Size(29, 12)
        Me.lblKyougou.TabIndex = 7
        Me.lblKyougou.Text = "競合"
        '
        'cmbTrend
        '
        Me.cmbTrend.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbTrend.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTrend.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbTrend.FormattingEnabled = True
        Me.cmbTrend.Items.AddRange(New Object() {"Yahooリアルタイム", "Googleトレンド"})
        Me.cmbTrend.Location = New System.Drawing.Point(13, 377)
        Me.cmbTrend.Name = "cmbTrend"
        Me.cmbTrend.Size = New System.Drawing.Size(150, 20)
        Me.cmbTrend.TabIndex = 8
        '
        'cmdKeyClear
        '
        Me.cmdKeyClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdKeyClear.Location = New System.Drawing.Point(13, 347)
        Me.cmdKeyClear.Name = "cmdKeyClear"
        Me.cmdKeyClear.Size = New System.Drawing.Size(150, 23)
        Me.cmdKeyClear.TabIndex = 9
        Me.cmdKeyClear.Text = "検索ワードクリア"
        Me.cmdKeyClear.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.オプションToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(976, 24)
        Me.MenuStrip1.TabIndex = 10
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.保存ToolStripMenuItem, Me.結果コピーToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(53, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.保存ToolStripMenuItem.Text = "結果保存"
        '
        '結果コピーToolStripMenuItem
        '
        Me.結果コピーToolStripMenuItem.Name = "結果コピーToolStripMenuItem"
        Me.結果コピーToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.結果コピーToolStripMenuItem.Text = "結果コピー"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'オプションToolStripMenuItem
        '
        Me.オプションToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.除外無料ブログToolStripMenuItem, Me.除外キーワードToolStripMenuItem, Me.ポイント設定ToolStripMenuItem, Me.保存設定ToolStripMenuItem, Me.ログ削除ToolStripMenuItem})
        Me.オプションToolStripMenuItem.Name = "オプションToolStripMenuItem"
        Me.オプションToolStripMenuItem.Size = New System.Drawing.Size(63, 20)
        Me.オプションToolStripMenuItem.Text = "オプション"
        '
        '除外無料ブログToolStripMenuItem
        '
        Me.除外無料ブログToolStripMenuItem.Name = "除外無料ブログToolStripMenuItem"
        Me.除外無料ブログToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.除外無料ブログToolStripMenuItem.Text = "除外無料ブログ"
        '
        '除外キーワードToolStripMenuItem
        '
        Me.除外キーワードToolStripMenuItem.Name = "除外キーワードToolStripMenuItem"
        Me.除外キーワードToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.除外キーワードToolStripMenuItem.Text = "除外キーワード"
        '
        'ポイント設定ToolStripMenuItem
        '
        Me.ポイント設定ToolStripMenuItem.Name = "ポイント設定ToolStripMenuItem"
        Me.ポイント設定ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ポイント設定ToolStripMenuItem.Text = "ポイント設定"
        '
        '保存設定ToolStripMenuItem
        '
        Me.保存設定ToolStripMenuItem.Name = "保存設定ToolStripMenuItem"
        Me.保存設定ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.保存設定ToolStripMenuItem.Text = "保存設定"
        '
        'ログ削除ToolStripMenuItem
        '
        Me.ログ削除ToolStripMenuItem.Name = "ログ削除ToolStripMenuItem"
        Me.ログ削除ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.ログ削除ToolStripMenuItem.Text = "ログ削除"
        '
        'lblEnd
        '
        Me.lblEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEnd.AutoSize = True
        Me.lblEnd.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblEnd.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEnd.ForeColor = System.Drawing.Color.White
        Me.lblEnd.Location = New System.Drawing.Point(774, 486)
        Me.lblEnd.Name = "lblEnd"
        Me.lblEnd.Size = New System.Drawing.Size(106, 24)
        Me.lblEnd.TabIndex = 11
        Me.lblEnd.Text = "調査終了"
        Me.lblEnd.Visible = False
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.MenuNotifyIcon
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "ライバルチェック"
        Me.NotifyIcon1.Visible = True
        '
        'MenuNotifyIcon
        '
        Me.MenuNotifyIcon.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuNotifyIcon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuNotifyIconShorichu, Me.MenuNotifyIconCheck, Me.MenuNotifyIconEnd})
        Me.MenuNotifyIcon.Name = "ContextMenuNotifyIcon"
        Me.MenuNotifyIcon.Size = New System.Drawing.Size(212, 70)
        '
        'MenuNotifyIconShorichu
        '
        Me.MenuNotifyIconShorichu.Name = "MenuNotifyIconShorichu"
        Me.MenuNotifyIconShorichu.Size = New System.Drawing.Size(211, 22)
        Me.MenuNotifyIconShorichu.Text = "調査中・・・・"
        Me.MenuNotifyIconShorichu.Visible = False
        '
        'MenuNotifyIconCheck
        '
        Me.MenuNotifyIconCheck.Name = "MenuNotifyIconCheck"
        Me.MenuNotifyIconCheck.Size = New System.Drawing.Size(211, 22)
        Me.MenuNotifyIconCheck.Text = "クリップボードの内容でチェック"
        '
        'MenuNotifyIconEnd
        '
        Me.MenuNotifyIconEnd.Name = "MenuNotifyIconEnd"
        Me.MenuNotifyIconEnd.Size = New System.Drawing.Size(211, 22)
        Me.MenuNotifyIconEnd.Text = "終了"
        '
        'chkGoogleKensaku
        '
        Me.chkGoogleKensaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkGoogleKensaku.AutoSize = True
        Me.chkGoogleKensaku.Location = New System.Drawing.Point(12, 442)
        Me.chkGoogleKensaku.Margin = New System.Windows.Forms.Padding(2)
        Me.chkGoogleKensaku.Name = "chkGoogleKensaku"
        Me.chkGoogleKensaku.Size = New System.Drawing.Size(107, 16)
        Me.chkGoogleKensaku.TabIndex = 13
        Me.chkGoogleKensaku.Text = "Googleキーワード"
        Me.chkGoogleKensaku.UseVisualStyleBackColor = True
        '
        'chkYahooKensaku
        '
        Me.chkYahooKensaku.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkYahooKensaku.AutoSize = True
        Me.chkYahooKensaku.Checked = True
        Me.chkYahooKensaku.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkYahooKensaku.Location = New System.Drawing.Point(13, 400)
        Me.chkYahooKensaku.Name = "chkYahooKensaku"
        Me.chkYahooKensaku.Size = New System.Drawing.Size(103, 16)
        Me.chkYahooKensaku.TabIndex = 14
        Me.chkYahooKensaku.Text = "Yahooキーワード"
        Me.chkYahooKensaku.UseVisualStyleBackColor = True
        '
        'chkBrowser
        '
        Me.chkBrowser.AutoSize = True
        Me.chkBrowser.Font = New System.Drawing.Font("MS UI Gothic", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkBrowser.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.chkBrowser.Location = New System.Drawing.Point(286, 406)
        Me.chkBrowser.Margin = New System.Windows.Forms.Padding(2)
        Me.chkBrowser.Name = "chkBrowser"
        Me.chkBrowser.Size = New System.Drawing.Size(278, 15)
        Me.chkBrowser.TabIndex = 15
        Me.chkBrowser.Text = "エラーが発生する場合、ここチェックして再実行してください。"
        Me.chkBrowser.UseVisualStyleBackColor = True
        Me.chkBrowser.Visible = False
        '
        'webSourceGet
        '
        Me.webSourceGet.Location = New System.Drawing.Point(361, 170)
        Me.webSourceGet.Margin = New System.Windows.Forms.Padding(2)
        Me.webSourceGet.MinimumSize = New System.Drawing.Size(15, 16)
        Me.webSourceGet.Name = "webSourceGet"
        Me.webSourceGet.ScriptErrorsSuppressed = True
        Me.webSourceGet.Size = New System.Drawing.Size(188, 200)
        Me.webSourceGet.TabIndex = 16
        Me.webSourceGet.Visible = False
        '
        'cmbType
        '
        Me.cmbType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(224, 471)
        Me.cmbType.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(88, 20)
        Me.cmbType.TabIndex = 17
        '
        'lblType
        '
        Me.lblType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblType.AutoSize = True
        Me.lblType.Location = New System.Drawing.Point(168, 474)
        Me.lblType.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(51, 12)
        Me.lblType.TabIndex = 18
        Me.lblType.Text = "チャンネル"
        '
        'lblKensakuHayasa
        '
        Me.lblKensakuHayasa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblKensakuHayasa.AutoSize = True
        Me.lblKensakuHayasa.Location = New System.Drawing.Point(325, 474)
        Me.lblKensakuHayasa.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblKensakuHayasa.Name = "lblKensakuHayasa"
        Me.lblKensakuHayasa.Size = New System.Drawing.Size(59, 12)
        Me.lblKensakuHayasa.TabIndex = 19
        Me.lblKensakuHayasa.Text = "検索の速さ"
        '
        'cmbKensakuSokudo
        '
        Me.cmbKensakuSokudo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmbKensakuSokudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKensakuSokudo.FormattingEnabled = True
        Me.cmbKensakuSokudo.Location = New System.Drawing.Point(385, 471)
        Me.cmbKensakuSokudo.Margin = New System.Windows.Forms.Padding(2)
        Me.cmbKensakuSokudo.Name = "cmbKensakuSokudo"
        Me.cmbKensakuSokudo.Size = New System.Drawing.Size(74, 20)
        Me.cmbKensakuSokudo.TabIndex = 20
        '
        'chkLogUse
        '
        Me.chkLogUse.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLogUse.AutoSize = True
        Me.chkLogUse.Checked = True
        Me.chkLogUse.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkLogUse.Location = New System.Drawing.Point(13, 463)
        Me.chkLogUse.Name = "chkLogUse"
        Me.chkLogUse.Size = New System.Drawing.Size(94, 16)
        Me.chkLogUse.TabIndex = 21
        Me.chkLogUse.Text = "ログを使用する"
        Me.chkLogUse.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(976, 524)
        Me.Controls.Add(Me.chkLogUse)
        Me.Controls.Add(Me.cmbKensakuSokudo)
        Me.Controls.Add(Me.lblKensakuHayasa)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.webSourceGet)
        Me.Controls.Add(Me.chkBrowser)
        Me.Controls.Add(Me.chkYahooKensaku)
        Me.Controls.Add(Me.chkGoogleKensaku)
        Me.Controls.Add(Me.lblEnd)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.cmdKeyClear)
        Me.Controls.Add(Me.cmbTrend)
        Me.Controls.Add(Me.lblKyougou)
        Me.Controls.Add(Me.chkOnlyUp)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.lblKeika)
        Me.Controls.Add(Me.gridRData)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.txtInKey)
        Me.Controls.Add(Me.cmdKaishi)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "キーワードフラッシュ"
        CType(Me.gridRData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridMenu.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.MenuNotifyIcon.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdKaishi As System.Windows.Forms.Button
    Friend WithEvents txtInKey As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents gridRData As System.Windows.Forms.DataGridView
    Friend WithEvents lblKeika As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents chkOnlyUp As System.Windows.Forms.CheckBox
    Friend WithEvents lblKyougou As System.Windows.Forms.Label
    Friend WithEvents GridMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents GridMenuItemSite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItemBlog10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GridMenuItemBlog5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbTrend As System.Windows.Forms.ComboBox
    Friend WithEvents cmdKeyClear As System.Windows.Forms.Button
    Friend WithEvents GridMenuItemKeyCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents オプションToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 除外無料ブログToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 除外キーワードToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ポイント設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblEnd As System.Windows.Forms.Label
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents MenuNotifyIcon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuNotifyIconShorichu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNotifyIconCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuNotifyIconEnd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 保存設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 結果コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkGoogleKensaku As System.Windows.Forms.CheckBox
    Friend WithEvents chkYahooKensaku As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrowser As System.Windows.Forms.CheckBox
    Friend WithEvents webSourceGet As System.Windows.Forms.WebBrowser
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents lblType As System.Windows.Forms.Label
    Friend WithEvents lblKensakuHayasa As System.Windows.Forms.Label
    Friend WithEvents cmbKensakuSokudo As System.Windows.Forms.ComboBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents chkLogUse As CheckBox
    Friend WithEvents ログ削除ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents 最新に更新ToolStripMenuItem As ToolStripMenuItem
End Class
