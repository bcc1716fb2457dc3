Imports System.IO
Imports System.Reflection

''' <summary>
''' Checks the replace tabs and the search history of the main window. With no tab chosen, 置換 asks
''' per file in Frm0020CHECK and backs each file up before writing it; tab 1 converts character
''' widths after a single question; tab 2 applies the pattern grid's enabled rows in grid order and
''' saves them to the pattern XML. Each test writes its files and settings, runs the window inside
''' WithMain, answers dialogs through DialogHandler and reads shown texts from Messages. AddPattern
''' fills a grid row the way typing does.
''' </summary>
Module ReplaceTests

    ''' <summary>置換 asks per file in Frm0020CHECK, backs the file up, then writes it.</summary>
    Public Sub ReplaceAsksPerFileBacksUpAndWrites()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        Dim b As String = Path.Combine(dir, "b.txt")
        ' a.txt holds two matches and b.txt one, so accepting only a.txt gives 1 file and 2
        ' matches in the summary.
        File.WriteAllText(a, "cat and cat")
        File.WriteAllText(b, "a cat")
        WriteSettings()
        Dim shown As New List(Of String)
        ' Ignores other forms, records each check window's before and after panes, and answers Yes
        ' for the first file and No for the rest.
        DialogHandler = Sub(f)
                            Dim check As Frm0020CHECK = TryCast(f, Frm0020CHECK)
                            If check Is Nothing Then Return
                            shown.Add(check.Rxt前.Text & " => " & check.Rxt後.Text)
                            If shown.Count = 1 Then check.Btn置換YES.PerformClick() Else check.Btn置換NO.PerformClick()
                        End Sub
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.S_Lsv対象_Add(b, True)
                     frm.Txt対象.Text = "cat"
                     frm.Txt置換.Text = "dog"
                     frm.Btn置換実行.PerformClick()
                 End Sub)
        AreEqual("cat and cat => dog and dog", shown(0), "before and after panes")
        AreEqual(2, shown.Count, "asked for each file")
        AreEqual("dog and dog", File.ReadAllText(a), "Yes writes the file")
        AreEqual("a cat", File.ReadAllText(b), "No leaves it")
        ' The backup name ends in "_a.txt" after a prefix the test does not fix, so a wildcard is
        ' used.
        Dim backups As String() = Directory.GetFiles(PTstrAPPF & PTstrBKUP, "*_a.txt")
        AreEqual(1, backups.Length, "backup in the program's BackUp folder")
        AreEqual("cat and cat", File.ReadAllText(backups(0)), "backup holds the old text")
        AreEqual("置換対象ファイル 1 個" & vbCrLf & "置換対象 2 件に対して置換を実行しました。", Messages.Last(), "summary")
    End Sub

    ''' <summary>Tab 一括置換 turns full-width letters into half-width ones, after one question.</summary>
    Public Sub BatchConvertsFullWidthLetters()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(a, "ＡＢＣ１２３")
        ' Settings come as key, value pairs: no per-file question, letters only, and read and
        ' write encoding index 2, which writes UTF-8 as FileReadAndWriteRules shows.
        WriteSettings("置換確認", "False", "一括英字", "True", "読込エンコード", "2", "書込エンコード", "2")
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.TabMAIN.SelectedIndex = 1
                     frm.Btn置換実行.PerformClick()
                 End Sub)
        AreEqual("選択ファイルの置換を実行しますか？", Messages(0), "one question for all files")
        ' The full-width digits stay because only the letter group is on.
        AreEqual("ABC１２３", File.ReadAllText(a), "letters only")
    End Sub

    ''' <summary>
    ''' Tab パターン置換 shows the saved 有効 states, a click on 有効 flips the box, and the
    ''' enabled rows are applied in grid order after ↑, which recounts the previewed file. A
    ''' multi-line replacement, confirmed in Frm0020CHECK, is written as its after pane shows it.
    ''' </summary>
    Public Sub PatternReplaceAppliesEnabledRowsInOrder()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(a, "a")
        WriteSettings("置換確認", "False")
        ' Each pattern is a PE, PT, PD triple (enabled, target, replacement); the rows are b→c,
        ' a→b and a disabled c→X.
        File.WriteAllText(PTstrAPPF & PTstrXmlPT & ".xml", "<TExchangePT><PE>True</PE><PT>b</PT><PD>c</PD><PE>True</PE><PT>a</PT><PD>b</PD><PE>False</PE><PT>c</PT><PD>X</PD></TExchangePT>")
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.TabMAIN.SelectedIndex = 2
                     SelectTarget(frm, 0)
                     Dim grid As DataGridView = frm.Dgvパターン
                     Dim savedStates As Boolean() = {True, True, False}
                     For r As Integer = 0 To 2
                         AreEqual(savedStates(r), grid(0, r).FormattedValue, "saved 有効 box of row " & r & " as shown")
                     Next
                     For Each shown As Boolean In {True, False}
                         grid.CurrentCell = grid(0, 2)
                         ' OnCellClick is protected, so reflection raises the click; two clicks
                         ' turn the box on and back off, leaving row 2 disabled.
                         GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, New Object() {New DataGridViewCellEventArgs(0, 2)})
                         AreEqual(shown, grid(0, 2).FormattedValue, "a click flips the box")
                     Next
                     grid.CurrentCell = grid(1, 1)
                     ' ↑ moves the current row, a→b, above b→c.
                     frm.BtnUP.PerformClick()
                     AreEqual("2件", frm.Lblラベル2.Text, "count after ↑")
                     frm.Btn置換実行.PerformClick()
                 End Sub)
        ' In the saved order, b→c then a→b, "a" would end as "b"; after ↑ it becomes "b" and then
        ' "c".
        AreEqual("c", File.ReadAllText(a), "a→b then b→c, c→X disabled")
        Dim saved As String = File.ReadAllText(PTstrAPPF & PTstrXmlPT & ".xml")
        Assert(saved.IndexOf("<PT>a</PT>") < saved.IndexOf("<PT>b</PT>") AndAlso saved.Contains("<PE>False</PE>"), "order and 有効 saved: " & saved)

        FreshStart()
        File.WriteAllText(a, "XyX")
        WriteSettings()
        ' The replacement text holds an LF between "a" and "b".
        File.WriteAllText(PTstrAPPF & PTstrXmlPT & ".xml", "<TExchangePT><PE>True</PE><PT>X</PT><PD>a" & vbLf & "b</PD></TExchangePT>")
        DialogHandler = Sub(f) DirectCast(f, Frm0020CHECK).Btn置換YES.PerformClick()
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.TabMAIN.SelectedIndex = 2
                     frm.Btn置換実行.PerformClick()
                 End Sub)
        ' The LF in the replacement is written as CRLF, so "XyX" becomes three lines.
        AreEqual("a" & vbCrLf & "bya" & vbCrLf & "b", File.ReadAllText(a), "both X replaced by the two-line text")
    End Sub

    ''' <summary>Searched strings fill the history combo, newest first; choosing one refills the box; Delete removes it.</summary>
    Public Sub HistoryRefillsBoxAndDeletes()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(a, "foo bar")
        WriteSettings()
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     ' Searching "foo" a second time moves it to the front instead of adding a
                     ' second entry.
                     For Each word As String In {"foo", "bar", "foo"}
                         frm.Txt対象.Text = word
                         frm.Btn件数チェック.PerformClick()
                     Next
                     AreEqual("foo,bar", String.Join(",", frm.Cmb履歴対象.Items.Cast(Of String)()), "newest first, no duplicates")
                     frm.Cmb履歴対象.SelectedIndex = 1
                     AreEqual("bar", frm.Txt対象.Text, "history refills the box")
                     ' Raise calls the protected OnKeyDown, here with Delete on the selected
                     ' "bar".
                     Raise(frm.Cmb履歴対象, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                     AreEqual("foo", String.Join(",", frm.Cmb履歴対象.Items.Cast(Of String)()), "Delete removes the entry")
                 End Sub)
    End Sub

    ''' <summary>Adds a pattern row as typing into the grid's new row does, one cell at a time.</summary>
    Friend Sub AddPattern(ByVal grid As DataGridView, ByVal enabled As Boolean, ByVal target As String, ByVal replacement As String)
        grid.Rows.Add()
        ' The added row sits just above the grid's trailing new row, hence Count minus 2.
        Dim row As Integer = grid.Rows.Count - 2
        Dim values As Object() = {enabled, target, replacement}
        For col As Integer = 0 To 2
            ' Making each cell current before setting it mirrors typing into that cell.
            grid.CurrentCell = grid(col, row)
            grid(col, row).Value = values(col)
        Next
    End Sub

End Module
