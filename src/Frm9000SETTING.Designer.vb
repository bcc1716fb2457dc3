<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm9000SETTING
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabSETTING = New System.Windows.Forms.TabControl
        Me.Tabプレビュー = New System.Windows.Forms.TabPage
        Me.Label1 = New System.Windows.Forms.Label
        Me.Btn拡張子追加 = New System.Windows.Forms.Button
        Me.Txt拡張子 = New System.Windows.Forms.TextBox
        Me.Lsb拡張子 = New System.Windows.Forms.ListBox
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Lbl置換5 = New System.Windows.Forms.Label
        Me.Lbl置換4 = New System.Windows.Forms.Label
        Me.Lbl対象5 = New System.Windows.Forms.Label
        Me.Lbl対象4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Lbl置換3 = New System.Windows.Forms.Label
        Me.Lbl置換2 = New System.Windows.Forms.Label
        Me.Lbl置換1 = New System.Windows.Forms.Label
        Me.Lbl対象3 = New System.Windows.Forms.Label
        Me.Lbl対象2 = New System.Windows.Forms.Label
        Me.Lbl対象1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Txt自動削除日 = New System.Windows.Forms.TextBox
        Me.Chk自動削除 = New System.Windows.Forms.CheckBox
        Me.Btnフォルダ参照 = New System.Windows.Forms.Button
        Me.Txtバックアップフォルダ = New System.Windows.Forms.TextBox
        Me.Rdbバックアップ3 = New System.Windows.Forms.RadioButton
        Me.Rdbバックアップ2 = New System.Windows.Forms.RadioButton
        Me.Rdbバックアップ1 = New System.Windows.Forms.RadioButton
        Me.Rdbバックアップ0 = New System.Windows.Forms.RadioButton
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Chk前回対象ファイル = New System.Windows.Forms.CheckBox
        Me.Chk前回タブ = New System.Windows.Forms.CheckBox
        Me.Chk前回フォルダパス = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Btnデフォルト = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.CldColor = New System.Windows.Forms.ColorDialog
        Me.TabSETTING.SuspendLayout()
        Me.Tabプレビュー.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabSETTING
        '
        Me.TabSETTING.Controls.Add(Me.Tabプレビュー)
        Me.TabSETTING.Controls.Add(Me.TabPage1)
        Me.TabSETTING.Controls.Add(Me.TabPage2)
        Me.TabSETTING.Controls.Add(Me.TabPage3)
        Me.TabSETTING.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabSETTING.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TabSETTING.Location = New System.Drawing.Point(0, 0)
        Me.TabSETTING.Name = "TabSETTING"
        Me.TabSETTING.SelectedIndex = 0
        Me.TabSETTING.Size = New System.Drawing.Size(544, 296)
        Me.TabSETTING.TabIndex = 1
        Me.TabSETTING.TabStop = False
        '
        'Tabプレビュー
        '
        Me.Tabプレビュー.Controls.Add(Me.Label1)
        Me.Tabプレビュー.Controls.Add(Me.Btn拡張子追加)
        Me.Tabプレビュー.Controls.Add(Me.Txt拡張子)
        Me.Tabプレビュー.Controls.Add(Me.Lsb拡張子)
        Me.Tabプレビュー.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Tabプレビュー.Location = New System.Drawing.Point(4, 21)
        Me.Tabプレビュー.Name = "Tabプレビュー"
        Me.Tabプレビュー.Padding = New System.Windows.Forms.Padding(3)
        Me.Tabプレビュー.Size = New System.Drawing.Size(536, 271)
        Me.Tabプレビュー.TabIndex = 0
        Me.Tabプレビュー.Text = "プレビュー"
        Me.Tabプレビュー.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 24)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "プレビュー対象拡張子" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(選択して[del]で削除)"
        '
        'Btn拡張子追加
        '
        Me.Btn拡張子追加.Location = New System.Drawing.Point(205, 6)
        Me.Btn拡張子追加.Name = "Btn拡張子追加"
        Me.Btn拡張子追加.Size = New System.Drawing.Size(50, 23)
        Me.Btn拡張子追加.TabIndex = 1
        Me.Btn拡張子追加.Text = "追加"
        Me.Btn拡張子追加.UseVisualStyleBackColor = True
        '
        'Txt拡張子
        '
        Me.Txt拡張子.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Txt拡張子.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt拡張子.Location = New System.Drawing.Point(149, 8)
        Me.Txt拡張子.MaxLength = 0
        Me.Txt拡張子.Name = "Txt拡張子"
        Me.Txt拡張子.Size = New System.Drawing.Size(50, 19)
        Me.Txt拡張子.TabIndex = 0
        Me.Txt拡張子.WordWrap = False
        '
        'Lsb拡張子
        '
        Me.Lsb拡張子.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lsb拡張子.FormattingEnabled = True
        Me.Lsb拡張子.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Lsb拡張子.ItemHeight = 12
        Me.Lsb拡張子.Location = New System.Drawing.Point(149, 35)
        Me.Lsb拡張子.Name = "Lsb拡張子"
        Me.Lsb拡張子.Size = New System.Drawing.Size(106, 196)
        Me.Lsb拡張子.TabIndex = 0
        Me.Lsb拡張子.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Lbl置換5)
        Me.TabPage1.Controls.Add(Me.Lbl置換4)
        Me.TabPage1.Controls.Add(Me.Lbl対象5)
        Me.TabPage1.Controls.Add(Me.Lbl対象4)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Lbl置換3)
        Me.TabPage1.Controls.Add(Me.Lbl置換2)
        Me.TabPage1.Controls.Add(Me.Lbl置換1)
        Me.TabPage1.Controls.Add(Me.Lbl対象3)
        Me.TabPage1.Controls.Add(Me.Lbl対象2)
        Me.TabPage1.Controls.Add(Me.Lbl対象1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(536, 271)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "ハイライト配色"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Lbl置換5
        '
        Me.Lbl置換5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl置換5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl置換5.Location = New System.Drawing.Point(247, 116)
        Me.Lbl置換5.Name = "Lbl置換5"
        Me.Lbl置換5.Size = New System.Drawing.Size(92, 19)
        Me.Lbl置換5.TabIndex = 11
        Me.Lbl置換5.Text = "置換文字列 5"
        Me.Lbl置換5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl置換4
        '
        Me.Lbl置換4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl置換4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl置換4.Location = New System.Drawing.Point(247, 89)
        Me.Lbl置換4.Name = "Lbl置換4"
        Me.Lbl置換4.Size = New System.Drawing.Size(92, 19)
        Me.Lbl置換4.TabIndex = 10
        Me.Lbl置換4.Text = "置換文字列 4"
        Me.Lbl置換4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl対象5
        '
        Me.Lbl対象5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl対象5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl対象5.Location = New System.Drawing.Point(149, 116)
        Me.Lbl対象5.Name = "Lbl対象5"
        Me.Lbl対象5.Size = New System.Drawing.Size(92, 19)
        Me.Lbl対象5.TabIndex = 8
        Me.Lbl対象5.Text = "対象文字列 5"
        Me.Lbl対象5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl対象4
        '
        Me.Lbl対象4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl対象4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl対象4.Location = New System.Drawing.Point(149, 89)
        Me.Lbl対象4.Name = "Lbl対象4"
        Me.Lbl対象4.Size = New System.Drawing.Size(92, 19)
        Me.Lbl対象4.TabIndex = 7
        Me.Lbl対象4.Text = "対象文字列 4"
        Me.Lbl対象4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 24)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "ハイライト配色" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(2以降はパターン置換)"
        '
        'Lbl置換3
        '
        Me.Lbl置換3.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl置換3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl置換3.Location = New System.Drawing.Point(247, 62)
        Me.Lbl置換3.Name = "Lbl置換3"
        Me.Lbl置換3.Size = New System.Drawing.Size(92, 19)
        Me.Lbl置換3.TabIndex = 5
        Me.Lbl置換3.Text = "置換文字列 3"
        Me.Lbl置換3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl置換2
        '
        Me.Lbl置換2.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl置換2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl置換2.Location = New System.Drawing.Point(247, 35)
        Me.Lbl置換2.Name = "Lbl置換2"
        Me.Lbl置換2.Size = New System.Drawing.Size(92, 19)
        Me.Lbl置換2.TabIndex = 4
        Me.Lbl置換2.Text = "置換文字列 2"
        Me.Lbl置換2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl置換1
        '
        Me.Lbl置換1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl置換1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl置換1.Location = New System.Drawing.Point(247, 8)
        Me.Lbl置換1.Name = "Lbl置換1"
        Me.Lbl置換1.Size = New System.Drawing.Size(92, 19)
        Me.Lbl置換1.TabIndex = 3
        Me.Lbl置換1.Text = "置換文字列 1"
        Me.Lbl置換1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl対象3
        '
        Me.Lbl対象3.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(153, Byte), Integer))
        Me.Lbl対象3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl対象3.Location = New System.Drawing.Point(149, 62)
        Me.Lbl対象3.Name = "Lbl対象3"
        Me.Lbl対象3.Size = New System.Drawing.Size(92, 19)
        Me.Lbl対象3.TabIndex = 2
        Me.Lbl対象3.Text = "対象文字列 3"
        Me.Lbl対象3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl対象2
        '
        Me.Lbl対象2.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl対象2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl対象2.Location = New System.Drawing.Point(149, 35)
        Me.Lbl対象2.Name = "Lbl対象2"
        Me.Lbl対象2.Size = New System.Drawing.Size(92, 19)
        Me.Lbl対象2.TabIndex = 1
        Me.Lbl対象2.Text = "対象文字列 2"
        Me.Lbl対象2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl対象1
        '
        Me.Lbl対象1.BackColor = System.Drawing.Color.FromArgb(CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl対象1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl対象1.Location = New System.Drawing.Point(149, 8)
        Me.Lbl対象1.Name = "Lbl対象1"
        Me.Lbl対象1.Size = New System.Drawing.Size(92, 19)
        Me.Lbl対象1.TabIndex = 0
        Me.Lbl対象1.Text = "対象文字列 1"
        Me.Lbl対象1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.Txt自動削除日)
        Me.TabPage2.Controls.Add(Me.Chk自動削除)
        Me.TabPage2.Controls.Add(Me.Btnフォルダ参照)
        Me.TabPage2.Controls.Add(Me.Txtバックアップフォルダ)
        Me.TabPage2.Controls.Add(Me.Rdbバックアップ3)
        Me.TabPage2.Controls.Add(Me.Rdbバックアップ2)
        Me.TabPage2.Controls.Add(Me.Rdbバックアップ1)
        Me.TabPage2.Controls.Add(Me.Rdbバックアップ0)
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(536, 271)
        Me.TabPage2.TabIndex = 2
        Me.TabPage2.Text = "バックアップ"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(22, 141)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(461, 12)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "※プログラム終了時に指定フォルダ内のファイルをファイル名で判定し削除します。"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(376, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(113, 12)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "日以上古いファイル"
        '
        'Txt自動削除日
        '
        Me.Txt自動削除日.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.Txt自動削除日.Enabled = False
        Me.Txt自動削除日.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Txt自動削除日.Location = New System.Drawing.Point(336, 119)
        Me.Txt自動削除日.MaxLength = 4
        Me.Txt自動削除日.Name = "Txt自動削除日"
        Me.Txt自動削除日.Size = New System.Drawing.Size(34, 19)
        Me.Txt自動削除日.TabIndex = 7
        Me.Txt自動削除日.Text = "90"
        Me.Txt自動削除日.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Txt自動削除日.WordWrap = False
        '
        'Chk自動削除
        '
        Me.Chk自動削除.AutoSize = True
        Me.Chk自動削除.Location = New System.Drawing.Point(6, 122)
        Me.Chk自動削除.Name = "Chk自動削除"
        Me.Chk自動削除.Size = New System.Drawing.Size(324, 16)
        Me.Chk自動削除.TabIndex = 6
        Me.Chk自動削除.Text = "バックアップフォルダ内の古いファイルを自動的に削除"
        Me.Chk自動削除.UseVisualStyleBackColor = True
        '
        'Btnフォルダ参照
        '
        Me.Btnフォルダ参照.Location = New System.Drawing.Point(483, 92)
        Me.Btnフォルダ参照.Name = "Btnフォルダ参照"
        Me.Btnフォルダ参照.Size = New System.Drawing.Size(50, 23)
        Me.Btnフォルダ参照.TabIndex = 5
        Me.Btnフォルダ参照.Text = "参照"
        Me.Btnフォルダ参照.UseVisualStyleBackColor = True
        '
        'Txtバックアップフォルダ
        '
        Me.Txtバックアップフォルダ.Location = New System.Drawing.Point(6, 94)
        Me.Txtバックアップフォルダ.Name = "Txtバックアップフォルダ"
        Me.Txtバックアップフォルダ.Size = New System.Drawing.Size(471, 19)
        Me.Txtバックアップフォルダ.TabIndex = 4
        Me.Txtバックアップフォルダ.WordWrap = False
        '
        'Rdbバックアップ3
        '
        Me.Rdbバックアップ3.AutoSize = True
        Me.Rdbバックアップ3.Location = New System.Drawing.Point(6, 72)
        Me.Rdbバックアップ3.Name = "Rdbバックアップ3"
        Me.Rdbバックアップ3.Size = New System.Drawing.Size(107, 16)
        Me.Rdbバックアップ3.TabIndex = 3
        Me.Rdbバックアップ3.Text = "保存場所を指定"
        Me.Rdbバックアップ3.UseVisualStyleBackColor = True
        '
        'Rdbバックアップ2
        '
        Me.Rdbバックアップ2.AutoSize = True
        Me.Rdbバックアップ2.Location = New System.Drawing.Point(6, 50)
        Me.Rdbバックアップ2.Name = "Rdbバックアップ2"
        Me.Rdbバックアップ2.Size = New System.Drawing.Size(143, 16)
        Me.Rdbバックアップ2.TabIndex = 2
        Me.Rdbバックアップ2.Text = "元ファイルと同じ場所"
        Me.Rdbバックアップ2.UseVisualStyleBackColor = True
        '
        'Rdbバックアップ1
        '
        Me.Rdbバックアップ1.AutoSize = True
        Me.Rdbバックアップ1.Location = New System.Drawing.Point(6, 28)
        Me.Rdbバックアップ1.Name = "Rdbバックアップ1"
        Me.Rdbバックアップ1.Size = New System.Drawing.Size(335, 16)
        Me.Rdbバックアップ1.TabIndex = 1
        Me.Rdbバックアップ1.Text = "アプリケーションフォルダ内BackUpフォルダ(デフォルト)"
        Me.Rdbバックアップ1.UseVisualStyleBackColor = True
        '
        'Rdbバックアップ0
        '
        Me.Rdbバックアップ0.AutoSize = True
        Me.Rdbバックアップ0.Checked = True
        Me.Rdbバックアップ0.Location = New System.Drawing.Point(6, 6)
        Me.Rdbバックアップ0.Name = "Rdbバックアップ0"
        Me.Rdbバックアップ0.Size = New System.Drawing.Size(59, 16)
        Me.Rdbバックアップ0.TabIndex = 0
        Me.Rdbバックアップ0.TabStop = True
        Me.Rdbバックアップ0.Text = "しない"
        Me.Rdbバックアップ0.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Chk前回対象ファイル)
        Me.TabPage3.Controls.Add(Me.Chk前回タブ)
        Me.TabPage3.Controls.Add(Me.Chk前回フォルダパス)
        Me.TabPage3.Location = New System.Drawing.Point(4, 21)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(536, 271)
        Me.TabPage3.TabIndex = 3
        Me.TabPage3.Text = "起動"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Chk前回対象ファイル
        '
        Me.Chk前回対象ファイル.AutoSize = True
        Me.Chk前回対象ファイル.Location = New System.Drawing.Point(6, 28)
        Me.Chk前回対象ファイル.Name = "Chk前回対象ファイル"
        Me.Chk前回対象ファイル.Size = New System.Drawing.Size(288, 16)
        Me.Chk前回対象ファイル.TabIndex = 2
        Me.Chk前回対象ファイル.Text = "起動時に前回と同じ処理対象ファイルを表示する"
        Me.Chk前回対象ファイル.UseVisualStyleBackColor = True
        '
        'Chk前回タブ
        '
        Me.Chk前回タブ.AutoSize = True
        Me.Chk前回タブ.Location = New System.Drawing.Point(6, 50)
        Me.Chk前回タブ.Name = "Chk前回タブ"
        Me.Chk前回タブ.Size = New System.Drawing.Size(252, 16)
        Me.Chk前回タブ.TabIndex = 1
        Me.Chk前回タブ.Text = "起動時に前回と同じタブを選択状態にする"
        Me.Chk前回タブ.UseVisualStyleBackColor = True
        '
        'Chk前回フォルダパス
        '
        Me.Chk前回フォルダパス.AutoSize = True
        Me.Chk前回フォルダパス.Location = New System.Drawing.Point(6, 6)
        Me.Chk前回フォルダパス.Name = "Chk前回フォルダパス"
        Me.Chk前回フォルダパス.Size = New System.Drawing.Size(216, 16)
        Me.Chk前回フォルダパス.TabIndex = 0
        Me.Chk前回フォルダパス.Text = "起動時に前回と同じフォルダを開く"
        Me.Chk前回フォルダパス.UseVisualStyleBackColor = True
        Me.Chk前回フォルダパス.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btnデフォルト)
        Me.Panel1.Controls.Add(Me.Cancel_Button)
        Me.Panel1.Controls.Add(Me.OK_Button)
        Me.Panel1.Location = New System.Drawing.Point(4, 260)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(536, 30)
        Me.Panel1.TabIndex = 3
        '
        'Btnデフォルト
        '
        Me.Btnデフォルト.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btnデフォルト.Location = New System.Drawing.Point(220, 6)
        Me.Btnデフォルト.Name = "Btnデフォルト"
        Me.Btnデフォルト.Size = New System.Drawing.Size(100, 21)
        Me.Btnデフォルト.TabIndex = 12
        Me.Btnデフォルト.Text = "デフォルトに戻す"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(432, 6)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(100, 21)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "キャンセル"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(326, 6)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(100, 21)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "登録"
        '
        'Frm9000SETTING
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 296)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabSETTING)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm9000SETTING"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "設定"
        Me.TabSETTING.ResumeLayout(False)
        Me.Tabプレビュー.ResumeLayout(False)
        Me.Tabプレビュー.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabSETTING As System.Windows.Forms.TabControl
    Friend WithEvents Tabプレビュー As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Btn拡張子追加 As System.Windows.Forms.Button
    Friend WithEvents Txt拡張子 As System.Windows.Forms.TextBox
    Friend WithEvents Lsb拡張子 As System.Windows.Forms.ListBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents CldColor As System.Windows.Forms.ColorDialog
    Friend WithEvents Lbl対象1 As System.Windows.Forms.Label
    Friend WithEvents Lbl対象2 As System.Windows.Forms.Label
    Friend WithEvents Lbl置換3 As System.Windows.Forms.Label
    Friend WithEvents Lbl置換2 As System.Windows.Forms.Label
    Friend WithEvents Lbl置換1 As System.Windows.Forms.Label
    Friend WithEvents Lbl対象3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Lbl置換5 As System.Windows.Forms.Label
    Friend WithEvents Lbl置換4 As System.Windows.Forms.Label
    Friend WithEvents Lbl対象5 As System.Windows.Forms.Label
    Friend WithEvents Lbl対象4 As System.Windows.Forms.Label
    Friend WithEvents Btnデフォルト As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Rdbバックアップ3 As System.Windows.Forms.RadioButton
    Friend WithEvents Rdbバックアップ2 As System.Windows.Forms.RadioButton
    Friend WithEvents Rdbバックアップ1 As System.Windows.Forms.RadioButton
    Friend WithEvents Rdbバックアップ0 As System.Windows.Forms.RadioButton
    Friend WithEvents Btnフォルダ参照 As System.Windows.Forms.Button
    Friend WithEvents Txtバックアップフォルダ As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Chk前回タブ As System.Windows.Forms.CheckBox
    Friend WithEvents Chk前回フォルダパス As System.Windows.Forms.CheckBox
    Friend WithEvents Chk前回対象ファイル As System.Windows.Forms.CheckBox
    Friend WithEvents Chk自動削除 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Txt自動削除日 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
