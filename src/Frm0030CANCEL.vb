Public Class Frm0030CANCEL

    ''' <summary>
    ''' Stays 0 until the cancel button is clicked, and this class never sets it back, so a reused
    ''' instance still reads as cancelled.
    ''' </summary>
    Public Pshrキャンセル As Int16 = 0

    ''----------------------------------------------------------------------------''
    ''   機能：キャンセルボタンクリック時に呼ばれる
    ''   引数：ByVal sender As System.Object, ByVal e As System.EventArgs
    ''   備考：無し
    ''----------------------------------------------------------------------------''
    Private Sub Btnキャンセル_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnキャンセル.Click

        ' True converts to Int16 as -1, not 1, so the running job should test for nonzero.
        Pshrキャンセル = True

    End Sub

    ''----------------------------------------------------------------------------''
    ''   機能：フォームロード時に呼ばれる
    ''   引数：ByVal sender As System.Object, ByVal e As System.EventArgs
    ''   備考：無し
    ''----------------------------------------------------------------------------''
    Private Sub Frm0030CANCEL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        'リフレッシュ
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)

    End Sub

End Class
