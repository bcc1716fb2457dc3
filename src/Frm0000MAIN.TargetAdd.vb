' Adds an existing file to Lsv対象 and to the DtFile table of dsTex together, so both get matching
' entries; files missing on disk or whose path is already in DtFile (quotes doubled for the Select
' filter) are silently skipped.
Option Explicit On

Imports System.IO

Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 対象リストに対象ファイルを追加
    ''' </summary>
    ''' <param name="StrFullPath">対象ファイルPATH</param>
    ''' <param name="BooCheck">チェック状況（初期はChecked=TRUE）</param>
    Public Sub S_Lsv対象_Add(ByVal StrFullPath As String, _
                      ByVal BooCheck As Boolean, _
                      Optional ByVal BooAdd As Boolean = False)

        '' 対象ファイルが存在する場合
        If File.Exists(StrFullPath) Then
            Dim TmpFInfo As FileInfo
            ' Sub-items after the name: a blank column, size in bytes, last write time and full
            ' path; the table row reuses them.
            Dim TmpStr(3) As String
            TmpFInfo = New System.IO.FileInfo(StrFullPath)

            ' While Chk対象追加 is checked, a file passes only if F_拡張子_CHECK returns 0, unless BooAdd
            ' forces the add.
            If Chk対象追加.Checked = False OrElse F_拡張子_CHECK(TmpFInfo.FullName) = 0 OrElse BooAdd = True Then
                ''  対象ファイルが未登録の場合
                If dsTex.Tables("DtFile").Select("フルパス = '" & StrFullPath.Replace("'", "''") & "'").Length < 1 Then
                    TmpStr(0) = ""
                    TmpStr(1) = CStr(TmpFInfo.Length)
                    TmpStr(2) = CStr(TmpFInfo.LastWriteTime)
                    TmpStr(3) = StrFullPath

                    '対象プレビューリスト一覧追加
                    Lsv対象.Items.Add(TmpFInfo.Name).SubItems.AddRange(TmpStr)
                    ' The item just added is the last one, so Count - 1 reaches it.
                    Lsv対象.Items(Lsv対象.Items.Count - 1).Checked = BooCheck
                    '対象リストに格納
                    dsTex.Tables("DtFile").Rows.Add(BooCheck, TmpFInfo.Name, TmpStr(0), TmpStr(1), TmpStr(2), TmpStr(3))

                End If
            End If
        End If

    End Sub


End Class
