' Runs the main form's menu, button, tab and option events for counting and replacing text across
' many files. Adding a folder lists every file under it, subfolders included, and passes each path
' to S_Lsv対象_Add. The count/replace handler reads each checked list item's file from column 4 and
' counts matches in one of three modes picked by the tab index: a single search string, S_一括置換, or
' the StrPTs pattern list. It writes the count to column 1 and, when replacing, backs up and
' rewrites the file. Pflg処理 is True while a long run is in progress and is reset in Finally
' blocks. Most option handlers clear the counts, recount with F_対象件数_CHECK(True), and refresh
' highlighting only if that call returns True and Chk対象強調 is checked.
Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the folder dialog at the last saved folder. On OK it saves the new folder first, then
    ''' lists its files and adds them one by one.
    ''' </summary>
    Private Sub Tsmフォルダ追加_Click(sender As Object, e As EventArgs)
        Try

            FolderBrowserDialog1.SelectedPath = C_Set_Get(Ps.C02フォルダパス)
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Set before the possibly long enumeration so TabMAIN_SelectedIndexChanged skips
                ' recounting. Finally resets it on every exit, including the Return after a
                ' declined confirmation.
                Pflg処理 = True

                C_XML_Write(Ps.C02フォルダパス, FolderBrowserDialog1.SelectedPath, False)

                Dim intファイル数 As Integer = 0
                Dim sFiles() As String = Nothing

                Lblラベル.Text = "ファイル数取得中･･･"
                ' Refresh paints the label now, because GetFiles below blocks the UI thread until
                ' the whole tree has been walked.
                Me.Refresh()
                ' AllDirectories includes every subfolder. If the walk throws, control goes to the
                ' Catch and no file from this folder is added.
                sFiles = System.IO.Directory.GetFiles(FolderBrowserDialog1.SelectedPath, "*", System.IO.SearchOption.AllDirectories)
                If sFiles IsNot Nothing Then
                    intファイル数 = sFiles.Length
                End If
                Lblラベル.Text = ""
                Me.Refresh()

                ' Asks for confirmation only above 2000 files: 2001 files asks, exactly 2000 does
                ' not. Any answer but Yes returns, and Finally still restores the list, progress
                ' bar and flag.
                If 2000 < intファイル数 Then
                    Select Case M_Msg("Qその他1", "選択されたフォルダには" & intファイル数 & "個のオブジェクトが存在します。" & vbCrLf & _
                                                    "処理を続行しますか？", "")
                        Case MsgBoxResult.Yes
                        Case Else
                            Return
                    End Select

                End If

                ' The maximum equals the file count, so the one increment per file ends exactly at
                ' Maximum. With zero files the loop never runs.
                Pgb処理.Maximum = intファイル数
                Pgb処理.Value = 0
                Pgb処理.Visible = True

                ' Suspends list repainting during the bulk add. The matching EndUpdate is in
                ' Finally, so the list repaints even after an exception.
                Lsv対象.BeginUpdate()

                Lblラベル.Text = "ファイル追加中･･･"
                Me.Refresh()
                If Not (sFiles Is Nothing) Then
                    For Each Fname As String In sFiles
                        Pgb処理.Value += 1

                        S_Lsv対象_Add(Fname, True, False)

                    Next
                End If

            End If

        Catch ex As System.Exception
            ' Shows the exception text together with this method's name, then Finally restores the
            ' UI.
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)

        Finally
            Lsv対象.EndUpdate()
            Pgb処理.Visible = False
            S_ラベル_Disp("")
            Pflg処理 = False
        End Try

    End Sub

    Private Sub Tsm設定_Click(sender As Object, e As EventArgs)

        ' Recolors the pattern grid rows only after the modal settings dialog has closed.
        Frm9000SETTING.ShowDialog()

        S_Dvgパターン_ROWCOLOR()

    End Sub

    Private Sub Tsmバージョン情報_Click(sender As Object, e As EventArgs) Handles Tsmバージョン情報.Click

        Frm9010VER.ShowDialog()

    End Sub

    ''' <summary>
    ''' One handler serves both count-only and replace buttons: the sender's Name picks which, and
    ''' TabMAIN's index picks the mode.
    ''' </summary>
    Private Sub Btn置換実行_Click(sender As Object, e As EventArgs)

        Pflg処理 = True

        Dim bln置換 As Boolean
        Dim bln確認 As Boolean
        Dim bln対象 As Boolean
        Dim bln大小 As Boolean
        Dim bln正規 As Boolean

        Dim Rtn置換確認 As DialogResult

        Dim bln一括全半 As Boolean
        Dim bln一括英字 As Boolean
        Dim bln一括数字 As Boolean
        Dim bln一括カナ As Boolean
        Dim bln一括文章記号 As Boolean
        Dim bln一括記号 As Boolean
        Dim bln一括スペース As Boolean

        Dim Btn As Button
        Dim sname As String

        ' DirectCast fails unless the sender is a Button. Only "Btn件数チェック" and "Btn一括件数チェック"
        ' switch to count-only; every other name keeps bln置換 True.
        Btn = DirectCast(sender, Button)
        sname = Btn.Name

        Dim Pstr対象 As String = ""
        Dim shr置換区分 As Short = 0

        bln置換 = True
        Dim str一括A_B As String

        ' "A" when Rdb一括A is checked, otherwise "B". Mode 1 validation only demands a checked bulk
        ' option under "A".
        str一括A_B = IIf(Rdb一括A.Checked, "A", "B")
        Dim shrB処理 As Short = 0

        bln確認 = Chk置換確認.Checked
        bln対象 = Chk置換対象.Checked

        bln大小 = Chk大小区別.Checked
        bln正規 = Chk正規表現.Checked

        bln一括全半 = Rdb一括全半.Checked
        bln一括英字 = Chk一括英字.Checked
        bln一括数字 = Chk一括数字.Checked
        bln一括カナ = Chk一括カナ.Checked
        bln一括文章記号 = Chk一括文章記号.Checked
        bln一括記号 = Chk一括記号.Checked
        bln一括スペース = Chk一括スペース.Checked


        ' Normalizes both strings to LF line breaks: "x" & vbCrLf & "y" becomes "x" & vbLf & "y".
        ' CRLF must be replaced before lone CR, or each CRLF would become two LFs.
        Dim Pstr対象文字列 As String = Txt対象.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        Dim Pstr置換文字列 As String = Txt置換.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        Dim PstrBef As String = ""
        Dim PstrAft As String = ""

        Dim Lint対象数 As Short = 0
        Dim Lint置換数 As Integer = 0

        Dim Pint対象ファイル数 As Integer = 0
        Dim Pint置換ファイル数 As Integer = 0
        Dim PstrEncoding As String = ""

        ' None makes the first file show the confirmation dialog. Once the answer is Ignore, later
        ' files bypass the dialog.
        Rtn置換確認 = Windows.Forms.DialogResult.None
        Dim F0030CANCEL As Frm0030CANCEL = New Frm0030CANCEL
        ' 0 means the cancel form has not been shown yet; the loop sets 1 when it shows it and
        ' stops on -1.
        F0030CANCEL.Pshrキャンセル = 0

        ' 0 uses the single search string, 1 calls S_一括置換, and 2 walks the StrPTs patterns.
        shr置換区分 = TabMAIN.SelectedIndex
        '******************************************************
        '入力前チェック 検索 / 更新
        '******************************************************
        Select Case sname
            Case "Btn件数チェック", "Btn一括件数チェック"
                bln置換 = False
        End Select
        ' 0 for Rdb一括大小, 1 for Rdb一括小大, 2 for any other state. Passed unchanged to S_一括置換 and the
        ' confirmation dialog.
        If Rdb一括大小.Checked Then
            shrB処理 = 0
        ElseIf Rdb一括小大.Checked Then
            shrB処理 = 1
        Else
            shrB処理 = 2
        End If

        ' With nothing checked, the flag is cleared here directly, because the Try/Finally below
        ' is never entered.
        If Lsv対象.CheckedItems.Count < 1 Then
            Pflg処理 = False
            M_Msg("Eその他", "対象ファイルがありません。" & vbCrLf & "下部の処理ファイルエリアに対象ファイルをドラッグ＆ドロップして下さい。", "")

        Else


            ' An Exit Sub inside this Try still runs Finally, so the preview, cancel form and flag
            ' are restored. The summary block after End Try is skipped.
            Try
                ' Mode 0 needs a search string when counting, or when replacing with confirmation
                ' on and Chk置換対象 off.
                If shr置換区分 = 0 And bln置換 And bln確認 And Not bln対象 And Pstr対象文字列 = "" Then
                    M_Msg("E未入力", "対象文字列が", "")
                    Exit Sub

                ElseIf shr置換区分 = 0 And Not bln置換 And Pstr対象文字列 = "" Then
                    M_Msg("E未入力", "対象文字列が", "")
                    Exit Sub

                ElseIf shr置換区分 = 1 And bln置換 And bln確認 And Not bln対象 And _
                                               Not bln一括英字 And Not bln一括数字 And _
                                               Not bln一括カナ And Not bln一括記号 And Not bln一括スペース And _
                                               str一括A_B = "A" Then
                    ' Under option "A", at least one of English, digit, kana, symbol or space must
                    ' be checked. Chk一括文章記号 alone does not satisfy this, and option "B" skips the
                    ' check.
                    M_Msg("Eその他", "一括置換対象が選択されていません。", "")
                    Exit Sub

                ElseIf shr置換区分 = 1 And Not bln置換 And _
                                               Not bln一括英字 And Not bln一括数字 And _
                                               Not bln一括カナ And Not bln一括記号 And Not bln一括スペース And _
                                               str一括A_B = "A" Then
                    M_Msg("Eその他", "一括置換対象が選択されていません。", "")
                    Exit Sub

                ElseIf shr置換区分 = 2 And bln置換 And bln確認 And Not bln対象 Then
                    ' Mode 2 needs at least one pattern that is both enabled and has a non-empty
                    ' search string. The scan stops at the first such pattern.
                    If IsNothing(StrPTs) Then
                        M_Msg("Eその他", "有効なパターン対象文字列がありません", "")
                        Exit Sub
                    End If
                    Dim bln検索元 As Boolean = False
                    For Each obj As UdtPT In StrPTs
                        With obj
                            If .P01Boo有効 And .P02Str対象文字列 <> "" Then
                                bln検索元 = True
                                Exit For
                            End If
                        End With
                    Next
                    If bln検索元 = False Then
                        M_Msg("Eその他", "有効なパターン対象文字列がありません", "")
                        Exit Sub
                    End If

                ElseIf shr置換区分 = 2 And Not bln置換 Then
                    If IsNothing(StrPTs) Then
                        M_Msg("Eその他", "有効なパターン対象文字列がありません", "")
                        Exit Sub
                    End If
                    Dim bln検索元 As Boolean = False
                    For Each obj As UdtPT In StrPTs
                        With obj
                            If .P01Boo有効 And .P02Str対象文字列 <> "" Then
                                bln検索元 = True
                                Exit For
                            End If
                        End With
                    Next
                    If bln検索元 = False Then
                        M_Msg("Eその他", "有効なパターン対象文字列がありません", "")
                        Exit Sub
                    End If
                End If


                ' Only a replace without per-file confirmation asks once up front. A different
                ' question warns when the read and write encoding settings differ, and any answer
                ' but Yes ends the run.
                If bln置換 And Not bln確認 Then
                    If C_Set_Get(Ps.C05読込エンコード) <> C_Set_Get(Ps.C06書込エンコード) Then
                        If MsgBoxResult.Yes _
                                <> M_Msg("Qその他2", "読込エンコードと書込エンコードが異なります。" & vbCrLf & "選択ファイルの置換を実行しますか？", "") Then
                            Exit Sub
                        End If

                    Else
                        If MsgBoxResult.Yes _
                                <> M_Msg("Q実行", "選択ファイルの置換を", "") Then
                            Exit Sub
                        End If
                    End If

                End If

                ' Paired with the call that passes 1 in Finally, so the two always bracket the
                ' file loop.
                S_二重実行防止(Me, 0, False)

                With Lsv対象
                    Lblラベル.Text = ""
                    Lblラベル.Visible = True

                    Pgb処理.Maximum = .CheckedItems.Count
                    Pgb処理.Value = 0
                    Pgb処理.Visible = True

                    ' The search and replacement strings go into their histories once per run,
                    ' before any file is processed.
                    S_履歴対象_Set(Pstr対象文字列)
                    S_履歴対象_DISP()

                    S_履歴置換_Set(Pstr置換文字列)
                    S_履歴置換_DISP()

                    If Not bln置換 Then
                        ' Count-only runs clear the result list so it holds only this run's hits.
                        Lsv検索対象一覧.Items.Clear()
                    End If


                    'OBJの検索
                    For Each item As ListViewItem In .CheckedItems
                        Pgb処理.Value += 1

                        ' Column 4 holds the full path used for reading, backup and writing.
                        ' item.Text is shown only in the labels.
                        Pstr対象 = item.SubItems(4).Text
                        F0030CANCEL.Lbl件数.Text = item.Text


                        If bln置換 Then
                            Lblラベル.Text = "検索中･･･ " & item.Text
                        Else
                            Lblラベル.Text = "チェック中･･･ " & item.Text
                        End If

                        Lblラベル2.Text = ""
                        ' Lets the labels paint and the cancel form react between files.
                        Application.DoEvents()

                        ' A True result ends the whole run through Finally. The counting below
                        ' works on PstrBef as it stands after this call.
                        If F_ファイル_READ(PstrBef, Pstr対象, C_Set_Get(Ps.C05読込エンコード)) Then
                            Exit Sub
                        End If

                        Lint置換数 = 0
                        ' Both counters restart for each file. Pint件数 is a form-level field, so
                        ' its last value outlives this handler.
                        Pint件数 = 0


                        ' An empty file text skips counting, so the item shows 0 and is written
                        ' only if Chk置換対象 is checked.
                        If PstrBef <> "" Then      '伸縮機能追加に対応

                            Select Case shr置換区分

                                Case 0
                                    ' The detailed result list is filled only when counting, with
                                    ' Chk検索結果一覧 checked and the menu showing "プレビューOFF(&P)". The
                                    ' preview stays hidden until Finally shows it again.
                                    If Chk検索結果一覧.Checked And Not bln置換 And Tsmプレビュー.Text = "プレビューOFF(&P)" Then

                                        Rxtプレビュー.Hide()
                                        ' A False result from F_件数_CHECK ends the whole run, here
                                        ' and at each later call.
                                        If Not F_件数_CHECK(bln大小, bln正規, PstrBef, Pstr対象文字列, Pint件数) Then
                                            Exit Sub
                                        End If
                                        ' After this call, a value of -1 in Lint対象数 stops the loop
                                        ' at the cancel check below.
                                        S_Rxt強調(Me, True, Rxtプレビュー, bln大小, bln正規, PstrBef, "", _
                                                Pstr対象文字列, "", Pstr対象, Lsv検索対象一覧, True, True, Lint置換数, False, Lint対象数)

                                    ElseIf Pstr対象文字列 <> "" Then
                                        If Not F_件数_CHECK(bln大小, bln正規, PstrBef, Pstr対象文字列, Pint件数) Then
                                            Exit Sub
                                        End If
                                        Lint置換数 = Pint件数

                                    End If

                                Case 1

                                    ' False asks S_一括置換 to count only. Its count is copied to
                                    ' Pint件数 below.
                                    S_一括置換(False, Lint置換数, PstrBef, str一括A_B, bln一括全半, bln一括英字, bln一括数字, _
                                                            bln一括カナ, bln一括文章記号, bln一括記号, bln一括スペース, shrB処理)

                                    Pint件数 = Lint置換数

                                Case 2
                                    ' Patterns are applied in order to the working copy, so each
                                    ' counts against text already changed by earlier ones. For
                                    ' example, "a"→"b" then "b"→"c" on "ab" gives 1 + 2 = 3
                                    ' (plain, non-regex).
                                    PstrAft = PstrBef
                                    If StrPTs IsNot Nothing Then
                                        For Each obj As UdtPT In StrPTs
                                            With obj
                                                If .P01Boo有効 And .P02Str対象文字列 <> "" Then
                                                    Dim int件数 As Integer = 0
                                                    If Not F_件数_CHECK(bln大小, bln正規, PstrAft, .P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), int件数) Then
                                                        Exit Sub
                                                    End If
                                                    Lint置換数 += int件数
                                                    S_置換(bln大小, bln正規, PstrAft, .P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), .P03Str置換文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf))
                                                End If
                                            End With
                                        Next
                                    End If
                                    Pint件数 = Lint置換数
                            End Select

                        End If


                        ' Column 1 shows this file's match count in both count and replace runs.
                        item.SubItems(1).Text = Lint置換数.ToString

                        If Not bln置換 Then
                            ' Files counts files with at least one match, and the other counter
                            ' sums matches. For counts 2, 0 and 5 this gives 2 files and 7
                            ' matches.
                            If 0 < Lint置換数 Then
                                Pint置換ファイル数 += 1
                                Pint対象ファイル数 += Lint置換数
                            End If

                            Application.DoEvents()

                            ' Stops on a cancel request or -1 from S_Rxt強調. The cancel form is
                            ' shown only once, on the first file processed.
                            If F0030CANCEL.Pshrキャンセル = -1 Or Lint対象数 = -1 Then
                                Exit For
                            Else
                                If F0030CANCEL.Pshrキャンセル = 0 Then
                                    F0030CANCEL.Pshrキャンセル = 1
                                    F0030CANCEL.Show()
                                End If

                            End If


                        ElseIf 0 < Lint置換数 Or bln対象 Then

                            ' Reached only with matches, or when Chk置換対象 forces a write of files
                            ' with zero matches.
                            Lblラベル.Text = "置換中･･･ " & item.Text

                            Me.Refresh()

                            ' Restarts from the text as read, because the mode 2 count above
                            ' already modified PstrAft.
                            PstrAft = PstrBef

                            If PstrBef <> "" Then
                                Select Case shr置換区分
                                    Case 0
                                        If Pstr対象文字列 <> "" Then
                                            S_置換(bln大小, bln正規, PstrAft, Pstr対象文字列, Pstr置換文字列)
                                        End If
                                    Case 1
                                        ' True makes S_一括置換 convert PstrAft in place rather than
                                        ' count.
                                        S_一括置換(True, 0, PstrAft, str一括A_B, bln一括全半, bln一括英字, bln一括数字, _
                                                                bln一括カナ, bln一括文章記号, bln一括記号, bln一括スペース, shrB処理)
                                    Case 2
                                        If StrPTs IsNot Nothing Then
                                            For Each obj As UdtPT In StrPTs
                                                With obj
                                                    If .P01Boo有効 And .P02Str対象文字列 <> "" Then
                                                        S_置換(bln大小, bln正規, PstrAft, .P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), .P03Str置換文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf))
                                                    End If
                                                End With
                                            Next
                                        End If
                                End Select
                            End If


                            ' Confirmation runs per file until the user answers Ignore. After
                            ' that, the Else branch handles every remaining file without asking.
                            If bln確認 And Rtn置換確認 <> Windows.Forms.DialogResult.Ignore Then


                                Rtn置換確認 = F_置換確認_SHOW(shr置換区分, bln置換, str一括A_B, shrB処理, bln確認, bln対象, _
                                                                bln大小, bln正規, bln一括全半, bln一括英字, bln一括数字, _
                                                                bln一括カナ, bln一括文章記号, bln一括記号, bln一括スペース, _
                                                                PstrBef, PstrAft, Pstr対象文字列, Pstr置換文字列, Pstr対象)

                                PstrEncoding = C_Set_Get(Ps.C06書込エンコード)


                                ' Yes or Ignore backs up, then writes, and a True from backup ends
                                ' the run. Write result 0 counts the file, 1 skips it, and
                                ' anything else stops the loop.
                                Select Case Rtn置換確認
                                    Case Windows.Forms.DialogResult.Ignore, _
                                                Windows.Forms.DialogResult.Yes
                                        If F_ファイル_BACKUP(Pstr対象) Then
                                            Exit Sub
                                        End If

                                        Select Case F_ファイル_WRITE(PstrAft, Pstr対象, PstrEncoding)
                                            Case 0
                                                Pint置換ファイル数 += 1
                                                Pint対象ファイル数 += Lint置換数

                                            Case 1
                                                ' continue

                                            Case Else
                                                Exit For
                                        End Select


                                    Case Windows.Forms.DialogResult.Cancel
                                        Exit For

                                    Case Windows.Forms.DialogResult.Abort, _
                                                Windows.Forms.DialogResult.Retry
                                        ' Abort or Retry skips this file without writing; Cancel
                                        ' stops the loop.
                                        Continue For
                                    Case Else

                                End Select
                                '以下、置換確認にチェックしてない場合の処理

                            Else
                                ' Forcing Ignore makes every remaining file write without a dialog
                                ' unless the user confirms cancelling, which turns it into Cancel.
                                Rtn置換確認 = Windows.Forms.DialogResult.Ignore

                                Application.DoEvents()

                                If F0030CANCEL.Pshrキャンセル = -1 Then

                                    If M_Msg("Qその他2", "処理をキャンセルしますか？", "") = MsgBoxResult.Yes Then
                                        Rtn置換確認 = Windows.Forms.DialogResult.Cancel
                                    Else
                                        F0030CANCEL.Pshrキャンセル = 1
                                        F0030CANCEL.Show()
                                    End If
                                End If
                                PstrEncoding = C_Set_Get(Ps.C06書込エンコード)

                                ' Shows the cancel form on the first file handled here, so the
                                ' user can request a stop.
                                If F0030CANCEL.Pshrキャンセル = 0 Then
                                    F0030CANCEL.Pshrキャンセル = 1
                                    F0030CANCEL.Show()
                                End If

                                ' Same write rules as the confirmed path: backup failure ends the
                                ' run, write result 0 counts, 1 skips, and other values stop the
                                ' loop.
                                Select Case Rtn置換確認
                                    Case Windows.Forms.DialogResult.Ignore, _
                                                Windows.Forms.DialogResult.Yes
                                        If F_ファイル_BACKUP(Pstr対象) Then
                                            Exit Sub
                                        End If

                                        Select Case F_ファイル_WRITE(PstrAft, Pstr対象, PstrEncoding)
                                            Case 0
                                                Pint置換ファイル数 += 1
                                                Pint対象ファイル数 += Lint置換数

                                            Case 1

                                            Case Else
                                                Exit For
                                        End Select


                                    Case Windows.Forms.DialogResult.Cancel
                                        Exit For

                                End Select
                            End If
                        End If

                    Next
                End With

                S_ラベル_Disp("")
                Pgb処理.Visible = False
                F0030CANCEL.Hide()

            Catch ex As System.Exception
                M_Msg("Cその他", "文字列の処理に失敗しました。" & vbCrLf & ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)

            Finally
                ' Runs on every exit from the Try, including validation and read failures, so the
                ' preview and cancel form never stay in a half state.
                Rxtプレビュー.Show()
                F0030CANCEL.Close()
                S_ラベル_Disp("")
                Pgb処理.Visible = False

                S_二重実行防止(Me, 1, False)
                Me.Focus()
                Pflg処理 = False

            End Try

            Try
                ' Refreshes the preview after a mode 0 count run that filled the result list.
                If shr置換区分 = 0 AndAlso Chk検索結果一覧.Checked AndAlso Not bln置換 Then

                    S_プレビュー_DISP("", False)
                End If

                ' With no matches, text output is disabled. Otherwise it is enabled only after a
                ' count run.
                If Pint対象ファイル数 = 0 And Pint置換ファイル数 = 0 Then
                    Btnテキスト出力.Enabled = False
                    M_Msg("Iその他", "置換対象がありませんでした。", "")
                Else
                    If bln置換 Then
                        ' After a replace, the file list is refreshed before the totals are
                        ' reported.
                        S_Lsv対象_REFRESH()
                        M_Msg("Iその他", "置換対象ファイル " & Pint置換ファイル数 & " 個" & vbCrLf & _
                            "置換対象 " & Pint対象ファイル数 & " 件に対して置換を実行しました。", "")
                    Else
                        Btnテキスト出力.Enabled = True
                        M_Msg("Iその他", "置換対象ファイル " & Pint置換ファイル数 & " 個" & vbCrLf & _
                            "置換対象 " & Pint対象ファイル数 & " 件ありました。", "")
                    End If

                End If

                ' Reloads the previewed file so it shows the replaced text. The box is cleared
                ' first and its path passed back in.
                If bln置換 And Txtフルパス.Text <> "" Then
                    Pstr対象 = Txtフルパス.Text
                    Txtフルパス.Clear()
                    S_プレビュー_DISP(Pstr対象, False)

                End If

            Catch ex As System.Exception
                M_Msg("Cその他", "処理に失敗しました。" & vbCrLf & ex.ToString, System.Reflection.MethodBase.GetCurrentMethod().Name)
            End Try


        End If

    End Sub

    Private Sub Btnクリア_Click(sender As Object, e As EventArgs) Handles Btnクリア.Click

        ' Clears the visible list, the DtFile table rows and the remembered item together, so no
        ' stale selection survives.
        Lsv対象.Items.Clear()
        dsTex.Tables("DtFile").Rows.Clear()
        PobjLsv対象Item = Nothing

        S_ラベル_Disp("")
    End Sub

    Private Sub Rdb一括A_CheckedChanged(sender As Object, e As EventArgs)
        ' Exactly one of GpbA and GpbB is enabled, matching the A/B choice.
        If Rdb一括A.Checked Then
            GpbA.Enabled = True
            GpbB.Enabled = False
        Else
            GpbA.Enabled = False
            GpbB.Enabled = True
        End If

        ' Standard recount order: clear, recount, and highlight only if the recount returned True
        ' and highlighting is on.
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk大小区別_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If
    End Sub

    Private Sub Chk対象強調_CheckedChanged(sender As Object, e As EventArgs)
        ' The max box is editable only while highlighting is on. Both candidate tables are cleared
        ' before S_候補_SET rebuilds them.
        TxtMAX強調.Enabled = Chk対象強調.Checked

        Ptbl候補前 = Nothing
        Ptbl候補後 = Nothing

        S_候補_SET()

        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If

        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk正規表現_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub TabMAIN_SelectedIndexChanged(sender As Object, e As EventArgs)

        ' 0 shows case, regex and result-list options. 1 hides all three. 2 keeps case and regex
        ' but hides the result list, and recolors the grid first.
        Select Case TabMAIN.SelectedIndex
            Case 0
                Chk大小区別.Visible = True
                Chk正規表現.Visible = True
                Chk検索結果一覧.Visible = True

                If Chk検索結果一覧.Checked Then
                    SpcRight.Panel1Collapsed = False
                Else
                    SpcRight.Panel1Collapsed = True
                End If


                Pnl候補.Visible = True

            Case 1
                Chk大小区別.Visible = False
                Chk正規表現.Visible = False
                Chk検索結果一覧.Visible = False
                SpcRight.Panel1Collapsed = True

                Pnl候補.Visible = False
            Case 2
                S_Dvgパターン_ROWCOLOR()
                Chk大小区別.Visible = True
                Chk正規表現.Visible = True
                Chk検索結果一覧.Visible = False
                SpcRight.Panel1Collapsed = True

                Pnl候補.Visible = False
        End Select

        ' A tab change during a run only updates visibility, so the running loop's counts are not
        ' cleared.
        If Pflg処理 Then
            '処理中ならここで抜ける
            Exit Sub
        End If

        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If


    End Sub

    Private Sub Txt_KeyDown(sender As Object, e As KeyEventArgs) Handles Txt対象.KeyDown, Txt置換.KeyDown
        Dim Txt As TextBox = DirectCast(sender, TextBox)

        ' Ctrl+T puts a tab character in place of the selection, and Ctrl+A selects all text.
        If e.Control Then       'Ctrlが押されていれば
            Select Case e.KeyCode
                Case Keys.T
                    Txt.SelectedText = vbTab

                Case Keys.A
                    Txt.SelectAll()
            End Select

        End If

    End Sub

    Private Sub Txt_Leave(sender As Object, e As EventArgs) Handles Txt対象.Leave, Txt置換.Leave
        Dim Txt As TextBox = DirectCast(sender, TextBox)
        ' Saves the box's IME mode on every leave, so Txt_Enter restores it the next time either
        ' box is entered.
        C_XML_Write(Ps.C08IMEモード, Txt.ImeMode, False)

        If Txt.Name = "Txt対象" Then
            ' Recounts only if the search text changed since Txt_Enter stored it, which avoids a
            ' recount on every focus change.
            If Pstr対象退避 <> Txt対象.Text Then
                S_Lsv対象_件数CLEAR()
                If Not F_対象件数_CHECK(True) Then
                    Exit Sub
                End If
                If Chk対象強調.Checked Then
                    S_プレビュー_強調(Chk検索結果一覧.Checked, True)
                End If
            End If
        End If
    End Sub

    Private Sub Txt_Enter(sender As Object, e As EventArgs) Handles Txt対象.Enter, Txt置換.Enter
        Dim Txt As TextBox = DirectCast(sender, TextBox)

        ' An empty saved setting leaves the box's current IME mode unchanged.
        If C_Set_Get(Ps.C08IMEモード) <> "" Then
            Txt.ImeMode = C_Set_Get(Ps.C08IMEモード)
        End If

        If Txt.Name = "Txt対象" Then
            Pstr対象退避 = Txt対象.Text
        End If

    End Sub

    Private Sub Rdb一括全半_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括英字_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括数字_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括カナ_CheckedChanged(sender As Object, e As EventArgs)
        ' The sentence-symbol option is usable only while kana is checked.
        Chk一括文章記号.Enabled = Chk一括カナ.Checked

        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括文章記号_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括記号_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Chk一括スペース_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Rdb一括大小_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        ' CheckedChanged fires for both the radio being cleared and the one being set. The recount
        ' runs each time, but highlighting runs only for the newly checked one.
        If Chk対象強調.Checked And Rdb一括大小.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Rdb一括小大_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked And Rdb一括小大.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub Rdb一括文字先頭_CheckedChanged(sender As Object, e As EventArgs)
        S_Lsv対象_件数CLEAR()
        If Not F_対象件数_CHECK(True) Then
            Exit Sub
        End If
        If Chk対象強調.Checked And Rdb一括文字先頭.Checked Then
            S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If

    End Sub

    Private Sub TxtMAX強調_TextChanged(sender As Object, e As EventArgs)

        ' Any non-numeric text, the empty string included, becomes "0". Setting Text fires this
        ' handler again, but "0" passes, so it stops there.
        If Not IsNumeric(TxtMAX強調.Text) Then
            TxtMAX強調.Text = "0"
        End If

    End Sub

    Private Sub Tsm更新_Click(sender As Object, e As EventArgs) Handles Tsm更新.Click

        S_UPDATE_CHECK(0)

    End Sub

    Private Sub Tsm最新確認_Click(sender As Object, e As EventArgs) Handles Tsm最新確認.Click
        ' Toggles the check mark by hand, so each click flips the state once.
        If Tsm最新確認.Checked Then
            Tsm最新確認.Checked = False
        Else
            Tsm最新確認.Checked = True
        End If
    End Sub

End Class
