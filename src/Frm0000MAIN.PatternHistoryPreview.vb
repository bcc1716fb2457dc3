' Handles the main form's backup-folder menu, pattern grid, history combo boxes, option panel and
' preview box. After any pattern grid edit, the handlers call C_XML_Write_パターン, clear the target
' list with S_Lsv対象_件数CLEAR and recount with F_対象件数_CHECK. They then redo the preview highlight
' when Chk対象強調 is checked. The shared flag Pflg処理 is set while a handler changes the grid or
' preview, so the CellValueChanged and SelectionChanged handlers that those changes raise exit
' early. Candidate navigation moves over the ordered array Ptbl候補前 through the index Pint候補Sel,
' which S_候補_SET recomputes from the caret.
Imports System.Text

Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

#Region "バックアップ"

    ''' <summary>
    ''' Chooses a backup folder from the C0Aバックアップ setting and opens it in the shell with
    ''' Process.Start. A missing folder only shows a message.
    ''' </summary>
    Private Sub Tsmバックアップフォルダ_Click(sender As System.Object, e As System.EventArgs) Handles Tsmバックアップフォルダ.Click

        Dim strBKPath As String = ""

        ' "False" or "0" means backups are off, so the handler stops. "2" uses the C0C setting,
        ' "3" uses the C0B setting, and any other value falls back to PTstrAPPF & PTstrBKUP.
        Select Case C_Set_Get(Ps.C0Aバックアップ)
            Case "False", "0"
                M_Msg("Iその他", "現在の設定はバックアップ「しない」に設定されています。", "")
                Exit Sub
            Case "2"
                strBKPath = C_Set_Get(Ps.C0C最終バックアップフォルダ)
            Case "3"
                strBKPath = C_Set_Get(Ps.C0Bバックアップフォルダ)
            Case Else
                strBKPath = PTstrAPPF & PTstrBKUP
        End Select

        If IO.Directory.Exists(strBKPath) Then
            Process.Start(strBKPath)
        Else
            M_Msg("Iその他", "バックアップフォルダがありません。", "")
            Exit Sub
        End If

    End Sub

#End Region

