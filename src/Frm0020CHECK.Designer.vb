<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm0020CHECK
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm0020CHECK))
        Me.Txtフルパス = New System.Windows.Forms.TextBox()
        Me.Rxt前 = New System.Windows.Forms.RichTextBox()
        Me.Rxt後 = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Rxtダミー後 = New System.Windows.Forms.RichTextBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Rxtダミー前 = New System.Windows.Forms.RichTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Cmb書込エンコード = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Cmb読込エンコード = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Btn候補次 = New System.Windows.Forms.Button()
        Me.Btn候補前 = New System.Windows.Forms.Button()
        Me.Btn置換C = New System.Windows.Forms.Button()
        Me.Btn置換NO = New System.Windows.Forms.Button()
        Me.Btn置換YES = New System.Windows.Forms.Button()
        Me.Btn置換ALL = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Lblラベル前 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Lblラベル後 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Txtフルパス
        '
        Me.Txtフルパス.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txtフルパス.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txtフルパス.Location = New System.Drawing.Point(0, 0)
        Me.Txtフルパス.Name = "Txtフルパス"
        Me.Txtフルパス.ReadOnly = True
        Me.Txtフルパス.Size = New System.Drawing.Size(893, 19)
        Me.Txtフルパス.TabIndex = 9
        Me.Txtフルパス.TabStop = False
        '
        'Rxt前
        '
        Me.Rxt前.BackColor = System.Drawing.SystemColors.Window
        Me.Rxt前.DetectUrls = False
        Me.Rxt前.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxt前.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Rxt前.HideSelection = False
        Me.Rxt前.Location = New System.Drawing.Point(0, 0)
        Me.Rxt前.MaxLength = 0
        Me.Rxt前.Name = "Rxt前"
        Me.Rxt前.ReadOnly = True
        Me.Rxt前.Size = New System.Drawing.Size(440, 349)
        Me.Rxt前.TabIndex = 6
        Me.Rxt前.Text = ""
        Me.Rxt前.WordWrap = False
        '
        'Rxt後
        '
        Me.Rxt後.AcceptsTab = True
        Me.Rxt後.BackColor = System.Drawing.SystemColors.Info
        Me.Rxt後.DetectUrls = False
        Me.Rxt後.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxt後.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Rxt後.HideSelection = False
        Me.Rxt後.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Rxt後.Location = New System.Drawing.Point(0, 0)
        Me.Rxt後.MaxLength = 0
        Me.Rxt後.Name = "Rxt後"
        Me.Rxt後.Size = New System.Drawing.Size(441, 349)
        Me.Rxt後.TabIndex = 7
        Me.Rxt後.Text = ""
        Me.Rxt後.WordWrap = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 73)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(893, 401)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Rxt後)
        Me.Panel5.Controls.Add(Me.Rxtダミー後)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(449, 49)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(441, 349)
        Me.Panel5.TabIndex = 16
        '
        'Rxtダミー後
        '
        Me.Rxtダミー後.AcceptsTab = True
        Me.Rxtダミー後.BackColor = System.Drawing.SystemColors.Info
        Me.Rxtダミー後.DetectUrls = False
        Me.Rxtダミー後.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxtダミー後.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Rxtダミー後.HideSelection = False
        Me.Rxtダミー後.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Rxtダミー後.Location = New System.Drawing.Point(0, 0)
        Me.Rxtダミー後.MaxLength = 0
        Me.Rxtダミー後.Name = "Rxtダミー後"
        Me.Rxtダミー後.Size = New System.Drawing.Size(441, 349)
        Me.Rxtダミー後.TabIndex = 8
        Me.Rxtダミー後.TabStop = False
        Me.Rxtダミー後.Text = ""
        Me.Rxtダミー後.WordWrap = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Rxt前)
        Me.Panel4.Controls.Add(Me.Rxtダミー前)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(3, 49)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(440, 349)
        Me.Panel4.TabIndex = 16
        '
        'Rxtダミー前
        '
        Me.Rxtダミー前.BackColor = System.Drawing.SystemColors.Window
        Me.Rxtダミー前.DetectUrls = False
        Me.Rxtダミー前.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Rxtダミー前.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Rxtダミー前.HideSelection = False
        Me.Rxtダミー前.Location = New System.Drawing.Point(0, 0)
        Me.Rxtダミー前.MaxLength = 0
        Me.Rxtダミー前.Name = "Rxtダミー前"
        Me.Rxtダミー前.ReadOnly = True
        Me.Rxtダミー前.Size = New System.Drawing.Size(440, 349)
        Me.Rxtダミー前.TabIndex = 7
        Me.Rxtダミー前.TabStop = False
        Me.Rxtダミー前.Text = ""
        Me.Rxtダミー前.WordWrap = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 20)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "置換前"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(449, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(441, 20)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "置換後"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Cmb書込エンコード)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(449, 23)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(441, 20)
        Me.Panel3.TabIndex = 25
        '
        'Cmb書込エンコード
        '
        Me.Cmb書込エンコード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb書込エンコード.DropDownWidth = 200
        Me.Cmb書込エンコード.Location = New System.Drawing.Point(0, 0)
        Me.Cmb書込エンコード.MaxDropDownItems = 10
        Me.Cmb書込エンコード.Name = "Cmb書込エンコード"
        Me.Cmb書込エンコード.Size = New System.Drawing.Size(206, 20)
        Me.Cmb書込エンコード.TabIndex = 38
        Me.Cmb書込エンコード.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Cmb読込エンコード)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(440, 20)
        Me.Panel1.TabIndex = 26
        '
        'Cmb読込エンコード
        '
        Me.Cmb読込エンコード.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cmb読込エンコード.DropDownWidth = 200
        Me.Cmb読込エンコード.Location = New System.Drawing.Point(0, 0)
        Me.Cmb読込エンコード.MaxDropDownItems = 10
        Me.Cmb読込エンコード.Name = "Cmb読込エンコード"
        Me.Cmb読込エンコード.Size = New System.Drawing.Size(206, 20)
        Me.Cmb読込エンコード.TabIndex = 37
        Me.Cmb読込エンコード.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Btn候補次)
        Me.Panel2.Controls.Add(Me.Btn候補前)
        Me.Panel2.Controls.Add(Me.Btn置換C)
        Me.Panel2.Controls.Add(Me.Btn置換NO)
        Me.Panel2.Controls.Add(Me.Btn置換YES)
        Me.Panel2.Controls.Add(Me.Btn置換ALL)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 19)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(893, 54)
        Me.Panel2.TabIndex = 13
        '
        'Btn候補次
        '
        Me.Btn候補次.BackColor = System.Drawing.SystemColors.Control
        Me.Btn候補次.Enabled = False
        Me.Btn候補次.Location = New System.Drawing.Point(169, 28)
        Me.Btn候補次.Name = "Btn候補次"
        Me.Btn候補次.Size = New System.Drawing.Size(160, 23)
        Me.Btn候補次.TabIndex = 5
        Me.Btn候補次.Text = "次候補(&T)"
        Me.Btn候補次.UseVisualStyleBackColor = False
        '
        'Btn候補前
        '
        Me.Btn候補前.BackColor = System.Drawing.SystemColors.Control
        Me.Btn候補前.Enabled = False
        Me.Btn候補前.Location = New System.Drawing.Point(4, 28)
        Me.Btn候補前.Name = "Btn候補前"
        Me.Btn候補前.Size = New System.Drawing.Size(160, 23)
        Me.Btn候補前.TabIndex = 4
        Me.Btn候補前.Text = "前候補(&F)"
        Me.Btn候補前.UseVisualStyleBackColor = False
        '
        'Btn置換C
        '
        Me.Btn置換C.BackColor = System.Drawing.SystemColors.Control
        Me.Btn置換C.Location = New System.Drawing.Point(501, 3)
        Me.Btn置換C.Name = "Btn置換C"
        Me.Btn置換C.Size = New System.Drawing.Size(160, 23)
        Me.Btn置換C.TabIndex = 2
        Me.Btn置換C.Text = "以降すべてキャンセル(&C)"
        Me.Btn置換C.UseVisualStyleBackColor = False
        '
        'Btn置換NO
        '
        Me.Btn置換NO.BackColor = System.Drawing.SystemColors.Control
        Me.Btn置換NO.Location = New System.Drawing.Point(335, 3)
        Me.Btn置換NO.Name = "Btn置換NO"
        Me.Btn置換NO.Size = New System.Drawing.Size(160, 23)
        Me.Btn置換NO.TabIndex = 1
        Me.Btn置換NO.Text = "置換せずに次を確認(&N)"
        Me.Btn置換NO.UseVisualStyleBackColor = False
        '
        'Btn置換YES
        '
        Me.Btn置換YES.BackColor = System.Drawing.SystemColors.Control
        Me.Btn置換YES.Location = New System.Drawing.Point(169, 3)
        Me.Btn置換YES.Name = "Btn置換YES"
        Me.Btn置換YES.Size = New System.Drawing.Size(160, 23)
        Me.Btn置換YES.TabIndex = 0
        Me.Btn置換YES.Text = "置換して次を確認(&Y)"
        Me.Btn置換YES.UseVisualStyleBackColor = False
        '
        'Btn置換ALL
        '
        Me.Btn置換ALL.BackColor = System.Drawing.SystemColors.Control
        Me.Btn置換ALL.Location = New System.Drawing.Point(3, 3)
        Me.Btn置換ALL.Name = "Btn置換ALL"
        Me.Btn置換ALL.Size = New System.Drawing.Size(160, 23)
        Me.Btn置換ALL.TabIndex = 3
        Me.Btn置換ALL.Text = "以降すべて置換(&A)"
        Me.Btn置換ALL.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblラベル前, Me.Lblラベル後})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 474)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(893, 22)
        Me.StatusStrip1.TabIndex = 15
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Lblラベル前
        '
        Me.Lblラベル前.AutoSize = False
        Me.Lblラベル前.Name = "Lblラベル前"
        Me.Lblラベル前.Size = New System.Drawing.Size(500, 17)
        Me.Lblラベル前.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lblラベル後
        '
        Me.Lblラベル後.AutoSize = False
        Me.Lblラベル後.Name = "Lblラベル後"
        Me.Lblラベル後.Size = New System.Drawing.Size(378, 17)
        Me.Lblラベル後.Spring = True
        '
        'Frm0020CHECK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(893, 496)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Txtフルパス)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(670, 150)
        Me.Name = "Frm0020CHECK"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "置換確認"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Txtフルパス As System.Windows.Forms.TextBox
    Friend WithEvents Rxt前 As System.Windows.Forms.RichTextBox
    Friend WithEvents Rxt後 As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Btn置換NO As System.Windows.Forms.Button
    Friend WithEvents Btn置換YES As System.Windows.Forms.Button
    Friend WithEvents Btn置換ALL As System.Windows.Forms.Button
    Friend WithEvents Btn置換C As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btn候補次 As System.Windows.Forms.Button
    Friend WithEvents Btn候補前 As System.Windows.Forms.Button
    Friend WithEvents Cmb読込エンコード As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb書込エンコード As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Lblラベル前 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Lblラベル後 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Rxtダミー前 As System.Windows.Forms.RichTextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Rxtダミー後 As System.Windows.Forms.RichTextBox

End Class
