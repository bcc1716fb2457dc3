<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm0010PREVIEW
    Inherits System.Windows.Forms.Form

    'フォームオーバーライドはフォーム クリーンアップを実行する後に使用されます..
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です.
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm0010PREVIEW))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Btn候補次 = New System.Windows.Forms.Button
        Me.Btn候補前 = New System.Windows.Forms.Button
        Me.Txtフルパス = New System.Windows.Forms.TextBox
        Me.Rxtプレビュー = New System.Windows.Forms.RichTextBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Lblラベル = New System.Windows.Forms.ToolStripStatusLabel
        Me.Rxtダミー = New System.Windows.Forms.RichTextBox
        Me.Panel1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Btn候補次)
        Me.Panel1.Controls.Add(Me.Btn候補前)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(644, 30)
        Me.Panel1.TabIndex = 8
        '
        'Btn候補次
        '
        Me.Btn候補次.Enabled = False
        Me.Btn候補次.Location = New System.Drawing.Point(108, 4)
        Me.Btn候補次.Name = "Btn候補次"
        Me.Btn候補次.Size = New System.Drawing.Size(100, 23)
        Me.Btn候補次.TabIndex = 1
        Me.Btn候補次.Text = "次候補(&T)"
        Me.Btn候補次.UseVisualStyleBackColor = True
        '
        'Btn候補前
        '
        Me.Btn候補前.Enabled = False
        Me.Btn候補前.Location = New System.Drawing.Point(4, 4)
        Me.Btn候補前.Name = "Btn候補前"
        Me.Btn候補前.Size = New System.Drawing.Size(100, 23)
        Me.Btn候補前.TabIndex = 0
        Me.Btn候補前.Text = "前候補(&F)"
        Me.Btn候補前.UseVisualStyleBackColor = True
        '
        'Txtフルパス
        '
        Me.Txtフルパス.Dock = System.Windows.Forms.DockStyle.Top
        Me.Txtフルパス.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txtフルパス.Location = New System.Drawing.Point(0, 0)
        Me.Txtフルパス.Name = "Txtフルパス"
        Me.Txtフルパス.ReadOnly = True
        Me.Txtフルパス.Size = New System.Drawing.Size(644, 19)
        Me.Txtフルパス.TabIndex = 9
        Me.Txtフルパス.TabStop = False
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
        Me.Rxtプレビュー.Size = New System.Drawing.Size(644, 345)
        Me.Rxtプレビュー.TabIndex = 3
        Me.Rxtプレビュー.Text = ""
        Me.Rxtプレビュー.WordWrap = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lblラベル})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 394)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(644, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Lblラベル
        '
        Me.Lblラベル.AutoSize = False
        Me.Lblラベル.Name = "Lblラベル"
        Me.Lblラベル.Size = New System.Drawing.Size(629, 17)
        Me.Lblラベル.Spring = True
        Me.Lblラベル.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Rxtダミー.Size = New System.Drawing.Size(644, 345)
        Me.Rxtダミー.TabIndex = 15
        Me.Rxtダミー.Text = ""
        Me.Rxtダミー.WordWrap = False
        '
        'Frm0010PREVIEW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(644, 416)
        Me.Controls.Add(Me.Rxtプレビュー)
        Me.Controls.Add(Me.Rxtダミー)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Txtフルパス)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(8, 150)
        Me.Name = "Frm0010PREVIEW"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "プレビュー"
        Me.Panel1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Txtフルパス As System.Windows.Forms.TextBox
    Friend WithEvents Rxtプレビュー As System.Windows.Forms.RichTextBox
    Friend WithEvents Btn候補次 As System.Windows.Forms.Button
    Friend WithEvents Btn候補前 As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Lblラベル As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Rxtダミー As RichTextBox
End Class
