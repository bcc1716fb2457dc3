' Starts the program, refuses a second running copy, and holds the settings key names and shared
' state used by the main form. It also reads and writes files with a chosen code page and line
' ending, backs files up, and keeps search and replace histories and the extension list in
' DataTables of Frm0000MAIN.dsTex. Text is kept with LF line breaks between F_ファイル_READ and
' F_ファイル_WRITE. The search routines build a Multiline Regex and escape plain input with
' F_正規表現_CHANGE first. The highlight routines color matches in a RichTextBox, fill Ptbl候補前 or
' Ptbl候補後, keep PBoo強調中 True while they run, take their limit from Frm0000MAIN.TxtMAX強調 and show a
' cancel form once their count passes 100.
Imports Microsoft.VisualBasic.Constants
Imports System.Reflection
Imports System.Text.RegularExpressions
Imports System.IO

Module Mod0000
    '----------------------------------------------------------------------------------------------
    'XMLタグ
    Public Structure Ps
        ''' <summary>
        ''' Visual Basic requires a structure to have at least one instance field. The settings keys
        ''' are the constants, read as Ps.C0Aバックアップ and so on, and are passed to C_Set_Get and
        ''' C_XML_Write.
        ''' </summary>
        Dim A As String
        Const C01拡張子 As String = "拡張子"
        Const C02フォルダパス As String = "フォルダパス"
        Const C03プレビュー As String = "プレビュー"
        Const C04対象追加 As String = "対象追加"
        Const C05読込エンコード As String = "読込エンコード"
        Const C06書込エンコード As String = "書込エンコード"
        Const C07書込改行コード As String = "書込改行コード"
        Const C08IMEモード As String = "IMEモード"
        Const C09最新確認 As String = "最新確認"
        Const C0Aバックアップ As String = "バックアップ"
        Const C0Bバックアップフォルダ As String = "バックアップフォルダ"
        Const C0C最終バックアップフォルダ As String = "最終バックアップフォルダ"
        Const C0D前回対象ファイル As String = "前回対象ファイル"
        Const C0E前回タブ As String = "前回タブ"
        Const C0F画面状態 As String = "画面状態"
        Const C0G画面高さ As String = "画面高さ"
        Const C0H画面幅 As String = "画面幅"
        Const C0I左幅 As String = "左幅"
        Const C0K左上高さ As String = "左上高さ"
        Const C0L右上高さ As String = "右上高さ"
        Const C0M対象高さ As String = "対象高さ"
        Const C0N検索結果一覧 As String = "検索結果一覧"
        Const C0O検索結果一覧出力フォルダ名 As String = "検索結果一覧出力フォルダ名"
        Const C0P検索結果一覧出力ファイル名 As String = "検索結果一覧出力ファイル名"
        Const C0Q同一行出力 As String = "同一行出力"
        Const C0R該当行のみ As String = "該当行のみ"
        Const C0Sダブルクォーテ As String = "ダブルクォーテ"
        Const C0Tカンマ区切り As String = "カンマ区切り"
        Const C0UBOM削除 As String = "BOM削除"
        Const C0V送るメニュー As String = "送るメニュー"
        Const C0W自動削除 As String = "自動削除"
        Const C0X自動削除日 As String = "自動削除日"

        Const C10置換確認 As String = "置換確認"
        Const C11置換対象 As String = "置換対象"
        Const C12大小区別 As String = "大小区別"
        Const C13正規表現 As String = "正規表現"
        Const C14対象強調 As String = "対象強調"
        Const C15MAX強調 As String = "MAX強調"

        Const C20一括処理 As String = "一括処理"
        Const C21一括置換 As String = "一括置換"
        Const C22一括全半 As String = "一括全半"
        Const C23一括英字 As String = "一括英字"
        Const C24一括数字 As String = "一括数字"
        Const C25一括カナ As String = "一括カナ"
        Const C26一括文章記号 As String = "一括文章記号"
        Const C27一括記号 As String = "一括記号"
        Const C28一括スペース As String = "一括スペース"
        Const C29一括B処理 As String = "一括B処理"

        Const C30パターン As String = "パターン"
        ''' <summary>
        ''' Each kind has five color keys, one per pattern stage. S_Rxtパターン強調 reads all ten, while
        ''' S_Rxt強調 and S_Rxt一括強調 read only the first of each kind.
        ''' </summary>
        Const C31パターン配色対象1 As String = "パターン配色対象1"
        Const C31パターン配色対象2 As String = "パターン配色対象2"
        Const C31パターン配色対象3 As String = "パターン配色対象3"
        Const C31パターン配色対象4 As String = "パターン配色対象4"
        Const C31パターン配色対象5 As String = "パターン配色対象5"
        Const C32パターン配色置換1 As String = "パターン配色置換1"
        Const C32パターン配色置換2 As String = "パターン配色置換2"
        Const C32パターン配色置換3 As String = "パターン配色置換3"
        Const C32パターン配色置換4 As String = "パターン配色置換4"
        Const C32パターン配色置換5 As String = "パターン配色置換5"
    End Structure

    '正規表現_置換筒所情報
    Structure recKouho
        ''' <summary>
        ''' Start index of a colored match in the box text, counted in characters.
        ''' </summary>
        Dim P01int位置 As Integer       '位置
        ''' <summary>
        ''' Length in characters of that colored range. In Ptbl候補後 it is the replacement length, not
        ''' the original match length.
        ''' </summary>
        Dim P02int文字数 As Integer       '文字数
    End Structure


    Public PTstrAdmin As Byte = 0
    ''' <summary>
    ''' Evaluated when the module is first used. It gives "2K" or "XP" on Windows NT 5.0 or 5.1 and
    ''' an empty string otherwise.
    ''' </summary>
    Public PTstrOS As String = F_GET_OSVer()

    ''' <summary>
    ''' Startup folder with a trailing backslash, so names such as PTstrBKUP can be appended
    ''' directly.
    ''' </summary>
    Public PTstrAPPF As String = System.Windows.Forms.Application.StartupPath & "\"
    ''' <summary>
    ''' Assembly file name without extension, taken from the CodeBase URI. It names the program in
    ''' messages, is matched against the Name attribute in the update feed, and is the base of the
    ''' three names below.
    ''' </summary>
    Public PTstrAPPN As String = Path.GetFileNameWithoutExtension(Path.GetFileName(Assembly.GetExecutingAssembly().GetName().CodeBase))
    Public PTstrXml As String = PTstrAPPN
    Public PTstrXmlPT As String = PTstrAPPN & "_PT"
    Public PTstrLog As String = PTstrAPPN & "_Log"
    ''' <summary>
    ''' Subfolder of PTstrAPPF used by F_ファイル_BACKUP when the backup setting is none of "False",
    ''' "0", "2" or "3".
    ''' </summary>
    Public PTstrBKUP As String = "BackUp"
    ''' <summary>
    ''' True while a highlight routine runs. Each routine sets it at the start and clears it in its
    ''' Finally block.
    ''' </summary>
    Public PBoo強調中 As Boolean = False

    Public Pstrプレビュー As String = ""
    ''' <summary>
    ''' Total shown after the slash in the cancel form's progress label, as "current / Pint件数".
    ''' </summary>
    Public Pint件数 As Integer = 0
    Public PobjLsv対象Item As System.Windows.Forms.ListViewItem = Nothing

    ''' <summary>
    ''' Default HTML colors for the five pattern stages. The routines here read the colors in use
    ''' through C_Set_Get and ColorTranslator.FromHtml.
    ''' </summary>
    Public PTColパターン配色対象1Def As System.Drawing.Color = ColorTranslator.FromHtml("#99FFFF")
    Public PTColパターン配色対象2Def As System.Drawing.Color = ColorTranslator.FromHtml("#99CCFF")
    Public PTColパターン配色対象3Def As System.Drawing.Color = ColorTranslator.FromHtml("#99FF99")
    Public PTColパターン配色対象4Def As System.Drawing.Color = ColorTranslator.FromHtml("#FFFF99")
    Public PTColパターン配色対象5Def As System.Drawing.Color = ColorTranslator.FromHtml("#FFCC99")

    Public PTColパターン配色置換1Def As System.Drawing.Color = ColorTranslator.FromHtml("#FF99FF")
    Public PTColパターン配色置換2Def As System.Drawing.Color = ColorTranslator.FromHtml("#99CCFF")
    Public PTColパターン配色置換3Def As System.Drawing.Color = ColorTranslator.FromHtml("#99FF99")
    Public PTColパターン配色置換4Def As System.Drawing.Color = ColorTranslator.FromHtml("#FFFF99")
    Public PTColパターン配色置換5Def As System.Drawing.Color = ColorTranslator.FromHtml("#FFCC99")

    ''' <summary>
    ''' Slash-separated extension list without dots. S_拡張子_Set splits it into the DtEx table that
    ''' F_拡張子_CHECK searches.
    ''' </summary>
    Public PTStr拡張子Def As String = "css/csv/ini/htm/html/js/log/sql/txt/xml/vb/cs/bas/frm"
    ''' <summary>
    ''' Current list, starting as the default. S_拡張子_Set has to run after it changes before
    ''' F_拡張子_CHECK sees the new list.
    ''' </summary>
    Public PTStr拡張子 As String = PTStr拡張子Def

    Public Pstr対象退避 As String = ""
    Public Pint候補Sel As Integer = 0
    ''' <summary>
    ''' Match positions from the last highlight of the original text, grown one slot per match. It
    ''' is Nothing until a match is recorded.
    ''' </summary>
    Public Ptbl候補前() As recKouho  '位置/文字数
    ''' <summary>
    ''' The same record for the replaced text. Each position is shifted by the length changes of the
    ''' earlier replacements.
    ''' </summary>
    Public Ptbl候補後() As recKouho  '位置/文字数

    Public PstrItemT(76) As String
    ''' <summary>
    ''' Slots 0 to 76. F_ファイル_READ and F_ファイル_WRITE read PintItemV at the index given by their
    ''' encoding string and pass that value to Encoding.GetEncoding as a code page.
    ''' </summary>
    Public PintItemV(76) As Integer
    '****************************************************************************************
    '*
    '****************************************************************************************
    Public Sub Main()
        ' Entry point. Any exception raised while starting is reported, and then the program
        ' exits.
        Try
            '多重起動チェック
            Dim strProcessName As String = Process.GetCurrentProcess().ProcessName
            ' GetProcessesByName includes the current process. An upper bound above 0 therefore
            ' means at least two processes share this name, so this copy stops before creating the
            ' main form.
            If Process.GetProcessesByName(strProcessName).GetUpperBound(0) > 0 Then
                M_Msg("Iその他", "「" & PTstrAPPN & "」" & "は既に起動しています。", "")

                Application.Exit()
                Exit Sub
            End If
            ' Blocks until the main form closes.
            Application.Run(Frm0000MAIN)
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString() & vbNewLine & "起動に失敗しました。" & vbNewLine & "アプリケーションを終了します。", "")
            Application.Exit()
            Exit Sub
        End Try
    End Sub

    '●バージョンチェック
    Public Sub S_UPDATE_CHECK(ByVal Shr処理 As Short)

        ' Downloads the update feed as XML and finds the Software element whose Name attribute
        ' equals PTstrAPPN. With Shr処理 0 every outcome is reported. Any other value shows only the
        ' prompt for a newer version and stays silent when current or on error.
        Dim WebClient As System.Net.WebClient = Nothing
        Dim stream As System.IO.Stream = Nothing
        Dim reader As System.Xml.XmlTextReader = Nothing
        Dim strVersionOnline As String = String.Empty, _
            strUrl As String = String.Empty, _
            strComment As String = String.Empty
        Try
            WebClient = New System.Net.WebClient()
            stream = WebClient.OpenRead("http://update.example/soft/update.xml")
            reader = New System.Xml.XmlTextReader(stream)
            While Not reader.EOF
                reader.Read()
                ' The extra Read moves past the Software start tag so ReadElementString can read
                ' its children. They must appear in the order Version, URL, Comment, or
                ' ReadElementString throws and the Catch reports a failure.
                If reader.Name = "Software" AndAlso reader.GetAttribute("Name") = PTstrAPPN Then
                    reader.Read()

                    'Version要素にある文字列を取り出す
                    strVersionOnline = reader.ReadElementString("Version")
                    strUrl = reader.ReadElementString("URL")
                    strComment = reader.ReadElementString("Comment")
                    Exit While
                End If
            End While
            ' If no matching element was found, strVersionOnline is still empty and New Version
            ' throws, so a missing entry also ends in the Catch. An equal version counts as up to
            ' date.
            If New Version(strVersionOnline) <= New Version(Application.ProductVersion) Then
                If Shr処理 = 0 Then
                    M_Msg("Iその他", "ご利用の " & PTstrAPPN & " は最新版です。", "")
                End If
            Else
                If M_Msg("Qその他1", PTstrAPPN & " のバージョン " & strVersionOnline & " が見つかりました。ホームページを確認しますか？" & vbNewLine & strComment, "") = MsgBoxResult.Yes Then
                    Dim uriPage As Uri = Nothing
                    ' Only an absolute http or https URL is opened, in the default browser. Any
                    ' other value is ignored even after a Yes answer.
                    If Uri.TryCreate(strUrl, UriKind.Absolute, uriPage) AndAlso _
                       (uriPage.Scheme = Uri.UriSchemeHttp OrElse uriPage.Scheme = Uri.UriSchemeHttps) Then
                        System.Diagnostics.Process.Start(uriPage.AbsoluteUri)
                    End If
                End If
            End If
        Catch ex As Exception
            ' The error message appears only with Shr処理 0.
            If Shr処理 = 0 Then
                M_Msg("Eその他", "更新情報が確認できませんでした。", "")
            End If
        Finally
            ' Each object is released only if it was created, so a failure at any step still
            ' cleans up what exists.
            If Not IsNothing(WebClient) Then
                WebClient.Dispose()
            End If
            If Not IsNothing(stream) Then
                stream.Dispose()
            End If
            If Not IsNothing(reader) Then
                reader.Close()
            End If
        End Try
    End Sub

    '●OS確認
    Public Function F_GET_OSVer() As String
        ' Only Windows NT 5.x is recognized. Minor 0 gives "2K" and minor 1 gives "XP"; every
        ' other platform or version falls through to the empty string.
        Select Case Environment.OSVersion.Platform
            Case PlatformID.Win32NT
                Select Case Environment.OSVersion.Version.Major
                    Case 5
                        Select Case Environment.OSVersion.Version.Minor
                            Case 0 : Return "2K"
                            Case 1 : Return "XP"
                        End Select
                End Select
        End Select
        Return ""
    End Function
    '●二重実行防止
    Public Sub S_二重実行防止(ByVal ObjFrm As System.Windows.Forms.Form, ByVal Shr処理 As Short, Optional ByVal booEnabled As Boolean = False)
        ' Shr処理 0 puts the form in a busy state: wait cursor, key preview off, and Enabled set to
        ' booEnabled, which is False unless passed. Refresh paints the change at once. Value 1
        ' undoes each of these, and any other value changes nothing. The highlight routines call
        ' it with 0 when their count passes 100.
        With ObjFrm
            Select Case Shr処理
                Case 0
                    .Cursor = System.Windows.Forms.Cursors.WaitCursor
                    .UseWaitCursor = True
                    .KeyPreview = False
                    .Enabled = booEnabled
                    .Refresh()
                Case 1
                    .Cursor = System.Windows.Forms.Cursors.Default
                    .UseWaitCursor = False
                    .KeyPreview = True
                    .Enabled = True
            End Select
        End With
    End Sub
    '●拡張子チェック
    Public Function F_拡張子_CHECK(ByVal Strファイル名 As String) As Short
        ' Returns 0 if the extension, lower-cased and without its dot, is a row of DtEx, and -1
        ' otherwise. Single quotes are doubled so the value is a valid literal in the
        ' DataTable.Select filter. Example: "Memo.TXT" gives "txt", which the default list
        ' contains.
        If Frm0000MAIN.dsTex.Tables("DtEx").Select("拡張子 = '" & Path.GetExtension(Strファイル名).ToLower().Replace(".", "").Replace("'", "''") & "'").Length > 0 Then
            Return 0
        Else
            Return -1
        End If
    End Function
    '●拡張子設定
    Public Sub S_拡張子_Set()
        ' Rebuilds DtEx from PTStr拡張子 and discards the old rows. Empty segments from doubled or
        ' trailing slashes are skipped. The default list gives 14 rows.
        Dim strKakuchuushi As String() = Split(PTStr拡張子, "/")
        Dim obj As String
        Frm0000MAIN.dsTex.Tables("DtEx").Rows.Clear()

        For Each obj In strKakuchuushi
            If obj <> "" Then
                Frm0000MAIN.dsTex.Tables("DtEx").Rows.Add(obj)
            End If
        Next obj
    End Sub
    '●履歴対象設定
    Public Sub S_履歴対象_Set(ByVal str対象 As String)
        ' Moves a search string to the top of the DtHT history. Empty strings are not recorded.
        Dim r As System.Data.DataRow

        If str対象 <> "" Then
            Dim r履歴() As System.Data.DataRow

            ' LF is turned into CRLF both here and in the stored value, so the filter and the
            ' stored form agree. Quotes are doubled for the filter literal.
            r履歴 = Frm0000MAIN.dsTex.Tables("DtHT").Select("履歴対象 = '" & str対象.Replace(Constants.vbLf, Constants.vbCrLf).Replace("'", "''") & "'")

            If r履歴.Length > 0 Then
                ' Only the first existing copy is removed. Repeating a search therefore moves it
                ' to the top instead of adding a second row.
                Frm0000MAIN.dsTex.Tables("DtHT").Rows.Remove(r履歴(0))
            End If
            r = Frm0000MAIN.dsTex.Tables("DtHT").NewRow
            r("履歴対象") = str対象.Replace(Constants.vbLf, Constants.vbCrLf)
            ' Inserting at index 0 keeps the table ordered newest first.
            Frm0000MAIN.dsTex.Tables("DtHT").Rows.InsertAt(r, 0)
        End If
    End Sub
    '●履歴置換設定
    Public Sub S_履歴置換_Set(ByVal str置換 As String)
        ' Same steps as S_履歴対象_Set, for replacement strings in DtHD.
        Dim r As System.Data.DataRow

        If str置換 <> "" Then
            Dim r履歴() As System.Data.DataRow

            r履歴 = Frm0000MAIN.dsTex.Tables("DtHD").Select("履歴置換 = '" & str置換.Replace(Constants.vbLf, Constants.vbCrLf).Replace("'", "''") & "'")

            If r履歴.Length > 0 Then
                Frm0000MAIN.dsTex.Tables("DtHD").Rows.Remove(r履歴(0))
            End If
            r = Frm0000MAIN.dsTex.Tables("DtHD").NewRow
            r("履歴置換") = str置換.Replace(Constants.vbLf, Constants.vbCrLf)
            Frm0000MAIN.dsTex.Tables("DtHD").Rows.InsertAt(r, 0)
        End If
    End Sub
    '●履歴対象画面表示
    Public Sub S_履歴対象_DISP()
        ' Refills the search history combo from DtHT in row order, so an item's index equals its
        ' row index.
        Dim r As System.Data.DataRow

        Frm0000MAIN.Cmb履歴対象.Items.Clear()

        For Each r In Frm0000MAIN.dsTex.Tables("DtHT").Rows
            ' Line breaks are shown as "‥" and each entry is cut to its first 50 characters; the
            ' full text stays in the table.
            Frm0000MAIN.Cmb履歴対象.Items.Add(Mid(r.Item(0).ToString.Replace(vbCrLf, "‥"), 1, 50))
        Next

        ' An empty history leaves the combo disabled.
        If Frm0000MAIN.Cmb履歴対象.Items.Count = 0 Then
            Frm0000MAIN.Cmb履歴対象.Enabled = False
        Else
            Frm0000MAIN.Cmb履歴対象.Enabled = True
        End If
    End Sub
    '●履歴置換画面表示
    Public Sub S_履歴置換_DISP()
        ' Same steps as S_履歴対象_DISP, for DtHD and the replacement history combo.
        Dim r As System.Data.DataRow

        Frm0000MAIN.Cmb履歴置換.Items.Clear()

        For Each r In Frm0000MAIN.dsTex.Tables("DtHD").Rows
            Frm0000MAIN.Cmb履歴置換.Items.Add(Mid(r.Item(0).ToString.Replace(vbCrLf, "‥"), 1, 50))
        Next

        If Frm0000MAIN.Cmb履歴置換.Items.Count = 0 Then
            Frm0000MAIN.Cmb履歴置換.Enabled = False
        Else
            Frm0000MAIN.Cmb履歴置換.Enabled = True
        End If
    End Sub

    '●ファイルバックアップ
    Public Function F_ファイル_BACKUP( _
                ByVal StrFilePath As String _
                ) As Short

        ' Copies a file according to the backup setting. It returns 0 on success or when backup is
        ' off, and -1 after two messages on any failure. Each copy name is a 17-digit timestamp
        ' (yyMMddHHmmss plus five fraction digits), an underscore and the original file name.
        Dim StrBackPath As String
        Try
            StrBackPath = ""
            '-----------------------------------------------------------------
            'バックアップURL設定の場合
            Dim obj As Object = C_Set_Get(Ps.C0Aバックアップ)
            ' Select Case True runs the first branch whose test holds. "False" and "0" take the
            ' empty first branch, so no copy is made and 0 is returned.
            Select Case True
                Case obj = "False", _
                    obj = "0"
                Case obj = "2"
                    StrBackPath = Path.GetDirectoryName(StrFilePath)
                    ' The separator is added only if missing, so a path that already ends in a
                    ' backslash is not doubled.
                    If StrBackPath.Substring(StrBackPath.Length - 1, 1) <> "\" Then
                        StrBackPath = StrBackPath & "\"
                    End If
                    ' File.Copy does not overwrite, so an existing file with the same name makes
                    ' the backup fail with -1.
                    File.Copy(StrFilePath, StrBackPath & Format(Now(), "yyMMddHHmmssfffff") & "_" & Path.GetFileName(StrFilePath))
                    ' Records the folder just used under the last-backup key.
                    C_XML_Write(Ps.C0C最終バックアップフォルダ, StrBackPath, False)

                Case obj = "3"
                    StrBackPath = C_Set_Get(Ps.C0Bバックアップフォルダ)
                    ' The configured folder is created if it does not exist, including any missing
                    ' parent folders.
                    If Directory.Exists(StrBackPath) = False Then
                        Directory.CreateDirectory(StrBackPath)
                    End If
                    If StrBackPath.Substring(StrBackPath.Length - 1, 1) <> "\" Then
                        StrBackPath = StrBackPath & "\"
                    End If
                    File.Copy(StrFilePath, StrBackPath & Format(Now(), "yyMMddHHmmssfffff") & "_" & Path.GetFileName(StrFilePath))
                    C_XML_Write(Ps.C0C最終バックアップフォルダ, StrBackPath, False)

                Case Else
                    ' The BackUp folder under the startup folder is created on first use.
                    If Directory.Exists(PTstrAPPF & PTstrBKUP) = False Then
                        Directory.CreateDirectory(PTstrAPPF & PTstrBKUP)
                    End If
                    File.Copy(StrFilePath, PTstrAPPF & PTstrBKUP & "\" & Format(Now(), "yyMMddHHmmssfffff") & "_" & Path.GetFileName(StrFilePath))
                    C_XML_Write(Ps.C0C最終バックアップフォルダ, StrBackPath, False)

            End Select

            Return 0

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            M_Msg("Eその他", StrFilePath & vbNewLine & "元ファイルのバックアップに失敗しました。", "")
            Return -1
        End Try
    End Function
    '●ファイル　READ
    Public Function F_ファイル_READ( _
                ByRef StrTxt As String _
                , ByVal StrFilePath As String _
                , ByVal StrEnc As String _
                ) As Short
        ' Reads the whole file with the code page held in PintItemV at index StrEnc; an empty
        ' StrEnc means index 0. The text is returned through StrTxt with every line break as LF.
        ' It returns 0 on success and -1 after a message. An unsupported code page gets its own
        ' message.
        Try
            If StrEnc = "" Then
                StrEnc = "0"
            End If

            ' CRLF is replaced before a lone CR. In the other order, each CRLF would become two
            ' LFs.
            StrTxt = File.ReadAllText(StrFilePath, System.Text.Encoding.GetEncoding(PintItemV(Integer.Parse(StrEnc)))).Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Return 0
        Catch ex As NotSupportedException
            M_Msg("Eその他", "このPCでは選択されたエンコード形式はサポートされておりません。", "")
            Return -1
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return -1
        End Try
    End Function
    '●ファイル　WRITE
    Public Function F_ファイル_WRITE( _
                ByRef StrTxt As String _
                , ByVal StrFilePath As String _
                , ByVal StrEnc As String _
                ) As Short
        ' Writes StrTxt with the chosen code page and the line ending from settings, can strip a
        ' byte order mark, and keeps a read-only flag. It returns 0 on success and 1 when the user
        ' declines to overwrite a read-only file, in which case nothing is written. It returns -1
        ' after a message on error.
        Dim fsFile As System.IO.FileStream = Nothing
        Try
            Dim fiFile As System.IO.FileAttributes

            Dim Sho読込専用 As Short
            Sho読込専用 = 0
            If StrEnc = "" Then
                StrEnc = "0"
            End If
            If System.IO.File.Exists(StrFilePath) Then
                fiFile = System.IO.File.GetAttributes(StrFilePath)
                ' The user is asked before a read-only file is overwritten. Xor clears the flag
                ' because the bit is known to be set here. Sho読込専用 marks the file so the flag is
                ' set again after writing.
                If (fiFile And System.IO.FileAttributes.ReadOnly) > 0 Then
                    If M_Msg("Qその他1", StrFilePath & vbNewLine & "は読み取り専用ファイルです。上書きしますか？", "") = MsgBoxResult.Yes Then
                        System.IO.File.SetAttributes(StrFilePath, fiFile Xor FileAttributes.ReadOnly)

                        Sho読込専用 = 1
                    Else
                        ' Declining leaves the file untouched and returns 1.
                        Return 1
                    End If
                End If
            End If
            ' Setting "1" writes CR, "2" writes LF, and anything else writes CRLF. Under "1" and
            ' "2", CRLF pairs are replaced before single characters so each pair becomes one
            ' break. For LF-only text under the default, the CR step finds nothing, and a, LF, b
            ' becomes a, CRLF, b.
            Select Case C_Set_Get(Ps.C07書込改行コード)
                Case "1"
                    File.WriteAllText(StrFilePath, StrTxt.Replace(Constants.vbCrLf, Constants.vbCr).Replace(Constants.vbLf, Constants.vbCr), System.Text.Encoding.GetEncoding(PintItemV(Integer.Parse(StrEnc))))
                Case "2"
                    File.WriteAllText(StrFilePath, StrTxt.Replace(Constants.vbCrLf, Constants.vbLf).Replace(Constants.vbCr, Constants.vbLf), System.Text.Encoding.GetEncoding(PintItemV(Integer.Parse(StrEnc))))
                Case Else
                    File.WriteAllText(StrFilePath, StrTxt.Replace(Constants.vbCr, Constants.vbCrLf).Replace(Constants.vbLf, Constants.vbCrLf), System.Text.Encoding.GetEncoding(PintItemV(Integer.Parse(StrEnc))))
            End Select
            '-------------------------------------------
            Select Case StrEnc
                ' Applies only to encoding index "2" with the BOM box checked. The file just
                ' written is reopened, and if its first three bytes are EF BB BF (the UTF-8 byte
                ' order mark), the remaining bytes are read, the file is truncated, and those
                ' bytes are written back.
                Case "2"
                    If Frm0000MAIN.ChkBOM.Checked = True Then
                        '1.ファイルオープン
                        fsFile = New System.IO.FileStream(StrFilePath, System.IO.FileMode.Open, _
                                                                       System.IO.FileAccess.ReadWrite)
                        'utf-8　Bom削除
                        Dim bytBom(2) As Byte
                        fsFile.Read(bytBom, 0, 3)         '3バイトを読み込む
                        If bytBom(0) = &HEF And bytBom(1) = &HBB And bytBom(2) = &HBF Then   'Utf-8の場合
                            Dim byteData() As Byte
                            ' ReDim takes the last index, so Length - 4 gives Length - 3 elements:
                            ' exactly the bytes after the mark. A 10-byte file yields 7. The
                            ' stream is already at offset 3 after the first Read.
                            ReDim byteData(fsFile.Length - 4)              '書き込む文字列をByte型配列に変換
                            fsFile.Read(byteData, 0, byteData.Length)
                            '3.ファイルの長さを0に
                            fsFile.SetLength(0)
                            fsFile.Write(byteData, 0, byteData.Length)
                        End If
                        ' The stream is closed and cleared here, so the Finally block does not
                        ' close it a second time.
                        fsFile.Close()
                        fsFile = Nothing
                    End If
                ' Indexes "8" and "9" strip a two-byte UTF-16 mark. FF FE is removed only for "8"
                ' and FE FF only for "9"; a mark that does not match the index stays in place.
                Case "8", "9"
                    '-----------------------------------------------
                    If Frm0000MAIN.ChkBOM.Checked = True Then
                        '1.ファイルオープン
                        fsFile = New System.IO.FileStream(StrFilePath, System.IO.FileMode.Open, _
                                                                       System.IO.FileAccess.ReadWrite)
                        'Utf-16　Bom削除
                        Dim bytBom(1) As Byte
                        fsFile.Read(bytBom, 0, 2)         '2バイトを読み込む
                        If (StrEnc = "8" And bytBom(0) = &HFF And bytBom(1) = &HFE) Or _
                           (StrEnc = "9" And bytBom(0) = &HFE And bytBom(1) = &HFF) Then   'Utf-16の場合
                            Dim byteData() As Byte
                            ' Bound Length - 3 gives Length - 2 elements, the bytes after the
                            ' two-byte mark.
                            ReDim byteData(fsFile.Length - 3)              '書き込む文字列をByte型配列に変換
                            fsFile.Read(byteData, 0, byteData.Length)
                            '3.ファイルの長さを0に
                            fsFile.SetLength(0)
                            fsFile.Write(byteData, 0, byteData.Length)
                        End If
                        fsFile.Close()
                        fsFile = Nothing
                    End If

            End Select
            ' The read-only flag is set again only when it was cleared above; other attributes are
            ' left as they are.
            If Sho読込専用 = 1 Then
                System.IO.File.SetAttributes(StrFilePath, System.IO.File.GetAttributes(StrFilePath) Or FileAttributes.ReadOnly)
            End If
            Return 0
        Catch ex As NotSupportedException
            M_Msg("Cその他", "このPCでは選択されたエンコード形式はサポートされておりません。", System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return -1
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return -1
        Finally
            ' Closes the BOM stream if an exception left it open.
            If fsFile IsNot Nothing Then
                fsFile.Close()
            End If
        End Try
    End Function
    '●正規表現置換
    Public Function F_正規表現_CHANGE(ByVal Str対象 As String) As String
        ' Escapes regex metacharacters so that plain text is matched literally. Backslash goes
        ' first; escaping it later would double the backslashes added for the other characters.
        ' Example: "a.b(c)" becomes "a\.b\(c\)".
        Str対象 = Str対象.Replace("\", "\\")
        Str対象 = Str対象.Replace(".", "\.")
        Str対象 = Str対象.Replace("^", "\^")
        Str対象 = Str対象.Replace("$", "\$")
        Str対象 = Str対象.Replace("[", "\[")
        Str対象 = Str対象.Replace("]", "\]")
        Str対象 = Str対象.Replace("{", "\{")
        Str対象 = Str対象.Replace("*", "\*")
        Str対象 = Str対象.Replace("+", "\+")
        Str対象 = Str対象.Replace("?", "\?")
        Str対象 = Str対象.Replace("|", "\|")
        Str対象 = Str対象.Replace("(", "\(")
        Str対象 = Str対象.Replace(")", "\)")

        Return Str対象

    End Function

    '●件数取得
    Public Function F_件数_CHECK( _
                  ByVal Boo大小区別 As Boolean _
                , ByVal Boo正規表現 As Boolean _
                , ByVal StrTxt前 As String _
                , ByVal Str対象 As String _
                , ByRef Int件数 As Integer _
                ) As Boolean
        ' Counts the matches of Str対象 in StrTxt前 into Int件数 and returns True. It returns False
        ' without touching Int件数 when Str対象 is empty. It returns False after a message for an
        ' invalid pattern (ArgumentException) or any other error.
        Try
            If Str対象 = "" Then
                Return False
            End If
            Dim m As System.Text.RegularExpressions.Match
            Dim r As System.Text.RegularExpressions.Regex

            Int件数 = 0
            ' Boo正規表現 False escapes the text first. Boo大小区別 False adds IgnoreCase. Multiline lets
            ' ^ and $ match at every line.
            r = New System.Text.RegularExpressions.Regex(IIf(Boo正規表現 = True, _
                     Str対象, F_正規表現_CHANGE(Str対象)) _
                     , System.Text.RegularExpressions.RegexOptions.Multiline Or IIf(Boo大小区別 = True, System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase))
            m = r.Match(StrTxt前)
            ' Matches are counted by walking NextMatch, and they never overlap. For example,
            ' "aaaa" with target "aa" counts 2.
            Do While m.Success
                Int件数 += 1

                m = m.NextMatch
            Loop
            Return True
        Catch ex As System.ArgumentException
            M_Msg("Eその他", ex.Message, "正規表現エラー")
            Return False
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return False
        End Try
    End Function
    '●置換
    Public Sub S_置換( _
                  ByVal Boo大小区別 As Boolean _
                , ByVal Boo正規表現 As Boolean _
                , ByRef StrTxt前 As String _
                , ByVal Str対象 As String _
                , ByVal Str置換 As String _
                )
        ' Replaces every match in StrTxt前 using the same pattern and option rules as F_件数_CHECK.
        ' StrTxt前 is assigned only after Replace returns, so after an error it keeps its old text
        ' and the failure appears only as a message.
        Try
            ' Str置換 is a .NET replacement pattern only when Boo正規表現 is True, so "$1", "$$" or
            ' "${name}" are interpreted there; otherwise "$" is doubled and the text is inserted as typed.
            StrTxt前 = System.Text.RegularExpressions.Regex.Replace(StrTxt前, _
                        IIf(Boo正規表現 = True, Str対象, F_正規表現_CHANGE(Str対象)), IIf(Boo正規表現 = True, Str置換, Str置換.Replace("$", "$$")), _
                        System.Text.RegularExpressions.RegexOptions.Multiline Or IIf(Boo大小区別 = True, System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase))
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub
    '●テキスト強調
    Public Sub S_Rxt強調( _
                  ByVal ObjFrm As System.Windows.Forms.Form _
                , ByVal Boo前後 As Boolean _
                , ByRef Rxtテキスト As System.Windows.Forms.RichTextBox _
                , ByVal Boo大小区別 As Boolean _
                , ByVal Boo正規表現 As Boolean _
                , ByVal StrTxt前 As String _
                , ByVal StrTxt後 As String _
                , ByVal Str対象 As String _
                , ByVal Str置換 As String _
                , ByVal StrFileName As String _
                , Optional ByRef lsv検索対象一覧 As System.Windows.Forms.ListView = Nothing _
                , Optional ByVal boo検索対象一覧 As Boolean = True _
                , Optional ByVal boo検索モード As Boolean = False _
                , Optional ByRef int件数 As Integer = 0 _
                , Optional ByVal boo検索対象一覧Clear As Boolean = True _
                , Optional ByRef shrキャンセル As Short = 0 _
                )
        ' Loads the original text (Boo前後 True) or the replaced text into the box, colors each
        ' match of Str対象, and records the positions in Ptbl候補前 or Ptbl候補後. On the original side it
        ' can also build one result-list row per match. The count and cancel state are returned
        ' through int件数 and shrキャンセル. Early exits still run the Finally block, so EndUpdate and
        ' ResumeLayout follow BeginUpdate and SuspendLayout.
        Dim int件数wk As Integer
        Dim objFrm0030 As New Frm0030CANCEL
        Dim int位置 As Long = 0
        Dim int長さ As Long = 0
        Pint候補Sel = 0

        If lsv検索対象一覧 IsNot Nothing Then
            lsv検索対象一覧.BeginUpdate()
            ' The list is cleared only when clearing is requested and search mode is off. In
            ' search mode, rows are appended to those already there.
            If boo検索対象一覧Clear Then
                If boo検索モード = False Then
                    lsv検索対象一覧.Items.Clear()
                End If
            End If
        End If

        With Rxtテキスト
            Try
                ' Set before any work and cleared again in Finally.
                PBoo強調中 = True
                objFrm0030.Pshrキャンセル = 0
                '--
                '   テキスト内クリア
                '--
                .Clear()
                .SuspendLayout()

                '対象テキストBOX
                Dim colColor, colColor置換 As Color
                '正規表現_検索
                Dim m As System.Text.RegularExpressions.Match
                Dim r As System.Text.RegularExpressions.Regex

                '対象ファイル
                Dim fi As System.IO.FileInfo
                Dim StrFile As String = String.Empty
                ' Only the file's short name goes in the first column of list rows; the full path
                ' goes in a later column.
                If StrFileName <> "" Then        '画面からの全置換実行
                    fi = New System.IO.FileInfo(StrFileName)
                    StrFile = fi.Name
                Else
                    '-------------------------------------------------------
                    Exit Sub
                End If
                '-------------------------------------------------
                If Boo前後 Then
                    .Text = StrTxt前
                Else
                    .Text = StrTxt後
                End If
                '-------------------------------------------------
                If Str対象 = "" Then
                    ' With no target, the text is still shown, but without any coloring.
                    Exit Sub
                End If
                '正規表現_検索
                r = New System.Text.RegularExpressions.Regex(IIf(Boo正規表現 = True, _
                              Str対象, F_正規表現_CHANGE(Str対象)) _
                          , System.Text.RegularExpressions.RegexOptions.Multiline Or IIf(Boo大小区別 = True, _
                               System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                ' The pattern always runs on StrTxt前, even when the replaced text is shown.
                ' Positions in the replaced text are derived from these matches below.
                m = r.Match(StrTxt前)
                colColor = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象1))
                colColor置換 = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換1))

                '対象強調の場合
                If Boo前後 Then
                    ' Cleared so that positions from an earlier run are not mixed in.
                    Ptbl候補前 = Nothing
                    ' Line index of the last character, used to tell when a match lies on the
                    ' final line.
                    Dim intコントロールLine数 As Integer = Rxtテキスト.GetLineFromCharIndex(Rxtテキスト.Text.Length)
                    Dim ary文字列_Start() As System.Windows.Forms.ListViewItem = Nothing

                    Do While m.Success
                        If boo検索モード = False Then
                            If objFrm0030.Pshrキャンセル = -1 Then
                                Exit Do
                            End If
                            ' The first match's position and length are kept so it can be selected
                            ' at the end.
                            If int件数wk = 0 Then   '集約_Start保持
                                int位置 = m.Index
                                int長さ = m.Length
                            End If
                            .Select(m.Index, m.Length)
                            .SelectionBackColor = colColor
                            ' The array grows by one slot per match, so its upper bound is always
                            ' the count minus one.
                            ReDim Preserve Ptbl候補前(int件数wk)
                            Ptbl候補前(int件数wk).P01int位置 = m.Index
                            Ptbl候補前(int件数wk).P02int文字数 = m.Length
                            int件数wk += 1   '件数
                            ' A MAX強調 value of 0 means no limit. Otherwise the loop ends once the
                            ' count is above the value.
                            If int件数wk > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                                Exit Do
                            End If

                            ' At exactly 101 matches, the form is set busy and the cancel form is
                            ' shown. Pshrキャンセル 1 marks it as shown, so this test does not pass
                            ' again. From then on, the label is updated and DoEvents lets the
                            ' cancel form respond; the loop stops when Pshrキャンセル becomes -1.
                            If int件数wk = 101 And objFrm0030.Pshrキャンセル = 0 Then
                                objFrm0030.Pshrキャンセル = 1
                                S_二重実行防止(ObjFrm, 0)
                                objFrm0030.Show()
                            End If

                            If int件数wk >= 101 Then
                                objFrm0030.Lbl件数.Text = int件数wk.ToString & " / " & Pint件数.ToString
                                Application.DoEvents()
                            End If

                        Else
                            If objFrm0030.Pshrキャンセル = -1 Then
                                Exit Do
                            End If
                            ' Search mode moves the caret to the match without coloring. The list
                            ' code below relies on the caret being on the match's line.
                            .Select(m.Index, 0)
                            int件数wk += 1   '件数
                            If int件数wk = 101 And objFrm0030.Pshrキャンセル = 0 Then
                                objFrm0030.Pshrキャンセル = 1
                                S_二重実行防止(ObjFrm, 0)
                                objFrm0030.Show()
                            Else
                                If int件数wk >= 101 Then
                                    objFrm0030.Lbl件数.Text = int件数wk.ToString & " / " & Pint件数.ToString
                                    Application.DoEvents()
                                End If
                            End If
                        End If

                        ' ary文字列_Start grows to the current count, and all rows are added to the
                        ' list with one AddRange after the loop. If building a row fails, a
                        ' message is shown and that item keeps only its file name.
                        If lsv検索対象一覧 IsNot Nothing And boo検索対象一覧 Then
                            ReDim Preserve ary文字列_Start(int件数wk - 1)
                            ary文字列_Start(int件数wk - 1) = New System.Windows.Forms.ListViewItem(StrFile)
                            Try
                                Dim LineInStartrow As Integer = Rxtテキスト.GetLineFromCharIndex(m.Index)
                                ' GetFirstCharIndexOfCurrentLine works from the caret, which
                                ' Select placed at the match, so this is the start of the match's
                                ' line.
                                Dim iLineInStart As Integer = Rxtテキスト.GetFirstCharIndexOfCurrentLine()
                                Dim iLineEnd As Integer = 0
                                ' On the last line, the row text runs to the end of the text.
                                ' Otherwise it stops one character before the next line's first
                                ' character, which drops the line break.
                                If LineInStartrow = intコントロールLine数 Then
                                    iLineEnd = StrTxt前.Length
                                Else
                                    iLineEnd = .GetFirstCharIndexFromLine(LineInStartrow + 1) - 1
                                End If
                                ' Columns after the file name are: the 1-based line number; the
                                ' 1-based byte column in the line and byte offset from the start,
                                ' both counted with Encoding.Default; the character column and
                                ' offset; the line text; the full path; and the match length.
                                ' Example: a match at index 7 on a line starting at 5 has
                                ' character column 3 and offset 8.
                                ary文字列_Start(int件数wk - 1).SubItems.AddRange(New String() {(LineInStartrow + 1).ToString _
                                                                    , (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(iLineInStart, m.Index - iLineInStart)) + 1).ToString _
                                                                    , (System.Text.Encoding.Default.GetByteCount(StrTxt前.Substring(0, m.Index)) + 1).ToString _
                                                                    , (m.Index - iLineInStart + 1).ToString _
                                                                    , (m.Index + 1).ToString _
                                                                    , StrTxt前.Substring(iLineInStart, iLineEnd - iLineInStart) _
                                                                    , StrFileName _
                                                                    , m.Length.ToString})
                            Catch ex As Exception
                                M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
                            End Try
                        End If
                        m = m.NextMatch
                    Loop
                    If lsv検索対象一覧 IsNot Nothing And boo検索対象一覧 Then
                        If int件数wk > 0 Then
                            ' Rows are added only if at least one match was found.
                            lsv検索対象一覧.Items.AddRange(ary文字列_Start)
                        End If
                    End If
                Else
                    ' For the replaced-text side, Ptbl候補後 is rebuilt from the matches in the
                    ' original text.
                    Ptbl候補後 = Nothing
                    Do While m.Success

                        If objFrm0030.Pshrキャンセル = -1 Then
                            Exit Do
                        End If
                        If int件数wk = 0 Then   '集約_Start保持
                            int位置 = m.Index
                            int長さ = Str置換.Length
                        End If
                        ' Each earlier match changed the text length by the replacement length
                        ' minus this match's length, so the position is m.Index plus that
                        ' difference times the number of earlier matches. Example: with target
                        ' "ab" and replacement "xyz", matches at 0, 5 and 10 are colored at 0, 6
                        ' and 12, each three characters long.
                        .Select(m.Index + (Str置換.Length - m.Length) * int件数wk, Str置換.Length)
                        .SelectionBackColor = colColor置換

                        ReDim Preserve Ptbl候補後(int件数wk)
                        Ptbl候補後(int件数wk).P01int位置 = m.Index + (Str置換.Length - m.Length) * int件数wk
                        Ptbl候補後(int件数wk).P02int文字数 = Str置換.Length

                        int件数wk += 1   '件数

                        If int件数wk > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                            Exit Do
                        End If
                        If int件数wk = 101 And objFrm0030.Pshrキャンセル = 0 Then
                            objFrm0030.Pshrキャンセル = 1
                            S_二重実行防止(ObjFrm, 0)
                            objFrm0030.Show()
                        End If
                        If int件数wk >= 101 Then
                            objFrm0030.Lbl件数.Text = int件数wk.ToString & " / " & Pint件数.ToString
                            Application.DoEvents()
                        End If
                        m = m.NextMatch
                    Loop
                End If
                If int件数wk > 0 Then
                    PBoo強調中 = False
                End If
                ' Selects the first recorded match. With no matches, both values are 0 and only
                ' the caret moves to the start.
                .Select(int位置, int長さ)
            Catch ex As Exception
                M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Finally
                ' Outputs are set in Finally, so callers get the count and cancel state even after
                ' an error.
                int件数 = int件数wk
                shrキャンセル = objFrm0030.Pshrキャンセル
                If lsv検索対象一覧 IsNot Nothing Then
                    lsv検索対象一覧.EndUpdate()
                End If
                .ResumeLayout()
                ' The cancel form is closed whether or not it was shown.
                objFrm0030.Close()
                PBoo強調中 = False
            End Try
        End With
    End Sub
    '●テキスト一括強調
    Public Sub S_Rxt一括強調( _
                  ByVal ObjFrm As System.Windows.Forms.Form _
                , ByVal Boo前後 As Boolean _
                , ByRef Rxtテキスト As System.Windows.Forms.RichTextBox _
                , ByVal StrTxt前 As String _
                , ByVal StrTxt後 As String _
                , ByVal Str処理 As String _
                , ByVal Boo一括全半 As Boolean _
                , ByVal Boo一括英字 As Boolean _
                , ByVal Boo一括数字 As Boolean _
                , ByVal Boo一括カナ As Boolean _
                , ByVal Boo一括文章記号 As Boolean _
                , ByVal Boo一括記号 As Boolean _
                , ByVal Boo一括スペース As Boolean _
                , ByVal ShrB処理 As Short _
                )
        ' Colors what a bulk conversion would change, using the same choices as S_一括置換. Str処理 "A"
        ' converts width by character kind, and "B" changes letter case. Patterns use runs (+) so
        ' that neighboring characters color as one match, and the count grows by characters, not
        ' by matches. Boo前後 True colors the original text; False colors the converted text and
        ' shifts positions wherever a conversion changes a length.
        Dim objFrm0030 As New Frm0030CANCEL
        Dim Int件数 As Integer = 0
        Dim Int_Start As Long = 0
        Dim strパターン As String = ""
        Dim Int伸び As Integer = 0
        Dim boo行数 As Boolean = False

        ' Both position tables are cleared; this routine does not fill them.
        Ptbl候補前 = Nothing
        Ptbl候補後 = Nothing

        With Rxtテキスト
            Try
                PBoo強調中 = True
                objFrm0030.Pshrキャンセル = 0
                '--
                '   テキスト内クリア
                '--
                .Clear()
                .SuspendLayout()
                ' The box stays hidden while coloring and is shown again in Finally.
                .Hide()
                '対象行追加
                If Boo前後 Then
                    .Text = StrTxt前
                Else
                    .Text = StrTxt後
                End If

                ' An empty document leaves before any pattern is built.
                If .Text = "" Then
                    Exit Sub
                End If

                Select Case Str処理
                    Case "A"    '一括置換

                        ' Each selected kind adds one alternative, joined with "|". Boo一括全半 True
                        ' builds full-width classes (text to be narrowed), and False builds
                        ' half-width ones (text to be widened).
                        If Boo一括英字 Then
                            If Boo一括全半 Then
                                strパターン = strパターン & "[Ａ-Ｚａ-ｚ]+"
                            Else
                                strパターン = strパターン & "[A-Za-z]+"
                            End If
                        End If
                        If Boo一括数字 Then
                            If Boo一括全半 Then
                                strパターン += IIf(strパターン <> "", "|", "") & "[０-９]+"
                            Else
                                strパターン += IIf(strパターン <> "", "|", "") & "[0-9]+"
                            End If
                        End If
                        If Boo一括カナ Then
                            ' With Boo一括文章記号, the longer alternatives that join kana with the
                            ' listed punctuation are added first. Regex alternation tries
                            ' alternatives left to right, so these are preferred over the
                            ' single-character class added after them.
                            If Boo一括全半 Then
                                If Boo一括文章記号 Then
                                    strパターン += IIf(strパターン <> "", "|", "") & "[ァ-ワヲン。、・「」ー゜゛][。、・「」ー゜゛]+|[。、・「」ー゜゛]+[ァ-ワヲン。、・「」ー゜゛]"
                                End If
                                strパターン += IIf(strパターン <> "", "|", "") & "[ァ-ワヲン゜゛]"
                            Else
                                If Boo一括文章記号 Then
                                    strパターン += IIf(strパターン <> "", "|", "") & "(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)[｡-･ｰ]+|[｡-･ｰ]+(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)|[｡-ﾟ][｡-･ｰ]+|[｡-･ｰ]+[｡-ﾟ]"
                                End If
                                ' Half-width voiced pairs are listed as two-character alternatives
                                ' ahead of the single-character classes, so each pair matches as
                                ' one unit.
                                strパターン += IIf(strパターン <> "", "|", "") & "(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)+|[ｦ-ｯ]|[ｱ-ﾟ]"
                            End If
                        End If
                        If Boo一括記号 Then
                            If Boo一括全半 Then
                                ' The full-width symbol class includes the character from
                                ' Chr(33128), the same one F_半角全角_CHANGE produces for a double
                                ' quote.
                                strパターン += IIf(strパターン <> "", "|", "") & "[" & Chr(33128) & "！＃＄％＆’（）＊＋，－．／：；＜＝＞？＠［￥］＾＿｀｛｜｝～。、・「」ー゜゛]+"
                            Else
                                ' In this class, the leading hyphen is literal, \\ is a backslash,
                                ' the doubled quote is one double quote, and \] is an escaped
                                ' bracket.
                                strパターン += IIf(strパターン <> "", "|", "") & "[-\\""!#$%&'()*+,./:;<=>?@[\]^_`{|}~｡-･ｰ]+"
                            End If
                        End If
                        If Boo一括スペース Then
                            If Boo一括全半 Then
                                strパターン += IIf(strパターン <> "", "|", "") & "[　]+"
                            Else
                                strパターン += IIf(strパターン <> "", "|", "") & "[ ]+"
                            End If
                        End If

                    ' For "B", value 0 colors uppercase runs and 1 colors lowercase runs. Any
                    ' other value colors a lowercase letter at a line start or after a character
                    ' that is not a letter, apostrophe or hyphen, and also a letter followed by
                    ' uppercase letters. Those two-part matches include one leading character that
                    ' is not colored.
                    Case "B"    'B処理
                        Select Case ShrB処理
                            Case 0 '単語
                                strパターン = "[Ａ-ＺA-Z]+"
                            Case 1
                                strパターン = "[ａ-ｚa-z]+"
                            Case Else
                                strパターン = "^[ａ-ｚa-z]|[^Ａ-Ｚａ-ｚA-Za-z'’\-－][ａ-ｚa-z]"
                                strパターン = strパターン & "|[Ａ-Ｚａ-ｚA-Za-z][Ａ-ＺA-Z]+"
                        End Select
                End Select
                '-----------------------------------------------------------------

                If strパターン = "" Then
                    ' When no kind is chosen, or Str処理 is neither "A" nor "B", the text is shown
                    ' without coloring.
                    Exit Sub
                End If

                '●正規表現
                Dim m As System.Text.RegularExpressions.Match
                '初期表示位置（先頭)

                '正規表現_検索
                Dim r As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex(strパターン, System.Text.RegularExpressions.RegexOptions.Multiline)
                ' Matches are always taken from StrTxt前. No IgnoreCase is set, so the case ranges
                ' are exact.
                m = r.Match(StrTxt前)
                Dim colColor, colColor置換 As Color
                colColor = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象1))
                colColor置換 = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換1))

                If Boo前後 Then
                    Do While m.Success
                        If objFrm0030.Pshrキャンセル = -1 Then
                            Exit Do
                        End If

                        Select Case Str処理
                            Case "A"
                                If Int件数 = 0 Then
                                    Int_Start = m.Index
                                End If
                                .Select(m.Index, m.Length)
                                Int件数 += m.Length
                            Case "B"
                                Select Case ShrB処理
                                    Case 0, 1
                                        If Int件数 = 0 Then
                                            Int_Start = m.Index
                                        End If
                                        .Select(m.Index, m.Length)
                                        Int件数 += m.Length
                                    Case Else
                                        ' A two-character match starts with a character that is
                                        ' not changed, so the color starts one position later and
                                        ' the count adds one less. Example: " h" at index 4 colors
                                        ' only index 5.
                                        If m.Length > 1 Then
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index + 1
                                            End If
                                            .Select(m.Index + 1, m.Length - 1)
                                        Else
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index
                                            End If
                                            .Select(m.Index, m.Length)
                                        End If
                                        If m.Length > 1 Then
                                            Int件数 += m.Length - 1
                                        Else
                                            Int件数 += m.Length
                                        End If

                                End Select

                        End Select

                        .SelectionBackColor = colColor

                        If Int件数 > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                            Exit Do
                        End If
                        ' The count grows by match lengths and can skip past 101, so the test uses
                        ' >=, and boo行数 ensures the cancel form appears once.
                        If Int件数 >= 101 And objFrm0030.Pshrキャンセル = 0 And boo行数 = False Then
                            objFrm0030.Pshrキャンセル = 1
                            S_二重実行防止(ObjFrm, 0)
                            objFrm0030.Show()
                            boo行数 = True
                        End If

                        If Int件数 >= 101 Then
                            objFrm0030.Lbl件数.Text = Int件数.ToString & " / " & Pint件数.ToString
                            Application.DoEvents()
                        End If
                        m = m.NextMatch
                    Loop
                Else
                    Do While m.Success
                        If objFrm0030.Pshrキャンセル = -1 Then
                            Exit Do
                        End If
                        Select Case Str処理
                            Case "A"
                                ' When narrowing katakana, a match containing a voiced full-width
                                ' kana becomes two half-width characters. The selection is
                                ' therefore one longer, and later matches move one position right
                                ' through Int伸び. Example: in "ガキ", the matches at 0 and 1 become
                                ' "ｶﾞ", colored at 0 for 2, and "ｷ" at 2.
                                If Boo一括カナ Then
                                    If Boo一括全半 Then
                                        If System.Text.RegularExpressions.Regex.IsMatch(m.Value, "ガ|ギ|グ|ゲ|ゴ|ザ|ジ|ズ|ゼ|ゾ|ダ|ヂ|ヅ|デ|ド|バ|ビ|ブ|ベ|ボ|パ|ピ|プ|ペ|ポ") Then
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index + Int伸び
                                            End If
                                            .Select(m.Index + Int伸び, m.Length + 1)
                                            Int伸び += 1
                                        Else
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index + Int伸び
                                            End If
                                            .Select(m.Index + Int伸び, m.Length)
                                        End If
                                    Else
                                        Dim Int濁音 As Integer = System.Text.RegularExpressions.Regex.Matches(m.Value, "ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ").Count
                                        If Int濁音 > 0 Then
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index - Int伸び
                                            End If
                                            ' The reverse case: each half-width voiced pair of two
                                            ' characters becomes one full-width character. The
                                            ' selection is one shorter per pair in the match, and
                                            ' later matches move left by as many.
                                            .Select(m.Index - Int伸び, m.Length - Int濁音)
                                            Int伸び += Int濁音
                                        Else
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index - Int伸び
                                            End If
                                            .Select(m.Index - Int伸び, m.Length)
                                        End If
                                    End If
                                Else
                                    ' Other kinds are colored at the positions where they were
                                    ' found.
                                    If Int件数 = 0 Then
                                        Int_Start = m.Index
                                    End If
                                    .Select(m.Index, m.Length)
                                End If
                                Int件数 += m.Length
                            Case "B"
                                Select Case ShrB処理
                                    Case 0, 1
                                        If Int件数 = 0 Then
                                            Int_Start = m.Index
                                        End If
                                        .Select(m.Index, m.Length)
                                        Int件数 += m.Length
                                    Case Else
                                        If m.Length > 1 Then
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index + 1
                                            End If
                                            .Select(m.Index + 1, m.Length - 1)
                                        Else
                                            If Int件数 = 0 Then
                                                Int_Start = m.Index
                                            End If
                                            .Select(m.Index, m.Length)
                                        End If
                                        If m.Length > 1 Then
                                            Int件数 += m.Length - 1
                                        Else
                                            Int件数 += m.Length
                                        End If

                                End Select

                        End Select

                        ' Converted-side matches use the replacement color.
                        .SelectionBackColor = colColor置換

                        If Int件数 > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                            Exit Do
                        End If
                        If Int件数 >= 101 And objFrm0030.Pshrキャンセル = 0 Then
                            objFrm0030.Pshrキャンセル = 1
                            S_二重実行防止(ObjFrm, 0)
                            objFrm0030.Show()
                        End If
                        If Int件数 >= 101 Then
                            objFrm0030.Lbl件数.Text = Int件数.ToString & " / " & Pint件数.ToString
                            Application.DoEvents()
                        End If
                        m = m.NextMatch
                    Loop
                End If


                ' Selects one character at the first colored match, or only places the caret there
                ' when nothing was found.
                If Int件数 > 0 Then
                    PBoo強調中 = False
                    .Select(Int_Start, 1)
                Else
                    .Select(Int_Start, 0)

                End If
            Catch ex As Exception
                M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Finally
                .ResumeLayout()
                .Show()
                objFrm0030.Close()
                PBoo強調中 = False
            End Try
        End With
    End Sub

    '●テキストパターン強調
    Public Sub S_Rxtパターン強調( _
                  ByVal ObjFrm As System.Windows.Forms.Form _
                , ByVal Boo前後 As Boolean _
                , ByRef Rxtテキスト As System.Windows.Forms.RichTextBox _
                , ByVal Boo大小区別 As Boolean _
                , ByVal Boo正規表現 As Boolean _
                , ByVal StrTxt前 As String _
                , ByVal StrTxt後 As String _
                )
        ' Applies each entry of ZCCOMMON.StrPTs in order, coloring the matches of every enabled,
        ' non-empty entry with the color of its stage. Boo前後 True only colors the original text.
        ' False also replaces each match in the box, so later entries search text already changed
        ' by earlier ones. At the end, the match with the smallest index seen is selected.
        Dim objFrm0030 As New Frm0030CANCEL
        Dim Int件数 As Integer = 0
        Dim Int_Start As Long = 0
        Dim Int_Start2 As Long = 0
        Dim Boo行数 As Boolean = False

        Ptbl候補前 = Nothing
        Ptbl候補後 = Nothing

        With Rxtテキスト
            Try
                PBoo強調中 = True
                objFrm0030.Pshrキャンセル = 0
                '--
                '   テキスト内クリア
                '--
                .Clear()
                .SuspendLayout()
                .Hide()
                .Text = StrTxt前
                ' Without a pattern list, the original text is shown uncolored.
                If IsNothing(ZCCOMMON.StrPTs) Then
                    Exit Sub
                End If

                Dim Int段階 As Integer = 0
                Dim colColor(4), colColor置換(4) As System.Drawing.Color
                colColor(0) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象1))
                colColor(1) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象2))
                colColor(2) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象3))
                colColor(3) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象4))
                colColor(4) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C31パターン配色対象5))
                colColor置換(0) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換1))
                colColor置換(1) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換2))
                colColor置換(2) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換3))
                colColor置換(3) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換4))
                colColor置換(4) = System.Drawing.ColorTranslator.FromHtml(C_Set_Get(Ps.C32パターン配色置換5))

                Dim objPT As UdtPT
                Dim r As System.Text.RegularExpressions.Regex
                Dim m As System.Text.RegularExpressions.Match
                Dim int段階1 As Integer = 0
                ' Int段階 counts every entry, including disabled ones, so an entry's color depends
                ' on its place in the list.
                For Each objPT In ZCCOMMON.StrPTs
                    int段階1 = 0
                    Int段階 += 1
                    If objPT.P01Boo有効 And objPT.P02Str対象文字列 <> "" Then
                        ' The box is read again for each entry because, after replacements, it no
                        ' longer equals the text passed in. Entry text is converted to LF line
                        ' breaks to match the box.
                        StrTxt前 = .Text
                        '正規表現_検索
                        r = New System.Text.RegularExpressions.Regex(IIf(Boo正規表現 = True, _
                                     objPT.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), F_正規表現_CHANGE(objPT.P02Str対象文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf))) _
                             , System.Text.RegularExpressions.RegexOptions.Multiline Or IIf(Boo大小区別 = True, _
                                  System.Text.RegularExpressions.RegexOptions.None, System.Text.RegularExpressions.RegexOptions.IgnoreCase))
                        m = r.Match(StrTxt前)
                        If Boo前後 Then
                            Do While m.Success
                                If objFrm0030.Pshrキャンセル = -1 Then
                                    Exit Do
                                End If
                                ' Keeps the earliest match across all entries, with its length,
                                ' for the final selection.
                                If Boo行数 = False Or (Boo行数 And Int_Start > m.Index) Then   '集約_Start保持
                                    Int_Start = m.Index
                                    Boo行数 = True
                                    Int_Start2 = m.Length
                                End If
                                .Select(m.Index, m.Length)
                                ' Stages cycle through five colors. Mod 5 gives 1 to 4 for the
                                ' first four entries and 0 for the fifth, which takes the fifth
                                ' color; the sixth entry reuses the first color.
                                Select Case Int段階 Mod 5
                                    Case 1
                                        .SelectionBackColor = colColor(0)
                                    Case 2
                                        .SelectionBackColor = colColor(1)
                                    Case 3
                                        .SelectionBackColor = colColor(2)
                                    Case 4
                                        .SelectionBackColor = colColor(3)
                                    Case 0
                                        .SelectionBackColor = colColor(4)
                                End Select

                                Int件数 += 1

                                ' The count is shared by all entries, and reaching the limit ends
                                ' only the current entry's loop.
                                If Int件数 > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                                    Exit Do
                                End If
                                If Int件数 = 101 And objFrm0030.Pshrキャンセル = 0 Then
                                    objFrm0030.Pshrキャンセル = 1
                                    S_二重実行防止(ObjFrm, 0)
                                    objFrm0030.Show()
                                End If
                                If Int件数 >= 101 Then
                                    objFrm0030.Lbl件数.Text = Int件数.ToString & " / " & Pint件数.ToString
                                    Application.DoEvents()
                                End If
                                m = m.NextMatch
                            Loop
                        Else
                            ' The box holds LF-only text, so the replacement is inserted, and its
                            ' length counted, with LF line breaks.
                            Dim Str置換文字列 As String = objPT.P03Str置換文字列.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                            Do While m.Success

                                ' Cancelling here asks first. Yes leaves the entry loop entirely.
                                ' No restores state 1 and shows the cancel form again.
                                If objFrm0030.Pshrキャンセル = -1 Then

                                    If ZCMESSAGE.M_Msg("Qその他1", "パターン置換の置換確認ではキャンセルすると正しく置換がおこなわれません。" _
                                                                       & vbCrLf & "キャンセルしますか？", "") = MsgBoxResult.Yes Then
                                        Exit For
                                    Else
                                        objFrm0030.Pshrキャンセル = 1
                                        objFrm0030.Show()
                                        objFrm0030.Focus()
                                    End If

                                End If

                                If Boo行数 = False OrElse (Boo行数 And Int_Start > m.Index) Then   '集約_Start保持
                                    Int_Start = m.Index
                                    Int_Start2 = Str置換文字列.Length
                                    Boo行数 = True
                                End If
                                ' Matches come from the text before this entry's replacements.
                                ' Each earlier replacement by this entry shifts later matches by
                                ' the replacement length minus the match length, and int段階1 counts
                                ' those replacements. Example: "ab" to "xyz" with matches at 0 and
                                ' 5 selects 0, then 6.
                                .Select(m.Index + (Str置換文字列.Length - m.Length) * int段階1, m.Length)
                                Select Case Int段階 Mod 5
                                    Case 1
                                        .SelectionBackColor = colColor置換(0)
                                    Case 2
                                        .SelectionBackColor = colColor置換(1)
                                    Case 3
                                        .SelectionBackColor = colColor置換(2)
                                    Case 4
                                        .SelectionBackColor = colColor置換(3)
                                    Case 0
                                        .SelectionBackColor = colColor置換(4)
                                End Select

                                ' Assigning SelectedText puts the replacement into the box in
                                ' place of the colored selection.
                                .SelectedText = Str置換文字列
                                Int件数 += 1
                                int段階1 = int段階1 + 1

                                If Int件数 > V_ToInt(Frm0000MAIN.TxtMAX強調.Text) And V_ToInt(Frm0000MAIN.TxtMAX強調.Text) <> 0 Then
                                    Exit Do
                                End If
                                If Int件数 = 101 And objFrm0030.Pshrキャンセル = 0 Then
                                    objFrm0030.Pshrキャンセル = 1
                                    S_二重実行防止(ObjFrm, 0)
                                    objFrm0030.Show()
                                End If
                                If Int件数 >= 101 Then
                                    objFrm0030.Lbl件数.Text = Int件数.ToString & " / " & Pint件数.ToString
                                    Application.DoEvents()
                                End If
                                m = m.NextMatch

                            Loop
                        End If
                    End If
                Next
                If Int件数 > 0 Then
                    PBoo強調中 = False
                End If
                ' Selects the earliest match. In replace mode, the length is that of the
                ' replacement text.
                .Select(Int_Start, Int_Start2)
            Catch ex As Exception
                M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Finally
                .ResumeLayout()
                .Show()
                objFrm0030.Close()
                PBoo強調中 = False
            End Try
        End With
    End Sub
    '-------------------------------------------------------------------------
    '●単純一括置換
    Public Sub S_一括置換( _
                  ByVal Boo置換 As Boolean _
                , ByRef Int件数 As Integer _
                , ByRef StrTxt As String _
                , ByRef Str処理 As String _
                , ByVal Boo一括全半 As Boolean _
                , ByVal Boo一括英字 As Boolean _
                , ByVal Boo一括数字 As Boolean _
                , ByVal Boo一括カナ As Boolean _
                , ByVal Boo一括文章記号 As Boolean _
                , ByVal Boo一括記号 As Boolean _
                , ByVal Boo一括スペース As Boolean _
                , ByVal ShrB処理 As Short _
                )
        ' Either converts StrTxt in place (Boo置換 True) or only adds to Int件数 the number of
        ' characters that would change. Int件数 is added to, not reset, so the caller sets its
        ' starting value. Any Str処理 other than "A" or "B" leaves both untouched.
        Dim strパターン As String = ""

        Select Case Str処理
            Case "A"
                If Boo一括英字 Then
                    If Boo一括全半 Then
                        ' Here each class matches a single character, so every character is
                        ' converted by its own evaluator call.
                        strパターン = strパターン & "[Ａ-Ｚａ-ｚ]"
                    Else
                        strパターン = strパターン & "[A-Za-z]"
                    End If
                End If
                If Boo一括数字 Then
                    If Boo一括全半 Then
                        strパターン += IIf(strパターン <> "", "|", "") & "[０-９]"
                    Else
                        strパターン += IIf(strパターン <> "", "|", "") & "[0-9]"
                    End If
                End If
                If Boo一括カナ Then
                    If Boo一括全半 Then
                        If Boo一括文章記号 Then
                            strパターン += IIf(strパターン <> "", "|", "") & "[ァ-ワヲン。、・「」ー゜゛][。、・「」ー゜゛]+|[。、・「」ー゜゛]+[ァ-ワヲン。、・「」ー゜゛]"
                        End If
                        strパターン += IIf(strパターン <> "", "|", "") & "[ァ-ワヲン゜゛]"
                    Else
                        If Boo一括文章記号 Then
                            strパターン = strパターン & IIf(strパターン <> "", "|", "") & "(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)[｡-･ｰ]+|[｡-･ｰ]+(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)|[｡-ﾟ][｡-･ｰ]+|[｡-･ｰ]+[｡-ﾟ]"
                        End If
                        strパターン += IIf(strパターン <> "", "|", "") & "(ｶﾞ|ｷﾞ|ｸﾞ|ｹﾞ|ｺﾞ|ｻﾞ|ｼﾞ|ｽﾞ|ｾﾞ|ｿﾞ|ﾀﾞ|ﾁﾞ|ﾂﾞ|ﾃﾞ|ﾄﾞ|ﾊﾞ|ﾋﾞ|ﾌﾞ|ﾍﾞ|ﾎﾞ|ﾊﾟ|ﾋﾟ|ﾌﾟ|ﾍﾟ|ﾎﾟ)+|[ｦ-ｯ]|[ｱ-ﾟ]"
                    End If
                End If
                If Boo一括記号 Then
                    If Boo一括全半 Then
                        strパターン += IIf(strパターン <> "", "|", "") & "[" & Chr(33128) & "！＃＄％＆’（）＊＋，－．／：；＜＝＞？＠［￥］＾＿｀｛｜｝～。、・「」ー゜゛]"
                    Else
                        strパターン += IIf(strパターン <> "", "|", "") & "[-\\""!#$%&'()*+,./:;<=>?@[\]^_`{|}~｡-･ｰ]"
                    End If
                End If
                If Boo一括スペース Then
                    If Boo一括全半 Then
                        strパターン += IIf(strパターン <> "", "|", "") & "[　]"
                    Else
                        strパターン += IIf(strパターン <> "", "|", "") & "[ ]"
                    End If
                End If
                ' Full-width input is narrowed by F_全角半角_CHANGE, and half-width input is widened
                ' by F_半角全角_CHANGE. Each match is replaced by the value its evaluator returns.
                If Boo置換 Then
                    If Boo一括全半 Then
                        StrTxt = System.Text.RegularExpressions.Regex.Replace(StrTxt, strパターン, AddressOf F_全角半角_CHANGE, System.Text.RegularExpressions.RegexOptions.Multiline)
                    Else
                        StrTxt = System.Text.RegularExpressions.Regex.Replace(StrTxt, strパターン, AddressOf F_半角全角_CHANGE, System.Text.RegularExpressions.RegexOptions.Multiline)
                    End If
                Else
                    Dim m As System.Text.RegularExpressions.Match
                    Dim r As System.Text.RegularExpressions.Regex
                    r = New System.Text.RegularExpressions.Regex(strパターン, System.Text.RegularExpressions.RegexOptions.Multiline)
                    m = r.Match(StrTxt)
                    Do While m.Success
                        ' Counts characters, not matches, the same measure S_Rxt一括強調 uses.
                        Int件数 += m.Length
                        m = m.NextMatch
                    Loop
                End If
            Case "B"    'B処理
                Select Case ShrB処理
                    Case 0 '単語
                        strパターン = "[Ａ-ＺA-Z]"
                    Case 1
                        strパターン = "[ａ-ｚa-z]"
                    Case Else
                        strパターン = "^[ａ-ｚa-z]|[^Ａ-Ｚａ-ｚA-Za-z'’\-－][ａ-ｚa-z]"
                        strパターン = strパターン & "|[Ａ-Ｚａ-ｚA-Za-z][Ａ-ＺA-Z]+"
                End Select

                ' Value 0 lowers uppercase letters, 1 raises lowercase ones, and any other value
                ' applies F_単語頭_CHANGE.
                If Boo置換 Then
                    Select Case ShrB処理
                        Case 0 '単語
                            StrTxt = System.Text.RegularExpressions.Regex.Replace(StrTxt, strパターン, AddressOf F_大小_CHANGE, System.Text.RegularExpressions.RegexOptions.Multiline)
                        Case 1
                            StrTxt = System.Text.RegularExpressions.Regex.Replace(StrTxt, strパターン, AddressOf F_小大_CHANGE, System.Text.RegularExpressions.RegexOptions.Multiline)
                        Case Else
                            StrTxt = System.Text.RegularExpressions.Regex.Replace(StrTxt, strパターン, AddressOf F_単語頭_CHANGE, System.Text.RegularExpressions.RegexOptions.Multiline)
                    End Select
                Else
                    Dim m As System.Text.RegularExpressions.Match
                    Dim r As System.Text.RegularExpressions.Regex
                    r = New System.Text.RegularExpressions.Regex(strパターン, System.Text.RegularExpressions.RegexOptions.Multiline)
                    m = r.Match(StrTxt)
                    Do While m.Success
                        ' A match of two or more characters includes a first character that is not
                        ' changed, so it adds one less, as in S_Rxt一括強調.
                        If m.Length > 1 Then
                            Int件数 += m.Length - 1
                        Else
                            Int件数 += m.Length
                        End If

                        m = m.NextMatch
                    Loop
                End If
        End Select
    End Sub
    '●半角全角変換
    Private Function F_半角全角_CHANGE(ByVal m As System.Text.RegularExpressions.Match) As String
        ' Widens one matched character with StrConv Wide, except for backslash, double quote and
        ' apostrophe. Those three map to fixed characters that also appear in the full-width
        ' symbol class used for narrowing.
        Dim Str置換前 As String = m.Value

        If Str置換前.Equals("\") Then
            Str置換前 = "￥"
        ElseIf Str置換前.Equals("""") Then
            Str置換前 = Chr(33128)
        ElseIf Str置換前.Equals("'") Then
            Str置換前 = "’"
        Else
            Str置換前 = StrConv(Str置換前, VbStrConv.Wide)
        End If

        Return Str置換前
    End Function
    '●全角半角変換
    Private Function F_全角半角_CHANGE(ByVal m As System.Text.RegularExpressions.Match) As String
        ' Narrows the whole match with StrConv Narrow. A full-width voiced kana becomes two
        ' characters, which S_Rxt一括強調 accounts for with Int伸び.
        Return StrConv(m.Value, VbStrConv.Narrow)
    End Function
    '●小文字大文字変換
    Private Function F_小大_CHANGE(ByVal m As System.Text.RegularExpressions.Match) As String
        ' Used for ShrB処理 1: raises the matched lowercase letter to uppercase.
        Return m.Value.ToUpper
    End Function
    '●大文字小文字変換
    Private Function F_大小_CHANGE(ByVal m As System.Text.RegularExpressions.Match) As String
        ' Used for ShrB処理 0: lowers the matched uppercase letter to lowercase.
        Return m.Value.ToLower
    End Function
    '●単語頭変換
    Private Function F_単語頭_CHANGE(ByVal m As System.Text.RegularExpressions.Match) As String
        ' Used for ShrB処理 values other than 0 and 1.
        Dim Str置換前 As String = m.Value

        ' If the rest of the match has an uppercase letter, it is lowered; otherwise it is raised.
        ' The first character is kept unless it is the whole match, a letter at line start. For
        ' example, "HELLO" becomes "Hello", " h" becomes " H" and "h" at line start becomes "H".
        If Str置換前.Length = 1 Then
            Str置換前 = Str置換前.ToUpper
        ElseIf Regex.IsMatch(Mid(Str置換前, 2), "[A-ZＡ-Ｚ]", RegexOptions.Multiline) Then
            Str置換前 = Left(Str置換前, 1) & Mid(Str置換前, 2).ToLower
        Else
            Str置換前 = Left(Str置換前, 1) & Mid(Str置換前, 2).ToUpper
        End If


        Return Str置換前
    End Function
    '******************************************************************************
    '●グリッド用　DataGridView関連
    '******************************************************************************
    '●文字属性列作成
    Public Sub S_Grid_DGVT( _
                      ByRef ObjDGV As System.Windows.Forms.DataGridView _
                    , ByVal StrColumnName As String _
                    , ByVal ObjType As Type _
                    , ByVal IntWidth As Integer _
                    , Optional ByVal ObjAlign As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft _
                    , Optional ByVal ShrMaxLength As Short = 0 _
                    , Optional ByVal StrNullText As String = "" _
                    , Optional ByVal StrFormat As String = "" _
                    , Optional ByVal ObjWrapMode As DataGridViewTriState = DataGridViewTriState.False _
                    , Optional ByVal BooReadOnly As Boolean = True _
                    , Optional ByVal BooVisible As Boolean = True _
                    , Optional ByVal ObjHeadWrapMode As DataGridViewTriState = DataGridViewTriState.True _
                    , Optional ByVal ShrBackColor As Integer = 0 _
                    )
        ' Adds a text column whose name, header and bound property are all StrColumnName, so it
        ' binds to the data column of that name. ShrBackColor 0 keeps the grid's default color, 1
        ' uses GhostWhite, and other values use White. StrNullText is shown for null cells and is
        ' also stored back as the null value. A format is applied only when one is given.
        Dim objColumn As New System.Windows.Forms.DataGridViewTextBoxColumn
        Dim objColumnStyle As New System.Windows.Forms.DataGridViewCellStyle

        With objColumn
            .HeaderText = StrColumnName
            .HeaderCell.Style.WrapMode = ObjHeadWrapMode
            .DataPropertyName = StrColumnName
            .Name = StrColumnName
            .ValueType = ObjType
            .Width = IntWidth
            .MaxInputLength = ShrMaxLength
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ReadOnly = BooReadOnly
            .Visible = BooVisible
            '------------------------------------
            '文字列の配置を設定します。
            '------------------------------------
            objColumnStyle.Alignment = ObjAlign
            '------------------------------------
            '背景色
            '------------------------------------
            Select Case ShrBackColor
                Case 0
                Case 1
                    objColumnStyle.BackColor = Color.GhostWhite
                Case Else
                    objColumnStyle.BackColor = Color.White
            End Select
            '------------------------------------
            'NULL設定
            '------------------------------------
            objColumnStyle.DataSourceNullValue = StrNullText
            objColumnStyle.NullValue = StrNullText
            '------------------------------------
            '表示設定
            '------------------------------------
            objColumnStyle.WrapMode = ObjWrapMode
            If StrFormat <> "" Then
                objColumnStyle.Format = StrFormat
            End If

            ' The prepared style is applied onto the column's default cell style.
            objColumn.DefaultCellStyle.ApplyStyle(objColumnStyle)
        End With
        'DataGridView項目の追加
        ObjDGV.Columns.Add(objColumn)

        objColumn.Dispose()

    End Sub
    '●Checkbox列作成
    Public Sub S_Grid_DGVCK( _
                      ByRef ObjDGV As System.Windows.Forms.DataGridView _
                    , ByVal StrColumnName As String _
                    , ByVal IntWidth As Integer _
                    , Optional ByVal ObjAlign As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleCenter _
                    , Optional ByVal BooNullValue As Boolean = False _
                    )
        ' Adds a read-only checkbox column, bound by name like S_Grid_DGVT. Null and indeterminate
        ' cells show and store BooNullValue, so by default a null reads as unchecked.
        Dim objColumn As New System.Windows.Forms.DataGridViewCheckBoxColumn
        Dim objColumnStyle As New System.Windows.Forms.DataGridViewCellStyle

        With objColumn
            .HeaderText = StrColumnName
            .DataPropertyName = StrColumnName
            .Name = StrColumnName
            .Width = IntWidth
            .SortMode = DataGridViewColumnSortMode.Automatic
            .ValueType = GetType(Boolean)
            'チェックがない状態の戻り値
            .FalseValue = False
            'チェックがある状態の戻り値
            .TrueValue = True
            'チェックがおかしい状態の戻り値
            .IndeterminateValue = BooNullValue
            '必要に応じて
            .ReadOnly = True
        End With
        objColumnStyle.DataSourceNullValue = BooNullValue
        objColumnStyle.NullValue = BooNullValue
        objColumn.DefaultCellStyle.ApplyStyle(objColumnStyle)

        'DataGridView項目の追加
        ObjDGV.Columns.Add(objColumn)

        objColumn.Dispose()
    End Sub

End Module