#Region "パターン"

    ''' <summary>
    ''' Clicking column 0 flips the 有効 value of the selected row.
    ''' </summary>
    Private Sub Dgvパターン_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgvパターン.CellClick
        Try
            ' The Finally block clears the flag on every path, including the Exit Sub lines inside
            ' the Try.
            If Pflg処理 Then Exit Sub
            Pflg処理 = True

            Dim Dgv As DataGridView = DirectCast(sender, DataGridView)

            Dim Int列 As Integer = Dgv.SelectedCells(0).ColumnIndex

            Select Case Int列
                Case 0
                    ' The last row is the uncommitted new row, so it is never toggled.
                    If Dgv.SelectedCells(0).RowIndex = Dgv.Rows.Count() - 1 Then Exit Sub

                    ' A Nothing or DBNull value counts as True. A fresh, empty checkbox therefore
                    ' flips to False on its first click.
                    If V_ToBoo(IIf(IsDBNull(Dgv.Item("有効", Dgv.SelectedCells(0).RowIndex).Value) = False AndAlso IsNothing(Dgv.Item("有効", Dgv.SelectedCells(0).RowIndex).Value) = False, Dgv.Item("有効", Dgv.SelectedCells(0).RowIndex).Value, True)) = True Then
                        Dgv.Item("有効", Dgv.SelectedCells(0).RowIndex).Value = False
                    Else
                        Dgv.Item("有効", Dgv.SelectedCells(0).RowIndex).Value = True
                    End If
                    ' Pflg処理 is set, so the CellValueChanged raised by the assignment above does
                    ' nothing. The write and recount must therefore happen here.
                    Call C_XML_Write_パターン()

                    Call S_Lsv対象_件数CLEAR()
                    If F_対象件数_CHECK(True) = False Then Exit Sub
                    If Chk対象強調.Checked Then
                        Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
                    End If

            End Select

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            Pflg処理 = False
        End Try
    End Sub

    ''' <summary>
    ''' Writes the patterns on any edit. Only column 0 or 1 triggers a recount, judged by the
    ''' selected cell's column rather than e.ColumnIndex.
    ''' </summary>
    Private Sub Dgvパターン_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dgvパターン.CellValueChanged
        If Pflg処理 Then Exit Sub

        Dim Dgv As DataGridView = DirectCast(sender, DataGridView)

        Call C_XML_Write_パターン()

        Select Case Dgv.SelectedCells(0).ColumnIndex
            Case 0, 1
                Call S_Lsv対象_件数CLEAR()
                If F_対象件数_CHECK(True) = False Then Exit Sub
                If Chk対象強調.Checked Then
                    Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
                End If

        End Select
    End Sub

    Private Sub Dgvパターン_Enter(sender As Object, e As EventArgs) Handles Dgvパターン.Enter
        Dim Dgv As DataGridView = DirectCast(sender, DataGridView)
        ' The IME mode is stored as an integer string. An empty setting leaves the grid's mode
        ' unchanged.
        If C_Set_Get(Ps.C08IMEモード) <> "" Then Dgv.ImeMode = CInt(C_Set_Get(Ps.C08IMEモード))
    End Sub

    ''' <summary>
    ''' Delete removes the selected row, unless it is the new row, and keeps the selection in the
    ''' same column.
    ''' </summary>
    Private Sub Dgvパターン_KeyDown(sender As Object, e As KeyEventArgs) Handles Dgvパターン.KeyDown
        Try
            If Pflg処理 Then Exit Sub
            Pflg処理 = True

            Select Case e.KeyCode
                Case Keys.Delete
                    Dim Dgv As DataGridView = DirectCast(sender, DataGridView)
                    If Dgv.Focused = False Then Exit Sub

                    Dim CellX As Integer = Dgv.SelectedCells(0).ColumnIndex
                    ' Selection falls back to the row above the deleted one, or stays on row 0 for
                    ' the first row. For example, deleting row 3 from column 1 selects cell (1,
                    ' 2).
                    Dim CellY As Integer = IIf(Dgv.SelectedCells(0).RowIndex = 0, 0, Dgv.SelectedCells(0).RowIndex - 1)

                    If Dgv.SelectedCells(0).RowIndex = Dgv.Rows.Count() - 1 Then Exit Sub

                    ' RowsRemoved fires during this call and does not check Pflg処理. Since the grid
                    ' has focus, it also runs the recolor, write and recount.
                    Dgv.Rows.RemoveAt(Dgv.SelectedCells(0).RowIndex)
                    Dgv.Item(CellX, CellY).Selected = True
                    Call S_Dvgパターン_ROWCOLOR()
                    Call C_XML_Write_パターン()

                    Call S_Lsv対象_件数CLEAR()
                    If F_対象件数_CHECK(True) = False Then Exit Sub
                    If Chk対象強調.Checked Then
                        Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
                    End If

            End Select

        Catch ex As Exception
        Finally
            Pflg処理 = False
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current IME mode, so the next Enter restores it.
    ''' </summary>
    Private Sub Dgvパターン_Leave(sender As Object, e As EventArgs) Handles Dgvパターン.Leave
        Dim Dgv As DataGridView = DirectCast(sender, DataGridView)
        Call C_XML_Write(Ps.C08IMEモード, Dgv.ImeMode, False)
    End Sub

    ''' <summary>
    ''' Acts only while the grid has focus, so rows removed while focus is elsewhere cause no write
    ''' or recount.
    ''' </summary>
    Private Sub Dgvパターン_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles Dgvパターン.RowsRemoved
        Dim Dgv As DataGridView = DirectCast(sender, DataGridView)
        If Dgv.Focused = False Then Exit Sub
        Call S_Dvgパターン_ROWCOLOR()
        Call C_XML_Write_パターン()

        Call S_Lsv対象_件数CLEAR()
        If F_対象件数_CHECK(True) = False Then Exit Sub
        If Chk対象強調.Checked Then
            Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If
    End Sub

    ''' <summary>
    ''' Only the row colors change here. Values typed into the new row reach the file through
    ''' CellValueChanged.
    ''' </summary>
    Private Sub Dgvパターン_UserAddedRow(sender As Object, e As DataGridViewRowEventArgs) Handles Dgvパターン.UserAddedRow
        Call S_Dvgパターン_ROWCOLOR()
    End Sub

    ''' <summary>
    ''' Swaps all three cell values of the selected row with the row above, then moves the selection
    ''' up with it.
    ''' </summary>
    Private Sub BtnUP_Click(sender As System.Object, e As System.EventArgs) Handles BtnUP.Click
        ' Pflg処理 keeps each of the six cell assignments below from triggering its own write and
        ' recount through CellValueChanged.
        Pflg処理 = True

        Dim Dgv As DataGridView = Dgvパターン
        Dim w行 As Integer = Dgv.SelectedCells(0).RowIndex

        ' Row 0 has nothing above it, and the new row holds no data, so neither moves.
        If w行 > 0 And Dgv.Rows(Dgv.SelectedCells(0).RowIndex).IsNewRow = False Then
            Dim w(2) As String
            ' Keeps the upper row in w. An empty check cell is taken as True before being stored
            ' as a string.
            w(0) = V_ToBoo(IIf(IsDBNull(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex - 1).Value) = False AndAlso IsNothing(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex - 1).Value) = False, Dgv.Item(0, Dgv.SelectedCells(0).RowIndex - 1).Value, True))
            w(1) = V_ToStr(Dgv.Item(1, Dgv.SelectedCells(0).RowIndex - 1).Value)
            w(2) = V_ToStr(Dgv.Item(2, Dgv.SelectedCells(0).RowIndex - 1).Value)

            Dgv.Item(0, Dgv.SelectedCells(0).RowIndex - 1).Value = V_ToBoo(IIf(IsDBNull(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value) = False AndAlso IsNothing(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value) = False, Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value, True))
            Dgv.Item(1, Dgv.SelectedCells(0).RowIndex - 1).Value = Dgv.Item(1, Dgv.SelectedCells(0).RowIndex).Value
            Dgv.Item(2, Dgv.SelectedCells(0).RowIndex - 1).Value = Dgv.Item(2, Dgv.SelectedCells(0).RowIndex).Value

            Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value = w(0)
            Dgv.Item(1, Dgv.SelectedCells(0).RowIndex).Value = w(1)
            Dgv.Item(2, Dgv.SelectedCells(0).RowIndex).Value = w(2)

            ' Only values were swapped, so the selection is still on the original row. It is moved
            ' up one row in the same column, so repeated clicks keep moving the same data.
            Dgv.Item(Dgv.SelectedCells(0).ColumnIndex, Dgv.SelectedCells(0).RowIndex - 1).Selected = True
            Call C_XML_Write_パターン()
            Call S_Lsv対象_件数CLEAR()
            If F_対象件数_CHECK(True) AndAlso Chk対象強調.Checked Then
                Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
            End If
        End If

        Pflg処理 = False
    End Sub

    Private Sub BtnDOWN_Click(sender As System.Object, e As System.EventArgs) Handles BtnDOWN.Click
        Pflg処理 = True

        Dim Dgv As DataGridView = Dgvパターン
        Dim w行 As Integer = Dgv.SelectedCells(0).RowIndex

        ' Count - 2 excludes both the last real row and the new row. With 4 data rows plus the new
        ' row, Count is 5, so only rows 0 to 2 can move down.
        If w行 < Dgv.Rows.Count() - 2 Then
            Dim w(2) As String
            w(0) = V_ToBoo(IIf(IsDBNull(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex + 1).Value) = False AndAlso IsNothing(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex + 1).Value) = False, Dgv.Item(0, Dgv.SelectedCells(0).RowIndex + 1).Value, True))
            w(1) = V_ToStr(Dgv.Item(1, Dgv.SelectedCells(0).RowIndex + 1).Value)
            w(2) = V_ToStr(Dgv.Item(2, Dgv.SelectedCells(0).RowIndex + 1).Value)

            Dgv.Item(0, Dgv.SelectedCells(0).RowIndex + 1).Value = V_ToBoo(IIf(IsDBNull(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value) = False AndAlso IsNothing(Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value) = False, Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value, True))
            Dgv.Item(1, Dgv.SelectedCells(0).RowIndex + 1).Value = Dgv.Item(1, Dgv.SelectedCells(0).RowIndex).Value
            Dgv.Item(2, Dgv.SelectedCells(0).RowIndex + 1).Value = Dgv.Item(2, Dgv.SelectedCells(0).RowIndex).Value

            Dgv.Item(0, Dgv.SelectedCells(0).RowIndex).Value = w(0)
            Dgv.Item(1, Dgv.SelectedCells(0).RowIndex).Value = w(1)
            Dgv.Item(2, Dgv.SelectedCells(0).RowIndex).Value = w(2)

            Dgv.Item(Dgv.SelectedCells(0).ColumnIndex, Dgv.SelectedCells(0).RowIndex + 1).Selected = True
            Call C_XML_Write_パターン()
            Call S_Lsv対象_件数CLEAR()
            If F_対象件数_CHECK(True) AndAlso Chk対象強調.Checked Then
                Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
            End If
        End If

        Pflg処理 = False
    End Sub

