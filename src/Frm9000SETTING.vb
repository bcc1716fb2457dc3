''' <summary>
''' Settings dialog with tabs for preview extensions, highlight colours, backup and startup options.
''' On Shown it fills each tab's controls from stored values read through C_Set_Get and from the
''' slash-joined PTStr拡張子 string; the user then edits the controls in place, and only OK_Button
''' writes them back through C_XML_Write before closing. Cancel, Escape and the default button
''' change only the controls, except the extension default, which also replaces PTStr拡張子 at once.
''' The backup radio buttons all route to S_Txtバックアップフォルダ_Enabled, which keeps the folder field and
''' the auto-delete checkbox consistent with the chosen mode.
''' </summary>
Public Class Frm9000SETTING
    ' --------------------------------------
    ' 【4_Frm9000SETTING】 設定 
    ' --------------------------------------
    '  プレビュー対象拡張子 設定
    '  ハイライト色 設定
    '  バックアップ設定

#Region "処理 プレビュー対象拡張子 設定"
    ''' <summary>
    ''' Adds the trimmed text box entry to the list unless it is empty or matches an existing item
    ''' exactly. The text box is cleared after any non-empty entry, including a rejected duplicate,
    ''' so the user gets no sign that nothing was added.
    ''' </summary>
    Private Sub S_プレビュー拡張子_ADD() ' プレビュー対象拡張子 追加
        Dim Pコピー拡張子 As String = Trim(Txt拡張子.Text)
        Dim P重複 As Short = 0
        If Pコピー拡張子 <> "" Then
            Dim P1行 As String
            For Each P1行 In Lsb拡張子.Items
                ' The flag stays 1 once any item matches; the loop does not exit early.
                If Pコピー拡張子 = P1行 Then
                    P重複 = 1
                End If
            Next
            If P重複 = 0 Then
                Lsb拡張子.Items.Add(Pコピー拡張子)
            End If
            Txt拡張子.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list from PTStr拡張子, split on "/". Blank pieces are skipped, so the trailing "/"
    ''' that OK_Button appends yields no empty item: "txt/csv/" gives the two items txt and csv.
    ''' </summary>
    Private Sub S_プレビュー拡張子_SHOW() ' プレビュー対象拡張子　表示
        Try
            Dim P拡張子Array() As String = Split(PTStr拡張子, "/") ' 結合名
            Dim P1行 As String
            Lsb拡張子.Items.Clear()
            For Each P1行 In P拡張子Array
                ' Trim is only used for the blank test; the added item keeps any surrounding
                ' spaces it was stored with.
                If Trim(P1行) <> "" Then
                    Lsb拡張子.Items.Add(P1行)
                End If
            Next
        Catch ex As Exception
            Call ZCMESSAGE.M_Msg("Cその他", ex.ToString(), System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#Region "処理 ハイライト配色設定"

    ''' <summary>
    ''' Each label's BackColor carries one stored highlight colour, parsed from its HTML colour
    ''' string. If a string cannot be parsed, the exception ends the method after the message, so
    ''' labels after it keep whatever colour they had.
    ''' </summary>
    Private Sub S_パターン配色_SHOW() ' ハイライト配色　表示
        Try
            Lbl対象1.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C31パターン配色対象1))
            Lbl対象2.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C31パターン配色対象2))
            Lbl対象3.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C31パターン配色対象3))
            Lbl対象4.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C31パターン配色対象4))
            Lbl対象5.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C31パターン配色対象5))

            Lbl置換1.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C32パターン配色置換1))
            Lbl置換2.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C32パターン配色置換2))
            Lbl置換3.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C32パターン配色置換3))
            Lbl置換4.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C32パターン配色置換4))
            Lbl置換5.BackColor = System.Drawing.ColorTranslator.FromHtml( _
                                                           C_Set_Get(Ps.C32パターン配色置換5))
        Catch ex As Exception
            Call ZCMESSAGE.M_Msg("Cその他", ex.ToString(), System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#Region "処理 バックアップ"
    ''' <summary>
    ''' Maps the stored backup mode onto the radio buttons: "False" or "0" selects option 0, "2" and
    ''' "3" select their own buttons, and any other value, including an empty one, falls through to
    ''' option 1.
    ''' </summary>
    Private Sub S_バックアップ_SHOW()
        Try
            Dim P結果 = C_Set_Get(Ps.C0Aバックアップ)
            If P結果 = "False" OrElse P結果 = "0" Then
                Rdbバックアップ0.Checked = True
            ElseIf P結果 = "2" Then
                Rdbバックアップ2.Checked = True
            ElseIf P結果 = "3" Then
                Rdbバックアップ3.Checked = True
            Else
                Rdbバックアップ1.Checked = True
            End If
            Txtバックアップフォルダ.Text = C_Set_Get(Ps.C0Bバックアップフォルダ)
            ' Called directly because setting Checked on a radio that is already checked raises no
            ' CheckedChanged, so the dependent controls would otherwise keep their designer state.
            Call S_Txtバックアップフォルダ_Enabled()  ' Enabled設定
            If C_Set_Get(Ps.C0W自動削除) = "True" Then
                Chk自動削除.Checked = True
            Else
                Chk自動削除.Checked = False
            End If

            ' Falls back to "90" when the stored day count is not numeric. Assigning Text raises
            ' Txt自動削除日_TextChanged, which is stricter than IsNumeric: a stored "1.5" passes here
            ' but is then replaced by "0" because it is not an integer.
            Txt自動削除日.Text = IIf(IsNumeric(C_Set_Get(Ps.C0X自動削除日)), _
                                              C_Set_Get(Ps.C0X自動削除日), _
                                              "90")
        Catch ex As Exception
            Call ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region
#Region "処理 起動"
    ''' <summary>
    ''' The stored flags use different conventions: the target-file flag unchecks only on "False",
    ''' while the tab and folder-path flags uncheck only on "-1". Any other value, including empty,
    ''' checks the box, which matches OK_Button writing "" for a checked tab or folder option.
    ''' </summary>
    Private Sub S_起動_SHOW()
        Try
            If C_Set_Get(Ps.C0D前回対象ファイル) = "False" Then
                Chk前回対象ファイル.Checked = False
            Else
                Chk前回対象ファイル.Checked = True
            End If
            If C_Set_Get(Ps.C0E前回タブ) = "-1" Then
                Chk前回タブ.Checked = False
            Else
                Chk前回タブ.Checked = True
            End If
            If C_Set_Get(Ps.C02フォルダパス) = "-1" Then
                Chk前回フォルダパス.Checked = False
            Else
                Chk前回フォルダパス.Checked = True
            End If
        Catch ex As Exception
            Call ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub
#End Region
#Region "処理 設定中"
    ''' <summary>
    ''' Folder field and browse button are usable only for backup option 3; for options 0 and 2
    ''' auto-delete is forced off and locked.
    ''' </summary>
    Private Sub S_Txtバックアップフォルダ_Enabled()
        Try
            If Rdbバックアップ3.Checked Then
                Txtバックアップフォルダ.Enabled = True
                Btnフォルダ参照.Enabled = True
            Else
                Txtバックアップフォルダ.Enabled = False
                Btnフォルダ参照.Enabled = False
            End If

            If Rdbバックアップ2.Checked Or Rdbバックアップ0.Checked Then
                ' Unchecking raises Chk自動削除_CheckedChanged, which also disables the day field.
                Chk自動削除.Checked = False
                Chk自動削除.Enabled = False
            Else
                Chk自動削除.Enabled = True
            End If
        Catch ex As Exception
            Call ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
        End Try
    End Sub

#End Region

#Region "コントロール操作処理 "

    ''' <summary>
    ''' Writes tab by tab, extensions first. If option 3 has no existing folder, the method leaves
    ''' before the remaining writes, but the extension list and the backup mode "3" have already
    ''' been written by then.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' 登録ボタン押下
        ' タブ[プレビュー]
        PTStr拡張子 = ""
        Dim P1行 As String
        For Each P1行 In Lsb拡張子.Items
            ' Each item is followed by "/", so items txt and csv give "txt/csv/"; an empty list
            ' gives "".
            PTStr拡張子 = PTStr拡張子 & P1行 & "/"
        Next
        C_XML_Write(Ps.C01拡張子, PTStr拡張子, False)
        S_拡張子_Set()

        ' タブ[バックアップ]
        If Rdbバックアップ0.Checked = True Then
            C_XML_Write(Ps.C0Aバックアップ, "0", False)
        ElseIf Rdbバックアップ1.Checked = True Then
            C_XML_Write(Ps.C0Aバックアップ, "1", False)
        ElseIf Rdbバックアップ2.Checked = True Then
            C_XML_Write(Ps.C0Aバックアップ, "2", False)
        ElseIf Rdbバックアップ3.Checked = True Then
            C_XML_Write(Ps.C0Aバックアップ, "3", False)
            ' An empty path and a path that does not exist both stop the save; selecting tab 2 and
            ' focusing the field takes the user back to the backup tab to correct it.
            If Txtバックアップフォルダ.Text = "" Or System.IO.Directory.Exists(Txtバックアップフォルダ.Text) = False Then
                Call ZCMESSAGE.M_Msg("Eその他", "バックアップの指定フォルダがありません。" & vbCrLf & "設定しなおして下さい。", "")
                TabSETTING.SelectedIndex = 2
                Txtバックアップフォルダ.Focus()
                Exit Sub
            End If
        End If
        ' The folder text is saved whatever backup mode is chosen, so a folder entered earlier is
        ' kept when another mode is selected.
        C_XML_Write(Ps.C0Bバックアップフォルダ, Txtバックアップフォルダ.Text, False)
        If Chk前回タブ.Checked Then
            ' A checked box stores "" and an unchecked one "-1", the values S_起動_SHOW reads back.
            C_XML_Write(Ps.C0E前回タブ, "", False)
        Else
            C_XML_Write(Ps.C0E前回タブ, "-1", False)
        End If
        If Chk前回対象ファイル.Checked Then
            C_XML_Write(Ps.C0D前回対象ファイル, "True", False)
        Else
            C_XML_Write(Ps.C0D前回対象ファイル, "False", False)
        End If
        If Chk前回フォルダパス.Checked Then
            C_XML_Write(Ps.C02フォルダパス, "", False)
        Else
            C_XML_Write(Ps.C02フォルダパス, "-1", False)
        End If
        If Chk自動削除.Checked = True Then
            C_XML_Write(Ps.C0W自動削除, "True", False)
        Else
            C_XML_Write(Ps.C0W自動削除, "False", False)
        End If


        Dim Int自動削除日 As Integer = 0
        ' A non-integer entry falls back to "90". A negative entry such as "-5" parses and is
        ' stored as it stands.
        If Int32.TryParse(Txt自動削除日.Text, Int自動削除日) Then
            C_XML_Write(Ps.C0X自動削除日, Int自動削除日.ToString, False)
        Else
            C_XML_Write(Ps.C0X自動削除日, "90", False)
        End If

        'タブ[色]
        C_XML_Write(Ps.C31パターン配色対象1, System.Drawing.ColorTranslator.ToHtml(Lbl対象1.BackColor), False)
        C_XML_Write(Ps.C31パターン配色対象2, System.Drawing.ColorTranslator.ToHtml(Lbl対象2.BackColor), False)
        C_XML_Write(Ps.C31パターン配色対象3, System.Drawing.ColorTranslator.ToHtml(Lbl対象3.BackColor), False)
        C_XML_Write(Ps.C31パターン配色対象4, System.Drawing.ColorTranslator.ToHtml(Lbl対象4.BackColor), False)
        C_XML_Write(Ps.C31パターン配色対象5, System.Drawing.ColorTranslator.ToHtml(Lbl対象5.BackColor), False)
        C_XML_Write(Ps.C32パターン配色置換1, System.Drawing.ColorTranslator.ToHtml(Lbl置換1.BackColor), False)
        C_XML_Write(Ps.C32パターン配色置換2, System.Drawing.ColorTranslator.ToHtml(Lbl置換2.BackColor), False)
        C_XML_Write(Ps.C32パターン配色置換3, System.Drawing.ColorTranslator.ToHtml(Lbl置換3.BackColor), False)
        C_XML_Write(Ps.C32パターン配色置換4, System.Drawing.ColorTranslator.ToHtml(Lbl置換4.BackColor), False)
        ' This last write passes True where every earlier write passes False.
        C_XML_Write(Ps.C32パターン配色置換5, System.Drawing.ColorTranslator.ToHtml(Lbl置換5.BackColor), True)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Closes without writing anything; edits made in the dialog are discarded.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' キャンセルボタン押下
        Me.Close()
    End Sub
    ''' <summary>
    ''' Same as Cancel: closes without writing.
    ''' </summary>
    Private Sub Frm9000SETTING_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' エスケープキー押下 = キャンセルボタン押下
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
        End Select
    End Sub

#End Region

#Region "イベント処理 ■フォーム"
    ' ■フォーム
    Private Sub Frm9000SETTING_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' 初期値設定
        Call S_プレビュー拡張子_SHOW()
        Call S_パターン配色_SHOW()
        Call S_バックアップ_SHOW()
        Call S_起動_SHOW()
        Txt拡張子.Focus()
    End Sub
#End Region
#Region "イベント処理　■ボタン[プレビュー]"
    ' ■ボタン[プレビュー]
    Private Sub Btn拡張子追加_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn拡張子追加.Click
        Call S_プレビュー拡張子_ADD()
    End Sub
#End Region
#Region "イベント処理 ■リストボックス [プレビュー]"
    ' ■リストボックス[プレビュー]
    Private Sub Lsb拡張子_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Lsb拡張子.KeyDown
        ' デリートキー押下
        Select Case e.KeyCode
            ' Backspace removes the item as well. Only the selected item is removed, and the
            ' change is stored only if OK is pressed.
            Case Keys.Delete, Keys.Back
                Dim P拡張子 As ListBox = CType(sender, ListBox)
                If P拡張子.SelectedIndex >= 0 Then
                    P拡張子.Items.RemoveAt(P拡張子.SelectedIndex)
                End If
        End Select
    End Sub

#End Region
#Region "イベント処理 ■テキスト[プレビュー]"
    ' ■テキスト[プレビュー]
    Private Sub Txt拡張子_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Txt拡張子.KeyDown
        ' エンターキー押下
        Select Case e.KeyCode
            ' Enter adds the entry exactly as the add button does.
            Case Keys.Enter
                Call S_プレビュー拡張子_ADD()
        End Select
    End Sub
#End Region
#Region "イベント処理 ■ラベル [色]"
    ' ■ラベル [色]
    Private Sub Lbl対象1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lbl対象1.Click, _
        Lbl対象2.Click, Lbl対象3.Click, Lbl対象4.Click, Lbl対象5.Click, Lbl置換1.Click, Lbl置換2.Click, Lbl置換3.Click, Lbl置換4.Click, Lbl置換5.Click
        ' One handler serves all ten colour labels; sender identifies which label to recolour.
        ' Cancelling the colour dialog leaves the label unchanged, and the new colour is stored
        ' only on OK, converted with ToHtml.
        Dim Psel As Label = CType(sender, Label)
        ' [色]の[ダイアログ]を取得
        If CldColor.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Psel.BackColor = CldColor.Color   ' 選択した色をラベルの色に設定する
    End Sub

#End Region
#Region "イベント処理　■ボタン[配色]"
    ' ■ボタン[配色]
    Private Sub Btnデフォルト_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnデフォルト.Click
        Dim P設定名 As String

        ' The visible tab decides which group is reset: 0 extensions, 1 colours, 2 backup, 3
        ' startup. Any other index does nothing, and each reset asks for confirmation first.
        Select Case TabSETTING.SelectedIndex
            Case 0
                P設定名 = "プレビュー対象拡張子"
                If ZCMESSAGE.M_Msg("Qその他1", (P設定名 & "をデフォルト設定に戻しますか？"), "") _
                                               = MsgBoxResult.Yes Then
                    ' Unlike the other tabs, this reset replaces PTStr拡張子 immediately, so it
                    ' remains in effect even if the dialog is then cancelled.
                    PTStr拡張子 = PTStr拡張子Def
                    Call S_プレビュー拡張子_SHOW()
                End If

            Case 1
                P設定名 = "ハイライト配色"
                If ZCMESSAGE.M_Msg("Qその他1", (P設定名 & "をデフォルト設定に戻しますか？"), "") _
                                               = MsgBoxResult.Yes Then
                    Lbl対象1.BackColor = PTColパターン配色対象1Def
                    Lbl置換1.BackColor = PTColパターン配色置換1Def

                    Lbl対象2.BackColor = PTColパターン配色対象2Def
                    Lbl置換2.BackColor = PTColパターン配色置換2Def

                    Lbl対象3.BackColor = PTColパターン配色対象3Def
                    Lbl置換3.BackColor = PTColパターン配色置換3Def

                    Lbl対象4.BackColor = PTColパターン配色対象4Def
                    Lbl置換4.BackColor = PTColパターン配色置換4Def

                    Lbl対象5.BackColor = PTColパターン配色対象5Def
                    Lbl置換5.BackColor = PTColパターン配色置換5Def
                End If

            Case 2
                P設定名 = "バックアップ"
                If ZCMESSAGE.M_Msg("Qその他1", (P設定名 & "をデフォルト設定に戻しますか？"), "") _
                                               = MsgBoxResult.Yes Then
                    ' Selecting option 1 raises its CheckedChanged, which disables the folder
                    ' field and re-enables the auto-delete checkbox before that box is cleared
                    ' below.
                    Rdbバックアップ1.Checked = True
                    Txtバックアップフォルダ.Text = ""
                    Chk自動削除.Checked = False
                    Txt自動削除日.Text = "90"
                End If

            Case 3
                P設定名 = "起動"
                If ZCMESSAGE.M_Msg("Qその他1", (P設定名 & "をデフォルト設定に戻しますか？"), "") _
                                               = MsgBoxResult.Yes Then
                    Chk前回タブ.Checked = True
                    Chk前回フォルダパス.Checked = True
                    Chk前回対象ファイル.Checked = True
                End If
        End Select
    End Sub

#End Region
#Region "イベント処理　■ラジオボタン [バックアップタブ]"
    ' ■ラジオボタン [バックアップタブ]
    Private Sub Rdbバックアップ0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdbバックアップ0.CheckedChanged
        ' ラジオボタン[バックアップしない]
        Call S_Txtバックアップフォルダ_Enabled()  ' Enabled設定
    End Sub
    Private Sub Rdbバックアップ1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdbバックアップ1.CheckedChanged
        ' ラジオボタン[アプリケーションフォルダ内BackUpフォルダ]
        Call S_Txtバックアップフォルダ_Enabled()  ' Enabled設定
    End Sub
    Private Sub Rdbバックアップ2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdbバックアップ2.CheckedChanged
        ' ラジオボタン[元ファイルと同じ場所]
        Call S_Txtバックアップフォルダ_Enabled()  ' Enabled設定
    End Sub
    Private Sub Rdbバックアップ3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rdbバックアップ3.CheckedChanged
        ' ラジオボタン[保存場所を指定]
        Call S_Txtバックアップフォルダ_Enabled()  ' Enabled設定
    End Sub

#End Region
#Region "イベント処理　■ボタン [バックアップタブ]"
    ' ■ボタン [バックアップタブ]
    Private Sub Btnフォルダ参照_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnフォルダ参照.Click
        ' The dialog opens on the current folder text; if the user cancels, the text is left
        ' unchanged.
        Dim fbdialog As New FolderBrowserDialog

        '既定で選択されているパスを指定する
        fbdialog.SelectedPath = Txtバックアップフォルダ.Text
        'ダイアログに表示するテキストを指定する
        fbdialog.Description = "バックアップファイルの保存先を選択して下さい。"

        If fbdialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Txtバックアップフォルダ.Text = fbdialog.SelectedPath
        End If
    End Sub

#End Region
#Region "イベント処理　■チェック[バックアップ]"
    ' ■チェック[バックアップ]
    Private Sub Chk自動削除_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chk自動削除.CheckedChanged
        ' The day count can be edited only while auto-delete is checked.
        Txt自動削除日.Enabled = Chk自動削除.Checked
    End Sub
#End Region
#Region "イベント処理　■テキスト[バックアップ]"
    ''' <summary>
    ''' Replaces any text that is not an integer, including an empty box after all digits are
    ''' deleted, with "0". Typing "a" gives "0". Setting Text raises this event again, but "0"
    ''' parses, so it does not loop.
    ''' </summary>
    Private Sub Txt自動削除日_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt自動削除日.TextChanged
        Dim Int自動削除日 As Integer = 0
        If Int32.TryParse(Txt自動削除日.Text, Int自動削除日) = False Then
            Txt自動削除日.Text = "0"
        End If
    End Sub

#End Region
End Class
