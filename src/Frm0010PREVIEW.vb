''' <summary>
''' Shows a file's text in a preview box and steps the selection through a table of candidate
''' ranges, Ptbl候補前, each entry holding a start position and a length. Moving the caret or selecting
''' a candidate raises SelectionChanged. That event recomputes the index Pint候補Sel and the
''' navigation buttons through S_候補_SET, and refreshes a position label.
''' </summary>
Public Class Frm0010PREVIEW

    Public Sub S_プレビュー_DISP(ByVal StrFilePath As String)
        With Me
            .Rxtプレビュー.Clear()
            .Txtフルパス.Text = StrFilePath
            If Txtフルパス.Text = "" Then
                Exit Sub
            End If
            ' The encoding argument is the main form's read-encoding combo index as text, and a
            ' nonzero result ends the display.
            If F_ファイル_READ(.Rxtプレビュー.Text, Txtフルパス.Text, My.Forms.Frm0000MAIN.Cmb読込エンコード.SelectedIndex.ToString) <> 0 Then
                Exit Sub
            End If
        End With
    End Sub

    Private Sub Btn候補前_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn候補前.Click
        Rxtプレビュー.Select()
        ' When the selection already sits on the candidate just before Pint候補Sel, the one before
        ' that is taken instead, so repeated clicks keep moving back rather than reselecting.
        If Ptbl候補前(Pint候補Sel - 1).P01int位置 = Rxtプレビュー.SelectionStart Then
            Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel - 2).P01int位置, Ptbl候補前(Pint候補Sel - 2).P02int文字数)
        Else
            Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel - 1).P01int位置, Ptbl候補前(Pint候補Sel - 1).P02int文字数)
        End If
        Btn候補前.Select()
        ' At the first candidate the Previous button is about to be disabled, so focus passes to
        ' Next.
        If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Rxtプレビュー.SelectionStart Then
            Btn候補次.Select()
        End If
    End Sub

    Private Sub Btn候補次_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn候補次.Click
        If Pint候補Sel = -1 Then
            Pint候補Sel = 0
        End If
        Rxtプレビュー.Select()
        ' Pint候補Sel counts the candidates starting at or before the caret, so this index is the
        ' first candidate after it.
        Rxtプレビュー.Select(Ptbl候補前(Pint候補Sel).P01int位置, Ptbl候補前(Pint候補Sel).P02int文字数)
        Btn候補次.Select()
        ' At the last candidate focus passes back to Previous, mirroring the backward handler.
        If Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Rxtプレビュー.SelectionStart Then
            Btn候補前.Select()
        End If
    End Sub

    Private Sub Rxtプレビュー_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Rxtプレビュー.SelectionChanged
        If PBoo強調中 Then
            Exit Sub
        End If
        S_候補_SET()
        ' All four values are 1-based and padded to nine characters. The byte figure counts the
        ' text before the caret in the system default encoding.
        Lblラベル.Text = (Rxtプレビュー.GetLineFromCharIndex(Rxtプレビュー.SelectionStart) + 1).ToString.PadLeft(9, " "c) & " 行 " & _
                         (Rxtプレビュー.SelectionStart - Rxtプレビュー.GetFirstCharIndexOfCurrentLine() + 1).ToString.PadLeft(9, " "c) & " 列 " & _
                         (Rxtプレビュー.SelectionStart + 1).ToString.PadLeft(9, " "c) & " 文字 " & _
                         (System.Text.Encoding.Default.GetByteCount(Rxtプレビュー.Text.Substring(0, Rxtプレビュー.SelectionStart)) + 1).ToString.PadLeft(9, " "c) & " ﾊﾞｲﾄ"
    End Sub

    Public Sub S_候補_SET()
        If Ptbl候補前 IsNot Nothing Then
            Pint候補Sel = 0
            For Each rec候補 As recKouho In Ptbl候補前
                ' The count stops at the first start beyond the caret, so it matches the
                ' candidates before the caret only when the table is in ascending order. With
                ' starts 10, 25 and 40 and the caret at 25, it stops at 2 and both buttons are
                ' enabled.
                If rec候補.P01int位置 >= Rxtプレビュー.SelectionStart + 1 Then
                    Exit For
                End If
                Pint候補Sel += 1
            Next
            If Pint候補Sel <= 0 Or Ptbl候補前(0).P01int位置 = Rxtプレビュー.SelectionStart Then
                Btn候補前.Enabled = False
            Else
                Btn候補前.Enabled = True
            End If
            If Pint候補Sel >= Ptbl候補前.Length Or Ptbl候補前(Ptbl候補前.Length - 1).P01int位置 = Rxtプレビュー.SelectionStart Then
                Btn候補次.Enabled = False
            Else
                Btn候補次.Enabled = True
            End If
        Else
            Btn候補前.Enabled = False
            Btn候補次.Enabled = False
        End If
    End Sub

    Private Sub Frm0010PREVIEW_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Resets the main form's preview menu caption when the preview closes.
        My.Forms.Frm0000MAIN.Tsmプレビュー.Text = "プレビューON(&P)"
    End Sub

End Class
