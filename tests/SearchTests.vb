Imports System.IO

''' <summary>
''' Drives the main window's count check over two files with known text and checks the per-file
''' counts, the summary message and the per-match rows. It goes through WithMain, which starts the
''' program, runs the body once the window is shown and then closes the window.
''' </summary>
Module SearchTests

    ''' <summary>検索 on tab 文字列置換 counts the matches of each checked file and lists them.</summary>
    Public Sub SearchCountsMatchesPerFileAndListsThem()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        Dim b As String = Path.Combine(dir, "b.txt")
        File.WriteAllText(a, "apple pie" & vbLf & "a green apple")
        ' b.txt holds Apple and apple, and case is kept by default, so only the lowercase one
        ' matches: 2 + 1 = 3 matches in all.
        File.WriteAllText(b, "Apple, apple")
        WriteSettings()
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True, True)
                     frm.S_Lsv対象_Add(b, True, True)
                     frm.Txt対象.Text = "apple"
                     frm.Btn件数チェック.PerformClick()

                     AreEqual("2", frm.Lsv対象.Items(0).SubItems(1).Text, "matches in a.txt")
                     AreEqual("1", frm.Lsv対象.Items(1).SubItems(1).Text, "matches in b.txt, case kept by default")
                     AreEqual("置換対象ファイル 2 個" & vbCrLf & "置換対象 3 件ありました。", Messages.Last(), "summary")
                     AreEqual(3, frm.Lsv検索対象一覧.Items.Count, "result rows")
                     Dim second As ListViewItem = frm.Lsv検索対象一覧.Items(1)
                     AreEqual("2", second.SubItems(1).Text, "line of the second match")
                     ' The column is 1-based: in "a green apple" the a of apple is the ninth
                     ' character.
                     AreEqual("9", second.SubItems(4).Text, "character column of the second match")
                     AreEqual("a green apple", second.SubItems(6).Text, "matched line")
                 End Sub)
    End Sub

End Module
