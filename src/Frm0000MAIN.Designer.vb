Partial Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm0000MAIN))
        Me.Btn選択解除 = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Chk対象追加 = New System.Windows.Forms.CheckBox
        Me.Btnクリア = New System.Windows.Forms.Button
        Me.Lsv対象 = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Lblラベル = New System.Windows.Forms.ToolStripStatusLabel
        Me.Lblラベル2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Pgb処理 = New System.Windows.Forms.ToolStripProgressBar
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.Tsmファイル追加 = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsmフォルダ追加 = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsmプレビュー = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsm設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.バージョン情報VToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsmバックアップフォルダ = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsm送る = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.Tsm更新 = New System.Windows.Forms.ToolStripMenuItem
        Me.Tsm最新確認 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Tsmバージョン情報 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabMAIN = New System.Windows.Forms.TabControl
        Me.Tab文字列置換 = New System.Windows.Forms.TabPage
        Me.SpcMoji = New System.Windows.Forms.SplitContainer
        Me.Txt対象 = New System.Windows.Forms.TextBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.Cmb履歴対象 = New System.Windows.Forms.ComboBox
        Me.Txt置換 = New System.Windows.Forms.TextBox
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Cmb履歴置換 = New System.Windows.Forms.ComboBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.Lbl注釈 = New System.Windows.Forms.Label
        Me.Tab一括置換 = New System.Windows.Forms.TabPage
        Me.Rdb一括B = New System.Windows.Forms.RadioButton
        Me.Rdb一括A = New System.Windows.Forms.RadioButton
        Me.GpbA = New System.Windows.Forms.GroupBox
        Me.Chk一括文章記号 = New System.Windows.Forms.CheckBox
        Me.Chk一括スペース = New System.Windows.Forms.CheckBox
        Me.Rdb一括全半 = New System.Windows.Forms.RadioButton
        Me.Chk一括カナ = New System.Windows.Forms.CheckBox
        Me.Chk一括数字 = New System.Windows.Forms.CheckBox
        Me.Chk一括英字 = New System.Windows.Forms.CheckBox
        Me.Rdb一括半全 = New System.Windows.Forms.RadioButton
        Me.Chk一括記号 = New System.Windows.Forms.CheckBox
        Me.GpbB = New System.Windows.Forms.GroupBox
        Me.Rdb一括文字先頭 = New System.Windows.Forms.RadioButton
        Me.Rdb一括小大 = New System.Windows.Forms.RadioButton
        Me.Rdb一括大小 = New System.Windows.Forms.RadioButton
        Me.Tabパターン置換 = New System.Windows.Forms.TabPage
        Me.Dgvパターン = New System.Windows.Forms.DataGridView
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.BtnUP = New System.Windows.Forms.Button
        Me.Lbl注釈2 = New System.Windows.Forms.Label
        Me.BtnDOWN = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Btn設定 = New System.Windows.Forms.Button
        Me.Btn置換実行 = New System.Windows.Forms.Button
        Me.Btn件数チェック = New System.Windows.Forms.Button
        Me.SpcLeft = New System.Windows.Forms.SplitContainer
        Me.SpcRight = New System.Windows.Forms.SplitContainer
        Me.Lsv検索対象一覧 = New System.Windows.Forms.ListView
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader6 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader7 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader8 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader10 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader11 = CType(New System.Windows.Forms.ColumnHeader, System.Windows.Forms.ColumnHeader)
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.Chkダブルクォーテーション = New System.Windows.Forms.CheckBox
        Me.Rdbカンマ区切り = New System.Windows.Forms.RadioButton
        Me.Rdbタブ区切り = New System.Windows.Forms.RadioButton
        Me.Chk該当行のみ = New System.Windows.Forms.CheckBox
        Me.Chk同一行出力 = New System.Windows.Forms.CheckBox
        Me.Btnテキスト出力 = New System.Windows.Forms.Button
        Me.Rxtプレビュー = New System.Windows.Forms.RichTextBox
        Me.Rxtダミー = New System.Windows.Forms.RichTextBox
        Me.Pnl候補 = New System.Windows.Forms.Panel
        Me.Btn候補次 = New System.Windows.Forms.Button
        Me.Btn候補前 = New System.Windows.Forms.Button
        Me.Txtフルパス = New System.Windows.Forms.TextBox
        Me.dsTex = New System.Data.DataSet
        Me.DataTable1 = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn9 = New System.Data.DataColumn
        Me.DataTable2 = New System.Data.DataTable
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataTable3 = New System.Data.DataTable
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataTable4 = New System.Data.DataTable
        Me.DataColumn8 = New System.Data.DataColumn
        Me.Pnlオプション = New System.Windows.Forms.Panel
        Me.ChkBOM = New System.Windows.Forms.CheckBox
        Me.Chk検索結果一覧 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Cmb書込改行コード = New System.Windows.Forms.ComboBox
        Me.Cmb書込エンコード = New System.Windows.Forms.ComboBox
        Me.Cmb読込エンコード = New System.Windows.Forms.ComboBox
        Me.Chk置換確認 = New System.Windows.Forms.CheckBox
        Me.Chk大小区別 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Chk置換対象 = New System.Windows.Forms.CheckBox
        Me.TxtMAX強調 = New System.Windows.Forms.TextBox
        Me.Chk対象強調 = New System.Windows.Forms.CheckBox
        Me.Chk正規表現 = New System.Windows.Forms.CheckBox
        Me.SpcForm = New System.Windows.Forms.SplitContainer
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabMAIN.SuspendLayout()
        Me.Tab文字列置換.SuspendLayout()
        Me.SpcMoji.Panel1.SuspendLayout()
        Me.SpcMoji.Panel2.SuspendLayout()
        Me.SpcMoji.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Tab一括置換.SuspendLayout()
        Me.GpbA.SuspendLayout()
        Me.GpbB.SuspendLayout()
        Me.Tabパターン置換.SuspendLayout()
        CType(Me.Dgvパターン, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SpcLeft.Panel1.SuspendLayout()
        Me.SpcLeft.Panel2.SuspendLayout()
        Me.SpcLeft.SuspendLayout()
        Me.SpcRight.Panel1.SuspendLayout()
        Me.SpcRight.Panel2.SuspendLayout()
        Me.SpcRight.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Pnl候補.SuspendLayout()
        CType(Me.dsTex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataTable4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnlオプション.SuspendLayout()
        Me.SpcForm.Panel1.SuspendLayout()
        Me.SpcForm.Panel2.SuspendLayout()
        Me.SpcForm.SuspendLayout()
        Me.SuspendLayout()
        '
        'Btn選択解除
        '
        Me.Btn選択解除.BackColor = System.Drawing.SystemColors.Control
        Me.Btn選択解除.Location = New System.Drawing.Point(5, 3)
        Me.Btn選択解除.Name = "Btn選択解除"
        Me.Btn選択解除.Size = New System.Drawing.Size(100, 23)
        Me.Btn選択解除.TabIndex = 4
        Me.Btn選択解除.TabStop = False
        Me.Btn選択解除.Text = "全選択/解除"
        Me.Btn選択解除.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "DRIVE.ICO")
        Me.ImageList1.Images.SetKeyName(1, "CDDRIVE.ICO")
        Me.ImageList1.Images.SetKeyName(2, "DRIVENET.ICO")
        Me.ImageList1.Images.SetKeyName(3, "CLSDFOLD.ICO")
        Me.ImageList1.Images.SetKeyName(4, "OPENFOLD.ICO")
        '
        'ImageList2
        '
        Me.ImageList2.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList2.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Chk対象追加)
        Me.Panel2.Controls.Add(Me.Btnクリア)
        Me.Panel2.Controls.Add(Me.Btn選択解除)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(596, 28)
        Me.Panel2.TabIndex = 11
        '
        'Chk対象追加
        '
        Me.Chk対象追加.AutoSize = True
        Me.Chk対象追加.Checked = True
        Me.Chk対象追加.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk対象追加.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk対象追加.Location = New System.Drawing.Point(216, 7)
        Me.Chk対象追加.Name = "Chk対象追加"
        Me.Chk対象追加.Size = New System.Drawing.Size(276, 16)
        Me.Chk対象追加.TabIndex = 23
        Me.Chk対象追加.TabStop = False
        Me.Chk対象追加.Text = "プレビュー対象拡張子のファイルのみ追加する"
        Me.Chk対象追加.UseVisualStyleBackColor = True
        '
        'Btnクリア
        '
        Me.Btnクリア.BackColor = System.Drawing.SystemColors.Control
        Me.Btnクリア.Location = New System.Drawing.Point(110, 3)
        Me.Btnクリア.Name = "Btnクリア"
        Me.Btnクリア.Size = New System.Drawing.Size(100, 23)
        Me.Btnクリア.TabIndex = 5
        Me.Btnクリア.TabStop = False
        Me.Btnクリア.Text = "クリア"
        Me.Btnクリア.UseVisualStyleBackColor = False
        '
        'Lsv対象
        '
        Me.Lsv対象.AllowDrop = True
        Me.Lsv対象.CheckBoxes = True
        Me.Lsv対象.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader12, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.Lsv対象.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lsv対象.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lsv対象.HideSelection = False
        Me.Lsv対象.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Lsv対象.Location = New System.Drawing.Point(0, 28)
        Me.Lsv対象.Name = "Lsv対象"
        Me.Lsv対象.Size = New System.Drawing.Size(596, 284)
        Me.Lsv対象.TabIndex = 4
        Me.Lsv対象.UseCompatibleStateImageBehavior = False
        Me.Lsv対象.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "名前"
        Me.ColumnHeader1.Width = 169
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "件数"
        Me.ColumnHeader12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader12.Width = 50
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "サイズ"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 75
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "更新日時"
        Me.ColumnHeader3.Width = 128
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "フルパス"
        Me.ColumnHeader4.Width = 155
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblラベル, Me.Lblラベル2, Me.Pgb処理})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 544)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1016, 22)
        Me.StatusStrip1.TabIndex = 13
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Lblラベル
        '
        Me.Lblラベル.AutoSize = False
        Me.Lblラベル.Name = "Lblラベル"
        Me.Lblラベル.Size = New System.Drawing.Size(470, 17)
        Me.Lblラベル.Text = "対象ファイルをドラッグ＆ドロップ(Explorer等からも可)"
        Me.Lblラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lblラベル2
        '
        Me.Lblラベル2.AutoSize = False
        Me.Lblラベル2.Name = "Lblラベル2"
        Me.Lblラベル2.Size = New System.Drawing.Size(100, 17)
        Me.Lblラベル2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Pgb処理
        '
        Me.Pgb処理.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Pgb処理.Name = "Pgb処理"
        Me.Pgb処理.Size = New System.Drawing.Size(200, 16)
        Me.Pgb処理.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.Pgb処理.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsmファイル追加, Me.Tsmフォルダ追加, Me.Tsmプレビュー, Me.Tsm設定, Me.バージョン情報VToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'Tsmファイル追加
        '
        Me.Tsmファイル追加.Name = "Tsmファイル追加"
        Me.Tsmファイル追加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.Tsmファイル追加.Size = New System.Drawing.Size(107, 20)
        Me.Tsmファイル追加.Text = "ファイル追加(&F)"
        '
        'Tsmフォルダ追加
        '
        Me.Tsmフォルダ追加.Name = "Tsmフォルダ追加"
        Me.Tsmフォルダ追加.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.Tsmフォルダ追加.Size = New System.Drawing.Size(107, 20)
        Me.Tsmフォルダ追加.Text = "フォルダ追加(&D)"
        '
        'Tsmプレビュー
        '
        Me.Tsmプレビュー.Name = "Tsmプレビュー"
        Me.Tsmプレビュー.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.Tsmプレビュー.Size = New System.Drawing.Size(107, 20)
        Me.Tsmプレビュー.Text = "プレビューON(&P)"
        '
        'Tsm設定
        '
        Me.Tsm設定.Name = "Tsm設定"
        Me.Tsm設定.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.Tsm設定.Size = New System.Drawing.Size(59, 20)
        Me.Tsm設定.Text = "設定(&W)"
        '
        'バージョン情報VToolStripMenuItem
        '
        Me.バージョン情報VToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tsmバックアップフォルダ, Me.Tsm送る, Me.ToolStripSeparator1, Me.Tsm更新, Me.Tsm最新確認, Me.ToolStripSeparator2, Me.Tsmバージョン情報})
        Me.バージョン情報VToolStripMenuItem.Name = "バージョン情報VToolStripMenuItem"
        Me.バージョン情報VToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.バージョン情報VToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.バージョン情報VToolStripMenuItem.Text = "その他(&O)"
        '
        'Tsmバックアップフォルダ
        '
        Me.Tsmバックアップフォルダ.Name = "Tsmバックアップフォルダ"
        Me.Tsmバックアップフォルダ.Size = New System.Drawing.Size(274, 22)
        Me.Tsmバックアップフォルダ.Text = "バックアップフォルダを表示(&D)"
        '
        'Tsm送る
        '
        Me.Tsm送る.Name = "Tsm送る"
        Me.Tsm送る.Size = New System.Drawing.Size(274, 22)
        Me.Tsm送る.Text = "右クリックの「送る」メニューに追加"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(271, 6)
        '
        'Tsm更新
        '
        Me.Tsm更新.Name = "Tsm更新"
        Me.Tsm更新.Size = New System.Drawing.Size(274, 22)
        Me.Tsm更新.Text = "ソフトウェアの更新(&N)"
        '
        'Tsm最新確認
        '
        Me.Tsm最新確認.Checked = True
        Me.Tsm最新確認.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Tsm最新確認.Name = "Tsm最新確認"
        Me.Tsm最新確認.Size = New System.Drawing.Size(274, 22)
        Me.Tsm最新確認.Text = "最新バージョンを自動的に確認"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(271, 6)
        '
        'Tsmバージョン情報
        '
        Me.Tsmバージョン情報.Name = "Tsmバージョン情報"
        Me.Tsmバージョン情報.Size = New System.Drawing.Size(274, 22)
        Me.Tsmバージョン情報.Text = "バージョン情報(&V)"
        '
        'TabMAIN
        '
        Me.TabMAIN.Controls.Add(Me.Tab文字列置換)
        Me.TabMAIN.Controls.Add(Me.Tab一括置換)
        Me.TabMAIN.Controls.Add(Me.Tabパターン置換)
        Me.TabMAIN.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabMAIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMAIN.Location = New System.Drawing.Point(0, 0)
        Me.TabMAIN.Name = "TabMAIN"
        Me.TabMAIN.SelectedIndex = 0
        Me.TabMAIN.Size = New System.Drawing.Size(488, 196)
        Me.TabMAIN.TabIndex = 15
        '
        'Tab文字列置換
        '
        Me.Tab文字列置換.BackColor = System.Drawing.Color.Transparent
        Me.Tab文字列置換.Controls.Add(Me.SpcMoji)
        Me.Tab文字列置換.Controls.Add(Me.Panel4)
        Me.Tab文字列置換.Location = New System.Drawing.Point(4, 21)
        Me.Tab文字列置換.Name = "Tab文字列置換"
        Me.Tab文字列置換.Padding = New System.Windows.Forms.Padding(1)
        Me.Tab文字列置換.Size = New System.Drawing.Size(480, 171)
        Me.Tab文字列置換.TabIndex = 1
        Me.Tab文字列置換.Text = "文字列置換"
        '
        'SpcMoji
        '
        Me.SpcMoji.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpcMoji.Location = New System.Drawing.Point(1, 1)
        Me.SpcMoji.Margin = New System.Windows.Forms.Padding(0)
        Me.SpcMoji.Name = "SpcMoji"
        Me.SpcMoji.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpcMoji.Panel1
        '
        Me.SpcMoji.Panel1.Controls.Add(Me.Txt対象)
        Me.SpcMoji.Panel1.Controls.Add(Me.Panel5)
        Me.SpcMoji.Panel1MinSize = 50
        '
        'SpcMoji.Panel2
        '
        Me.SpcMoji.Panel2.Controls.Add(Me.Txt置換)
        Me.SpcMoji.Panel2.Controls.Add(Me.Panel6)
        Me.SpcMoji.Panel2MinSize = 50
        Me.SpcMoji.Size = New System.Drawing.Size(478, 152)
        Me.SpcMoji.SplitterDistance = 75
        Me.SpcMoji.TabIndex = 36
        Me.SpcMoji.TabStop = False
        '
        'Txt対象
        '
        Me.Txt対象.BackColor = System.Drawing.SystemColors.Window
        Me.Txt対象.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt対象.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Txt対象.Location = New System.Drawing.Point(92, 0)
        Me.Txt対象.MaxLength = 0
        Me.Txt対象.Multiline = True
        Me.Txt対象.Name = "Txt対象"
        Me.Txt対象.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt対象.Size = New System.Drawing.Size(386, 75)
        Me.Txt対象.TabIndex = 0
        Me.Txt対象.WordWrap = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label1)
        Me.Panel5.Controls.Add(Me.Cmb履歴対象)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(92, 75)
        Me.Panel5.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 19)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "対象文字列"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmb履歴対象
        '
        Me.Cmb履歴対象.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb履歴対象.DropDownWidth = 200
        Me.Cmb履歴対象.Location = New System.Drawing.Point(0, 24)
        Me.Cmb履歴対象.MaxDropDownItems = 10
        Me.Cmb履歴対象.Name = "Cmb履歴対象"
        Me.Cmb履歴対象.Size = New System.Drawing.Size(88, 20)
        Me.Cmb履歴対象.TabIndex = 31
        Me.Cmb履歴対象.TabStop = False
        '
        'Txt置換
        '
        Me.Txt置換.BackColor = System.Drawing.SystemColors.Window
        Me.Txt置換.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt置換.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Txt置換.Location = New System.Drawing.Point(93, 0)
        Me.Txt置換.MaxLength = 0
        Me.Txt置換.Multiline = True
        Me.Txt置換.Name = "Txt置換"
        Me.Txt置換.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt置換.Size = New System.Drawing.Size(385, 73)
        Me.Txt置換.TabIndex = 1
        Me.Txt置換.WordWrap = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Cmb履歴置換)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(93, 73)
        Me.Panel6.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 19)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "置換文字列"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Cmb履歴置換
        '
        Me.Cmb履歴置換.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb履歴置換.DropDownWidth = 200
        Me.Cmb履歴置換.Location = New System.Drawing.Point(0, 19)
        Me.Cmb履歴置換.MaxDropDownItems = 10
        Me.Cmb履歴置換.Name = "Cmb履歴置換"
        Me.Cmb履歴置換.Size = New System.Drawing.Size(88, 20)
        Me.Cmb履歴置換.TabIndex = 32
        Me.Cmb履歴置換.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Lbl注釈)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 153)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(478, 17)
        Me.Panel4.TabIndex = 33
        '
        'Lbl注釈
        '
        Me.Lbl注釈.AutoSize = True
        Me.Lbl注釈.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl注釈.Location = New System.Drawing.Point(89, 2)
        Me.Lbl注釈.Name = "Lbl注釈"
        Me.Lbl注釈.Size = New System.Drawing.Size(107, 12)
        Me.Lbl注釈.TabIndex = 30
        Me.Lbl注釈.Text = "(Ctrl+TでTab入力)"
        Me.Lbl注釈.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab一括置換
        '
        Me.Tab一括置換.BackColor = System.Drawing.Color.Transparent
        Me.Tab一括置換.Controls.Add(Me.Rdb一括B)
        Me.Tab一括置換.Controls.Add(Me.Rdb一括A)
        Me.Tab一括置換.Controls.Add(Me.GpbA)
        Me.Tab一括置換.Controls.Add(Me.GpbB)
        Me.Tab一括置換.Location = New System.Drawing.Point(4, 21)
        Me.Tab一括置換.Name = "Tab一括置換"
        Me.Tab一括置換.Size = New System.Drawing.Size(484, 175)
        Me.Tab一括置換.TabIndex = 2
        Me.Tab一括置換.Text = "一括置換"
        '
        'Rdb一括B
        '
        Me.Rdb一括B.AutoSize = True
        Me.Rdb一括B.BackColor = System.Drawing.Color.Transparent
        Me.Rdb一括B.Location = New System.Drawing.Point(318, 2)
        Me.Rdb一括B.Name = "Rdb一括B"
        Me.Rdb一括B.Size = New System.Drawing.Size(131, 16)
        Me.Rdb一括B.TabIndex = 34
        Me.Rdb一括B.Text = "大文字　⇔　小文字"
        Me.Rdb一括B.UseVisualStyleBackColor = False
        '
        'Rdb一括A
        '
        Me.Rdb一括A.AutoSize = True
        Me.Rdb一括A.Checked = True
        Me.Rdb一括A.Location = New System.Drawing.Point(12, 3)
        Me.Rdb一括A.Name = "Rdb一括A"
        Me.Rdb一括A.Size = New System.Drawing.Size(107, 16)
        Me.Rdb一括A.TabIndex = 0
        Me.Rdb一括A.TabStop = True
        Me.Rdb一括A.Text = "全角　⇔　半角"
        Me.Rdb一括A.UseVisualStyleBackColor = True
        '
        'GpbA
        '
        Me.GpbA.Controls.Add(Me.Chk一括文章記号)
        Me.GpbA.Controls.Add(Me.Chk一括スペース)
        Me.GpbA.Controls.Add(Me.Rdb一括全半)
        Me.GpbA.Controls.Add(Me.Chk一括カナ)
        Me.GpbA.Controls.Add(Me.Chk一括数字)
        Me.GpbA.Controls.Add(Me.Chk一括英字)
        Me.GpbA.Controls.Add(Me.Rdb一括半全)
        Me.GpbA.Controls.Add(Me.Chk一括記号)
        Me.GpbA.Location = New System.Drawing.Point(6, 5)
        Me.GpbA.Name = "GpbA"
        Me.GpbA.Size = New System.Drawing.Size(297, 152)
        Me.GpbA.TabIndex = 2
        Me.GpbA.TabStop = False
        '
        'Chk一括文章記号
        '
        Me.Chk一括文章記号.AutoSize = True
        Me.Chk一括文章記号.Enabled = False
        Me.Chk一括文章記号.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括文章記号.Location = New System.Drawing.Point(144, 84)
        Me.Chk一括文章記号.Name = "Chk一括文章記号"
        Me.Chk一括文章記号.Size = New System.Drawing.Size(156, 16)
        Me.Chk一括文章記号.TabIndex = 7
        Me.Chk一括文章記号.Text = "関連記号も置換(｡､｢｣ｰ･)"
        Me.Chk一括文章記号.UseVisualStyleBackColor = True
        '
        'Chk一括スペース
        '
        Me.Chk一括スペース.AutoSize = True
        Me.Chk一括スペース.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括スペース.Location = New System.Drawing.Point(6, 128)
        Me.Chk一括スペース.Name = "Chk一括スペース"
        Me.Chk一括スペース.Size = New System.Drawing.Size(204, 16)
        Me.Chk一括スペース.TabIndex = 6
        Me.Chk一括スペース.Text = "全角スペース　⇔　半角スペース"
        Me.Chk一括スペース.UseVisualStyleBackColor = True
        '
        'Rdb一括全半
        '
        Me.Rdb一括全半.AutoSize = True
        Me.Rdb一括全半.Checked = True
        Me.Rdb一括全半.Location = New System.Drawing.Point(6, 18)
        Me.Rdb一括全半.Name = "Rdb一括全半"
        Me.Rdb一括全半.Size = New System.Drawing.Size(107, 16)
        Me.Rdb一括全半.TabIndex = 1
        Me.Rdb一括全半.TabStop = True
        Me.Rdb一括全半.Text = "全角　→　半角"
        Me.Rdb一括全半.UseVisualStyleBackColor = True
        '
        'Chk一括カナ
        '
        Me.Chk一括カナ.AutoSize = True
        Me.Chk一括カナ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括カナ.Location = New System.Drawing.Point(6, 84)
        Me.Chk一括カナ.Name = "Chk一括カナ"
        Me.Chk一括カナ.Size = New System.Drawing.Size(132, 16)
        Me.Chk一括カナ.TabIndex = 4
        Me.Chk一括カナ.Text = "カタカナ　⇔　ｶﾀｶﾅ"
        Me.Chk一括カナ.UseVisualStyleBackColor = True
        '
        'Chk一括数字
        '
        Me.Chk一括数字.AutoSize = True
        Me.Chk一括数字.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括数字.Location = New System.Drawing.Point(6, 62)
        Me.Chk一括数字.Name = "Chk一括数字"
        Me.Chk一括数字.Size = New System.Drawing.Size(120, 16)
        Me.Chk一括数字.TabIndex = 3
        Me.Chk一括数字.Text = "０～９　⇔　0～9"
        Me.Chk一括数字.UseVisualStyleBackColor = True
        '
        'Chk一括英字
        '
        Me.Chk一括英字.AutoSize = True
        Me.Chk一括英字.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括英字.Location = New System.Drawing.Point(6, 40)
        Me.Chk一括英字.Name = "Chk一括英字"
        Me.Chk一括英字.Size = New System.Drawing.Size(204, 16)
        Me.Chk一括英字.TabIndex = 2
        Me.Chk一括英字.Text = "Ａ～Ｚ、ａ～ｚ　⇔　A～Z、a～z"
        Me.Chk一括英字.UseVisualStyleBackColor = True
        '
        'Rdb一括半全
        '
        Me.Rdb一括半全.AutoSize = True
        Me.Rdb一括半全.Location = New System.Drawing.Point(119, 18)
        Me.Rdb一括半全.Name = "Rdb一括半全"
        Me.Rdb一括半全.Size = New System.Drawing.Size(107, 16)
        Me.Rdb一括半全.TabIndex = 1
        Me.Rdb一括半全.TabStop = True
        Me.Rdb一括半全.Text = "半角　→　全角"
        Me.Rdb一括半全.UseVisualStyleBackColor = True
        '
        'Chk一括記号
        '
        Me.Chk一括記号.AutoSize = True
        Me.Chk一括記号.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk一括記号.Location = New System.Drawing.Point(6, 106)
        Me.Chk一括記号.Name = "Chk一括記号"
        Me.Chk一括記号.Size = New System.Drawing.Size(240, 16)
        Me.Chk一括記号.TabIndex = 5
        Me.Chk一括記号.Text = "記号(+-*/=,./\;:@!""#$%｡､｢｣ｰ･...etc.)"
        Me.Chk一括記号.UseVisualStyleBackColor = True
        '
        'GpbB
        '
        Me.GpbB.Controls.Add(Me.Rdb一括文字先頭)
        Me.GpbB.Controls.Add(Me.Rdb一括小大)
        Me.GpbB.Controls.Add(Me.Rdb一括大小)
        Me.GpbB.Enabled = False
        Me.GpbB.Location = New System.Drawing.Point(312, 5)
        Me.GpbB.Name = "GpbB"
        Me.GpbB.Size = New System.Drawing.Size(148, 85)
        Me.GpbB.TabIndex = 3
        Me.GpbB.TabStop = False
        '
        'Rdb一括文字先頭
        '
        Me.Rdb一括文字先頭.AutoSize = True
        Me.Rdb一括文字先頭.Location = New System.Drawing.Point(6, 62)
        Me.Rdb一括文字先頭.Name = "Rdb一括文字先頭"
        Me.Rdb一括文字先頭.Size = New System.Drawing.Size(143, 16)
        Me.Rdb一括文字先頭.TabIndex = 3
        Me.Rdb一括文字先頭.Text = "単語の先頭のみ大文字"
        Me.Rdb一括文字先頭.UseVisualStyleBackColor = True
        '
        'Rdb一括小大
        '
        Me.Rdb一括小大.AutoSize = True
        Me.Rdb一括小大.Location = New System.Drawing.Point(6, 40)
        Me.Rdb一括小大.Name = "Rdb一括小大"
        Me.Rdb一括小大.Size = New System.Drawing.Size(131, 16)
        Me.Rdb一括小大.TabIndex = 2
        Me.Rdb一括小大.Text = "小文字　→　大文字"
        Me.Rdb一括小大.UseVisualStyleBackColor = True
        '
        'Rdb一括大小
        '
        Me.Rdb一括大小.AutoSize = True
        Me.Rdb一括大小.Checked = True
        Me.Rdb一括大小.Location = New System.Drawing.Point(6, 18)
        Me.Rdb一括大小.Name = "Rdb一括大小"
        Me.Rdb一括大小.Size = New System.Drawing.Size(131, 16)
        Me.Rdb一括大小.TabIndex = 1
        Me.Rdb一括大小.TabStop = True
        Me.Rdb一括大小.Text = "大文字　→　小文字"
        Me.Rdb一括大小.UseVisualStyleBackColor = True
        '
        'Tabパターン置換
        '
        Me.Tabパターン置換.BackColor = System.Drawing.Color.Transparent
        Me.Tabパターン置換.Controls.Add(Me.Dgvパターン)
        Me.Tabパターン置換.Controls.Add(Me.Panel7)
        Me.Tabパターン置換.Location = New System.Drawing.Point(4, 21)
        Me.Tabパターン置換.Name = "Tabパターン置換"
        Me.Tabパターン置換.Padding = New System.Windows.Forms.Padding(1)
        Me.Tabパターン置換.Size = New System.Drawing.Size(480, 171)
        Me.Tabパターン置換.TabIndex = 3
        Me.Tabパターン置換.Text = "パターン置換"
        '
        'Dgvパターン
        '
        Me.Dgvパターン.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.Dgvパターン.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Dgvパターン.ColumnHeadersHeight = 26
        Me.Dgvパターン.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgvパターン.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgvパターン.ImeMode = System.Windows.Forms.ImeMode.Hiragana
        Me.Dgvパターン.Location = New System.Drawing.Point(1, 1)
        Me.Dgvパターン.MultiSelect = False
        Me.Dgvパターン.Name = "Dgvパターン"
        Me.Dgvパターン.RowHeadersWidth = 26
        Me.Dgvパターン.RowTemplate.Height = 21
        Me.Dgvパターン.Size = New System.Drawing.Size(478, 142)
        Me.Dgvパターン.TabIndex = 44
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.BtnUP)
        Me.Panel7.Controls.Add(Me.Lbl注釈2)
        Me.Panel7.Controls.Add(Me.BtnDOWN)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(1, 143)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(478, 27)
        Me.Panel7.TabIndex = 50
        '
        'BtnUP
        '
        Me.BtnUP.BackColor = System.Drawing.SystemColors.Control
        Me.BtnUP.Location = New System.Drawing.Point(0, 3)
        Me.BtnUP.Name = "BtnUP"
        Me.BtnUP.Size = New System.Drawing.Size(100, 23)
        Me.BtnUP.TabIndex = 47
        Me.BtnUP.TabStop = False
        Me.BtnUP.Text = "選択行↑"
        Me.BtnUP.UseVisualStyleBackColor = False
        '
        'Lbl注釈2
        '
        Me.Lbl注釈2.AutoSize = True
        Me.Lbl注釈2.Location = New System.Drawing.Point(209, 8)
        Me.Lbl注釈2.Name = "Lbl注釈2"
        Me.Lbl注釈2.Size = New System.Drawing.Size(119, 12)
        Me.Lbl注釈2.TabIndex = 49
        Me.Lbl注釈2.Text = "(Shift+Enterで改行)"
        '
        'BtnDOWN
        '
        Me.BtnDOWN.BackColor = System.Drawing.SystemColors.Control
        Me.BtnDOWN.Location = New System.Drawing.Point(105, 3)
        Me.BtnDOWN.Name = "BtnDOWN"
        Me.BtnDOWN.Size = New System.Drawing.Size(100, 23)
        Me.BtnDOWN.TabIndex = 48
        Me.BtnDOWN.TabStop = False
        Me.BtnDOWN.Text = "選択行↓"
        Me.BtnDOWN.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btn設定)
        Me.Panel1.Controls.Add(Me.Btn置換実行)
        Me.Panel1.Controls.Add(Me.Btn件数チェック)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(488, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(108, 196)
        Me.Panel1.TabIndex = 39
        Me.Panel1.TabStop = True
        '
        'Btn設定
        '
        Me.Btn設定.BackColor = System.Drawing.SystemColors.Control
        Me.Btn設定.Location = New System.Drawing.Point(4, 19)
        Me.Btn設定.Name = "Btn設定"
        Me.Btn設定.Size = New System.Drawing.Size(100, 23)
        Me.Btn設定.TabIndex = 33
        Me.Btn設定.TabStop = False
        Me.Btn設定.Text = "オプション"
        Me.Btn設定.UseVisualStyleBackColor = False
        '
        'Btn置換実行
        '
        Me.Btn置換実行.BackColor = System.Drawing.SystemColors.Control
        Me.Btn置換実行.Location = New System.Drawing.Point(4, 77)
        Me.Btn置換実行.Name = "Btn置換実行"
        Me.Btn置換実行.Size = New System.Drawing.Size(100, 23)
        Me.Btn置換実行.TabIndex = 3
        Me.Btn置換実行.Text = "置換"
        Me.Btn置換実行.UseVisualStyleBackColor = False
        '
        'Btn件数チェック
        '
        Me.Btn件数チェック.BackColor = System.Drawing.SystemColors.Control
        Me.Btn件数チェック.Location = New System.Drawing.Point(4, 48)
        Me.Btn件数チェック.Name = "Btn件数チェック"
        Me.Btn件数チェック.Size = New System.Drawing.Size(100, 23)
        Me.Btn件数チェック.TabIndex = 2
        Me.Btn件数チェック.Text = "検索"
        Me.Btn件数チェック.UseVisualStyleBackColor = False
        '
        'SpcLeft
        '
        Me.SpcLeft.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpcLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpcLeft.Location = New System.Drawing.Point(0, 0)
        Me.SpcLeft.Margin = New System.Windows.Forms.Padding(0)
        Me.SpcLeft.Name = "SpcLeft"
        Me.SpcLeft.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpcLeft.Panel1
        '
        Me.SpcLeft.Panel1.Controls.Add(Me.TabMAIN)
        Me.SpcLeft.Panel1.Controls.Add(Me.Panel1)
        Me.SpcLeft.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.SpcLeft.Panel1MinSize = 200
        '
        'SpcLeft.Panel2
        '
        Me.SpcLeft.Panel2.Controls.Add(Me.Lsv対象)
        Me.SpcLeft.Panel2.Controls.Add(Me.Panel2)
        Me.SpcLeft.Size = New System.Drawing.Size(600, 520)
        Me.SpcLeft.SplitterDistance = 200
        Me.SpcLeft.TabIndex = 40
        Me.SpcLeft.TabStop = False
        '
        'SpcRight
        '
        Me.SpcRight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpcRight.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpcRight.Location = New System.Drawing.Point(0, 0)
        Me.SpcRight.Margin = New System.Windows.Forms.Padding(0)
        Me.SpcRight.Name = "SpcRight"
        Me.SpcRight.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SpcRight.Panel1
        '
        Me.SpcRight.Panel1.Controls.Add(Me.Lsv検索対象一覧)
        Me.SpcRight.Panel1.Controls.Add(Me.Panel8)
        Me.SpcRight.Panel1MinSize = 42
        '
        'SpcRight.Panel2
        '
        Me.SpcRight.Panel2.Controls.Add(Me.Rxtプレビュー)
        Me.SpcRight.Panel2.Controls.Add(Me.Rxtダミー)
        Me.SpcRight.Panel2.Controls.Add(Me.Pnl候補)
        Me.SpcRight.Panel2.Controls.Add(Me.Txtフルパス)
        Me.SpcRight.Size = New System.Drawing.Size(412, 520)
        Me.SpcRight.SplitterDistance = 200
        Me.SpcRight.TabIndex = 0
        Me.SpcRight.TabStop = False
        '
        'Lsv検索対象一覧
        '
        Me.Lsv検索対象一覧.AllowDrop = True
        Me.Lsv検索対象一覧.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11})
        Me.Lsv検索対象一覧.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lsv検索対象一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lsv検索対象一覧.HideSelection = False
        Me.Lsv検索対象一覧.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.Lsv検索対象一覧.Location = New System.Drawing.Point(0, 30)
        Me.Lsv検索対象一覧.MultiSelect = False
        Me.Lsv検索対象一覧.Name = "Lsv検索対象一覧"
        Me.Lsv検索対象一覧.Size = New System.Drawing.Size(408, 166)
        Me.Lsv検索対象一覧.TabIndex = 5
        Me.Lsv検索対象一覧.UseCompatibleStateImageBehavior = False
        Me.Lsv検索対象一覧.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "名前"
        Me.ColumnHeader5.Width = 169
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "行"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader6.Width = 50
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "列(ﾊﾞｲﾄ)"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 63
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "ﾊﾞｲﾄ"
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader8.Width = 63
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "列(文字)"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 63
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "文字"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader10.Width = 63
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "該当行"
        Me.ColumnHeader11.Width = 250
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Chkダブルクォーテーション)
        Me.Panel8.Controls.Add(Me.Rdbカンマ区切り)
        Me.Panel8.Controls.Add(Me.Rdbタブ区切り)
        Me.Panel8.Controls.Add(Me.Chk該当行のみ)
        Me.Panel8.Controls.Add(Me.Chk同一行出力)
        Me.Panel8.Controls.Add(Me.Btnテキスト出力)
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel8.Location = New System.Drawing.Point(0, 0)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(408, 30)
        Me.Panel8.TabIndex = 14
        '
        'Chkダブルクォーテーション
        '
        Me.Chkダブルクォーテーション.AutoSize = True
        Me.Chkダブルクォーテーション.Checked = True
        Me.Chkダブルクォーテーション.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chkダブルクォーテーション.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chkダブルクォーテーション.Location = New System.Drawing.Point(292, 7)
        Me.Chkダブルクォーテーション.Name = "Chkダブルクォーテーション"
        Me.Chkダブルクォーテーション.Size = New System.Drawing.Size(102, 16)
        Me.Chkダブルクォーテーション.TabIndex = 27
        Me.Chkダブルクォーテーション.TabStop = False
        Me.Chkダブルクォーテーション.Text = "「""」でくくる"
        Me.Chkダブルクォーテーション.UseVisualStyleBackColor = True
        '
        'Rdbカンマ区切り
        '
        Me.Rdbカンマ区切り.AutoSize = True
        Me.Rdbカンマ区切り.Checked = True
        Me.Rdbカンマ区切り.Location = New System.Drawing.Point(398, 7)
        Me.Rdbカンマ区切り.Name = "Rdbカンマ区切り"
        Me.Rdbカンマ区切り.Size = New System.Drawing.Size(95, 16)
        Me.Rdbカンマ区切り.TabIndex = 26
        Me.Rdbカンマ区切り.TabStop = True
        Me.Rdbカンマ区切り.Text = "カンマ区切り"
        Me.Rdbカンマ区切り.UseVisualStyleBackColor = True
        '
        'Rdbタブ区切り
        '
        Me.Rdbタブ区切り.AutoSize = True
        Me.Rdbタブ区切り.Location = New System.Drawing.Point(499, 7)
        Me.Rdbタブ区切り.Name = "Rdbタブ区切り"
        Me.Rdbタブ区切り.Size = New System.Drawing.Size(83, 16)
        Me.Rdbタブ区切り.TabIndex = 25
        Me.Rdbタブ区切り.Text = "タブ区切り"
        Me.Rdbタブ区切り.UseVisualStyleBackColor = True
        '
        'Chk該当行のみ
        '
        Me.Chk該当行のみ.AutoSize = True
        Me.Chk該当行のみ.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk該当行のみ.Location = New System.Drawing.Point(203, 7)
        Me.Chk該当行のみ.Name = "Chk該当行のみ"
        Me.Chk該当行のみ.Size = New System.Drawing.Size(84, 16)
        Me.Chk該当行のみ.TabIndex = 24
        Me.Chk該当行のみ.TabStop = False
        Me.Chk該当行のみ.Text = "該当行のみ"
        Me.Chk該当行のみ.UseVisualStyleBackColor = True
        '
        'Chk同一行出力
        '
        Me.Chk同一行出力.AutoSize = True
        Me.Chk同一行出力.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk同一行出力.Location = New System.Drawing.Point(113, 7)
        Me.Chk同一行出力.Name = "Chk同一行出力"
        Me.Chk同一行出力.Size = New System.Drawing.Size(84, 16)
        Me.Chk同一行出力.TabIndex = 23
        Me.Chk同一行出力.TabStop = False
        Me.Chk同一行出力.Text = "同一行出力"
        Me.Chk同一行出力.UseVisualStyleBackColor = True
        '
        'Btnテキスト出力
        '
        Me.Btnテキスト出力.BackColor = System.Drawing.SystemColors.Control
        Me.Btnテキスト出力.Enabled = False
        Me.Btnテキスト出力.Location = New System.Drawing.Point(7, 3)
        Me.Btnテキスト出力.Name = "Btnテキスト出力"
        Me.Btnテキスト出力.Size = New System.Drawing.Size(100, 23)
        Me.Btnテキスト出力.TabIndex = 0
        Me.Btnテキスト出力.TabStop = False
        Me.Btnテキスト出力.Text = "テキスト出力"
        Me.Btnテキスト出力.UseVisualStyleBackColor = False
        '
        'Rxtプレビュー
        '
        Me.Rxtプレビュー.BackColor = System.Drawing.SystemColors.Window
        Me.Rxtプレビュー.DetectUrls = False
        Me.Rxtプレビュー.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxtプレビュー.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Rxtプレビュー.HideSelection = False
        Me.Rxtプレビュー.Location = New System.Drawing.Point(0, 49)
        Me.Rxtプレビュー.MaxLength = 0
        Me.Rxtプレビュー.Name = "Rxtプレビュー"
        Me.Rxtプレビュー.ReadOnly = True
        Me.Rxtプレビュー.Size = New System.Drawing.Size(408, 263)
        Me.Rxtプレビュー.TabIndex = 6
        Me.Rxtプレビュー.Text = ""
        Me.Rxtプレビュー.WordWrap = False
        '
        'Rxtダミー
        '
        Me.Rxtダミー.BackColor = System.Drawing.SystemColors.Window
        Me.Rxtダミー.DetectUrls = False
        Me.Rxtダミー.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxtダミー.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Rxtダミー.HideSelection = False
        Me.Rxtダミー.Location = New System.Drawing.Point(0, 49)
        Me.Rxtダミー.MaxLength = 0
        Me.Rxtダミー.Name = "Rxtダミー"
        Me.Rxtダミー.ReadOnly = True
        Me.Rxtダミー.Size = New System.Drawing.Size(408, 263)
        Me.Rxtダミー.TabIndex = 999
        Me.Rxtダミー.TabStop = False
        Me.Rxtダミー.Text = ""
        Me.Rxtダミー.WordWrap = False
        '
        'Pnl候補
        '
        Me.Pnl候補.Controls.Add(Me.Btn候補次)
        Me.Pnl候補.Controls.Add(Me.Btn候補前)
        Me.Pnl候補.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnl候補.Location = New System.Drawing.Point(0, 19)
        Me.Pnl候補.Name = "Pnl候補"
        Me.Pnl候補.Size = New System.Drawing.Size(408, 30)
        Me.Pnl候補.TabIndex = 11
        '
        'Btn候補次
        '
        Me.Btn候補次.BackColor = System.Drawing.SystemColors.Control
        Me.Btn候補次.Enabled = False
        Me.Btn候補次.Location = New System.Drawing.Point(113, 3)
        Me.Btn候補次.Name = "Btn候補次"
        Me.Btn候補次.Size = New System.Drawing.Size(100, 23)
        Me.Btn候補次.TabIndex = 1
        Me.Btn候補次.TabStop = False
        Me.Btn候補次.Text = "次候補(&N)"
        Me.Btn候補次.UseVisualStyleBackColor = False
        '
        'Btn候補前
        '
        Me.Btn候補前.BackColor = System.Drawing.SystemColors.Control
        Me.Btn候補前.Enabled = False
        Me.Btn候補前.Location = New System.Drawing.Point(7, 3)
        Me.Btn候補前.Name = "Btn候補前"
        Me.Btn候補前.Size = New System.Drawing.Size(100, 23)
        Me.Btn候補前.TabIndex = 0
        Me.Btn候補前.TabStop = False
        Me.Btn候補前.Text = "前候補(&B)"
        Me.Btn候補前.UseVisualStyleBackColor = False
        '
        'Txtフルパス
        '
        Me.Txtフルパス.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txtフルパス.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txtフルパス.Location = New System.Drawing.Point(0, 0)
        Me.Txtフルパス.Name = "Txtフルパス"
        Me.Txtフルパス.ReadOnly = True
        Me.Txtフルパス.Size = New System.Drawing.Size(408, 19)
        Me.Txtフルパス.TabIndex = 12
        Me.Txtフルパス.TabStop = False
        '
        'dsTex
        '
        Me.dsTex.DataSetName = "dsTex"
        Me.dsTex.Tables.AddRange(New System.Data.DataTable() {Me.DataTable1, Me.DataTable2, Me.DataTable3, Me.DataTable4})
        '
        'DataTable1
        '
        Me.DataTable1.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn9})
        Me.DataTable1.TableName = "DtFile"
        '
        'DataColumn1
        '
        Me.DataColumn1.ColumnName = "有効"
        Me.DataColumn1.DataType = GetType(Boolean)
        '
        'DataColumn2
        '
        Me.DataColumn2.ColumnName = "名前"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "件数"
        Me.DataColumn3.ColumnName = "件数"
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "サイズ"
        Me.DataColumn4.ColumnName = "サイズ"
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "更新日時"
        Me.DataColumn5.ColumnName = "更新日時"
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "フルパス"
        Me.DataColumn9.ColumnName = "フルパス"
        '
        'DataTable2
        '
        Me.DataTable2.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn6})
        Me.DataTable2.TableName = "DtEx"
        '
        'DataColumn6
        '
        Me.DataColumn6.ColumnName = "拡張子"
        '
        'DataTable3
        '
        Me.DataTable3.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn7})
        Me.DataTable3.TableName = "DtHT"
        '
        'DataColumn7
        '
        Me.DataColumn7.ColumnName = "履歴対象"
        '
        'DataTable4
        '
        Me.DataTable4.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn8})
        Me.DataTable4.TableName = "DtHD"
        '
        'DataColumn8
        '
        Me.DataColumn8.ColumnName = "履歴置換"
        '
        'Pnlオプション
        '
        Me.Pnlオプション.Controls.Add(Me.ChkBOM)
        Me.Pnlオプション.Controls.Add(Me.Chk検索結果一覧)
        Me.Pnlオプション.Controls.Add(Me.Label7)
        Me.Pnlオプション.Controls.Add(Me.Label6)
        Me.Pnlオプション.Controls.Add(Me.Label4)
        Me.Pnlオプション.Controls.Add(Me.Label3)
        Me.Pnlオプション.Controls.Add(Me.Cmb書込改行コード)
        Me.Pnlオプション.Controls.Add(Me.Cmb書込エンコード)
        Me.Pnlオプション.Controls.Add(Me.Cmb読込エンコード)
        Me.Pnlオプション.Controls.Add(Me.Chk置換確認)
        Me.Pnlオプション.Controls.Add(Me.Chk大小区別)
        Me.Pnlオプション.Controls.Add(Me.Label5)
        Me.Pnlオプション.Controls.Add(Me.Chk置換対象)
        Me.Pnlオプション.Controls.Add(Me.TxtMAX強調)
        Me.Pnlオプション.Controls.Add(Me.Chk対象強調)
        Me.Pnlオプション.Controls.Add(Me.Chk正規表現)
        Me.Pnlオプション.Location = New System.Drawing.Point(343, 340)
        Me.Pnlオプション.Name = "Pnlオプション"
        Me.Pnlオプション.Size = New System.Drawing.Size(490, 176)
        Me.Pnlオプション.TabIndex = 39
        Me.Pnlオプション.Visible = False
        '
        'ChkBOM
        '
        Me.ChkBOM.AutoSize = True
        Me.ChkBOM.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChkBOM.Location = New System.Drawing.Point(317, 102)
        Me.ChkBOM.Name = "ChkBOM"
        Me.ChkBOM.Size = New System.Drawing.Size(78, 16)
        Me.ChkBOM.TabIndex = 44
        Me.ChkBOM.TabStop = False
        Me.ChkBOM.Text = "BOMを削除"
        Me.ChkBOM.UseVisualStyleBackColor = True
        Me.ChkBOM.Visible = False
        '
        'Chk検索結果一覧
        '
        Me.Chk検索結果一覧.AutoSize = True
        Me.Chk検索結果一覧.Checked = True
        Me.Chk検索結果一覧.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk検索結果一覧.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk検索結果一覧.Location = New System.Drawing.Point(7, 146)
        Me.Chk検索結果一覧.Name = "Chk検索結果一覧"
        Me.Chk検索結果一覧.Size = New System.Drawing.Size(96, 16)
        Me.Chk検索結果一覧.TabIndex = 43
        Me.Chk検索結果一覧.TabStop = False
        Me.Chk検索結果一覧.Text = "検索結果一覧"
        Me.Chk検索結果一覧.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(490, 20)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "オプション"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(225, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 12)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "書込改行コード"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(225, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "書込エンコード"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(225, 37)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 39
        Me.Label3.Text = "読込エンコード"
        '
        'Cmb書込改行コード
        '
        Me.Cmb書込改行コード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb書込改行コード.DropDownWidth = 200
        Me.Cmb書込改行コード.Items.AddRange(New Object() {"CR+LF", "CR", "LF"})
        Me.Cmb書込改行コード.Location = New System.Drawing.Point(317, 78)
        Me.Cmb書込改行コード.MaxDropDownItems = 10
        Me.Cmb書込改行コード.Name = "Cmb書込改行コード"
        Me.Cmb書込改行コード.Size = New System.Drawing.Size(165, 20)
        Me.Cmb書込改行コード.TabIndex = 38
        Me.Cmb書込改行コード.TabStop = False
        '
        'Cmb書込エンコード
        '
        Me.Cmb書込エンコード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb書込エンコード.DropDownWidth = 200
        Me.Cmb書込エンコード.Location = New System.Drawing.Point(317, 56)
        Me.Cmb書込エンコード.MaxDropDownItems = 10
        Me.Cmb書込エンコード.Name = "Cmb書込エンコード"
        Me.Cmb書込エンコード.Size = New System.Drawing.Size(165, 20)
        Me.Cmb書込エンコード.TabIndex = 37
        Me.Cmb書込エンコード.TabStop = False
        '
        'Cmb読込エンコード
        '
        Me.Cmb読込エンコード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb読込エンコード.DropDownWidth = 200
        Me.Cmb読込エンコード.Location = New System.Drawing.Point(317, 34)
        Me.Cmb読込エンコード.MaxDropDownItems = 10
        Me.Cmb読込エンコード.Name = "Cmb読込エンコード"
        Me.Cmb読込エンコード.Size = New System.Drawing.Size(165, 20)
        Me.Cmb読込エンコード.TabIndex = 36
        Me.Cmb読込エンコード.TabStop = False
        '
        'Chk置換確認
        '
        Me.Chk置換確認.AutoSize = True
        Me.Chk置換確認.Checked = True
        Me.Chk置換確認.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk置換確認.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk置換確認.Location = New System.Drawing.Point(7, 36)
        Me.Chk置換確認.Name = "Chk置換確認"
        Me.Chk置換確認.Size = New System.Drawing.Size(108, 16)
        Me.Chk置換確認.TabIndex = 22
        Me.Chk置換確認.TabStop = False
        Me.Chk置換確認.Text = "置換箇所を確認"
        Me.Chk置換確認.UseVisualStyleBackColor = True
        '
        'Chk大小区別
        '
        Me.Chk大小区別.AutoSize = True
        Me.Chk大小区別.Checked = True
        Me.Chk大小区別.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk大小区別.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk大小区別.Location = New System.Drawing.Point(7, 80)
        Me.Chk大小区別.Name = "Chk大小区別"
        Me.Chk大小区別.Size = New System.Drawing.Size(156, 16)
        Me.Chk大小区別.TabIndex = 21
        Me.Chk大小区別.TabStop = False
        Me.Chk大小区別.Text = "英大文字と小文字を区別"
        Me.Chk大小区別.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(269, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(149, 12)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "件以上はハイライトしない"
        '
        'Chk置換対象
        '
        Me.Chk置換対象.AutoSize = True
        Me.Chk置換対象.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk置換対象.Location = New System.Drawing.Point(7, 58)
        Me.Chk置換対象.Name = "Chk置換対象"
        Me.Chk置換対象.Size = New System.Drawing.Size(216, 16)
        Me.Chk置換対象.TabIndex = 23
        Me.Chk置換対象.TabStop = False
        Me.Chk置換対象.Text = "置換対象がなくてもファイルを更新"
        Me.Chk置換対象.UseVisualStyleBackColor = True
        '
        'TxtMAX強調
        '
        Me.TxtMAX強調.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TxtMAX強調.Enabled = False
        Me.TxtMAX強調.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.TxtMAX強調.Location = New System.Drawing.Point(227, 121)
        Me.TxtMAX強調.MaxLength = 4
        Me.TxtMAX強調.Name = "TxtMAX強調"
        Me.TxtMAX強調.Size = New System.Drawing.Size(36, 19)
        Me.TxtMAX強調.TabIndex = 34
        Me.TxtMAX強調.TabStop = False
        Me.TxtMAX強調.Text = "0"
        Me.TxtMAX強調.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtMAX強調.WordWrap = False
        '
        'Chk対象強調
        '
        Me.Chk対象強調.AutoSize = True
        Me.Chk対象強調.Checked = True
        Me.Chk対象強調.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Chk対象強調.Enabled = False
        Me.Chk対象強調.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk対象強調.Location = New System.Drawing.Point(7, 124)
        Me.Chk対象強調.Name = "Chk対象強調"
        Me.Chk対象強調.Size = New System.Drawing.Size(216, 16)
        Me.Chk対象強調.TabIndex = 27
        Me.Chk対象強調.TabStop = False
        Me.Chk対象強調.Text = "対象文字列ハイライト(プレビュー)"
        Me.Chk対象強調.UseVisualStyleBackColor = True
        '
        'Chk正規表現
        '
        Me.Chk正規表現.AutoSize = True
        Me.Chk正規表現.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Chk正規表現.Location = New System.Drawing.Point(7, 102)
        Me.Chk正規表現.Name = "Chk正規表現"
        Me.Chk正規表現.Size = New System.Drawing.Size(72, 16)
        Me.Chk正規表現.TabIndex = 28
        Me.Chk正規表現.TabStop = False
        Me.Chk正規表現.Text = "正規表現"
        Me.Chk正規表現.UseVisualStyleBackColor = True
        '
        'SpcForm
        '
        Me.SpcForm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SpcForm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SpcForm.Location = New System.Drawing.Point(0, 24)
        Me.SpcForm.Margin = New System.Windows.Forms.Padding(0)
        Me.SpcForm.Name = "SpcForm"
        '
        'SpcForm.Panel1
        '
        Me.SpcForm.Panel1.Controls.Add(Me.SpcLeft)
        Me.SpcForm.Panel1MinSize = 600
        '
        'SpcForm.Panel2
        '
        Me.SpcForm.Panel2.Controls.Add(Me.SpcRight)
        Me.SpcForm.Size = New System.Drawing.Size(1016, 520)
        Me.SpcForm.SplitterDistance = 600
        Me.SpcForm.TabIndex = 41
        Me.SpcForm.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "検索結果一覧の出力ファイルを指定してください"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "対象フォルダを選択してください"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Multiselect = True
        Me.OpenFileDialog1.Title = "対象ファイルを選択してください"
        '
        'Frm0000MAIN
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 566)
        Me.Controls.Add(Me.Pnlオプション)
        Me.Controls.Add(Me.SpcForm)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 600)
        Me.Name = "Frm0000MAIN"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TExchange"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabMAIN.ResumeLayout(False)
        Me.Tab文字列置換.ResumeLayout(False)
        Me.SpcMoji.Panel1.ResumeLayout(False)
        Me.SpcMoji.Panel1.PerformLayout()
        Me.SpcMoji.Panel2.ResumeLayout(False)
        Me.SpcMoji.Panel2.PerformLayout()
        Me.SpcMoji.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Tab一括置換.ResumeLayout(False)
        Me.Tab一括置換.PerformLayout()
        Me.GpbA.ResumeLayout(False)
        Me.GpbA.PerformLayout()
        Me.GpbB.ResumeLayout(False)
        Me.GpbB.PerformLayout()
        Me.Tabパターン置換.ResumeLayout(False)
        CType(Me.Dgvパターン, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.SpcLeft.Panel1.ResumeLayout(False)
        Me.SpcLeft.Panel2.ResumeLayout(False)
        Me.SpcLeft.ResumeLayout(False)
        Me.SpcRight.Panel1.ResumeLayout(False)
        Me.SpcRight.Panel2.ResumeLayout(False)
        Me.SpcRight.Panel2.PerformLayout()
        Me.SpcRight.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Pnl候補.ResumeLayout(False)
        CType(Me.dsTex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataTable4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnlオプション.ResumeLayout(False)
        Me.Pnlオプション.PerformLayout()
        Me.SpcForm.Panel1.ResumeLayout(False)
        Me.SpcForm.Panel2.ResumeLayout(False)
        Me.SpcForm.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
