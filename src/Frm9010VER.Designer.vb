<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm9010VER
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
        Me.Lblプログラム名 = New System.Windows.Forms.Label
        Me.Lblバージョン = New System.Windows.Forms.Label
        Me.BtnOK = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Lblプログラム名
        '
        Me.Lblプログラム名.Location = New System.Drawing.Point(12, 12)
        Me.Lblプログラム名.Name = "Lblプログラム名"
        Me.Lblプログラム名.Size = New System.Drawing.Size(270, 22)
        Me.Lblプログラム名.TabIndex = 0
        Me.Lblプログラム名.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lblバージョン
        '
        Me.Lblバージョン.Location = New System.Drawing.Point(12, 38)
        Me.Lblバージョン.Name = "Lblバージョン"
        Me.Lblバージョン.Size = New System.Drawing.Size(270, 22)
        Me.Lblバージョン.TabIndex = 1
        Me.Lblバージョン.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'BtnOK
        '
        Me.BtnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.BtnOK.Location = New System.Drawing.Point(98, 70)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(100, 23)
        Me.BtnOK.TabIndex = 2
        Me.BtnOK.Text = "OK"
        Me.BtnOK.UseVisualStyleBackColor = True
        '
        'Frm9010VER
        '
        Me.AcceptButton = Me.BtnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(294, 105)
        Me.Controls.Add(Me.BtnOK)
        Me.Controls.Add(Me.Lblバージョン)
        Me.Controls.Add(Me.Lblプログラム名)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm9010VER"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Lblプログラム名 As System.Windows.Forms.Label
    Friend WithEvents Lblバージョン As System.Windows.Forms.Label
    Friend WithEvents BtnOK As System.Windows.Forms.Button

End Class
