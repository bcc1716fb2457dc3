' Restores the main window's saved options when it is first shown, writes them back when it
' closes, and handles adding and removing entries in the target file list Lsv対象. On Shown,
' controls are set from ZCCOMMON.C_Set_Get by Ps key, and then the previous target list and any
' command line paths are loaded. Most change handlers are attached only after that. On
' FormClosing, the same keys are written with ZCCOMMON.C_XML_Write, followed by the pattern write
' and an optional purge of old backup files. Dropped files and folders, dialog picks and startup
' entries all go through S_Lsv対象_Add. The shared Pflg処理 flag is True during bulk work and makes
' the list's selection and check handlers return early.
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    Private Sub Frm0000MAIN_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Try
            ' The combo handlers are attached before any restore step, unlike the handlers
            ' attached in Finally, so any selection change made while the displays are set up
            ' below already reaches them.
            AddHandler Cmb読込エンコード.SelectedIndexChanged, AddressOf Cmb読込エンコード_SelectedIndexChanged
            AddHandler Cmb書込エンコード.SelectedIndexChanged, AddressOf Cmb書込エンコード_SelectedIndexChanged
            AddHandler Cmb書込改行コード.SelectedIndexChanged, AddressOf Cmb書込改行コード_SelectedIndexChanged

            'Chk置換対象のCheckedChanged
            Call S_履歴対象_DISP()
            Call S_履歴置換_DISP()
            Me.Refresh()

#Region "初期処理"
            '置換・一括処理定義-拡張子設定
            If ZCCOMMON.C_Set_Get(Ps.C01拡張子) <> "" Then
                ' When the stored extension setting is empty, PTStr拡張子 keeps its current value
                ' before S_拡張子_Set runs.
                PTStr拡張子 = ZCCOMMON.C_Set_Get(Ps.C01拡張子)
            End If
            Call S_拡張子_Set()

#Region "処理対象"
            '追加更新-対象追加
            If ZCCOMMON.C_Set_Get(Ps.C04対象追加) = "False" Then
                ' Each restore below acts only when the stored text equals one exact string,
                ' "True" or "False" as written by CStr on close. Any other value, empty included,
                ' leaves the control in its designer state.
                Chk対象追加.Checked = False
            End If
            'ラジオボタン設定
            Call S_エンコード_DISP()
            Call S_改行コード_DISP()
#End Region

#Region "対象読込"
            '対象読込-最新確認
            If ZCCOMMON.C_Set_Get(Ps.C09最新確認) = "False" Then
                Tsm最新確認.Checked = False
            End If
#End Region

#Region "置換処理"
            '置換定義-同じなら置換するを解除
            If ZCCOMMON.C_Set_Get(Ps.C10置換確認) = "False" Then
                Chk置換確認.Checked = False
            End If
            'chk置換する対象限定-チェック
            If ZCCOMMON.C_Set_Get(Ps.C11置換対象) = "True" Then
                Chk置換対象.Checked = True
            End If
            'chk指定文字列-チェック
            If ZCCOMMON.C_Set_Get(Ps.C12大小区別) = "False" Then
                Chk大小区別.Checked = False
            End If
            'Rdb正規表現を使用-チェック
            If ZCCOMMON.C_Set_Get(Ps.C13正規表現) = "True" Then
                Chk正規表現.Checked = True
            End If
            'Chk対象強表示
            If ZCCOMMON.C_Set_Get(Ps.C14対象強調) = "False" Then
                Chk対象強調.Checked = False
            End If
            'チェックリスト版の強調表示回数設定
            If ZCCOMMON.C_Set_Get(Ps.C15MAX強調) <> "" Then
                TxtMAX強調.Text = ZCCOMMON.C_Set_Get(Ps.C15MAX強調)
            End If
#End Region

