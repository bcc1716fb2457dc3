Imports System.IO

Module StartTests

    ''' <summary>
    ''' A copy of the program under another name (so the duplicate-instance check lets it
    ''' start beside this runner) is started with two files on its command line. It finds no
    ''' settings file, reads the pattern file, and lists the last target file and both arguments.
    ''' </summary>
    Public Sub StartListsCommandLineFilesAndReadsSavedFiles()
        Dim dir As String = TempDir()
        For Each f As String In Directory.GetFiles(Application.StartupPath)
            Dim name As String = Path.GetFileName(f).Replace("TExchange.Tests.exe", "StartCopy.exe")
            File.Copy(f, Path.Combine(dir, name))
        Next
        Dim a As String = Path.Combine(dir, "a.txt")
        Dim b As String = Path.Combine(dir, "b.txt")
        Dim c As String = Path.Combine(dir, "c.txt")
        File.WriteAllText(a, "alpha")
        File.WriteAllText(b, "beta")
        File.WriteAllText(c, "gamma")
        File.WriteAllText(Path.Combine(dir, "StartCopy_PT.xml"), "<?xml version=""1.0"" encoding=""utf-8""?><TExchangePT>" & _
            "<PE>True</PE><PT>foo</PT><PD>bar</PD><F>F" & c & "</F><T>last search</T><D>last replace</D></TExchangePT>")

        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(dir, "StartCopy.exe") & """ """ & a & """ """ & b & """")
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.EnvironmentVariables("TEXCHANGE_TEST_CHILD") = "start"
        Dim p As Process = Process.Start(psi)
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()

        Assert(output.Contains("message: 設定ファイルが見つかりません。"), "first start reports the missing settings file: " & output)
        Assert(output.Contains("target: False " & c), "last target file listed unchecked: " & output)
        Assert(output.Contains("target: True " & a) AndAlso output.Contains("target: True " & b), "command-line files listed checked: " & output)
        Assert(output.Contains("pattern: True foo bar"), "saved pattern in the grid: " & output)
        Assert(output.Contains("history: last search / last replace"), "history in the combos: " & output)
        Assert(File.Exists(Path.Combine(dir, "StartCopy.xml")), "settings file written on close")
    End Sub

    ''' <summary>Runs inside the started copy: reports what the main window shows, then closes it.</summary>
    Friend Sub ReportStart()
        WithMain(Sub(frm)
                     For Each item As ListViewItem In frm.Lsv対象.Items
                         Console.WriteLine("target: " & item.Checked & " " & item.SubItems(4).Text)
                     Next
                     For Each row As DataGridViewRow In frm.Dgvパターン.Rows
                         If Not row.IsNewRow Then Console.WriteLine("pattern: " & row.Cells(0).Value & " " & row.Cells(1).Value & " " & row.Cells(2).Value)
                     Next
                     Console.WriteLine("history: " & frm.Cmb履歴対象.Items(0) & " / " & frm.Cmb履歴置換.Items(0))
                 End Sub)
        For Each m As String In Messages
            Console.WriteLine("message: " & m)
        Next
    End Sub

End Module
