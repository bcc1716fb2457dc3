' Exports the rows of the search-result list view to a text file and manages a Send To shortcut
' for the application. The export asks for a target through the save dialog, which is seeded from
' stored settings and writes the choice back to them. It builds the whole text in one
' StringBuilder according to the delimiter, quoting and filter options, writes it with the
' configured encoding and then opens it. The checkbox handler keeps the option controls consistent
' with what the export actually reads.
Option Explicit On

Imports System.IO
Imports System.Text

Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows are joined with vbLf only, and the columns in output order are list subitems 7, 1, 2,
    ''' 3, 4, 5 and 6, the last being the matched line text.
    ''' </summary>
    Private Sub Btnテキスト出力_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btnテキスト出力.Click
        Dim S_項目 As StringBuilder
        Dim S_前のフルパス As String
        Dim S_前の行 As String

        ' An empty list produces neither a dialog nor a file.
        If Lsv検索対象一覧.Items.Count <= 0 Then
            Exit Sub
        End If

        Try
            SaveFileDialog1.InitialDirectory = ZCCOMMON.C_Set_Get(Ps.C0O検索結果一覧出力フォルダ名)
            SaveFileDialog1.FileName = ZCCOMMON.C_Set_Get(Ps.C0P検索結果一覧出力ファイル名)
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim FI出力ファイル情報 As FileInfo = New FileInfo(SaveFileDialog1.FileName)
                ' The chosen folder and file name are stored before the export runs, so they
                ' become the next defaults even if writing later fails.
                ZCCOMMON.C_XML_Write(Ps.C0O検索結果一覧出力フォルダ名, FI出力ファイル情報.DirectoryName, False)
                ZCCOMMON.C_XML_Write(Ps.C0P検索結果一覧出力ファイル名, FI出力ファイル情報.Name, False)
                ' Paired with the call in Finally, which runs on every exit path, including a
                ' cancelled dialog and exceptions.
                S_二重実行防止(Me, 0, False)
                S_項目 = New StringBuilder
                S_前のフルパス = String.Empty
                S_前の行 = String.Empty
                ' The header row is left out when only matched lines are exported, so that mode
                ' yields the raw line text with nothing added.
                If Not Chk該当行のみ.Checked Then
                    If Rdbカンマ区切り.Checked Then
                        If Chkダブルクォーテーション.Checked Then
                            S_項目.Append("""フルパス"",""行"",""列(ﾊﾞｲﾄ)"",""ﾊﾞｲﾄ"",""列(文字)"",""文字"",""該当行""")
                        Else
                            S_項目.Append("フルパス,行,列(ﾊﾞｲﾄ),ﾊﾞｲﾄ,列(文字),文字,該当行")
                        End If
                    Else
                        If Chkダブルクォーテーション.Checked Then
                            S_項目.Append("""フルパス""" & vbTab & """行""" & vbTab & """列(ﾊﾞｲﾄ)""" & vbTab & """ﾊﾞｲﾄ""" & vbTab & """列(文字)""" & vbTab & """文字""" & vbTab & """該当行""")
                        Else
                            S_項目.Append("フルパス" & vbTab & "行" & vbTab & "列(ﾊﾞｲﾄ)" & vbTab & "ﾊﾞｲﾄ" & vbTab & "列(文字)" & vbTab & "文字" & vbTab & "該当行")
                        End If
                    End If
                    S_項目.Append(vbLf)
                End If

                Pgb処理.Value = 0
                ' Maximum equals the item count and Value rises by one per item, so the bar ends
                ' exactly full.
                Pgb処理.Maximum = Lsv検索対象一覧.Items.Count
                Pgb処理.Visible = True
                Me.Update()

                For Each item As ListViewItem In Lsv検索対象一覧.Items
                    Pgb処理.Value += 1
                    ' Lets the form repaint the progress bar during a long loop.
                    Application.DoEvents()
                    If Chk同一行出力.Checked = True OrElse (Not item.SubItems(7).Text.Equals(S_前のフルパス) Or Not item.SubItems(1).Text.Equals(S_前の行)) Then
                        ' Only written items update the comparison values, so every item in a run
                        ' of repeats is compared against the run's first row.
                        S_前のフルパス = item.SubItems(7).Text
                        S_前の行 = item.SubItems(1).Text

                        '項目生成
                        If Chk該当行のみ.Checked Then
                            '項目出力[該当行のみ]をCheck状態の場合該当行出力
                            S_項目.Append(item.SubItems(6).Text)
                            S_項目.Append(vbLf)
                        Else
                            If Rdbカンマ区切り.Checked Then
                                If Chkダブルクォーテーション.Checked Then
                                    S_項目.Append("""")
                                    S_項目.Append(item.SubItems(7).Text)
                                    S_項目.Append(""",""")
                                    S_項目.Append(item.SubItems(1).Text)
                                    S_項目.Append(""",""")
                                    S_項目.Append(item.SubItems(2).Text)
                                    S_項目.Append(""",""")
                                    S_項目.Append(item.SubItems(3).Text)
                                    S_項目.Append(""",""")
                                    S_項目.Append(item.SubItems(4).Text)
                                    S_項目.Append(""",""")
                                    S_項目.Append(item.SubItems(5).Text)
                                    S_項目.Append(""",""")
                                    ' Only the matched line has embedded quotes doubled, as in
                                    ' CSV, so say "x" is written as "say ""x"""; the path and
                                    ' numeric columns are wrapped as they are.
                                    S_項目.Append(item.SubItems(6).Text.Replace("""", """"""))
                                    S_項目.Append("""")
                                    S_項目.Append(vbLf)
                                Else
                                    S_項目.Append(item.SubItems(7).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(1).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(2).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(3).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(4).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(5).Text)
                                    S_項目.Append(",")
                                    S_項目.Append(item.SubItems(6).Text)
                                    S_項目.Append(vbLf)
                                End If
                            Else
                                If Chkダブルクォーテーション.Checked Then
                                    S_項目.Append("""")
                                    S_項目.Append(item.SubItems(7).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    S_項目.Append(item.SubItems(1).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    S_項目.Append(item.SubItems(2).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    S_項目.Append(item.SubItems(3).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    S_項目.Append(item.SubItems(4).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    S_項目.Append(item.SubItems(5).Text)
                                    S_項目.Append("""" & vbTab & """")
                                    ' Same doubling rule as the comma form, with a tab between the
                                    ' quoted fields.
                                    S_項目.Append(item.SubItems(6).Text.Replace("""", """"""))
                                    S_項目.Append("""")
                                    S_項目.Append(vbLf)
                                Else
                                    S_項目.Append(item.SubItems(7).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(1).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(2).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(3).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(4).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(5).Text)
                                    S_項目.Append(vbTab)
                                    S_項目.Append(item.SubItems(6).Text)
                                    S_項目.Append(vbLf)
                                End If
                            End If
                        End If
                    End If
                Next

                '▼テキスト書込
                Call F_ファイル_WRITE(S_項目.ToString, SaveFileDialog1.FileName, ZCCOMMON.C_Set_Get(Ps.C06書込エンコード))
                Pgb処理.Visible = False
                ' Opens the written file with whatever program the shell associates with its
                ' extension.
                Diagnostics.Process.Start(SaveFileDialog1.FileName)
            End If
            ' Leaving here still runs Finally.
            Exit Sub

        Catch ex As Exception
            ' Any exception, including a failed write, is reported through the message routine
            ' together with the method name.
            ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Finally
            Call S_二重実行防止(Me, 1, False)
        End Try
    End Sub

    Private Sub Chk該当行のみ_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chk該当行のみ.CheckedChanged
        ' The quoting and delimiter choices are ignored when only matched lines are exported, so
        ' they are disabled while this box is checked.
        Chkダブルクォーテーション.Enabled = Not Chk該当行のみ.Checked
        Rdbカンマ区切り.Enabled = Not Chk該当行のみ.Checked
        Rdbタブ区切り.Enabled = Not Chk該当行のみ.Checked
    End Sub

#Region "メニューコマンド処理"

#Region "コンテキストメニュー"

    ''' <summary>
    ''' Toggles a shortcut to the application's executable in the user's Send To folder, so that
    ''' after this runs the menu item's check mirrors whether the shortcut was created.
    ''' </summary>
    Private Sub Tsm送る_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tsm送る.Click
        Try
            Dim SendToPath As String
            Dim SendToShortcut
            Dim WshShell

            ' Flipped first, so the branch below acts on the new state.
            Tsm送る.Checked = Not Tsm送る.Checked

            SendToPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.SendTo)
            '一見不要かな思いきや・・のパス指定でコンテキストメニューとしてシステムに残ります
            If File.Exists(SendToPath & "\" & PTstrAPPN & ".lnk") Then
                ' Any existing shortcut is removed on both paths, so unchecking only deletes and
                ' checking recreates the shortcut fresh.
                File.Delete(SendToPath & "\" & PTstrAPPN & ".lnk")
            End If
            If Tsm送る.Checked Then
                ' Late-bound COM call to the Windows Script Host shell object, which the untyped
                ' variables above rely on.
                WshShell = CreateObject("WScript.Shell")
                SendToShortcut = WshShell.CreateShortcut(SendToPath & "\" & PTstrAPPN & ".lnk")
                SendToShortcut.Description = PTstrAPPN & "へのショートカット"
                ' PTstrAPPF is concatenated directly with the name, so it must already end with a
                ' path separator.
                SendToShortcut.TargetPath = PTstrAPPF & PTstrAPPN & ".exe"   ' おくりたいソフト
                SendToShortcut.Save()
            End If

        Catch ex As Exception
            ' A failure to create or delete the shortcut is reported, but the menu check stays
            ' flipped.
            ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try
    End Sub

#End Region

#End Region

End Class