#Region "一括処理"
            ' Only "B" switches the mode, and closing writes "A" or "B", so a missing value keeps
            ' the designer default.
            If ZCCOMMON.C_Set_Get(Ps.C20一括処理) = "B" Then
                Rdb一括B.Checked = True
            End If
            If ZCCOMMON.C_Set_Get(Ps.C22一括全半) = "False" Then
                ' The stored key holds Rdb一括全半.Checked, so "False" selects the other radio button
                ' of the pair.
                Rdb一括半全.Checked = True
            End If
            'chk英字-チェック
            If ZCCOMMON.C_Set_Get(Ps.C23一括英字) = "True" Then
                Chk一括英字.Checked = True
            End If
            'chk数字-チェック
            If ZCCOMMON.C_Set_Get(Ps.C24一括数字) = "True" Then
                Chk一括数字.Checked = True
            End If
            'chkNKカナ-チェック
            If ZCCOMMON.C_Set_Get(Ps.C25一括カナ) = "True" Then
                Chk一括カナ.Checked = True
            End If
            'chk文章記号-チェック
            If ZCCOMMON.C_Set_Get(Ps.C26一括文章記号) = "True" Then
                Chk一括文章記号.Checked = True
            End If
            'chk記号-チェック
            If ZCCOMMON.C_Set_Get(Ps.C27一括記号) = "True" Then
                Chk一括記号.Checked = True
            End If
            'chkスペース-チェック
            If ZCCOMMON.C_Set_Get(Ps.C28一括スペース) = "True" Then
                Chk一括スペース.Checked = True
            End If
#End Region

#Region "出力"
            '出力-同一行出力
            If ZCCOMMON.C_Set_Get(Ps.C0Q同一行出力) = "True" Then
                Chk同一行出力.Checked = True
            End If
            If ZCCOMMON.C_Set_Get(Ps.C0R該当行のみ) = "True" Then
                Chk該当行のみ.Checked = True
            End If
#End Region

#Region "CSVオプション"
            'ダブルクォーテーション
            If ZCCOMMON.C_Set_Get(Ps.C0Sダブルクォーテ) = "False" Then
                Chkダブルクォーテーション.Checked = False
            End If
            '区切り文字
            If ZCCOMMON.C_Set_Get(Ps.C0Tカンマ区切り) = "False" Then
                ' The closing code saves Rdbカンマ区切り.Checked here, so "False" means tab separation
                ' was chosen last time.
                Rdbタブ区切り.Checked = True
            End If
            'BOM削除
            If ZCCOMMON.C_Set_Get(Ps.C0UBOM削除) = "True" Then
                ChkBOM.Checked = True
            End If
#End Region

#Region "他ソフト連携"
            If ZCCOMMON.C_Set_Get(Ps.C0V送るメニュー) = "True" Then
                Tsm送る.Checked = True
            End If
#End Region

#End Region

            '一括処理Ｂ
            Select Case ZCCOMMON.C_Set_Get(Ps.C29一括B処理)
                ' Matches the codes written on close: "1" selects Rdb一括小大, "2" selects Rdb一括文字先頭,
                ' and "0", empty or any other text selects Rdb一括大小.
                Case "1"
                    Rdb一括小大.Checked = True
                Case "2"
                    Rdb一括文字先頭.Checked = True
                Case Else
                    Rdb一括大小.Checked = True
            End Select

            '処理状態
            Lblラベル.Text = "最新バージョンを確認中･･･"
            ' The label is shown even when the check is off, and it is cleared again in Finally.
            Me.Refresh()
            If Tsm最新確認.Checked = True Then
                Call S_UPDATE_CHECK(1)
            End If

            '前回対象をListViewに反映
            If IsNothing(ZCCOMMON.PstrFile) = False Then
                Lsv対象.BeginUpdate()
                Lblラベル.Text = "前回の処理対象ファイル読込中･･･"
                Me.Refresh()
                ' With three saved entries, UBound gives 2, so Maximum is 3 and each added entry
                ' advances Value by one.
                Pgb処理.Maximum = UBound(ZCCOMMON.PstrFile) + 1
                Pgb処理.Value = 0
                Pgb処理.Visible = True
                Dim strstr As String
                For Each strstr In ZCCOMMON.PstrFile
                    ' Each saved entry is a one-character flag followed by the path. "T" adds the
                    ' item checked and any other character adds it unchecked. An empty entry
                    ' throws, and the outer Catch reports it and ends the rest of the loading,
                    ' command line arguments included.
                    Call S_Lsv対象_Add(strstr.Substring(1), IIf(strstr.Substring(0, 1) = "T", True, False), True)
                    Pgb処理.Value += 1
                Next
            End If

            'コマンドライン引数受付
            For Each item As String In My.Application.CommandLineArgs
                ' Startup paths are added checked after the restored entries and pass the same
                ' True third argument as those entries, whereas the dialog and drop paths pass
                ' False.
                Call S_Lsv対象_Add(item, True, True)
            Next
        Catch ex As Exception
            ' Any failure ends the rest of the loading here, but the Finally block still attaches
            ' the handlers and restores the idle state.
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally

