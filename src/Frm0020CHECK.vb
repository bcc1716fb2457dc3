' Shows a before-and-after preview of a text replacement and returns the user's answer through
' DialogResult. The caller fills the public fields before showing the form: the mode in Shr置換区分,
' the texts StrTxt前 and StrTxt後, and the search and replacement options. Shown restores the
' encoding choices and calls S_置換確認_DISP, which fills Rxt前 and Rxt後 with highlighting chosen by
' the mode. In mode 0 the previous and next buttons walk the candidate tables Ptbl候補前 and Ptbl候補後
' through the shared index Pint候補Sel, and PBoo強調中 keeps the SelectionChanged handlers quiet during
' those programmatic selections. Each selection change rewrites a status label with line, column
' and byte positions, and any edit of Rxt後 sets booChgFlg, which switches candidate navigation
' off; changing the read encoding reloads the file and reruns the replacement before redisplaying.
Option Explicit On
Imports System.Data.OleDb


Public Class Frm0020CHECK

    ''' <summary>
    ''' Replacement mode read by Load, S_置換確認_DISP and the read-encoding handler: 0 is the single
    ''' search/replace path with candidate buttons, 1 the bulk conversion path driven by the Boo一括
    ''' flags, 2 the pattern-list path over StrPTs.
    ''' </summary>
    Public Shr置換区分 As Short
    Public Boo置換 As Boolean
    ''' <summary>
    ''' Str処理 and ShrB処理 are passed only to the mode 1 bulk routines S_Rxt一括強調 and S_一括置換.
    ''' </summary>
    Public Str処理 As String
    Public ShrB処理 As Short

    '***
    '***   画面に戻る値
    '***
    Public Boo置換確認 As Boolean
    Public Boo置換対象 As Boolean
    ''' <summary>
    ''' Boo大小区別 and Boo正規表現 go to the mode 0 and mode 2 routines, the Boo一括 flags to the mode 1
    ''' routines.
    ''' </summary>
    Public Boo大小区別 As Boolean
    Public Boo正規表現 As Boolean
    Public Boo一括全半 As Boolean
    Public Boo一括英字 As Boolean
    Public Boo一括数字 As Boolean
    Public Boo一括カナ As Boolean
    Public Boo一括文章記号 As Boolean
    Public Boo一括記号 As Boolean
    Public Boo一括スペース As Boolean
    ''' <summary>
    ''' The read-encoding handler overwrites both texts, reloading StrTxt前 from the file and
    ''' deriving StrTxt後 from it.
    ''' </summary>
    Public StrTxt前 As String
    Public StrTxt後 As String
    ''' <summary>
    ''' Search and replacement strings for mode 0; an empty Str対象 skips S_置換 when the file is
    ''' reloaded.
    ''' </summary>
    Public Str対象 As String
    Public Str置換 As String
    ''' <summary>
    ''' Set to True by each of the four answer buttons just before Close; FormClosing uses it to
    ''' tell a button answer from any other close, which is forced to Cancel.
    ''' </summary>
    Public booClose As Boolean = False
    ''' <summary>
    ''' Which box was last entered: 0 after Rxt前_Enter, 1 after Rxt後_Enter. Only that box's
    ''' SelectionChanged recomputes the candidate index, so the two boxes do not both rewrite
    ''' Pint候補Sel.
    ''' </summary>
    Private ShrRxt As Short = 0
    ''' <summary>
    ''' True once Rxt後 text changes after the display was built; while set, S_候補前_SET and S_候補後_SET
    ''' disable both candidate buttons, because the stored positions belong to the unedited text.
    ''' </summary>
    Private booChgFlg As Boolean = False

    ''' <summary>
    ''' Bit in the rich edit language options that lets the control switch fonts automatically;
    ''' SetRichTextBoxNoAutoFontChange clears it.
    ''' </summary>
    Public Const IMF_DUALFONT As Integer = 128
    Public Const WM_USER As Integer = 1024
    ''' <summary>
    ''' Message numbers are offsets from WM_USER: 1024 + 120 = 1144 sets the language options and
    ''' 1024 + 121 = 1145 reads them.
    ''' </summary>
    Public Const EM_SETLANGOPTIONS As Integer = WM_USER + 120
    Public Const EM_GETLANGOPTIONS As Integer = WM_USER + 121

    ''' <summary>
    ''' Win32 SendMessage through its ANSI entry point, used here only with the two language-option
    ''' messages, where wParam and lParam are plain integers.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("User32.dll", EntryPoint:="SendMessageA")> _
    Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    End Function

    '-------------------------------------------------------------------------------
    '   関数          :   SetRichTextBoxNoAutoFontChange
    '   処理説明      :   適用するフォントの自動切り替えを元に戻す
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Public Sub SetRichTextBoxNoAutoFontChange(ByVal RichTextBoxCtrl As RichTextBox)
        ' Reads the current option bits, clears only IMF_DUALFONT and writes the rest back, so
        ' other options are kept; for example a value of 129 (128 + 1) becomes 1.
        Dim lOpt As Int32

        '現在の設定を取得
        lOpt = SendMessage(RichTextBoxCtrl.Handle, EM_GETLANGOPTIONS, 0, 0)

        'フォント自動切り替えオプションを除去
        lOpt = lOpt And Not IMF_DUALFONT
        '新しい設定を適用
        SendMessage(RichTextBoxCtrl.Handle, EM_SETLANGOPTIONS, 0, lOpt)

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   S_置換確認_DISP
    '   処理説明      :   置換後値を求める
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub S_置換確認_DISP()
        ' The boxes stay hidden while they are filled and highlighted; the Finally block shows
        ' them again and makes the second S_二重実行防止 call even when highlighting throws.
        With Me

            Try
                Rxt前.Hide()
                Rxt後.Hide()
                ' Paired with the call using 1 in Finally; keep both so the pair stays balanced on
                ' every path.
                S_二重実行防止(Me, 0, False)
                .Rxt前.Clear()
                .Rxt後.Clear()

                ' Each mode calls its highlighting routine twice, True for the before box and
                ' False for the after box, focusing each box first; a mode outside 0 to 2 leaves
                ' both boxes empty.
                Select Case Shr置換区分
                    Case 0
                        .Rxt前.Focus()
                        S_Rxt強調(Me, True, .Rxt前, Boo大小区別, Boo正規表現, StrTxt前, StrTxt後, Str対象, Str置換, Txtフルパス.Text, Nothing, False, False, 0, True, 0)
                        .Rxt後.Focus()
                        S_Rxt強調(Me, False, .Rxt後, Boo大小区別, Boo正規表現, StrTxt前, StrTxt後, Str対象, Str置換, Txtフルパス.Text, Nothing, False, False, 0, True, 0)
                    Case 1
                        .Rxt前.Focus()
                        S_Rxt一括強調(Me, True, .Rxt前, StrTxt前, StrTxt後, Str処理, Boo一括全半, Boo一括英字, Boo一括数字, Boo一括カナ, Boo一括文章記号, Boo一括記号, Boo一括スペース, ShrB処理)
                        .Rxt後.Focus()
                        S_Rxt一括強調(Me, False, .Rxt後, StrTxt前, StrTxt後, Str処理, Boo一括全半, Boo一括英字, Boo一括数字, Boo一括カナ, Boo一括文章記号, Boo一括記号, Boo一括スペース, ShrB処理)
                    Case 2
                        .Rxt前.Focus()
                        S_Rxtパターン強調(Me, True, .Rxt前, Boo大小区別, Boo正規表現, StrTxt前, StrTxt後)
                        .Rxt後.Focus()
                        S_Rxtパターン強調(Me, False, .Rxt後, Boo大小区別, Boo正規表現, StrTxt前, StrTxt後)
                End Select
                ' Filling Rxt後 raises TextChanged, which sets booChgFlg; it is cleared only after
                ' all filling so the candidate buttons stay usable.
                booChgFlg = False
                ' Computes Pint候補Sel from the before box's caret and sets the enabled state of
                ' both candidate buttons.
                S_候補前_SET()
                .Btn置換YES.Focus()

                Dim int選択位置 As Integer
                int選択位置 = Rxt前.SelectionStart
                Dim int行頭位置 As Integer = Rxt前.GetFirstCharIndexOfCurrentLine()
                Lblラベル前.Text = _
                      (Rxt前.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                    & (System.Text.Encoding.Default.GetByteCount(Rxt前.Text.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                    & (System.Text.Encoding.Default.GetByteCount(Rxt前.Text.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                    & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                    & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

                ' Same status line for the after box, measured on its own text, since its
                ' positions differ from the before box once text is replaced.
                int選択位置 = Rxt後.SelectionStart
                int行頭位置 = Rxt後.GetFirstCharIndexOfCurrentLine()
                Lblラベル後.Text = _
                      (Rxt後.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                    & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                    & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                    & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                    & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

            Catch ex As Exception
                ' Errors are reported through M_Msg with the method name instead of being
                ' rethrown, so the form stays open.
                M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
            Finally
                Rxt前.Show()
                Rxt後.Show()
                S_二重実行防止(Me, 1, False)
                Me.Focus()
            End Try
        End With
    End Sub


    '-------------------------------------------------------------------------------
    '   関数          :   Frm0020CHECK_FormClosing
    '   処理説明      :   フォームクローズ
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Frm0020CHECK_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Hides the form and refreshes Frm0000MAIN before the close finishes.
        Me.Hide()
        Frm0000MAIN.Refresh()
        ' A close not made by an answer button, such as the title-bar close, reports Cancel, the
        ' same as Btn置換C.
        If booClose = False Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Frm0020CHECK_Shown
    '   処理説明      :   Shown
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Frm0020CHECK_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Cleared on each show so an earlier answer does not carry into this one.
        Me.booClose = False


        Try
            ' Restores the saved read encoding; a missing, non-numeric or out-of-range setting
            ' makes the assignment throw and falls back to index 0. The handler is not yet
            ' attached, so this does not reload the file.
            Me.Cmb読込エンコード.SelectedIndex = Integer.Parse(C_Set_Get(Ps.C05読込エンコード))
        Catch ex As Exception
            Me.Cmb読込エンコード.SelectedIndex = 0
        End Try
        Try
            ' This combo is wired with Handles, so a change of index here runs its handler and
            ' writes the index back to the settings.
            Me.Cmb書込エンコード.SelectedIndex = Integer.Parse(C_Set_Get(Ps.C06書込エンコード))
        Catch ex As Exception
            Me.Cmb書込エンコード.SelectedIndex = 0
        End Try
        ' Builds the preview once both encodings are in place.
        S_置換確認_DISP()

        ' Removing before adding keeps exactly one attachment even if Shown runs again for the
        ' same form instance; attaching only now means user changes, not the startup assignment,
        ' trigger a reload.
        RemoveHandler Cmb読込エンコード.SelectedIndexChanged, AddressOf Cmb読込エンコード_SelectedIndexChanged
        AddHandler Cmb読込エンコード.SelectedIndexChanged, AddressOf Cmb読込エンコード_SelectedIndexChanged

    End Sub


    '-------------------------------------------------------------------------------
    '   関数          :   Btn置換ALL_Click
    '   処理説明      :   Btn置換ALL クリックイベント
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn置換ALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn置換ALL.Click

        ' Ignore is the answer for replacing all; booClose is set first so FormClosing keeps this
        ' result.
        booClose = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Btn置換YES_Click
    '   処理説明      :   Btn置換YES クリックイベント
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn置換YES_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn置換YES.Click

        ' Yes accepts this replacement; booClose keeps FormClosing from overriding it.
        booClose = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Btn置換NO_Click
    '   処理説明      :   Btn置換NO クリックイベント
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn置換NO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn置換NO.Click

        ' No declines this replacement; booClose keeps FormClosing from overriding it.
        booClose = True
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Btn置換C_Click
    '   処理説明      :   Btn置換C クリックイベント
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn置換C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn置換C.Click

        ' Explicit Cancel, the same result as closing the window, but reported through booClose
        ' like the other buttons.
        booClose = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Frm0020CHECK_Load
    '   処理説明      :   画面起動時
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Frm0020CHECK_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only the after box gets automatic font switching turned off.
        SetRichTextBoxNoAutoFontChange(Rxt後)

        ' Both combos share the item list PstrItemT, so an index means the same entry in each
        ' combo and in the saved settings.
        Me.Cmb読込エンコード.Items.AddRange(PstrItemT)
        Me.Cmb書込エンコード.Items.AddRange(PstrItemT)
        ' The previous and next candidate buttons are visible only in mode 0; other values leave
        ' the designer setting.
        Select Case Shr置換区分
            Case 0
                Me.Btn候補前.Visible = True
                Me.Btn候補次.Visible = True
            Case 1, 2
                Me.Btn候補前.Visible = False
                Me.Btn候補次.Visible = False
        End Select

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Rxt_Leave
    '   処理説明      :   フォーカスアウト
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxt後.Leave

        ' Saves the after box's IME mode as its integer value so Rxt後_Enter can restore it; only
        ' Rxt後 is wired to this handler.
        Dim rtb As RichTextBox = CType(sender, RichTextBox)

        C_XML_Write(Ps.C08IMEモード, CInt(rtb.ImeMode).ToString, False)

    End Sub
    '-------------------------------------------------------------------------------
    '   関数          :   Rxt後_Enter
    '   処理説明      :   フォーカス
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt後_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxt後.Enter

        Dim rtb As RichTextBox = CType(sender, RichTextBox)

        ' An empty setting leaves the box's IME mode as it is.
        If C_Set_Get(Ps.C08IMEモード) <> "" Then
            rtb.ImeMode = CType(CInt(C_Set_Get(Ps.C08IMEモード)), ImeMode)
        End If
        ' Marks the after box as the one driving candidate tracking.
        ShrRxt = 1
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Btn候補前_Click
    '   処理説明      :   前候補ボタンクリック
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn候補前_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn候補前.Click
        ' PBoo強調中 stays True through the selections below so the SelectionChanged handlers skip
        ' their own recalculation; it is reset after the Try block.
        PBoo強調中 = True
        Try
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor

            Rxt前.Hide()
            Rxt後.Hide()

            ' Pint候補Sel counts candidates starting at or before the caret, so index Sel - 1 is the
            ' nearest one at or before it. If the caret already sits on it, step one further back;
            ' otherwise select it. Example with candidates at 10, 20, 30: caret 20 gives Sel 2 and
            ' selects 10, caret 25 gives Sel 2 and selects 20. Both boxes select the entry with
            ' the same index.
            If Ptbl候補前(Pint候補Sel - 1).P01int位置 = Rxt前.SelectionStart And Pint候補Sel > 1 Then
                Rxt前.Select(Ptbl候補前(Pint候補Sel - 2).P01int位置, Ptbl候補前(Pint候補Sel - 2).P02int文字数)
                Rxt後.Select(Ptbl候補後(Pint候補Sel - 2).P01int位置, Ptbl候補後(Pint候補Sel - 2).P02int文字数)
            Else
                Rxt前.Select(Ptbl候補前(Pint候補Sel - 1).P01int位置, Ptbl候補前(Pint候補Sel - 1).P02int文字数)
                Rxt後.Select(Ptbl候補後(Pint候補Sel - 1).P01int位置, Ptbl候補後(Pint候補Sel - 1).P02int文字数)
            End If

            ' Recomputes Pint候補Sel and the button states from the new selection, since the
            ' handlers were suppressed.
            S_候補前_SET()
            ' At the first candidate the previous button is about to be disabled, so focus moves
            ' to the next button.
            If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Rxt前.SelectionStart Then
                Btn候補次.Select()
            End If

            Dim int選択位置 As Integer
            int選択位置 = Rxt前.SelectionStart
            Dim int行頭位置 As Integer = Rxt前.GetFirstCharIndexOfCurrentLine()
            ' Here the byte counts are taken from StrTxt前 at the box's positions, whereas
            ' S_置換確認_DISP uses Rxt前.Text.
            Lblラベル前.Text = _
                  (Rxt前.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

            int選択位置 = Rxt後.SelectionStart
            int行頭位置 = Rxt後.GetFirstCharIndexOfCurrentLine()
            Lblラベル後.Text = _
                  (Rxt後.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            ' Boxes and cursor are restored whatever happened in the Try block.
            Rxt前.Show()
            Rxt後.Show()
            Me.Cursor = Cursors.Default
            Me.UseWaitCursor = False
        End Try
        PBoo強調中 = False
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Btn候補次_Click
    '   処理説明      :   次候補ボタンクリック
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Btn候補次_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn候補次.Click

        ' Same suppression of the SelectionChanged handlers as in Btn候補前_Click.
        PBoo強調中 = True
        Try
            Me.UseWaitCursor = True
            Me.Cursor = Cursors.WaitCursor

            Rxt前.Hide()
            Rxt後.Hide()

            ' A Pint候補Sel of -1 is moved to 0 so the first candidate is selected.
            If Pint候補Sel = -1 Then Pint候補Sel = 0

            ' Index Sel is the first candidate starting after the caret, so this moves forward.
            ' Example with candidates at 10, 20, 30: caret 10 gives Sel 1 and selects 20, caret 20
            ' gives Sel 2 and selects 30.
            Rxt前.Select(Ptbl候補前(Pint候補Sel).P01int位置, Ptbl候補前(Pint候補Sel).P02int文字数)
            Rxt後.Select(Ptbl候補後(Pint候補Sel).P01int位置, Ptbl候補後(Pint候補Sel).P02int文字数)
            S_候補前_SET()
            ' At the last candidate the next button is about to be disabled, so focus moves to the
            ' previous button.
            If Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Rxt前.SelectionStart Then
                Btn候補前.Select()
            End If

            Dim int選択位置 As Integer
            int選択位置 = Rxt前.SelectionStart
            Dim int行頭位置 As Integer = Rxt前.GetFirstCharIndexOfCurrentLine()
            Lblラベル前.Text = _
                  (Rxt前.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

            int選択位置 = Rxt後.SelectionStart
            int行頭位置 = Rxt後.GetFirstCharIndexOfCurrentLine()
            Lblラベル後.Text = _
                  (Rxt後.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        Finally
            Rxt前.Show()
            Rxt後.Show()
            Me.Cursor = Cursors.Default
            Me.UseWaitCursor = False
        End Try
        PBoo強調中 = False
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Rxt前_Enter
    '   処理説明      :   フォーカス取得で候補のチェック初期化
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt前_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxt前.Enter
        ' Marks the before box as driving candidate tracking, so its selection changes update
        ' Pint候補Sel.
        ShrRxt = 0
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Rxt前_SelectionChanged
    '   処理説明      :   選択域の変更
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt前_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxt前.SelectionChanged

        ' Skips everything while a candidate button is moving the selection; that handler updates
        ' the label itself.
        If PBoo強調中 = True Then Exit Sub

        Try
            ' The candidate index follows this box only while it was the last one entered;
            ' otherwise only the label is updated.
            If ShrRxt = 0 Then S_候補前_SET()

            Dim int選択位置 As Integer
            int選択位置 = Rxt前.SelectionStart
            Dim int行頭位置 As Integer = Rxt前.GetFirstCharIndexOfCurrentLine()
            Lblラベル前.Text = _
                  (Rxt前.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
    '-------------------------------------------------------------------------------
    '   関数          :   Rxt後_SelectionChanged
    '   処理説明      :   選択域の変更
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt後_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxt後.SelectionChanged

        ' Same suppression as in Rxt前_SelectionChanged.
        If PBoo強調中 = True Then Exit Sub

        Try
            ' Tracks candidates from the after box's caret only when that box was the last one
            ' entered.
            If ShrRxt = 1 Then S_候補後_SET()

            Dim int選択位置 As Integer
            int選択位置 = Rxt後.SelectionStart
            Dim int行頭位置 As Integer = Rxt後.GetFirstCharIndexOfCurrentLine()
            Lblラベル後.Text = _
                  (Rxt後.GetLineFromCharIndex(int選択位置) + 1).ToString.PadLeft(9, " "c) & " 行 " _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(int行頭位置, int選択位置 - int行頭位置)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" _
                & (System.Text.Encoding.Default.GetByteCount(Rxt後.Text.Substring(0, int選択位置)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" _
                & (int選択位置 - int行頭位置 + 1).ToString.PadLeft(9, " "c) & " 列(文字) " _
                & (int選択位置 + 1).ToString.PadLeft(9, " "c) & " 文字 "
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub


    '-------------------------------------------------------------------------------
    '   関数          :   S_候補前_SET
    '   処理説明      :   候補リストの設定
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Public Sub S_候補前_SET()

        ' Sets Pint候補Sel to the number of candidates whose position is at or before the before
        ' box's caret (position < SelectionStart + 1), stopping at the first later one, so the
        ' table is read in ascending position order. Example: positions 10, 20, 30 and caret 20
        ' give 2. The result is capped at the after table's length because both tables are indexed
        ' together.
        Dim recK As recKouho
        ' With either table missing, or after Rxt後 was edited, both buttons are disabled.
        If Ptbl候補前 IsNot Nothing AndAlso Ptbl候補後 IsNot Nothing AndAlso booChgFlg = False Then

            Pint候補Sel = 0
            For Each recK In Ptbl候補前
                If recK.P01int位置 >= Rxt前.SelectionStart + 1 Then Exit For
                Pint候補Sel += 1
            Next

            '----実体にない場合
            If Pint候補Sel > Ptbl候補後.Length Then
                Pint候補Sel = Ptbl候補後.Length
            End If

            '----先頭の場合
            If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Rxt前.SelectionStart Then
                Btn候補前.Enabled = False
            Else
                Btn候補前.Enabled = True
            End If

            '----末尾の場合
            If Pint候補Sel >= Ptbl候補前.Length Or Pint候補Sel >= Ptbl候補後.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Rxt前.SelectionStart Then
                Btn候補次.Enabled = False
            Else
                Btn候補次.Enabled = True
            End If
        Else
            Btn候補前.Enabled = False
            Btn候補次.Enabled = False
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   S_候補後_SET
    '   処理説明      :   候補リストの設定
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Public Sub S_候補後_SET()

        ' Mirror of S_候補前_SET driven by the after box: counts entries of Ptbl候補後 at or before its
        ' caret, caps the count at Ptbl候補前's length and sets the same two buttons.
        Dim recK As recKouho
        If Ptbl候補後 IsNot Nothing AndAlso Ptbl候補前 IsNot Nothing AndAlso booChgFlg = False Then

            Pint候補Sel = 0
            For Each recK In Ptbl候補後
                If recK.P01int位置 >= Rxt後.SelectionStart + 1 Then Exit For
                Pint候補Sel += 1
            Next

            '----実体にない場合
            If Pint候補Sel > Ptbl候補前.Length Then
                Pint候補Sel = Ptbl候補前.Length
            End If

            '----先頭の場合
            If Pint候補Sel <= 0 Or Ptbl候補後(0).P01int位置 = Rxt後.SelectionStart Then
                Btn候補前.Enabled = False
            Else
                Btn候補前.Enabled = True
            End If

            '----末尾の場合
            If Pint候補Sel >= Ptbl候補後.Length Or Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補後(Ptbl候補後.Length - 1).P01int位置 = Rxt後.SelectionStart Then
                Btn候補次.Enabled = False
            Else
                Btn候補次.Enabled = True
            End If
        Else
            Btn候補前.Enabled = False
            Btn候補次.Enabled = False
        End If

    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Cmb読込エンコード_SelectedIndexChanged
    '   処理説明      :   読み込みエンコード変更
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Cmb読込エンコード_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Rereads the file at Txtフルパス into StrTxt前 with the chosen encoding index; any nonzero
        ' result aborts, leaving the previous preview on screen.
        If F_ファイル_READ(StrTxt前, Txtフルパス.Text, Cmb読込エンコード.SelectedIndex.ToString) <> 0 Then Exit Sub
        ' Replacement starts again from the freshly read text.
        StrTxt後 = StrTxt前

        Select Case Shr置換区分
            Case 0
                ' A False count check stops before any replacement and before the redisplay, so
                ' the boxes keep their previous content.
                If F_件数_CHECK(Boo大小区別, Boo正規表現, StrTxt前, Str対象, Pint件数) = False Then Exit Sub
                If Str対象 <> "" Then S_置換(Boo大小区別, Boo正規表現, StrTxt後, Str対象, Str置換)
            Case 1
                S_一括置換(True, Pint件数, StrTxt後, Str処理, Boo一括全半, Boo一括英字, Boo一括数字, Boo一括カナ, Boo一括文章記号, Boo一括記号, Boo一括スペース, ShrB処理)
            Case 2
                ' Mode 2 totals the hits of every enabled, non-empty pattern into Pint件数 and
                ' applies the patterns in list order, each to the text left by the ones before it.
                ' Line breaks in each pattern and its replacement are reduced to vbLf, CRLF before
                ' lone CR, so a CRLF becomes one vbLf rather than two.
                Pint件数 = 0
                If StrPTs IsNot Nothing Then
                    For Each StrPT As UdtPT In StrPTs
                        If StrPT.P01Boo有効 = True And StrPT.P02Str対象文字列 <> "" Then
                            Dim int件数 As Integer = 0
                            ' Counting runs on StrTxt後 as already changed by earlier patterns; a
                            ' False result abandons the rest, keeping the replacements done so far
                            ' in StrTxt後 without a redisplay.
                            If F_件数_CHECK(Boo大小区別, Boo正規表現, StrTxt後, StrPT.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), int件数) = False Then Exit Sub
                            Pint件数 += int件数
                            S_置換(Boo大小区別, Boo正規表現, StrTxt後, StrPT.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), StrPT.P03Str置換文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf))
                        End If
                    Next
                End If
        End Select
        ' Redisplays with the new texts, which also clears booChgFlg and recomputes the candidate
        ' state.
        S_置換確認_DISP()

    End Sub
    '-------------------------------------------------------------------------------
    '   関数          :   Frm0020CHECK_ResizeEnd
    '   処理説明      :   サイズ変更終了
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Frm0020CHECK_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Only the before label is resized to follow its box.
        Lblラベル前.Width = Rxt前.Width
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Cmb書込エンコード_SelectedIndexChanged
    '   処理説明      :   書込エンコード変更
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Cmb書込エンコード_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb書込エンコード.SelectedIndexChanged
        ' Persists the write encoding as soon as it changes; nothing else in this form reads it.
        C_XML_Write(Ps.C06書込エンコード, Cmb書込エンコード.SelectedIndex.ToString, False)
    End Sub

    '-------------------------------------------------------------------------------
    '   関数          :   Rxt後_TextChanged
    '   処理説明      :   値の変更
    '   備考          :
    '-------------------------------------------------------------------------------
    '変更履歴
    ' NO   年月日      担当    修正内容
    '-------------------------------------------------------------------------------
    Private Sub Rxt後_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rxt後.TextChanged
        ' Any change to the after box lands here, including the filling done by S_置換確認_DISP; that
        ' method clears the flag again afterwards, so only later edits keep navigation off.
        booChgFlg = True
        Btn候補前.Enabled = False
        Btn候補次.Enabled = False

    End Sub
End Class
