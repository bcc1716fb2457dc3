<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm0030CANCEL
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm0030CANCEL))
        Me.Lbl件数 = New System.Windows.Forms.Label
        Me.Btnキャンセル = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lbl件数
        '
        Me.Lbl件数.AutoEllipsis = True
        Me.Lbl件数.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl件数.Location = New System.Drawing.Point(0, 0)
        Me.Lbl件数.Name = "Lbl件数"
        Me.Lbl件数.Size = New System.Drawing.Size(294, 22)
        Me.Lbl件数.TabIndex = 0
        Me.Lbl件数.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btnキャンセル
        '
        Me.Btnキャンセル.Location = New System.Drawing.Point(98, 43)
        Me.Btnキャンセル.Name = "Btnキャンセル"
        Me.Btnキャンセル.Size = New System.Drawing.Size(100, 23)
        Me.Btnキャンセル.TabIndex = 0
        Me.Btnキャンセル.Text = "キャンセル"
        Me.Btnキャンセル.UseVisualStyleBackColor = True
        '
        'Frm0030CANCEL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 78)
        Me.ControlBox = False
        Me.Controls.Add(Me.Btnキャンセル)
        Me.Controls.Add(Me.Lbl件数)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.Name = "Frm0030CANCEL"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "処理中"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lbl件数 As System.Windows.Forms.Label
    Friend WithEvents Btnキャンセル As System.Windows.Forms.Button

End Class