#Region "初期処理終了"
            '置換
            AddHandler Chk対象強調.CheckedChanged, AddressOf Chk対象強調_CheckedChanged
            ' These handlers are attached only after the saved values are applied, so restoring
            ' state does not run them. Because this is in Finally, they are attached even when
            ' loading failed.
            AddHandler Chk正規表現.CheckedChanged, AddressOf Chk正規表現_CheckedChanged
            AddHandler Chk大小区別.CheckedChanged, AddressOf Chk大小区別_CheckedChanged

            '一括処理
            AddHandler Rdb一括全半.CheckedChanged, AddressOf Rdb一括全半_CheckedChanged
            AddHandler Chk一括英字.CheckedChanged, AddressOf Chk一括英字_CheckedChanged
            AddHandler Chk一括数字.CheckedChanged, AddressOf Chk一括数字_CheckedChanged
            AddHandler Chk一括カナ.CheckedChanged, AddressOf Chk一括カナ_CheckedChanged
            AddHandler Chk一括文章記号.CheckedChanged, AddressOf Chk一括文章記号_CheckedChanged
            AddHandler Chk一括記号.CheckedChanged, AddressOf Chk一括記号_CheckedChanged
            AddHandler Chk一括スペース.CheckedChanged, AddressOf Chk一括スペース_CheckedChanged

            '一括処理B
            AddHandler Rdb一括大小.CheckedChanged, AddressOf Rdb一括大小_CheckedChanged
            AddHandler Rdb一括小大.CheckedChanged, AddressOf Rdb一括小大_CheckedChanged
            AddHandler Rdb一括文字先頭.CheckedChanged, AddressOf Rdb一括文字先頭_CheckedChanged

            AddHandler TxtMAX強調.TextChanged, AddressOf TxtMAX強調_TextChanged

            AddHandler Lsv検索対象一覧.SelectedIndexChanged, AddressOf Lsv検索対象一覧_SelectedIndexChanged
#End Region

            '前回の状態に戻す
            Lblラベル.Text = ""
            Lsv対象.EndUpdate()
            ' Clearing the flag lets the list's selection and check handlers respond again.
            Pflg処理 = False
            Pgb処理.Visible = False
            Call S_ラベル_Disp("")
            Me.Focus()
        End Try

    End Sub