#End Region

#Region "履歴"

    ''' <summary>
    ''' Delete removes the history row at the combo's selected index, which assumes the combo items
    ''' match the DtHT rows one for one.
    ''' </summary>
    Private Sub Cmb履歴対象_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Cmb履歴対象.KeyDown

        Select Case e.KeyCode
            Case Keys.Delete
                ' SelectedIndex is -1 when nothing is selected.
                If Me.Cmb履歴対象.SelectedIndex < 0 Then Exit Sub
                dsTex.Tables("DtHT").Rows.RemoveAt(Me.Cmb履歴対象.SelectedIndex)
                S_履歴対象_DISP()
        End Select

    End Sub

    Private Sub Cmb履歴対象_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb履歴対象.SelectedIndexChanged
        ' Copies column 0 of the chosen DtHT row into the target text, then recounts because the
        ' search target changed.
        Me.Txt対象.Text = dsTex.Tables("DtHT").Rows(Me.Cmb履歴対象.SelectedIndex).Item(0)

        Call S_Lsv対象_件数CLEAR()
        If F_対象件数_CHECK(True) = False Then Exit Sub
        If Chk対象強調.Checked Then
            Call S_プレビュー_強調(Chk検索結果一覧.Checked, True)
        End If
    End Sub

    Private Sub Cmb履歴置換_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Cmb履歴置換.KeyDown

        Select Case e.KeyCode
            Case Keys.Delete
                If Me.Cmb履歴置換.SelectedIndex < 0 Then Exit Sub
                ' Deletes from DtHD, the table behind the replacement history, then rebuilds the
                ' combo with S_履歴置換_DISP.
                dsTex.Tables("DtHD").Rows.RemoveAt(Me.Cmb履歴置換.SelectedIndex)
                S_履歴置換_DISP()
        End Select

    End Sub

    Private Sub Cmb履歴置換_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb履歴置換.SelectedIndexChanged
        ' Only the replacement text changes, so no recount follows.
        Me.Txt置換.Text = dsTex.Tables("DtHD").Rows(Me.Cmb履歴置換.SelectedIndex).Item(0)
    End Sub

