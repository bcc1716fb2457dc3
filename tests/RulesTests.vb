Imports System.IO
Imports System.Text

''' <summary>The rules the jobs rest on, related cases grouped.</summary>
Module RulesTests

    ''' <summary>F_ファイル_READ folds CRLF and CR to LF; F_ファイル_WRITE writes the chosen newline code and encoding, drops a BOM on request, and asks before writing a read-only file.</summary>
    Public Sub FileReadAndWriteRules()
        Dim dir As String = TempDir()
        Dim f As String = Path.Combine(dir, "f.txt")
        WriteSettings()
        ' The encodings and the BOM box come from the main window, so the rules run with it open.
        WithMain(Sub(frm)
                     Dim text As String = Nothing
                     ' One line end of each kind: CRLF, a lone CR and a lone LF.
                     File.WriteAllText(f, "a" & vbCrLf & "b" & vbCr & "c" & vbLf & "d")
                     ' An empty encoding index is accepted for reading.
                     F_ファイル_READ(text, f, "")
                     AreEqual("a" & vbLf & "b" & vbLf & "c" & vbLf & "d", text, "newlines folded to LF")

                     ' 書込改行コード 0, 1 and 2 write CRLF, CR and LF, each from the same LF text.
                     For Each pair As String() In {New String() {"0", "a" & vbCrLf & "b"}, New String() {"1", "a" & vbCr & "b"}, New String() {"2", "a" & vbLf & "b"}}
                         C_XML_Write("書込改行コード", pair(0))
                         F_ファイル_WRITE("a" & vbLf & "b", f, "0")
                         AreEqual(pair(1), File.ReadAllText(f), "newline code " & pair(0))
                     Next

                     ' Encoding index "0" writes Shift_JIS, and reading with the same index gives
                     ' the text back.
                     F_ファイル_WRITE("あ", f, "0")
                     AreEqual("82-A0", BitConverter.ToString(File.ReadAllBytes(f)), "Shift_JIS")
                     F_ファイル_READ(text, f, "0")
                     AreEqual("あ", text, "Shift_JIS read back")
                     F_ファイル_WRITE("a", f, "2")
                     ' Index "2" is UTF-8; its BOM is written while ChkBOM is clear and dropped
                     ' once it is checked.
                     AreEqual("EF-BB-BF-61", BitConverter.ToString(File.ReadAllBytes(f)), "UTF-8 keeps its BOM")
                     frm.ChkBOM.Checked = True
                     F_ファイル_WRITE("a", f, "2")
                     AreEqual("61", BitConverter.ToString(File.ReadAllBytes(f)), "UTF-8 BOM removed")
                     ' Index "8" is UTF-16, whose BOM the checked ChkBOM drops as well.
                     F_ファイル_WRITE("a", f, "8")
                     AreEqual("61-00", BitConverter.ToString(File.ReadAllBytes(f)), "UTF-16 BOM removed")

                     File.WriteAllText(f, "old")
                     ' A read-only file brings up a Yes/No question, answered from the Answers
                     ' queue.
                     File.SetAttributes(f, FileAttributes.ReadOnly)
                     Answers.Enqueue("No")
                     ' Declining returns 1 and leaves the file as it was; accepting returns 0.
                     AreEqual(CShort(1), F_ファイル_WRITE("new", f, "0"), "declined")
                     AreEqual("old", File.ReadAllText(f), "declined: nothing written")
                     AreEqual(f & vbNewLine & "は読み取り専用ファイルです。上書きしますか？", Messages.Last(), "question")
                     Answers.Enqueue("Yes")
                     AreEqual(CShort(0), F_ファイル_WRITE("new", f, "0"), "accepted")
                     AreEqual("new", File.ReadAllText(f), "accepted: written")
                     ' After the accepted write, the read-only attribute is set again.
                     Assert((File.GetAttributes(f) And FileAttributes.ReadOnly) <> 0, "read-only again")
                 End Sub)
    End Sub

    ''' <summary>F_件数_CHECK and S_置換: case, regex, plain text escaped, a bad regex reported.</summary>
    Public Sub CountAndReplaceRules()
        Dim n As Integer
        ' The arguments are case-sensitive, regex, text and pattern, and the count comes back in
        ' n.
        F_件数_CHECK(True, False, "Ab ab AB", "ab", n)
        AreEqual(1, n, "case kept")
        ' With case ignored, "Ab", "ab" and "AB" all match, giving 3.
        F_件数_CHECK(False, False, "Ab ab AB", "ab", n)
        AreEqual(3, n, "case ignored")
        F_件数_CHECK(True, True, "a1 b22 c", "[0-9]+", n)
        AreEqual(2, n, "regex")
        ' Read literally, "(a.b)" matches only the bracketed text, not "a.b" or "axb", giving 1.
        F_件数_CHECK(True, False, "a.b axb (a.b)", "(a.b)", n)
        AreEqual(1, n, "plain text: regex characters taken literally")
        Dim text As String = "a.b axb"
        S_置換(True, False, text, "a.b", "X")
        AreEqual("X axb", text, "plain replace")
        text = "a{2} aa"
        ' As a regex "a{2}" would match "aa"; taken literally, only the first word changes.
        S_置換(True, False, text, "a{2}", "X")
        AreEqual("X aa", text, "plain replace: braces taken literally")
        text = "2024-01-02"
        ' Groups are referenced by $n in the replacement, reversing the order of the three
        ' numbers.
        S_置換(True, True, text, "(\d+)-(\d+)-(\d+)", "$3/$2/$1")
        AreEqual("02/01/2024", text, "regex replace with groups")
        WithDialogs(Sub()
                        ' A pattern that is not a valid regex returns False and shows one message.
                        Assert(Not F_件数_CHECK(True, True, "x", "(", n), "bad regex refused")
                        Assert(Messages.Count = 1, "bad regex reported")
                    End Sub)
    End Sub

    ''' <summary>S_一括置換: each width group alone, both ways, on a line that holds every kind; and the three case modes.</summary>
    Public Sub BatchConversionRules()
        ' A full-width letter, digit, katakana, symbol and space, then a half-width one of each.
        Dim line As String = "Ａ１ア！　b2ｱ# "
        ' Each case holds the direction (True for full to half), the group (0 letters, 1 digits, 2
        ' katakana, 3 symbols, 4 space) and the expected line.
        Dim cases As Object()() = {
            New Object() {True, 0, "A１ア！　b2ｱ# "}, New Object() {True, 1, "Ａ1ア！　b2ｱ# "}, New Object() {True, 2, "Ａ１ｱ！　b2ｱ# "},
            New Object() {True, 3, "Ａ１ア!　b2ｱ# "}, New Object() {True, 4, "Ａ１ア！ b2ｱ# "},
            New Object() {False, 0, "Ａ１ア！　ｂ2ｱ# "}, New Object() {False, 1, "Ａ１ア！　b２ｱ# "}, New Object() {False, 2, "Ａ１ア！　b2ア# "},
            New Object() {False, 3, "Ａ１ア！　b2ｱ＃ "}, New Object() {False, 4, "Ａ１ア！　b2ｱ#　"}}
        For Each c As Object() In cases
            Dim text As String = line
            Dim g As Integer = CInt(c(1))
            ' The group index turns on exactly one width flag; the flag after katakana stays False
            ' in every case.
            S_一括置換(True, 0, text, "A", CBool(c(0)), g = 0, g = 1, g = 2, False, g = 3, g = 4, 0)
            AreEqual(CStr(c(2)), text, "group " & g & IIf(CBool(c(0)), " full→half", " half→full"))
        Next
        Dim quoted As String = "say ""hi"" \"
        S_一括置換(True, 0, quoted, "A", False, False, False, False, False, True, False, 0)
        ' In half to full mode both double quotes become ChrW(&H201D) and the backslash becomes
        ' "￥".
        AreEqual("say " & ChrW(&H201D) & "hi" & ChrW(&H201D) & " ￥", quoted, "quote and backslash get their own full-width forms")
        Dim count As Integer = 0
        ' With False first, the call counts instead of converting: 5 full-width characters, one
        ' per group in the first half of the line.
        S_一括置換(False, count, line, "A", True, True, True, True, False, True, True, 0)
        AreEqual(5, count, "count mode counts the full-width characters")

        ' With "B", the last argument picks the case: 0 lower, 1 upper, 2 capitalises each word,
        ' and the full-width space also ends a word.
        For Each c As Object() In {New Object() {0, "hello world　wide"}, New Object() {1, "HELLO WORLD　WIDE"}, New Object() {2, "Hello World　Wide"}}
            Dim text As String = "hello WORLD　wide"
            S_一括置換(True, 0, text, "B", False, False, False, False, False, False, False, CShort(c(0)))
            AreEqual(CStr(c(1)), text, "case mode " & c(0))
        Next
    End Sub

    ''' <summary>A search with no target file or no target string is refused with a message, and nothing is counted.</summary>
    Public Sub SearchRefusesMissingFilesOrText()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(a, "abc")
        WriteSettings()
        WithMain(Sub(frm)
                     ' No file is listed yet, so the search is refused.
                     frm.Txt対象.Text = "abc"
                     frm.Btn件数チェック.PerformClick()
                     Assert(Messages.Last().StartsWith("対象ファイルがありません。"), "no files")
                     frm.S_Lsv対象_Add(a, True)
                     frm.Txt対象.Text = ""
                     frm.Btn件数チェック.PerformClick()
                     AreEqual("対象文字列が入力されていません。", Messages.Last(), "empty target")
                     ' The count column, SubItems(1), stays empty.
                     AreEqual("", frm.Lsv対象.Items(0).SubItems(1).Text, "nothing counted")
                 End Sub)
    End Sub

    ''' <summary>Histories move an entry to the front without duplicates, keep multi-line entries, and survive a restart through the pattern file.</summary>
    Public Sub HistoryRules()
        WriteSettings()
        WithMain(Sub(frm)
                     ' Repeating "a" moves it to the front, giving "a" and then the two-line
                     ' entry.
                     For Each s As String In {"a", "x" & vbLf & "y", "a"}
                         S_履歴対象_Set(s)
                         S_履歴置換_Set(s & "!")
                     Next
                 End Sub)
        ' Clearing StrSettings makes the next window read its settings from file again, as after a
        ' restart.
        StrSettings = Nothing
        WithMain(Sub(frm)
                     ' A line break is shown in the combo as "‥".
                     AreEqual("a,x‥y", String.Join(",", frm.Cmb履歴対象.Items.Cast(Of String)()), "search history after restart")
                     AreEqual("a!,x‥y!", String.Join(",", frm.Cmb履歴置換.Items.Cast(Of String)()), "replace history after restart")
                     frm.Cmb履歴対象.SelectedIndex = 1
                     ' Choosing the entry puts the line break back as CRLF.
                     AreEqual("x" & vbCrLf & "y", frm.Txt対象.Text, "multi-line entry refills the box")
                 End Sub)
    End Sub

    ''' <summary>Settings and the pattern list round-trip through their XML files.</summary>
    Public Sub SettingsAndPatternsRoundTrip()
        WithDialogs(Sub()
                        C_XML_Write("拡張子", "txt/")
                        ' Writing the same key again replaces its value.
                        C_XML_Write("拡張子", "md/")
                        C_XML_Write("自動削除日", "30", True)
                        StrSettings = Nothing
                        C_XML_Read()
                    End Sub)
        AreEqual("md/", C_Set_Get("拡張子"), "updated value kept, not a second entry")
        AreEqual("30", C_Set_Get("自動削除日"), "value read back")
        AreEqual("", C_Set_Get("無い"), "unknown key")

        WithMain(Sub(frm)
                     Dim grid As DataGridView = frm.Dgvパターン
                     ' One pattern has a CRLF inside its target, the other an empty replacement.
                     AddPattern(grid, False, "p" & vbCrLf & "q", "r")
                     AddPattern(grid, True, "s", "")
                 End Sub)
        StrSettings = Nothing
        ' StrPTs is cleared along with StrSettings so the patterns are read back as well.
        StrPTs = Nothing
        WithMain(Sub(frm)
                     Dim grid As DataGridView = frm.Dgvパターン
                     ' The grid keeps its trailing new row after the two patterns.
                     AreEqual(3, grid.Rows.Count, "two patterns and the new row")
                     ' Values come back in the column order enabled, target, replacement.
                     AreEqual("False|p" & vbCrLf & "q|r", grid(0, 0).Value & "|" & grid(1, 0).Value & "|" & grid(2, 0).Value, "first pattern")
                     AreEqual("True|s|", grid(0, 1).Value & "|" & grid(1, 1).Value & "|" & grid(2, 1).Value, "pattern with an empty replacement")
                 End Sub)
    End Sub

    ''' <summary>F_ファイル_BACKUP: no backup, the program's BackUp folder, the file's own folder, a named folder.</summary>
    Public Sub BackupModes()
        Dim dir As String = TempDir()
        Dim f As String = Path.Combine(dir, "f.txt")
        Dim named As String = Path.Combine(dir, "named")
        File.WriteAllText(f, "x")
        ' バックアップ 0 skips the backup, 1 uses the program's BackUp folder, 2 the file's own folder
        ' and 3 the folder in バックアップフォルダ.
        C_XML_Write("バックアップ", "0")
        F_ファイル_BACKUP(f)
        ' No BackUp folder appears, and the file's folder still holds only f.txt.
        Assert(Not Directory.Exists(PTstrAPPF & PTstrBKUP) AndAlso Directory.GetFiles(dir).Length = 1, "no backup")
        C_XML_Write("バックアップ", "1")
        F_ファイル_BACKUP(f)
        AreEqual(1, Directory.GetFiles(PTstrAPPF & PTstrBKUP, "*_f.txt").Length, "program's BackUp folder")
        C_XML_Write("バックアップ", "2")
        F_ファイル_BACKUP(f)
        AreEqual(1, Directory.GetFiles(dir, "*_f.txt").Length, "file's own folder")
        ' The remembered folder ends in a backslash.
        AreEqual(dir & "\", C_Set_Get("最終バックアップフォルダ"), "last backup folder remembered")
        C_XML_Write("バックアップ", "3")
        C_XML_Write("バックアップフォルダ", named)
        F_ファイル_BACKUP(f)
        AreEqual(1, Directory.GetFiles(named, "*_f.txt").Length, "named folder, created when missing")
    End Sub

    ''' <summary>Result-list export: CSV or TSV, quoted or not, one row per line unless 同一行出力, bare lines with 該当行のみ.</summary>
    Public Sub ExportRules()
        Dim dir As String = TempDir()
        Dim a As String = Path.Combine(dir, "a.txt")
        File.WriteAllText(a, "one, one" & vbLf & "two")
        WriteSettings()
        Dim names As New Queue(Of String)
        DialogHandler = Sub(f)
                            If names.Count = 0 Then Return
                            FileNameBox(f).Text = names.Dequeue()
                            Press(f, "Save")
                        End Sub
        Dim outputs As New List(Of String)
        WithMain(Sub(frm)
                     frm.S_Lsv対象_Add(a, True)
                     frm.Txt対象.Text = "one"
                     frm.Btn件数チェック.PerformClick()
                     ' Each setting is comma or tab, quotes, 同一行出力 and 該当行のみ.
                     For Each setting As Boolean() In {New Boolean() {True, False, False, False}, New Boolean() {False, True, False, False}, New Boolean() {True, False, True, False}, New Boolean() {True, True, False, True}}
                         frm.Rdbカンマ区切り.Checked = setting(0)
                         frm.Rdbタブ区切り.Checked = Not setting(0)
                         frm.Chkダブルクォーテーション.Checked = setting(1)
                         frm.Chk同一行出力.Checked = setting(2)
                         frm.Chk該当行のみ.Checked = setting(3)
                         Dim name As String = Path.Combine(dir, "out" & outputs.Count & ".txt")
                         names.Enqueue(name)
                         frm.Btnテキスト出力.PerformClick()
                         outputs.Add(File.ReadAllText(name, Encoding.GetEncoding(932)))
                     Next
                 End Sub)
        Dim h As String = "フルパス,行,列(ﾊﾞｲﾄ),ﾊﾞｲﾄ,列(文字),文字,該当行" & vbCrLf
        AreEqual(h & a & ",1,1,1,1,1,one, one" & vbCrLf, outputs(0), "CSV, one row for the line")
        ' Quoted TSV wraps each header and data field in quotes and separates the fields with
        ' tabs.
        AreEqual("""" & h.Replace(",", """" & vbTab & """").Replace(vbCrLf, """" & vbCrLf) & """" & a & """" & vbTab & """1""" & vbTab & """1""" & vbTab & """1""" & vbTab & """1""" & vbTab & """1""" & vbTab & """one, one""" & vbCrLf, outputs(1), "TSV quoted")
        ' With 同一行出力 checked, the second match adds a row at column and character 6.
        AreEqual(h & a & ",1,1,1,1,1,one, one" & vbCrLf & a & ",1,6,6,6,6,one, one" & vbCrLf, outputs(2), "同一行出力: a row per match")
        ' 該当行のみ with 同一行出力 clear writes the line once, with no header.
        AreEqual("one, one" & vbCrLf, outputs(3), "該当行のみ: the bare line")
    End Sub

End Module