#Region "■終了処理"
    ''' <summary>終了処理</summary>
    Private Sub Frm0000MAIN_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
#Region "プレビュー位置"
        'プレビューの状態
        Call ZCCOMMON.C_XML_Write(Ps.C03プレビュー, _
                                    IIf(Tsmプレビュー.Text = "プレビューON(&P)", 0, 1), False)
#End Region

#Region "処理対象"
        '追加更新-対象追加
        Call ZCCOMMON.C_XML_Write(Ps.C04対象追加, CStr(Chk対象追加.Checked), False)
        '追加更新-読込エンコード
        Call ZCCOMMON.C_XML_Write(Ps.C05読込エンコード, Cmb読込エンコード.SelectedIndex.ToString, False)
        '追加更新-書込エンコード
        Call ZCCOMMON.C_XML_Write(Ps.C06書込エンコード, Cmb書込エンコード.SelectedIndex.ToString, False)
        '追加更新-書込改行コード
        Call ZCCOMMON.C_XML_Write(Ps.C07書込改行コード, Cmb書込改行コード.SelectedIndex.ToString, False)
        'Imeモードを設定変更ありに
        If ZCCOMMON.C_Set_Get(Ps.C08IMEモード) = "0" Then
            ' A stored "0" is replaced with "4" on every close, and any other value is left
            ' unchanged.
            Call ZCCOMMON.C_XML_Write(Ps.C08IMEモード, "4", False)
        End If
#End Region

#Region "対象読込"
        '対象読込-最新確認
        Call ZCCOMMON.C_XML_Write(Ps.C09最新確認, CStr(Tsm最新確認.Checked), False)
        '前回選択タブ
        If ZCCOMMON.C_Set_Get(Ps.C0E前回タブ) <> "-1" Then
            ' A stored "-1" is never overwritten, so it remains in place across sessions.
            Call ZCCOMMON.C_XML_Write(Ps.C0E前回タブ, TabMAIN.SelectedIndex.ToString, False)
        End If
#End Region

#Region "画面位置"
        '画面状態
        Call ZCCOMMON.C_XML_Write(Ps.C0F画面状態, Me.WindowState.GetHashCode.ToString, False)

        'フォームサイズ
        If Me.WindowState = System.Windows.Forms.FormWindowState.Normal Then
            ' Size is saved only in the Normal state, so closing while maximized or minimized
            ' keeps the last normal size.
            Call ZCCOMMON.C_XML_Write(Ps.C0G画面高さ, Me.Height.ToString, False)
            Call ZCCOMMON.C_XML_Write(Ps.C0H画面幅, Me.Width.ToString, False)
        End If

        '開いているファイル幅
        Call ZCCOMMON.C_XML_Write(Ps.C0I左幅, SpcForm.SplitterDistance.ToString, False)
        '置換・一括処理定義の幅
        Call ZCCOMMON.C_XML_Write(Ps.C0K左上高さ, SpcLeft.SplitterDistance.ToString, False)
        '履歴の幅
        Call ZCCOMMON.C_XML_Write(Ps.C0L右上高さ, SpcRight.SplitterDistance.ToString, False)
        '履歴の幅
        Call ZCCOMMON.C_XML_Write(Ps.C0M対象高さ, SpcMoji.SplitterDistance.ToString, False)
#End Region

#Region "処理対象"
#Region "対象オプション"
        '検索対象対象一覧
        Call ZCCOMMON.C_XML_Write(Ps.C0N検索結果一覧, CStr(Chk検索結果一覧.Checked), False)
        '出力-同一行出力
        Call ZCCOMMON.C_XML_Write(Ps.C0Q同一行出力, CStr(Chk同一行出力.Checked), False)
        Call ZCCOMMON.C_XML_Write(Ps.C0R該当行のみ, CStr(Chk該当行のみ.Checked), False)
#End Region

#Region "CSVオプション"
        Call ZCCOMMON.C_XML_Write(Ps.C0Sダブルクォーテ, CStr(Chkダブルクォーテーション.Checked), False)
        Call ZCCOMMON.C_XML_Write(Ps.C0Tカンマ区切り, CStr(Rdbカンマ区切り.Checked), False)
        'BOM削除
        Call ZCCOMMON.C_XML_Write(Ps.C0UBOM削除, CStr(ChkBOM.Checked), False)
        '送るメニュー
        Call ZCCOMMON.C_XML_Write(Ps.C0V送るメニュー, CStr(Tsm送る.Checked), False)
#End Region

#End Region

#Region "置換処理"
#Region "置換定義"
        '置換-同じなら置換するを解除
        Call ZCCOMMON.C_XML_Write(Ps.C10置換確認, CStr(Chk置換確認.Checked), False)
        '置換-置換する対象だけ
        Call ZCCOMMON.C_XML_Write(Ps.C11置換対象, CStr(Chk置換対象.Checked), False)
        '置換-大小区別
        Call ZCCOMMON.C_XML_Write(Ps.C12大小区別, CStr(Chk大小区別.Checked), False)
        'Rdb正規表現を使用-チェック
        Call ZCCOMMON.C_XML_Write(Ps.C13正規表現, CStr(Chk正規表現.Checked), False)
        '置換-対象強調
        Call ZCCOMMON.C_XML_Write(Ps.C14対象強調, CStr(Chk対象強調.Checked), False)
        '置換-MAX強調
        Call ZCCOMMON.C_XML_Write(Ps.C15MAX強調, CStr(ZCVALOPE.V_ToInt(TxtMAX強調.Text)), False)

#End Region

#Region "一括処理"
        Call ZCCOMMON.C_XML_Write(Ps.C20一括処理, IIf(Rdb一括A.Checked, "A", "B"), False)
        '一括処理-全半
        Call ZCCOMMON.C_XML_Write(Ps.C22一括全半, CStr(Rdb一括全半.Checked), False)
        '一括処理-英字
        Call ZCCOMMON.C_XML_Write(Ps.C23一括英字, CStr(Chk一括英字.Checked), False)
        '一括処理-数字
        Call ZCCOMMON.C_XML_Write(Ps.C24一括数字, CStr(Chk一括数字.Checked), False)
        '一括処理-ＮＫカナ
        Call ZCCOMMON.C_XML_Write(Ps.C25一括カナ, CStr(Chk一括カナ.Checked), False)
        '一括処理-特殊文字１
        Call ZCCOMMON.C_XML_Write(Ps.C26一括文章記号, CStr(Chk一括文章記号.Checked), False)
        '一括処理-特殊文字２
        Call ZCCOMMON.C_XML_Write(Ps.C27一括記号, CStr(Chk一括記号.Checked), False)
        '一括処理-スペース
        Call ZCCOMMON.C_XML_Write(Ps.C28一括スペース, CStr(Chk一括スペース.Checked), False)

        '一括処理Ｂ
        If Rdb一括小大.Checked = True Then
            ' Only these three writes pass True as the last argument, and exactly one of them
            ' runs, after every other setting has been written with False.
            Call ZCCOMMON.C_XML_Write(Ps.C29一括B処理, "1", True)
        ElseIf Rdb一括文字先頭.Checked = True Then
            Call ZCCOMMON.C_XML_Write(Ps.C29一括B処理, "2", True)
        Else
            Call ZCCOMMON.C_XML_Write(Ps.C29一括B処理, "0", True)
        End If

#End Region

#End Region

        Call ZCCOMMON.C_XML_Write_パターン()

#Region "バックアップ確認"
        Dim objAryBk As String()
        Dim strBKPath As String
        Dim objFI As FileInfo
        Try
            ' Backup cleanup runs only when auto delete is "True". Stored modes "False", "0" and
            ' "2" scan nothing, "3" scans the configured folder, and any other value scans
            ' PTstrAPPF & PTstrBKUP.
            If ZCCOMMON.C_Set_Get(Ps.C0W自動削除) = "True" Then
                objAryBk = Nothing
                strBKPath = ""
                objFI = Nothing
                Select Case ZCCOMMON.C_Set_Get(Ps.C0Aバックアップ)
                    Case "False", "0", "2"
                    Case "3"
                        strBKPath = ZCCOMMON.C_Set_Get(Ps.C0Bバックアップフォルダ)
                        If Directory.Exists(strBKPath) = True Then
                            ' An empty or missing path fails the Exists check first, so Substring
                            ' is never called on an empty string.
                            If strBKPath.Substring(strBKPath.Length - 1, 1) <> "\" Then
                                strBKPath += "\"
                            End If
                            objAryBk = Directory.GetFiles(strBKPath, "*", SearchOption.TopDirectoryOnly)
                        End If
                    Case Else
                        If Directory.Exists(PTstrAPPF & PTstrBKUP) = True Then
                            objAryBk = Directory.GetFiles(PTstrAPPF & PTstrBKUP, "*", SearchOption.TopDirectoryOnly)
                        End If
                End Select
                If objAryBk IsNot Nothing Then
                    Pgb処理.Maximum = objAryBk.Length
                    Pgb処理.Value = 0
                    Pgb処理.Visible = True
                    ' A stored day count that is not a number throws here. The Catch then reports
                    ' it, and no files are removed.
                    Dim objTMPdbl As Object = Double.Parse(ZCCOMMON.C_Set_Get(Ps.C0X自動削除日))
                    Call S_ラベル_Disp("バックアップフォルダ内を検索中…")
                    For Each strFl As String In objAryBk
                        objFI = New FileInfo(strFl)
                        ' The first eight characters of each file name are compared as text with
                        ' the cutoff date in yyMMdd form, taken that many days before today; names
                        ' that sort lower are deleted. A name shorter than eight characters
                        ' throws, which stops the scan and is reported by the Catch.
                        If objFI.Name.Substring(0, 8) < Now.Date.AddDays(-objTMPdbl).ToString("yyMMdd") Then
                            If objFI.Attributes <> FileAttributes.Normal Then
                                ' Attributes such as ReadOnly are reset to Normal before the
                                ' Delete call.
                                objFI.Attributes = FileAttributes.Normal
                            End If
                            objFI.Delete()
                        End If
                        Pgb処理.Value += 1
                    Next
                End If
            End If
        Catch objERR As System.Exception
            Call ZCMESSAGE.M_Msg("Cその他", "バックアップファイルの削除に失敗しました。" & ControlChars.CrLf & objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
#End Region
    End Sub

#End Region

#Region "Drag&Drop"
    ''' <summary>DragEnter</summary>
    Private Sub Lsv対象_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Try
            ' A selected-items collection, a TreeNode or a file drop is offered as Copy, and any
            ' other data is refused.
            If e.Data.GetDataPresent(GetType(ListView.SelectedListViewItemCollection)) Or _
                    e.Data.GetDataPresent(GetType(TreeNode)) Or _
                    e.Data.GetDataPresent(DataFormats.FileDrop) Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch objERR As System.Exception
            Call ZCMESSAGE.M_Msg("Cその他", objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>Drop後</summary>
    Private Sub Lsv対象_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim strFiles As String() = Nothing 'ファイル情報

        Me.Cursor = Cursors.WaitCursor
        Pflg処理 = True
        Lsv対象.BeginUpdate()
        Try
            If e.Data.GetDataPresent(GetType(TreeNode)) Then
                ' TreeNode data is tested first, so a drop carrying it adds nothing even when file
                ' paths are present too.
                Exit Try
            ElseIf e.Data.GetDataPresent(DataFormats.FileDrop) Then
                strFiles = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
                Lblラベル.Text = "処理中･･･"

                Me.Refresh()
                ' Maximum starts at the number of dropped paths and grows by each folder's
                ' recursive file count. Dropping one file and a folder holding 10 files gives
                ' Maximum 12, while Value reaches 11.
                Pgb処理.Maximum = UBound(strFiles) + 1
                Pgb処理.Value = 0
                Pgb処理.Visible = True

                Dim intAllCount As Integer = 0
                Dim strDDDE As String() = Nothing
                Lblラベル.Text = "ファイル数取得中･･･"
                Me.Refresh()
                For Each strFile As String In strFiles
                    If File.Exists(strFile) = True Then
                        intAllCount += 1
                    ElseIf Directory.Exists(strFile) = True Then
                        ' Folders are enumerated recursively here and again in the adding pass
                        ' below, so the count and the additions come from two separate listings.
                        strDDDE = Directory.GetFiles(strFile, "*", SearchOption.AllDirectories)
                        If strDDDE IsNot Nothing Then
                            intAllCount += strDDDE.Length
                            Pgb処理.Maximum += strDDDE.Length
                        End If
                    End If

                Next

                ' Above 2000 objects the user is asked first. Any answer other than Yes returns,
                ' but Finally still resets the cursor, label, list and flag.
                If intAllCount > 2000 Then
                    If ZCMESSAGE.M_Msg("Qその他1", _
                                            "ドロップされたデータには" & intAllCount & _
                                                            "個のオブジェクトが存在します。" & ControlChars.CrLf & _
                                                            "処理を続行しますか？", "") <> _
                            MsgBoxResult.Yes Then
                        Return
                    End If
                End If

                Lblラベル.Text = "ファイル追加中･･･"
                Me.Refresh()
                For Each strFile As String In strFiles
                    If File.Exists(strFile) = True Then
                        Pgb処理.Value += 1
                        ' Paths that are neither an existing file nor a folder are skipped in both
                        ' passes.
                        Call S_Lsv対象_Add(strFile, True, False)
                    ElseIf Directory.Exists(strFile) = True Then
                        strDDDE = Directory.GetFiles(strFile, "*", SearchOption.AllDirectories)
                        If strDDDE IsNot Nothing Then
                            For Each DDDEF As String In strDDDE
                                Pgb処理.Value += 1
                                Call S_Lsv対象_Add(DDDEF, True, False)
                            Next
                        End If
                    End If
                Next
            End If
        Catch objERR As UnauthorizedAccessException
        Catch objERR As System.Exception
            Call ZCMESSAGE.M_Msg("Cその他", objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            Call S_ラベル_Disp("")
            Lsv対象.EndUpdate()
            Pgb処理.Visible = False
            Me.Cursor = Cursors.Default
            Pflg処理 = False
        End Try
    End Sub

#End Region

#Region "削除"
    Private Sub Lsv対象_KeyDown(sender As Object, e As KeyEventArgs)
        Select Case e.KeyCode
            Case Keys.Delete, Keys.Back
                Dim lsv As ListView
                Dim intMv As Integer
                Pflg処理 = True
                lsv = CType(sender, ListView)
                Try
                    Me.Cursor = Cursors.WaitCursor
                    intMv = 0
                    For Each intY As Integer In lsv.SelectedIndices
                        ' Each removal shifts later items up by one, so the number already removed
                        ' is subtracted from the index. With rows 2 and 5 selected, row 2 goes
                        ' first, and the original row 5 then sits at index 4.
                        lsv.Items.RemoveAt(intY - intMv)
                        ' The DtFile row at the same position is removed too, which keeps the
                        ' table in step only as long as its rows line up with the list items.
                        dsTex.Tables("DtFile").Rows.RemoveAt(intY - intMv)
                        intMv += 1
                    Next
                    If intMv > 0 Then
                    End If
                Catch objERR As System.Exception
                    Call ZCMESSAGE.M_Msg("Cその他", objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
                Finally
                    Call S_ラベル_Disp("")
                    Me.Cursor = Cursors.Default
                    Pflg処理 = False
                End Try
        End Select

    End Sub
#End Region

    Private Sub Lsv対象_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' While bulk work is in progress, selection changes are ignored, so previews and stored
        ' items are not updated item by item.
        If Pflg処理 = True Then
            Exit Sub
        End If
        Dim lsv As ListView = CType(sender, ListView)
        Try
            If IsNothing(lsv.FocusedItem) = True Then
                Exit Try
            End If
            ' Only a single focused selection updates PobjLsv対象Item and the preview, and
            ' multi-selection leaves both as they were.
            If lsv.SelectedItems.Count <> 1 Then
                Exit Try
            End If
            '情報格納
            PobjLsv対象Item = lsv.FocusedItem
            If Tsmプレビュー.Text = "プレビューOFF(&P)" Then
                ' The fifth column's text is passed to the preview, and this happens only while
                ' the menu text reads "プレビューOFF(&P)".
                Call S_プレビュー_DISP(lsv.FocusedItem.SubItems(4).Text, False)
            End If
        Catch objERR As System.Exception
            Call ZCMESSAGE.M_Msg("Cその他", objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub Lsv対象_ItemChecked(sender As Object, e As ItemCheckedEventArgs)
        If Pflg処理 = True Then
            Exit Sub
        End If

        ' Checking or unchecking an item outside bulk work refreshes the status label.
        Call S_ラベル_Disp("")
    End Sub

#Region "メニュー"
    Private Sub Tsmプレビュー_Click(sender As Object, e As EventArgs)
        Call S_プレビュー_SHOW()
    End Sub

    ''' <summary>対象ファイル追加</summary>
    Private Sub Tsmファイル追加_Click(sender As Object, e As EventArgs)
        Dim objFF As FileInfo
        Try
            ' The dialog opens at the folder saved from the previous pick.
            OpenFileDialog1.InitialDirectory = ZCCOMMON.C_Set_Get(Ps.C02フォルダパス)
            If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Pflg処理 = True
                objFF = New FileInfo(OpenFileDialog1.FileName)
                ' FileName is the first selected file, so its folder becomes the next starting
                ' folder even when several files are chosen.
                Call ZCCOMMON.C_XML_Write(Ps.C02フォルダパス, objFF.DirectoryName, False)

                Pgb処理.Maximum = OpenFileDialog1.FileNames.Length
                Pgb処理.Value = 0
                Pgb処理.Visible = True
                Lsv対象.BeginUpdate()
                For Each item As String In OpenFileDialog1.FileNames
                    Pgb処理.Value += 1
                    Call S_Lsv対象_Add(item, True, False)
                Next
            End If
        Catch objERR As System.Exception
            Call ZCMESSAGE.M_Msg("Cその他", objERR.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Finally runs after a canceled dialog as well, so the list, progress bar, label and
            ' flag are reset on every path.
            Lsv対象.EndUpdate()
            Pgb処理.Visible = False
            Call S_ラベル_Disp("")
            Pflg処理 = False
        End Try
    End Sub

#End Region
End Class