#End Region

#Region "オプション"

    ''' <summary>
    ''' The button text holds the panel state: exactly "オプション" opens the panel and turns the button
    ''' red, and any other text closes it.
    ''' </summary>
    Private Sub Btn設定_Click(sender As System.Object, e As System.EventArgs) Handles Btn設定.Click

        If Me.Btn設定.Text = "オプション" Then
            Me.Pnlオプション.Visible = True
            Me.Btn設定.ForeColor = SystemColors.ActiveCaptionText
            Me.Btn設定.BackColor = Color.Red
            Me.Btn設定.Text = "オプション×"
        Else
            Me.Pnlオプション.Visible = False
            Me.Btn設定.ForeColor = SystemColors.ControlText
            Me.Btn設定.BackColor = SystemColors.Control
            Me.Btn設定.Text = "オプション"
        End If

    End Sub

    ''' <summary>
    ''' A new read encoding also becomes the write encoding at the same index, is saved, and forces
    ''' a reload of the preview.
    ''' </summary>
    Private Sub Cmb読込エンコード_SelectedIndexChanged(sender As Object, e As EventArgs)
        If Pflg処理 Then Exit Sub
        Pflg処理 = True
        Cmb書込エンコード.SelectedIndex = Cmb読込エンコード.SelectedIndex
        C_XML_Write(Ps.C05読込エンコード, Cmb読込エンコード.SelectedIndex.ToString, False)
        Call S_プレビュー_DISP(Txtフルパス.Text, True)
        Pflg処理 = False
    End Sub

    Private Sub Cmb書込エンコード_SelectedIndexChanged(sender As Object, e As EventArgs)
        C_XML_Write(Ps.C06書込エンコード, Cmb書込エンコード.SelectedIndex.ToString, False)

        ' Only write-encoding indices 2, 8 and 9 show the BOM checkbox.
        Select Case Cmb書込エンコード.SelectedIndex
            Case 2, 8, 9
                ChkBOM.Visible = True
            Case Else
                ChkBOM.Visible = False
        End Select
    End Sub

    Private Sub Cmb書込改行コード_SelectedIndexChanged(sender As Object, e As EventArgs)
        C_XML_Write(Ps.C07書込改行コード, Cmb書込改行コード.SelectedIndex.ToString, False)
    End Sub

