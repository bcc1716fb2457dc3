' Routines of the main form that drive the file preview pane and its status labels. They count
' files under a folder, toggle and load the preview, fill the pattern grid, open the
' replace-confirmation dialog, restore encoding and newline choices from settings, refresh the
' target file list, and count and highlight matches. S_プレビュー_DISP loads a file into Rxtプレビュー and
' keeps the raw text in Pstrプレビュー. It then calls F_対象件数_CHECK to count matches for the selected
' tab and S_プレビュー_強調 to highlight them. Work is bracketed by S_二重実行防止(Me, 0, True) and, in Finally
' blocks, S_二重実行防止(Me, 1, False), and the preview menu caption "プレビューOFF(&P)" means the preview
' pane is showing.
Imports System.Text

Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

#Region "Const"

#End Region

#Region "変数定義"

#End Region

#Region "関数・サブルーチン"
    ''' <summary>
    ''' Counts files recursively: the files directly in StrDirPass plus the result of calling itself
    ''' on each subfolder. For example, 2 files plus a subfolder holding 3 files gives 5. On Error
    ''' Resume Next suppresses errors, so a folder that cannot be read does not raise and its failed
    ''' steps add nothing.
    ''' </summary>
    Public Function F_ファイル_Count(ByVal StrDirPass As String) As Long
        On Error Resume Next
        Dim objFso As System.IO.DirectoryInfo
        Dim objFc As System.IO.DirectoryInfo()
        Dim objFile As System.IO.FileInfo()
        Dim objFolder As System.IO.DirectoryInfo
        Dim lngファイル数 As Long = 0

        objFso = New System.IO.DirectoryInfo(StrDirPass)
        objFile = objFso.GetFiles
        lngファイル数 = objFile.Length
        objFso = New System.IO.DirectoryInfo(StrDirPass)
        objFc = objFso.GetDirectories
        For Each objFolder In objFc
            lngファイル数 = lngファイル数 + F_ファイル_Count(objFolder.FullName)
        Next
        F_ファイル_Count = lngファイル数

    End Function

    Sub S_プレビュー_SHOW()
        Try
            Call S_二重実行防止(Me, 0, True)
            ' The menu caption doubles as the state flag. Showing uncollapses Panel2 and
            ' re-enables Chk対象強調, and TxtMAX強調 only when that box is checked. Hiding collapses the
            ' panel and disables both.
            If Me.Tsmプレビュー.Text = "プレビューON(&P)" Then
                Me.Tsmプレビュー.Text = "プレビューOFF(&P)"
                Me.SpcForm.Panel2Collapsed = False
                Me.Chk対象強調.Enabled = True
                If Me.Chk対象強調.Checked = True Then
                    Me.TxtMAX強調.Enabled = True
                End If
            Else
                Me.SpcForm.Panel2Collapsed = True
                Me.Chk対象強調.Enabled = False
                Me.TxtMAX強調.Enabled = False
                Me.Tsmプレビュー.Text = "プレビューON(&P)"
            End If
        Catch ex As Exception
        Finally
            ' Runs even after an error, which the empty Catch swallows, so the guard is always
            ' released.
            Call S_二重実行防止(Me, 1, False)
            Me.Focus()
        End Try

    End Sub

    ''' <summary>
    ''' Loads StrFilePath into the preview and refreshes counts and highlighting. An empty path
    ''' resets all preview state, drops both candidate tables and disables the candidate buttons. A
    ''' path that does not exist changes nothing but still reaches the Finally cleanup.
    ''' </summary>
    Private Sub S_プレビュー_DISP(ByVal StrFilePath As String, Optional ByVal booRead As Boolean = False)
        Try
            If StrFilePath = "" Then
                Me.Rxtプレビュー.Clear()
                Pstrプレビュー = ""
                Pint件数 = 0
                Me.Txtフルパス.Text = StrFilePath
                Ptbl候補前 = Nothing
                Ptbl候補後 = Nothing
                Me.Btn候補次.Enabled = False
                Me.Btn候補前.Enabled = False
                Exit Sub
            End If
            ' Pflg処理 stays True while the file is being loaded and counted, and the Finally block
            ' clears it even on an early exit.
            If IO.File.Exists(StrFilePath) = True Then
                Me.Pflg処理 = True
                ' A nonzero extension check leaves without loading, and Finally still shows the
                ' preview and resets the flags.
                If (F_拡張子_CHECK(StrFilePath) <> 0) Then
                    Exit Sub
                End If

                '初期出力
                If Me.Txtフルパス.Text <> StrFilePath Or booRead = True Then
                    Me.Rxtプレビュー.Hide()

                    Me.Txtフルパス.Text = StrFilePath
                    '二重実行チェック＆非表示
                    Call S_二重実行防止(Me, 0, True)

                    Me.Rxtプレビュー.Clear()
                    ' The read encoding is passed as the combo's SelectedIndex converted to a
                    ' string. A nonzero return abandons the load.
                    If F_ファイル_READ(Me.Rxtプレビュー.Text, StrFilePath, Me.Cmb読込エンコード.SelectedIndex.ToString) <> 0 Then
                        Exit Sub
                    End If

                    ' Pstrプレビュー keeps the loaded text before any highlighting, and the count
                    ' checks work on this copy.
                    Pstrプレビュー = Me.Rxtプレビュー.Text
                    If Me.F_対象件数_CHECK = False Then Exit Sub
                End If
                Me.Pflg処理 = False

                ' Highlighting needs Chk対象強調. On the first tab it also needs a non-empty search
                ' text, while the other tabs always qualify.
                If (Me.Chk対象強調.Checked = True And
                    ((Me.TabMAIN.SelectedIndex = 0 And Me.Txt対象.Text <> "") Or Me.TabMAIN.SelectedIndex <> 0)) Then
                    Call S_プレビュー_強調(Me.Chk検索結果一覧.Checked, True)
                End If

            End If

        Catch ex As Exception
            Call M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            Call S_二重実行防止(Me, 1, False)
            ' The preview's Enabled state is switched off and on before it is shown again after
            ' the Hide above.
            Me.Rxtプレビュー.Enabled = False
            Me.Rxtプレビュー.Enabled = True
            Me.Rxtプレビュー.Show()
            ' No argument is passed, so the label shows the caret position or the list summary.
            Call S_ラベル_Disp()
            Me.Pflg処理 = False
        End Try
    End Sub

    ''' <summary>
    ''' Builds a DataTable with 有効, 対象文字列 and 置換文字列 columns from StrPTs and binds it to Dgvパターン.
    ''' When StrPTs is Nothing, only the grid columns are configured and no data source is bound.
    ''' </summary>
    Sub S_Dgvパターン_INIT()
        Dim Tbl処理 As New DataTable
        Dim Obj As DataGridViewColumn

        Tbl処理.Columns.Add("有効", GetType(Boolean))
        Tbl処理.Columns.Add("対象文字列")
        Tbl処理.Columns.Add("置換文字列")

        'DGVｸﾘｱ
        Call S_Grid_DGVCK(Me.Dgvパターン, "有効", 35, DataGridViewContentAlignment.MiddleCenter, True)
        Call S_Grid_DGVT(Me.Dgvパターン, "対象文字列", GetType(String), 200, DataGridViewContentAlignment.TopLeft, 0, "", "", DataGridViewTriState.True, False, True, DataGridViewTriState.True, 0)
        Call S_Grid_DGVT(Me.Dgvパターン, "置換文字列", GetType(String), 200, DataGridViewContentAlignment.TopLeft, 0, "", "", DataGridViewTriState.True, False, True, DataGridViewTriState.True, 0)

        '全体
        For Each Obj In Me.Dgvパターン.Columns
            ' Header clicks cannot reorder rows, so the grid keeps StrPTs order, which is the
            ' order F_対象件数_CHECK applies the patterns in.
            Obj.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        If IsNothing(StrPTs) = False Then
            For Each StrPT As UdtPT In StrPTs
                With Tbl処理
                    .Rows.Add()
                    .Rows(.Rows.Count - 1)("有効") = StrPT.P01Boo有効
                    .Rows(.Rows.Count - 1)("対象文字列") = StrPT.P02Str対象文字列
                    .Rows(.Rows.Count - 1)("置換文字列") = StrPT.P03Str置換文字列
                End With
            Next
            Me.Dgvパターン.DataSource = Tbl処理
        End If
        Me.Dgvパターン.AutoResizeRows()
    End Sub

    ''' <summary>
    ''' Copies every replace option and both texts to a new Frm0020CHECK and shows it modally,
    ''' maximized. Only a Yes result copies the dialog's Rxt後 text back into StrTxt後. Any other
    ''' result leaves StrTxt後 as it was passed, and the dialog is disposed before the result is
    ''' returned.
    ''' </summary>
    Function F_置換確認_SHOW(ByVal Shr置換区分 As Short,
                            ByVal Boo置換 As Boolean, ByVal Str処理 As String, ByVal ShrB処理 As Short,
                            ByVal Boo置換確認 As Boolean, ByVal Boo置換対象 As Boolean, ByVal Boo大小区別 As Boolean, ByVal Boo正規表現 As Boolean,
                            ByVal Boo一括全半 As Boolean, ByVal Boo一括英字 As Boolean, ByVal Boo一括数字 As Boolean, ByVal Boo一括カナ As Boolean, ByVal Boo一括文章記号 As Boolean, ByVal Boo一括記号 As Boolean, ByVal Boo一括スペース As Boolean,
                            ByVal StrTxt前 As String, ByRef StrTxt後 As String,
                            ByVal Str対象 As String, ByVal Str置換 As String, ByVal StrFilePath As String) As DialogResult
        Dim Rtn As DialogResult
        Dim Frm As New Frm0020CHECK

        With Frm
            .Shr置換区分 = Shr置換区分

            .Boo置換 = Boo置換
            .Str処理 = Str処理
            .ShrB処理 = ShrB処理
            .Boo置換確認 = Boo置換確認
            .Boo置換対象 = Boo置換対象
            .Boo大小区別 = Boo大小区別
            .Boo正規表現 = Boo正規表現
            .Boo一括全半 = Boo一括全半
            .Boo一括英字 = Boo一括英字
            .Boo一括数字 = Boo一括数字
            .Boo一括カナ = Boo一括カナ
            .Boo一括文章記号 = Boo一括文章記号
            .Boo一括記号 = Boo一括記号
            .Boo一括スペース = Boo一括スペース

            .StrTxt前 = StrTxt前
            .StrTxt後 = StrTxt後

            .Str対象 = Str対象
            .Str置換 = Str置換
            .Txtフルパス.Text = StrFilePath

            .Left = Me.Left
            .Top = Me.Top
            .Height = Me.Height
            .WindowState = FormWindowState.Maximized

            ' ShowDialog blocks until the dialog closes, so Rxt後 is read while the form still
            ' exists, before Dispose.
            Rtn = .ShowDialog
            Select Case Rtn
                Case Windows.Forms.DialogResult.Yes
                    StrTxt後 = .Rxt後.Text
            End Select
            .Dispose()
        End With

        F_置換確認_SHOW = Rtn
    End Function

    ''' <summary>
    ''' Restores the read and write encoding selections from saved settings. A value that fails to
    ''' parse, or an index the combo rejects, falls back to 0. For example, a saved "abc" selects
    ''' index 0. Separate Try blocks keep one bad value from resetting the other.
    ''' </summary>
    Sub S_エンコード_DISP()
        'エンコード情報
        Try
            Me.Cmb読込エンコード.SelectedIndex = Integer.Parse(C_Set_Get(Ps.C05読込エンコード))
        Catch ex As Exception
            '読込は初期値0（既定のエンコード）
            Me.Cmb読込エンコード.SelectedIndex = 0
        End Try
        Try
            Me.Cmb書込エンコード.SelectedIndex = Integer.Parse(C_Set_Get(Ps.C06書込エンコード))
        Catch ex As Exception
            '書込は初期値0（既定のエンコード）
            Me.Cmb書込エンコード.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Same fallback rule as the encodings: an unparsable or rejected saved index selects newline
    ''' option 0.
    ''' </summary>
    Sub S_改行コード_DISP()
        '改行コード
        Try
            Me.Cmb書込改行コード.SelectedIndex = Integer.Parse(C_Set_Get(Ps.C07書込改行コード))
        Catch ex As Exception
            '書込は初期値0
            Me.Cmb書込改行コード.SelectedIndex = 0
        End Try
    End Sub

    ''' <summary>
    ''' Blanks column 1, the match-count column that F_対象件数_CHECK writes to, on every listed file.
    ''' </summary>
    Sub S_Lsv対象_件数CLEAR()
        Dim objLsvI As ListViewItem

        For Each objLsvI In Me.Lsv対象.Items
            objLsvI.SubItems(1).Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Rereads size and last-write time for each listed file from the path in SubItems(4) and
    ''' clears its count. Rows whose file no longer exists are left unchanged.
    ''' </summary>
    Sub S_Lsv対象_REFRESH()
        Dim objLsvI As ListViewItem
        Dim objFileInfo As IO.FileInfo

        For Each objLsvI In Me.Lsv対象.Items
            If IO.File.Exists(objLsvI.SubItems(4).Text) = True Then
                objFileInfo = New System.IO.FileInfo(objLsvI.SubItems(4).Text)
                objLsvI.SubItems(1).Text = ""
                objLsvI.SubItems(2).Text = CStr(objFileInfo.Length)
                objLsvI.SubItems(3).Text = CStr(objFileInfo.LastWriteTime)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A non-empty Str文字 is shown as given. Otherwise caret details are shown while the preview is
    ''' visible with a non-zero count and a loaded path, and the file list summary is shown in every
    ''' other case.
    ''' </summary>
    Private Sub S_ラベル_Disp(Optional ByVal Str文字 As String = "")
        Dim intStart As Integer
        Dim intLine As Integer
        Dim Int総数 As Integer
        Dim Int対象数 As Integer

        If Str文字 <> "" Then
            Me.Lblラベル.Text = Str文字
            Exit Sub
        End If

        If Me.Tsmプレビュー.Text = "プレビューOFF(&P)" And
            Me.Lblラベル2.Text <> "0件" And Me.Lblラベル2.Text <> "" And Me.Txtフルパス.Text <> "" Then
            ' All positions are 1-based. Byte figures use Encoding.Default byte counts of the text
            ' before the caret. For example, with the caret at index 7 on a line starting at index
            ' 5, the output is character column 3 and character 8. If both characters before the
            ' caret on that line take 2 bytes, the byte column is 5.
            intStart = Me.Rxtプレビュー.SelectionStart()
            intLine = Me.Rxtプレビュー.GetFirstCharIndexOfCurrentLine()
            Try
                Me.Lblラベル.Text = _
                    (Me.Rxtプレビュー.GetLineFromCharIndex(intStart) + 1).ToString.PadLeft(9, " "c) & " 行 " &
                    (System.Text.Encoding.Default.GetByteCount(Me.Rxtプレビュー.Text.Substring(intLine, intStart - intLine)) + 1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" &
                    (System.Text.Encoding.Default.GetByteCount(Me.Rxtプレビュー.Text.Substring(0, intStart)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" &
                    (intStart - intLine + 1).ToString.PadLeft(9, " "c) & " 列(文字) " &
                    (intStart + 1).ToString.PadLeft(9, " "c) & " 文字 "
            Catch ex As Exception
                ' If computing the byte column throws, it is reported as 1 and the other figures
                ' are computed as before.
                Me.Lblラベル.Text = _
                    (Me.Rxtプレビュー.GetLineFromCharIndex(intStart) + 1).ToString.PadLeft(9, " "c) & " 行 " &
                    (1).ToString.PadLeft(9, " "c) & " 列(ﾊﾞｲﾄ)" &
                    (System.Text.Encoding.Default.GetByteCount(Me.Rxtプレビュー.Text.Substring(0, intStart)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ" &
                    (intStart - intLine + 1).ToString.PadLeft(9, " "c) & " 列(文字) " &
                    (intStart + 1).ToString.PadLeft(9, " "c) & " 文字 "
            End Try
        Else
            ' An empty list shows the drag-and-drop hint, and otherwise the total and checked item
            ' counts are shown.
            Int総数 = Me.Lsv対象.Items.Count
            Int対象数 = Me.Lsv対象.CheckedItems.Count

            If Int総数 = 0 And Int対象数 = 0 Then
                Me.Lblラベル.Text = "対象ファイルをドラッグ＆ドロップ(Explorer等からも可)"
            Else
                Me.Lblラベル.Text = Int総数.ToString & " 個のオブジェクト 中 " & Int対象数.ToString & " 個のオブジェクトを選択"
            End If

        End If

    End Sub

    ''' <summary>
    ''' Counts matches in Pstrプレビュー for the active tab into Pint件数 and shows them as "N件". intカウント
    ''' records whether any condition was evaluated, and the label stays blank when none was. A
    ''' failing F_件数_CHECK returns False at once, and after an exception the function ends without
    ''' Return, which gives False.
    ''' </summary>
    Function F_対象件数_CHECK(Optional ByVal boo件数更新 As Boolean = True) As Boolean
        Try
            Dim intカウント As Integer = 0
            Dim obj As UdtPT

            Me.Lblラベル2.Text = ""
            ' Forces the cleared count label to repaint before a possibly long count.
            Me.Refresh()
            If Me.Txtフルパス.Text <> "" Then
                Select Case Me.TabMAIN.SelectedIndex
                    Case 0 '処理１
                        If Me.Txt対象.Text <> "" Then
                            intカウント = intカウント + 1

                            ' Line endings in the search text are normalized to LF, so "a" &
                            ' vbCrLf & "b" is searched as "a" & vbLf & "b".
                            If F_件数_CHECK(Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Pstrプレビュー, Me.Txt対象.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), Pint件数) = False Then
                                Return False
                            End If
                        End If
                    Case 1 '処理2
                        ' "A" or "B" selects the Rdb一括A option set, and shrB処理 is 0, 1 or 2
                        ' depending on which case radio button is checked.
                        Dim strTAB As String = CStr(IIf(Me.Rdb一括A.Checked = True, "A", "B"))
                        Dim shrB処理 As Short = 0
                        Dim boo一括全半 As Boolean = Me.Rdb一括全半.Checked
                        Dim boo一括英字 As Boolean = Me.Chk一括英字.Checked
                        Dim boo一括数字 As Boolean = Me.Chk一括数字.Checked
                        Dim boo一括カナ As Boolean = Me.Chk一括カナ.Checked
                        Dim boo一括文章記号 As Boolean = Me.Chk一括文章記号.Checked
                        Dim boo一括記号 As Boolean = Me.Chk一括記号.Checked
                        Dim boo一括スペース As Boolean = Me.Chk一括スペース.Checked

                        If Me.Rdb一括大小.Checked = True Then
                            shrB処理 = 0
                        ElseIf Me.Rdb一括小大.Checked = True Then
                            shrB処理 = 1
                        Else
                            shrB処理 = 2
                        End If

                        intカウント = intカウント + 1
                        Pint件数 = 0
                        ' The first argument is False, and the count accumulates into Pint件数,
                        ' which is reset to 0 just above.
                        Call S_一括置換(False, Pint件数, Pstrプレビュー, strTAB, boo一括全半, boo一括英字, boo一括数字, boo一括カナ, boo一括文章記号, boo一括記号, boo一括スペース, shrB処理)
                    Case 2 '処理3,4,5
                        Dim Int件数 As Integer

                        ' Each enabled pattern with a non-empty target is counted against Str置換前
                        ' and then passed with it to S_置換. Later patterns are therefore checked
                        ' against whatever that call leaves in Str置換前. Counts of 3 and 2 give
                        ' Pint件数 5.
                        Pint件数 = 0
                        Dim Str置換前 As String = Pstrプレビュー
                        If Not StrPTs Is Nothing Then
                            For Each obj In StrPTs
                                If obj.P01Boo有効 = True And obj.P02Str対象文字列 <> "" Then
                                    intカウント = intカウント + 1

                                    Int件数 = 0
                                    If F_件数_CHECK(Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Str置換前, obj.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), Int件数) = False Then
                                        Return False
                                    End If
                                    Pint件数 = Pint件数 + Int件数
                                    Call S_置換(Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Str置換前, obj.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), obj.P03Str置換文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf))
                                End If
                            Next
                        End If
                End Select
            End If
            If intカウント <> 0 Then
                Me.Lblラベル2.Text = CStr(Pint件数) & "件"
            End If

            ' With no matches, the label is refreshed, and a "0件" count label makes it show the
            ' list summary.
            If Pint件数 = 0 Then
                Call S_ラベル_Disp()
            End If

            ' The count is written to the list row only when the remembered item still refers to
            ' the file being previewed.
            If (boo件数更新 = True And intカウント <> 0) Then
                If Not PobjLsv対象Item Is Nothing Then
                    If PobjLsv対象Item.SubItems(4).Text = Me.Txtフルパス.Text Then
                        PobjLsv対象Item.SubItems(1).Text = Pint件数.ToString
                    End If
                End If
            End If

            Return True
        Catch ex As Exception
            Call M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Function

    ''' <summary>
    ''' Applies highlighting to the preview only while it is showing. The routine depends on the tab
    ''' and on Chk対象強調. When highlighting is off, or the tab is unknown, S_Rxt強調 gets empty search
    ''' and replace strings. On the first tab, the results list is passed only when Chk検索結果一覧 is
    ''' enabled.
    ''' </summary>
    Sub S_プレビュー_強調(Optional ByVal boo検索対象一覧 As Boolean = True, Optional ByVal boo検索対象一覧clear As Boolean = True)

        Try
            Me.Rxtプレビュー.Hide()
            If Me.Tsmプレビュー.Text = "プレビューOFF(&P)" Then
                Call S_二重実行防止(Me, 0, True)
                Select Case Me.TabMAIN.SelectedIndex
                    Case 0 '処理１
                        If Me.Chk対象強調.Checked = True Then
                            Call S_Rxt強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "",
                                        Me.Txt対象.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf),
                                        Me.Txt置換.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf),
                                        Me.Txtフルパス.Text,
                                        CType(IIf(Me.Chk検索結果一覧.Enabled = True, Me.Lsv検索対象一覧, Nothing), ListView), boo検索対象一覧, False, 0, boo検索対象一覧clear, 0)
                        Else
                            Call S_Rxt強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "", "", "", Me.Txtフルパス.Text,
                                        CType(IIf(Me.Chk検索結果一覧.Enabled = True, Me.Lsv検索対象一覧, Nothing), ListView), boo検索対象一覧, False, 0, True, 0)
                        End If
                    Case 1 '処理2
                        If Me.Chk対象強調.Checked = True Then
                            Dim strTAB As String = CStr(IIf(Me.Rdb一括A.Checked = True, "A", "B"))
                            Dim shrB処理 As Short = 0
                            Dim boo一括全半 As Boolean = Me.Rdb一括全半.Checked
                            Dim boo一括英字 As Boolean = Me.Chk一括英字.Checked
                            Dim boo一括数字 As Boolean = Me.Chk一括数字.Checked
                            Dim boo一括カナ As Boolean = Me.Chk一括カナ.Checked
                            Dim boo一括文章記号 As Boolean = Me.Chk一括文章記号.Checked
                            Dim boo一括記号 As Boolean = Me.Chk一括記号.Checked
                            Dim boo一括スペース As Boolean = Me.Chk一括スペース.Checked
                            If Me.Rdb一括大小.Checked = True Then
                                shrB処理 = 0
                            ElseIf Me.Rdb一括小大.Checked = True Then
                                shrB処理 = 1
                            Else
                                shrB処理 = 2
                            End If

                            Call S_Rxt一括強調(Me, True, Me.Rxtプレビュー, Me.Rxtプレビュー.Text, "", strTAB, boo一括全半, boo一括英字, boo一括数字, boo一括カナ, boo一括文章記号, boo一括記号, boo一括スペース, shrB処理)
                        Else
                            Call S_Rxt強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "", "", "", Me.Txtフルパス.Text, Nothing, True, False, 0, True, 0)
                        End If
                    Case 2 '処理3,4,5
                        If Me.Chk対象強調.Checked = True Then
                            Call S_Rxtパターン強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "")
                        Else
                            Call S_Rxt強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "", "", "", Me.Txtフルパス.Text, Nothing, True, False, 0, True, 0)
                        End If
                    Case Else
                        Call S_Rxt強調(Me, True, Me.Rxtプレビュー, Me.Chk大小区別.Checked, Me.Chk正規表現.Checked, Me.Rxtプレビュー.Text, "", "", "", Me.Txtフルパス.Text, Nothing, True, False, 0, True, 0)
                End Select
            End If
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            ' Runs on every path: candidates are rebuilt and the guard released. Text output stays
            ' enabled only while the results list has items, and then the preview is shown again.
            Call S_候補_SET()
            Call S_二重実行防止(Me, 1, False)
            If Me.Lsv検索対象一覧.Items.Count > 0 Then
                Me.Btnテキスト出力.Enabled = True
            Else
                Me.Btnテキスト出力.Enabled = False
            End If
            Me.Rxtプレビュー.Show()
            Me.Focus()
        End Try

    End Sub
#End Region

End Class
