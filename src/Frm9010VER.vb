''' <summary>
''' Fills the version window on load with the program name and the product version.
''' </summary>
Public Class Frm9010VER

    ''----------------------------------------------------------------------------''
    ''   機能：フォームロード時に呼ばれる（プログラム名とバージョンを表示）
    ''   引数：ByVal sender As System.Object, ByVal e As System.EventArgs
    ''   備考：無し
    ''----------------------------------------------------------------------------''
    Private Sub Frm9010VER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Lblプログラム名.Text = PTstrAPPN
        ' Application.ProductVersion comes from the assembly's product version attribute.
        Lblバージョン.Text = "Version " & Application.ProductVersion

    End Sub

End Class
