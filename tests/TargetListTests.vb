Imports System.IO
Imports System.Reflection

''' <summary>
''' Tests how files reach the main window's target list: the add-files and add-folder menus and drag
''' and drop. It also tests checking, deleting and clearing items, along with the status-bar text.
''' The dialog-driven tests fill the file or folder dialog through DialogHandler, using the runner's
''' FileNameBox and Press to find its controls. Raise calls a control's protected On… method by
''' reflection, so drag and key events are fired without a real mouse or keyboard.
''' </summary>
Module TargetListTests

    ''' <summary>ファイル追加 adds the chosen files, only those with a preview extension while the filter is on.</summary>
    Public Sub AddFilesKeepsOnlyPreviewExtensions()
        Dim dir As String = TempDir()
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        File.WriteAllText(Path.Combine(dir, "b.dat"), "b")
        ' フォルダパス is the folder the dialog starts in, so the bare names typed below are found in
        ' dir.
        WriteSettings("フォルダパス", dir)
        DialogHandler = Sub(f)
                            ' Two quoted names in the one box select both files; b.dat is expected
                            ' to be left out by the extension filter.
                            FileNameBox(f).Text = """a.txt"" ""b.dat"""
                            Press(f, "Open")
                        End Sub
        WithMain(Sub(frm)
                     frm.Tsmファイル追加.PerformClick()
                     AreEqual(1, frm.Lsv対象.Items.Count, "files added")
                     AreEqual(Path.Combine(dir, "a.txt"), frm.Lsv対象.Items(0).SubItems(4).Text, "the .txt file")
                 End Sub)
    End Sub

    ''' <summary>フォルダ追加 adds every file below the chosen folder.</summary>
    Public Sub AddFolderAddsEveryFileBelow()
        Dim dir As String = TempDir()
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        File.WriteAllText(Path.Combine(dir, "sub", "b.txt"), "b")
        File.WriteAllText(Path.Combine(dir, "sub", "c.bin"), "c")
        ' 対象追加 False turns the extension filter off, so c.bin is kept: a.txt plus the two files in
        ' sub make 3.
        WriteSettings("フォルダパス", dir, "対象追加", "False")
        DialogHandler = Sub(f)
                            ' The folder dialog opens on フォルダパス, so pressing OK chooses dir
                            ' itself.
                            Press(f, "OK")
                        End Sub
        WithMain(Sub(frm)
                     frm.Tsmフォルダ追加.PerformClick()
                     AreEqual(3, frm.Lsv対象.Items.Count, "files below the folder, filter off")
                 End Sub)
    End Sub

    ''' <summary>Files and folders dropped on the target list are added.</summary>
    Public Sub DropAddsFilesAndFolders()
        Dim dir As String = TempDir()
        Directory.CreateDirectory(Path.Combine(dir, "sub"))
        File.WriteAllText(Path.Combine(dir, "a.txt"), "a")
        File.WriteAllText(Path.Combine(dir, "sub", "b.txt"), "b")
        WriteSettings()
        WithMain(Sub(frm)
                     Dim data As New DataObject(DataFormats.FileDrop, New String() {Path.Combine(dir, "a.txt"), Path.Combine(dir, "sub")})
                     ' DragEnter and DragDrop share this one args object, so the Effect set during
                     ' DragEnter can be read before the drop.
                     Dim e As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                     Raise(frm.Lsv対象, "OnDragEnter", e)
                     AreEqual(DragDropEffects.Copy, e.Effect, "drop accepted")
                     Raise(frm.Lsv対象, "OnDragDrop", e)
                     ' The count is the dropped file plus the one file in sub, so a dropped folder
                     ' is expanded into its files.
                     AreEqual(2, frm.Lsv対象.Items.Count, "dropped file and the file in the dropped folder")
                 End Sub)
    End Sub

    ''' <summary>全選択/解除, the Delete key, クリア and the status-bar counts.</summary>
    Public Sub TargetListSelectDeleteAndClear()
        Dim dir As String = TempDir()
        WriteSettings()
        WithMain(Sub(frm)
                     For Each n As String In {"a.txt", "b.txt", "c.txt"}
                         File.WriteAllText(Path.Combine(dir, n), n)
                         frm.S_Lsv対象_Add(Path.Combine(dir, n), True)
                     Next
                     frm.Lsv対象.Items(1).Checked = False
                     ' Unchecking the middle item leaves 2 of 3 checked.
                     AreEqual("3 個のオブジェクト 中 2 個のオブジェクトを選択", frm.Lblラベル.Text, "counts after a check box")
                     ' The button toggles: with any item checked it unchecks all, and with none
                     ' checked it checks all, so two clicks go 2 → 0 → 3.
                     frm.Btn選択解除.PerformClick()
                     AreEqual(0, frm.Lsv対象.CheckedItems.Count, "some checked: all unchecked")
                     frm.Btn選択解除.PerformClick()
                     AreEqual(3, frm.Lsv対象.CheckedItems.Count, "none checked: all checked")

                     frm.Lsv対象.Items(0).Selected = True
                     Raise(frm.Lsv対象, "OnKeyDown", New KeyEventArgs(Keys.Delete))
                     AreEqual(2, frm.Lsv対象.Items.Count, "Delete removes the selected file")
                     ' After a.txt is deleted, b.txt is the first row of DtFile, so rows are
                     ' removed from the table in step with the list.
                     AreEqual("b.txt", frm.dsTex.Tables("DtFile").Rows(0)("名前"), "table follows the list")
                     AreEqual("2 個のオブジェクト 中 2 個のオブジェクトを選択", frm.Lblラベル.Text, "counts after Delete")

                     frm.Btnクリア.PerformClick()
                     AreEqual(0, frm.Lsv対象.Items.Count, "クリア empties the list")
                     AreEqual("対象ファイルをドラッグ＆ドロップ(Explorer等からも可)", frm.Lblラベル.Text, "empty-list hint")
                 End Sub)
    End Sub

    ''' <summary>Raises a control's event as the framework would, through its protected On… method.</summary>
    Friend Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        ' The method is looked up on Control with NonPublic and Instance flags because the On…
        ' methods are protected; Invoke still dispatches virtually, so any override in the target
        ' runs.
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {e})
    End Sub

End Module
