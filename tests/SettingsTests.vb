Imports System.IO

''' <summary>
''' Checks that choices made in the option panel, the settings dialog and the menu commands take
''' effect and reach the settings file. Each test first writes a settings file with WriteSettings
''' and then runs the program through WithMain. The file is read back only after WithMain returns,
''' because the checks expect values to be written when the window closes. Modal dialogs are handled
''' by setting DialogHandler before WithMain; the runner's timer calls it while a dialog is shown.
''' </summary>
Module SettingsTests

    ''' <summary>The オプション panel's choices take effect and are kept in the settings file.</summary>
    Public Sub OptionsPanelChoicesAreKept()
        WriteSettings()
        WithMain(Sub(frm)
                     frm.Btn設定.PerformClick()
                     Assert(frm.Pnlオプション.Visible AndAlso frm.Btn設定.Text = "オプション×", "panel open")
                     frm.Cmb読込エンコード.SelectedIndex = 2
                     ' Only the read encoding is set, so the write encoding is expected to move to
                     ' the same index on its own.
                     AreEqual(2, frm.Cmb書込エンコード.SelectedIndex, "write encoding follows the read encoding")
                     Assert(frm.ChkBOM.Visible, "BOM removal offered for UTF-8")
                     frm.Cmb書込改行コード.SelectedIndex = 2
                     frm.Chk大小区別.Checked = False
                     frm.TxtMAX強調.Text = "abc"
                     ' Non-numeric text is expected to be replaced by 0, and that 0 is the value
                     ' the saved-file check below looks for.
                     AreEqual("0", frm.TxtMAX強調.Text, "MAX強調 takes numbers only")
                     frm.Btn設定.PerformClick()
                     Assert(Not frm.Pnlオプション.Visible, "panel closed")
                 End Sub)
        Dim saved As String = File.ReadAllText(PTstrAPPF & PTstrXml & ".xml")
        ' Each entry ends with the < of the closing tag, so a longer stored value cannot match by
        ' prefix.
        For Each pair As String In {"<読込エンコード>2<", "<書込エンコード>2<", "<書込改行コード>2<", "<大小区別>False<", "<MAX強調>0<"}
            Assert(saved.Contains(pair), pair & " saved")
        Next
    End Sub

    ''' <summary>設定 edits the preview extensions and the backup mode; 登録 saves them.</summary>
    Public Sub SettingsDialogSavesExtensionsAndBackupMode()
        WriteSettings()
        Dim done As Boolean = False
        ' DialogHandler is called on every timer tick while a modal form is visible, so done
        ' limits the edits to one pass; without it a later tick could add the extension again.
        DialogHandler = Sub(f)
                            Dim setting As Frm9000SETTING = TryCast(f, Frm9000SETTING)
                            If setting Is Nothing OrElse done Then Return
                            done = True
                            setting.Txt拡張子.Text = "dat"
                            setting.Btn拡張子追加.PerformClick()
                            setting.Rdbバックアップ2.Checked = True
                            setting.OK_Button.PerformClick()
                        End Sub
        WithMain(Sub(frm)
                     frm.Tsm設定.PerformClick()
                     ' This runs while the window is still open, so the new extension must be in
                     ' effect before anything is saved on close.
                     Assert(F_拡張子_CHECK("x.DAT") = 0, "new extension takes effect")
                 End Sub)
        Assert(done, "settings dialog shown")
        Dim saved As String = File.ReadAllText(PTstrAPPF & PTstrXml & ".xml")
        ' The saved list is the default list followed by dat/, so an added extension is expected
        ' to be appended to the defaults rather than replace them.
        Assert(saved.Contains("<拡張子>" & PTStr拡張子Def & "/dat/</拡張子>") AndAlso saved.Contains("<バックアップ>2</バックアップ>"), "saved: " & saved)
    End Sub

    ''' <summary>Closing saves the window and deletes backups older than the set days.</summary>
    Public Sub CloseSavesWindowAndDeletesOldBackups()
        WriteSettings("自動削除", "True", "自動削除日", "7")
        Directory.CreateDirectory(PTstrAPPF & PTstrBKUP)
        ' Backup names start with a yyMMddHHmmssfffff time stamp; with 自動削除日 at 7, the file
        ' stamped 8 days back is past the limit and the one stamped 6 days back is within it.
        Dim old As String = PTstrAPPF & PTstrBKUP & "/" & Format(Now.AddDays(-8), "yyMMddHHmmssfffff") & "_old.txt"
        Dim recent As String = PTstrAPPF & PTstrBKUP & "/" & Format(Now.AddDays(-6), "yyMMddHHmmssfffff") & "_recent.txt"
        File.WriteAllText(old, "o")
        File.WriteAllText(recent, "r")
        Dim width As Integer
        WithMain(Sub(frm)
                     frm.Width = 900
                     ' The width is read back after being set, and the saved value is compared
                     ' with what the form reports, not with the requested 900.
                     width = frm.Width
                 End Sub)
        Assert(Not File.Exists(old), "backup older than 7 days deleted")
        Assert(File.Exists(recent), "newer backup kept")
        Assert(File.ReadAllText(PTstrAPPF & PTstrXml & ".xml").Contains("<画面幅>" & width & "</画面幅>"), "window width saved")
        Assert(File.Exists(PTstrAPPF & PTstrXmlPT & ".xml"), "pattern file saved")
    End Sub

    ''' <summary>
    ''' バックアップフォルダを表示 says when backups are off or the folder is missing. (An existing
    ''' folder goes to Process.Start, which Mono's shell execute can't hand to xdg-open here.)
    ''' </summary>
    Public Sub BackupFolderMenuReportsOffAndMissingFolder()
        WriteSettings("バックアップ", "0")
        WithMain(Sub(frm)
                     frm.Tsmバックアップフォルダ.PerformClick()
                     AreEqual("現在の設定はバックアップ「しない」に設定されています。", Messages.Last(), "backups off")
                     ' The settings are changed while the window is open, so the second click is
                     ' expected to read the current values.
                     C_XML_Write("バックアップ", "3")
                     ' This is a path inside a fresh temp folder that is never created, so it
                     ' cannot exist.
                     C_XML_Write("バックアップフォルダ", Path.Combine(TempDir(), "none"))
                     frm.Tsmバックアップフォルダ.PerformClick()
                     AreEqual("バックアップフォルダがありません。", Messages.Last(), "folder missing")
                 End Sub)
    End Sub

    ''' <summary>バージョン情報 shows the program's name and version.</summary>
    Public Sub VersionDialogShowsNameAndVersion()
        WriteSettings()
        Dim shown As String = Nothing
        DialogHandler = Sub(f)
                            Dim ver As Frm9010VER = TryCast(f, Frm9010VER)
                            If ver Is Nothing Then Return
                            shown = ver.Lblプログラム名.Text & " " & ver.Lblバージョン.Text
                            ' Pressing OK closes the modal dialog; otherwise the menu click would
                            ' not return and the runner's two-minute watchdog would end the run.
                            ver.BtnOK.PerformClick()
                        End Sub
        WithMain(Sub(frm) frm.Tsmバージョン情報.PerformClick())
        AreEqual(PTstrAPPN & " Version " & Application.ProductVersion, shown, "name and version")
    End Sub

End Module
