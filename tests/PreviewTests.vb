Imports System.IO

''' <summary>
''' Drives the main window to check the preview pane: showing a chosen file, highlighting its
''' matches, stepping between them, jumping to a result row's place, exporting the result list and
''' cancelling a long highlighting run. Each test writes its files under a temporary folder and
''' writes the settings, then acts on the window inside WithMain. Dialogs are answered by
''' DialogHandler or CancelHandler, which are set before WithMain runs.
''' </summary>
Module PreviewTests

    ''' <summary>Selecting a file previews it with its matches highlighted; 次候補/前候補 move between them; the menu hides the pane.</summary>
    Public Sub PreviewHighlightsMatchesAndMovesBetweenThem()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        ' Seven characters plus one folded line end put the second "foo" at index 8.
        File.WriteAllText(a, "foo bar" & vbCrLf & "foo baz")
        WriteSettings()
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.Txt対象.Text = "foo"
                     SelectTarget(frm, 0)
                     AreEqual("foo bar" & vbLf & "foo baz", frm.Rxtプレビュー.Text, "file shown with LF line ends")
                     AreEqual("2件", frm.Lblラベル2.Text, "match count")
                     AreEqual(2, Ptbl候補前.Length, "highlighted matches")
                     AreEqual(0, frm.Rxtプレビュー.SelectionStart, "first match selected")
                     ' At the first match nothing lies before the caret, so only 次候補 may be
                     ' enabled.
                     Assert(frm.Btn候補次.Enabled And Not frm.Btn候補前.Enabled, "only 次候補 offered at the first match")
                     frm.Btn候補次.PerformClick()
                     AreEqual(8, frm.Rxtプレビュー.SelectionStart, "次候補 selects the second match")
                     frm.Btn候補前.PerformClick()
                     AreEqual(0, frm.Rxtプレビュー.SelectionStart, "前候補 goes back to the first")

                     ' The same menu item hides the pane and turns its text back to the show
                     ' label.
                     frm.Tsmプレビュー.PerformClick()
                     Assert(frm.SpcForm.Panel2Collapsed, "preview pane hidden")
                     AreEqual("プレビューON(&P)", frm.Tsmプレビュー.Text, "menu offers to show it again")
                 End Sub)
    End Sub

    ''' <summary>A result row shows its place in the preview; テキスト出力 writes the list as CSV.</summary>
    Public Sub ResultRowShowsPlaceAndListIsExported()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        Dim b As String = Path.Combine(dir, "b.txt")
        Dim csv As String = Path.Combine(dir, "out.csv")
        File.WriteAllText(a, "one" & vbLf & "two one")
        File.WriteAllText(b, "nothing")
        WriteSettings()
        ' Answers the save dialog of テキスト出力 by typing the CSV path and pressing Save.
        DialogHandler = Sub(f)
                            FileNameBox(f).Text = csv
                            Press(f, "Save")
                        End Sub
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.S_Lsv対象_Add(b, True)
                     frm.Txt対象.Text = "one"
                     frm.Btn件数チェック.PerformClick()
                     ' Row 1 is the second match in a.txt, because b.txt adds no rows.
                     frm.Lsv検索対象一覧.Items(1).Selected = True
                     AreEqual(a, frm.Txtフルパス.Text, "row's file previewed")
                     AreEqual(8, frm.Rxtプレビュー.SelectionStart, "row's place selected")
                     AreEqual(3, frm.Rxtプレビュー.SelectionLength, "match length selected")
                     frm.Btnテキスト出力.PerformClick()
                 End Sub)
        ' Every field is quoted and each row ends in CRLF; the file is read back with code page
        ' 932.
        AreEqual("""フルパス"",""行"",""列(ﾊﾞｲﾄ)"",""ﾊﾞｲﾄ"",""列(文字)"",""文字"",""該当行""" & vbCrLf & _
                 """" & a & """,""1"",""1"",""1"",""1"",""1"",""one""" & vbCrLf & _
                 """" & a & """,""2"",""5"",""9"",""5"",""9"",""two one""" & vbCrLf, File.ReadAllText(csv, Text.Encoding.GetEncoding(932)), "exported list in the write encoding, Shift_JIS")
    End Sub

    ''' <summary>Past 100 highlights, the cancel window appears, and its キャンセル stops the highlighting.</summary>
    Public Sub CancelStopsLongHighlighting()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        ' 2000 lines of ten x's give 20000 matches, far beyond the 100 that bring up the cancel
        ' window.
        File.WriteAllText(a, String.Join(vbLf, Enumerable.Repeat("x x x x x x x x x x", 2000)))
        WriteSettings()
        Dim cancelled As Boolean = False
        ' Presses キャンセル only on the first call.
        CancelHandler = Sub(f)
                            If Not cancelled Then
                                cancelled = True
                                Press(f, "キャンセル")
                            End If
                        End Sub
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.Txt対象.Text = "x"
                     SelectTarget(frm, 0)
                 End Sub)
        Assert(cancelled, "cancel window shown")
        ' More than 100 shows that highlighting ran until the cancel, and fewer than 20000 shows
        ' that it stopped there.
        Assert(Ptbl候補前.Length > 100 AndAlso Ptbl候補前.Length < 20000, "highlighting stopped early: " & Ptbl候補前.Length)
    End Sub

    ''' <summary>Selects a target file as a click on it does.</summary>
    Friend Sub SelectTarget(ByVal frm As Frm0000MAIN, ByVal index As Integer)
        ' Focus is set before selection, the order in which a mouse click changes the item.
        frm.Lsv対象.Items(index).Focused = True
        frm.Lsv対象.Items(index).Selected = True
    End Sub

End Module