#End Region

#Region "プレビュー"

    ''' <summary>
    ''' Pint候補Sel counts the candidates at or before the caret, as set by S_候補_SET, so Pint候補Sel - 1
    ''' is the last of them.
    ''' </summary>
    Private Sub Btn候補前_Click(sender As System.Object, e As System.EventArgs) Handles Btn候補前.Click
        Try
            ' The preview gets focus before Select so the selection shows. Focus then returns to
            ' the button, and the resulting SelectionChanged recomputes Pint候補Sel.
            Me.Rxtプレビュー.Select()
            ' With candidates at 10, 20 and 30 and the caret at 25, Sel is 2 and candidate 20 is
            ' selected. With the caret at 20, Sel is again 2, but Sel - 1 is the caret itself, so
            ' it steps back to 10.
            If Ptbl候補前(Pint候補Sel - 1).P01int位置 = Me.Rxtプレビュー.SelectionStart Then
                Me.Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel - 2).P01int位置, Ptbl候補前(Pint候補Sel - 2).P02int文字数)
            Else
                Me.Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel - 1).P01int位置, Ptbl候補前(Pint候補Sel - 1).P02int文字数)
            End If
            Me.Btn候補前.Select()

            ' At the first candidate S_候補_SET disables this button, so focus moves to the next
            ' button instead.
            If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Me.Rxtプレビュー.SelectionStart Then
                Me.Btn候補次.Select()
                Exit Sub
            End If
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub Btn候補次_Click(sender As System.Object, e As System.EventArgs) Handles Btn候補次.Click
        Try
            If Pint候補Sel = -1 Then Pint候補Sel = 0
            Me.Rxtプレビュー.Select()
            ' Pint候補Sel points at the first candidate strictly after the caret. With candidates
            ' 10, 20 and 30 and the caret at 20, this selects 30.
            Me.Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel).P01int位置, Ptbl候補前(Pint候補Sel).P02int文字数)
            Me.Btn候補次.Select()

            ' At the last candidate the next button gets disabled, so focus moves to the previous
            ' button.
            If Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Me.Rxtプレビュー.SelectionStart Then
                Me.Btn候補前.Select()
                Exit Sub
            End If
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    Private Sub Rxtプレビュー_SelectionChanged(sender As Object, e As EventArgs) Handles Rxtプレビュー.SelectionChanged
        ' Skipped while highlighting or while another handler moves the selection.
        If PBoo強調中 Or Pflg処理 Then Exit Sub

        Call S_候補_SET()

        Dim w文字位置 As Integer = 0
        Dim w文字列位置 As Integer = 0
        Try
            w文字位置 = Me.Rxtプレビュー.SelectionStart()
            w文字列位置 = Me.Rxtプレビュー.GetFirstCharIndexOfCurrentLine()

            ' Shows the 1-based line, byte column, byte offset, character column and character
            ' offset. Byte counts use Encoding.Default over Pstrプレビュー, the text kept at load time.
            ' With the line starting at index 5 and the caret at 8, the character column is 4 and
            ' the character offset is 9.
            Me.Lblラベル.Text = (Me.Rxtプレビュー.GetLineFromCharIndex(w文字位置) + 1).ToString.PadLeft(9) & " 行 " & _
                                 (Encoding.Default.GetByteCount(Pstrプレビュー.Substring(w文字列位置, w文字位置 - w文字列位置)) + 1).ToString.PadLeft(9) & " 列(ﾊﾞｲﾄ)" & _
                                 (Encoding.Default.GetByteCount(Pstrプレビュー.Substring(0, w文字位置)) + 1).ToString.PadLeft(9) & " ﾊﾞｲﾄ" & _
                                 (w文字位置 - w文字列位置 + 1).ToString.PadLeft(9) & " 列(文字) " & _
                                 (w文字位置 + 1).ToString.PadLeft(9) & " 文字 "
        Catch ex As Exception
            ' Substring throws when the caret lies beyond Pstrプレビュー. This fallback then takes the
            ' total bytes from the box's own text and reports the byte column as 1.
            Me.Lblラベル.Text = (Me.Rxtプレビュー.GetLineFromCharIndex(w文字位置) + 1).ToString.PadLeft(9) & " 行 " & _
                                 (1).ToString.PadLeft(9) & " 列(ﾊﾞｲﾄ)" & _
                                 (Encoding.Default.GetByteCount(Me.Rxtプレビュー.Text.Substring(0, w文字位置)) + 1).ToString.PadLeft(9) & " ﾊﾞｲﾄ" & _
                                 (w文字位置 - w文字列位置 + 1).ToString.PadLeft(9) & " 列(文字) " & _
                                 (w文字位置 + 1).ToString.PadLeft(9) & " 文字 "
        End Try
    End Sub

    ''' <summary>
    ''' Counts the candidates whose position is below SelectionStart + 1 and stops at the first
    ''' later one, which relies on Ptbl候補前 being in ascending position order.
    ''' </summary>
    Public Sub S_候補_SET()
        Dim w候補 As recKouho
        If Ptbl候補前 IsNot Nothing Then
            Pint候補Sel = 0

            For Each w候補 In Ptbl候補前
                If w候補.P01int位置 >= Me.Rxtプレビュー.SelectionStart + 1 Then
                    Exit For
                End If
                Pint候補Sel += 1
            Next

            ' Previous is disabled when no candidate precedes the caret or when the caret sits on
            ' the first candidate.
            If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Me.Rxtプレビュー.SelectionStart Then
                Me.Btn候補前.Enabled = False
            Else
                Me.Btn候補前.Enabled = True
            End If

            ' Next is disabled when every candidate is at or before the caret, or when the caret
            ' sits on the last candidate.
            If Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Me.Rxtプレビュー.SelectionStart Then
                Me.Btn候補次.Enabled = False
            Else
                Me.Btn候補次.Enabled = True
            End If
        Else
            Me.Btn候補前.Enabled = False
            Me.Btn候補次.Enabled = False
        End If
    End Sub

    Private Sub Lsv対象_Enter(sender As Object, e As EventArgs) Handles Lsv対象.Enter
        ' Clears the position label while the target list has focus.
        Call S_ラベル_Disp("")
    End Sub

    Private Sub Chk検索結果一覧_CheckedChanged(sender As Object, e As EventArgs)
        If Me.Chk検索結果一覧.Checked = True Then
            ' The search results panel is shown only while its checkbox is checked.
            Me.SpcRight.Panel1Collapsed = False
        Else
            Me.SpcRight.Panel1Collapsed = True
        End If
    End Sub

    Private Sub Lsv検索対象一覧_SelectedIndexChanged(sender As Object, e As EventArgs)
        If PBoo強調中 Or Pflg処理 Then Exit Sub

        ' Only a single selected item is acted on.
        If Me.Lsv検索対象一覧.SelectedIndices.Count <> 1 Then Exit Sub
        Dim w行 As Integer = Me.Lsv検索対象一覧.SelectedIndices(0)

        ' Sub-item 7 holds the file path, sub-item 5 the 1-based character position and sub-item 8
        ' the match length.
        Call S_検索一覧_DISP(Me.Lsv検索対象一覧.Items(w行).SubItems(7).Text, False)

        ' When the caret already sits at the target start, it is nudged one character first with
        ' SelectionChanged suppressed. The final Select then starts from a different position.
        If Me.Rxtプレビュー.SelectionStart = Integer.Parse(Me.Lsv検索対象一覧.Items(w行).SubItems(5).Text) - 1 Then
            Pflg処理 = True
            Me.Rxtプレビュー.Select(Integer.Parse(Me.Lsv検索対象一覧.Items(w行).SubItems(5).Text), 0)
            Pflg処理 = False
        End If
        Me.Rxtプレビュー.Select(Integer.Parse(Me.Lsv検索対象一覧.Items(w行).SubItems(5).Text) - 1, Integer.Parse(Me.Lsv検索対象一覧.Items(w行).SubItems(8).Text))
    End Sub

    ''' <summary>
    ''' Reloads the preview only when the path differs from the one shown or booRead is True.
    ''' Otherwise the loaded text and highlight stay as they are.
    ''' </summary>
    Private Sub S_検索一覧_DISP(ByVal StrFilePath As String, Optional booRead As Boolean = False)
        Try
            If System.IO.File.Exists(StrFilePath) = False Then Exit Sub
            Pflg処理 = True

            If Txtフルパス.Text <> StrFilePath Or booRead Then
                ' The box stays hidden while it is filled. The Finally block shows it again on
                ' every exit, including the early ones.
                Me.Rxtプレビュー.Hide()
                Txtフルパス.Text = StrFilePath
                ' Paired with the call in the Finally block, so the two always bracket the load.
                Call S_二重実行防止(Me, 0, True)
                Me.Rxtプレビュー.Clear()
                ' A nonzero result from F_ファイル_READ ends the load without recounting or
                ' highlighting.
                If F_ファイル_READ(Me.Rxtプレビュー.Text, Txtフルパス.Text, Cmb読込エンコード.SelectedIndex.ToString) <> 0 Then
                    Exit Sub
                End If
                ' Keeps a copy of the loaded text for the byte counts in SelectionChanged.
                Pstrプレビュー = Me.Rxtプレビュー.Text
                If F_対象件数_CHECK(False) = False Then Exit Sub
                If Chk対象強調.Checked And Txt対象.Text <> "" Then
                    Call S_プレビュー_強調(False, False)
                End If
            End If

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            Me.Rxtプレビュー.Enabled = False
            Me.Rxtプレビュー.Enabled = True
            Me.Rxtプレビュー.Show()
            Call S_二重実行防止(Me, 1, False)
            ' Pending messages are processed while Pflg処理 is still set, so the handlers that check
            ' the flag ignore events raised by the load.
            Application.DoEvents()
            Pflg処理 = False
        End Try
    End Sub

    Private Sub TabMAIN_SizeChanged(sender As Object, e As EventArgs) Handles TabMAIN.SizeChanged
        ' Sizes the option panel from the tab's width minus 8 and the left splitter distance minus
        ' 25.
        Me.Pnlオプション.Width = Me.TabMAIN.Width - 8
        Me.Pnlオプション.Height = Me.SpcLeft.SplitterDistance - 25
    End Sub

#End Region

End Class
