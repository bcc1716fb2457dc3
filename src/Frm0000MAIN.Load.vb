' Builds the main form at startup and colours the replace-pattern grid. Load hides the form, wires
' control events, fills both encoding combo boxes from two arrays paired by index, then reads
' saved settings. Those settings restore window size, splitters and the preview and result-list
' options. Pattern colours get defaults when none are saved, the pattern grid is set up and the
' form is shown. The last saved tab is selected last. S_Dvgパターン_ROWCOLOR reads ten saved colours
' and paints the two text columns of each pattern row in a repeating cycle of five.
Imports System.Text



Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    ' ------------------------------------------------------
    ' 機能      :DGVパターン ROWCOLORの設定
    ' 返り値    :なし 
    ' ------------------------------------------------------
    Sub S_Dvgパターン_ROWCOLOR()
        ' Row counter. It is incremented before the Select Case, so the first row gives 1, not 0.
        Dim L対象色 As Integer = 0
        ' Background colours for the 対象文字列 column, one per position in the five-row cycle. rcol
        ' holds the matching colours for the 置換文字列 column.
        Dim pcol(4) As Color
        Dim rcol(4) As Color


        'オプションの設定
        pcol(0) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象1))
        pcol(1) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象2))
        pcol(2) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象3))
        pcol(3) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象4))
        pcol(4) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象5))

        rcol(0) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C32パターン配色置換1))
        rcol(1) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C32パターン配色置換2))
        rcol(2) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C32パターン配色置換3))
        rcol(3) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C32パターン配色置換4))
        rcol(4) = System.Drawing.ColorTranslator.FromHtml(ZCCOMMON.C_Set_Get(Ps.C32パターン配色置換5))

        'rowループ
        For Each Rw As DataGridViewRow In Dgvパターン.Rows
            ' Counting from 1 makes Mod 5 cycle 1,2,3,4,0. Rows 1 to 5 get colour sets 0 to 4, and
            ' row 6 starts again at set 0.
            L対象色 = L対象色 + 1
            Select Case L対象色 Mod 5
                Case 1                              '色指定
                    Rw.Cells("対象文字列").Style.BackColor = pcol(0)
                    Rw.Cells("置換文字列").Style.BackColor = rcol(0)

                Case 2                              '色指定2
                    Rw.Cells("対象文字列").Style.BackColor = pcol(1)
                    Rw.Cells("置換文字列").Style.BackColor = rcol(1)

                Case 3                              '色指定3
                    Rw.Cells("対象文字列").Style.BackColor = pcol(2)
                    Rw.Cells("置換文字列").Style.BackColor = rcol(2)

                Case 4                              '色指定4
                    Rw.Cells("対象文字列").Style.BackColor = pcol(3)
                    Rw.Cells("置換文字列").Style.BackColor = rcol(3)

                ' A remainder of 0 means the row number is a multiple of 5, such as row 5 or row
                ' 10, so it takes the fifth colour set.
                Case 0                              '色指定５
                    Rw.Cells("対象文字列").Style.BackColor = pcol(4)
                    Rw.Cells("置換文字列").Style.BackColor = rcol(4)

            End Select

        Next

    End Sub

    '選択解除
    Private Sub Btn選択解除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Pflg処理 stays True while every item's Checked state changes and while the label is
        ' cleared. It returns to False only after both, so the ItemChecked handler wired in Load
        ' fires for each item while the flag is raised.
        Pflg処理 = True
        ' Toggle: with nothing checked, every item is checked. If even one item is checked (for
        ' example 1 of 3), every item is unchecked.
        If Lsv対象.CheckedItems.Count = 0 Then
            For Each Lit As ListViewItem In Lsv対象.Items
                Lit.Checked = True
            Next
        Else

            For Each Lit As ListViewItem In Lsv対象.Items
                Lit.Checked = False
            Next
        End If

        ' The label is cleared after the bulk change, whichever direction the toggle took.
        S_ラベル_Disp("")
        Pflg処理 = False
    End Sub

    'FORM LOAD
    Private Sub Frm0000MAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception in the set-up steps jumps to the Catch. The remaining steps are skipped,
        ' including Me.Show.
        Try

            ' The form stays hidden while controls, settings and sizes are applied, and is shown
            ' again only near the end.
            Me.Hide()                                               '一旦非表示
            Me.DoubleBuffered = True
            ' UserPaint together with AllPaintingInWmPaint and DoubleBuffered makes the form do
            ' all its painting in WM_PAINT into a buffer.
            Me.SetStyle(ControlStyles.UserPaint, True)
            Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)

            ' These handlers are attached here rather than by Handles clauses, so they start
            ' receiving events only from this point in Load.
            AddHandler Lsv対象.DragEnter, AddressOf Lsv対象_DragEnter
            AddHandler Lsv対象.DragDrop, AddressOf Lsv対象_DragDrop
            AddHandler Lsv対象.KeyDown, AddressOf Lsv対象_KeyDown
            AddHandler Lsv対象.SelectedIndexChanged, AddressOf Lsv対象_SelectedIndexChanged
            AddHandler Lsv対象.ItemChecked, AddressOf Lsv対象_ItemChecked

            AddHandler Tsmファイル追加.Click, AddressOf Tsmファイル追加_Click
            AddHandler Tsmフォルダ追加.Click, AddressOf Tsmフォルダ追加_Click

            AddHandler Tsmプレビュー.Click, AddressOf Tsmプレビュー_Click
            AddHandler Tsm設定.Click, AddressOf Tsm設定_Click

            AddHandler Btn置換実行.Click, AddressOf Btn置換実行_Click
            ' The count-check button and the replace button share one handler.
            AddHandler Btn件数チェック.Click, AddressOf Btn置換実行_Click
            ' Btn選択解除_Click has no Handles clause, so this line is its only wiring.
            AddHandler Btn選択解除.Click, AddressOf Btn選択解除_Click

            AddHandler TabMAIN.SelectedIndexChanged, AddressOf TabMAIN_SelectedIndexChanged

            ' The options panel is placed at a fixed position in code rather than by the designer.
            Pnlオプション.Left = 3
            Pnlオプション.Top = 45

            'エンコードリスト設定

            PstrItemT(00) = "日本語 (SHIFT_JIS)"
            PstrItemT(01) = "日本語 (EUC)"
            PstrItemT(02) = "Unicode (UTF-8)"
            PstrItemT(03) = "日本語 (JIS)"
            PstrItemT(04) = "日本語 (JIS-Allow 1 byte Kana - SO/SI)"
            PstrItemT(05) = "日本語 (JIS-Allow 1 byte Kana)"
            PstrItemT(06) = "日本語 (JIS 0208-1990 and 0212-1990)"
            PstrItemT(07) = "日本語 (Mac)"
            PstrItemT(08) = "Unicode"
            PstrItemT(09) = "Unicode (Big-Endian)"
            PstrItemT(10) = "Unicode (UTF-7)"
            PstrItemT(11) = "US-ASCII"
            PstrItemT(12) = "Ext Alpha Lowercase"
            PstrItemT(13) = "IBM EBCDIC (インターナショナル)"
            PstrItemT(14) = "IBM EBCDIC (ギリシャ語 モダン)"
            PstrItemT(15) = "IBM EBCDIC (トルコ語 Latin-5)"
            PstrItemT(16) = "IBM EBCDIC (日本語カタカナ)"
            PstrItemT(17) = "IBM EBCDIC (米国 - カナダ)"
            PstrItemT(18) = "OEM キリル語"
            PstrItemT(19) = "OEM 米国"
            PstrItemT(20) = "T.61"
            PstrItemT(21) = "アイスランド語 (DOS)"
            PstrItemT(22) = "アイスランド語 (Mac)"
            PstrItemT(23) = "アラビア語 (Windows)"
            PstrItemT(24) = "ウクライナ語 (Mac)"
            PstrItemT(25) = "エストニア語 (ISO)"
            PstrItemT(26) = "ギリシャ語 (DOS)"
            PstrItemT(27) = "ギリシャ語 (ISO)"
            PstrItemT(28) = "ギリシャ語 (Mac)"
            PstrItemT(29) = "ギリシャ語 (Windows)"
            PstrItemT(30) = "ギリシャ語 モダン (DOS)"
            PstrItemT(31) = "キリル語 (DOS)"
            PstrItemT(32) = "キリル語 (ISO)"
            PstrItemT(33) = "キリル語 (KOI8-R)"
            PstrItemT(34) = "キリル語 (KOI8-U)"
            PstrItemT(35) = "キリル語 (Mac)"
            PstrItemT(36) = "キリル語 (Windows)"
            PstrItemT(37) = "クロアチア語 (Mac)"
            PstrItemT(38) = "タイ語 (Windows)"
            PstrItemT(39) = "トルコ語 (DOS)"
            PstrItemT(40) = "トルコ語 (ISO)"
            PstrItemT(41) = "トルコ語 (Mac)"
            PstrItemT(42) = "トルコ語 (Windows)"
            PstrItemT(43) = "ノルウェー語 (DOS)"
            PstrItemT(44) = "バルト言語 (DOS)"
            PstrItemT(45) = "バルト語 (ISO)"
            PstrItemT(46) = "バルト語 (Windows)"
            PstrItemT(47) = "フランス語 (カナダ)(DOS)"
            PstrItemT(48) = "ベトナム語 (Windows)"
            PstrItemT(49) = "ヘブライ語 (Windows)"
            PstrItemT(50) = "ポルトガル語 (DOS)"
            PstrItemT(51) = "ラテン語 9 (ISO)"
            PstrItemT(52) = "ルーマニア語 (Mac)"
            PstrItemT(53) = "簡体字中国語 (EUC)"
            PstrItemT(54) = "簡体字中国語 (GB18030)"
            PstrItemT(55) = "簡体字中国語 (GB2312)"
            PstrItemT(56) = "簡体字中国語 (GB2312-80)"
            PstrItemT(57) = "簡体字中国語 (HZ)"
            PstrItemT(58) = "簡体字中国語 (ISO-2022)"
            PstrItemT(59) = "簡体字中国語 (Mac)"
            PstrItemT(60) = "韓国語"
            PstrItemT(61) = "韓国語 (EUC)"
            PstrItemT(62) = "韓国語 (ISO)"
            PstrItemT(63) = "韓国語 (Johab)"
            PstrItemT(64) = "韓国語 (Mac)"
            PstrItemT(65) = "韓国語 Wansung"
            PstrItemT(66) = "西ヨーロッパ言語 (ISO)"
            PstrItemT(67) = "西ヨーロッパ言語 (Mac)"
            PstrItemT(68) = "西ヨーロッパ言語 (Windows)"
            PstrItemT(69) = "西ヨーロッパ語 (DOS)"
            PstrItemT(70) = "中央ヨーロッパ言語 (DOS)"
            PstrItemT(71) = "中央ヨーロッパ言語 (ISO)"
            PstrItemT(72) = "中央ヨーロッパ言語 (Windows)"
            PstrItemT(73) = "中央ヨーロッパ語 (Mac)"
            PstrItemT(74) = "繁体字中国語 (Big5)"
            PstrItemT(75) = "繁体字中国語 (CNS)"
            PstrItemT(76) = "繁体字中国語 (Mac)"

            ' Numbers parallel to PstrItemT. Both tables have 77 entries (indexes 0 to 76) and
            ' must stay the same length and order, or a chosen label maps to the wrong number.
            PintItemV(00) = 932
            PintItemV(01) = 51932
            PintItemV(02) = 65001
            PintItemV(03) = 50220
            PintItemV(04) = 50222
            PintItemV(05) = 50221
            PintItemV(06) = 20932
            PintItemV(07) = 10001
            PintItemV(08) = 1200
            PintItemV(09) = 1201
            PintItemV(10) = 65000
            PintItemV(11) = 20127
            PintItemV(12) = 21027
            PintItemV(13) = 500
            PintItemV(14) = 875
            PintItemV(15) = 1026
            PintItemV(16) = 20290
            PintItemV(17) = 37
            PintItemV(18) = 855
            PintItemV(19) = 437
            PintItemV(20) = 20261
            PintItemV(21) = 861
            PintItemV(22) = 10079
            PintItemV(23) = 1256
            PintItemV(24) = 10017
            PintItemV(25) = 28603
            PintItemV(26) = 737
            PintItemV(27) = 28597
            PintItemV(28) = 10006
            PintItemV(29) = 1253
            PintItemV(30) = 869
            PintItemV(31) = 866
            PintItemV(32) = 28595
            PintItemV(33) = 20866
            PintItemV(34) = 21866
            PintItemV(35) = 10007
            PintItemV(36) = 1251
            PintItemV(37) = 10082
            PintItemV(38) = 874
            PintItemV(39) = 857
            PintItemV(40) = 28599
            PintItemV(41) = 10081
            PintItemV(42) = 1254
            PintItemV(43) = 865
            PintItemV(44) = 775
            PintItemV(45) = 28594
            PintItemV(46) = 1257
            PintItemV(47) = 863
            PintItemV(48) = 1258
            PintItemV(49) = 1255
            PintItemV(50) = 860
            PintItemV(51) = 28605
            PintItemV(52) = 10010
            PintItemV(53) = 51936
            PintItemV(54) = 54936
            PintItemV(55) = 936
            PintItemV(56) = 20936
            PintItemV(57) = 52936
            PintItemV(58) = 50227
            PintItemV(59) = 10008
            PintItemV(60) = 949
            PintItemV(61) = 51949
            PintItemV(62) = 50225
            PintItemV(63) = 1361
            PintItemV(64) = 10003
            PintItemV(65) = 20949
            PintItemV(66) = 28591
            PintItemV(67) = 10000
            PintItemV(68) = 1252
            PintItemV(69) = 850
            PintItemV(70) = 852
            PintItemV(71) = 28592
            PintItemV(72) = 1250
            PintItemV(73) = 10029
            PintItemV(74) = 950
            PintItemV(75) = 20000
            PintItemV(76) = 10002

            ' Both combo boxes receive the labels in array order, so a combo box's selected index
            ' equals the index into PintItemV.
            Cmb読込エンコード.Items.AddRange(PstrItemT)
            Cmb書込エンコード.Items.AddRange(PstrItemT)

            ' Settings must be read before any C_Set_Get call below, since every restore step
            ' depends on them.
            ZCCOMMON.C_XML_Read()                                   '設定値読込み

            ' Only the value "0" switches the menu text to the OFF caption. Any other value keeps
            ' the designer's text.
            If ZCCOMMON.C_Set_Get(Ps.C03プレビュー) = "0" Then
                Tsmプレビュー.Text = "プレビューOFF(&P)"
            End If

            '画面設定読込
            If ZCCOMMON.C_Set_Get(Ps.C0G画面高さ) <> "" Then Me.Height = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0G画面高さ))
            ' Height and width are applied before WindowState, so a saved maximised state is set
            ' after the stored size.
            If ZCCOMMON.C_Set_Get(Ps.C0H画面幅) <> "" Then Me.Width = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0H画面幅))
            ' The stored number is cast straight to FormWindowState, so the saved value must be a
            ' valid member number.
            If ZCCOMMON.C_Set_Get(Ps.C0F画面状態) <> "" Then Me.WindowState = CType(ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0F画面状態)), FormWindowState)

            '左幅
            If ZCCOMMON.C_Set_Get(Ps.C0I左幅) <> "" Then Me.SpcForm.SplitterDistance = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0I左幅))
            '左上高さ
            If ZCCOMMON.C_Set_Get(Ps.C0K左上高さ) <> "" Then Me.SpcLeft.SplitterDistance = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0K左上高さ))
            '右上高さ
            If ZCCOMMON.C_Set_Get(Ps.C0L右上高さ) <> "" Then Me.SpcRight.SplitterDistance = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0L右上高さ))
            '対象高さ
            If ZCCOMMON.C_Set_Get(Ps.C0M対象高さ) <> "" Then Me.SpcMoji.SplitterDistance = ZCVALOPE.V_ToInt(ZCCOMMON.C_Set_Get(Ps.C0M対象高さ))
            'プレビューファーストセットアップ
            S_プレビュー_SHOW()

            'アクションセット
            AddHandler Rdb一括A.CheckedChanged, AddressOf Rdb一括A_CheckedChanged
            ' This handler is attached before the saved value is applied below. Setting Checked to
            ' False therefore raises CheckedChanged and runs the handler.
            AddHandler Chk検索結果一覧.CheckedChanged, AddressOf Chk検索結果一覧_CheckedChanged

            ' Only the exact string "False" unchecks the box. An empty or other value leaves the
            ' designer's default.
            If ZCCOMMON.C_Set_Get(Ps.C0N検索結果一覧) = "False" Then
                Chk検索結果一覧.Checked = False
            End If

            'パターン色設定
            ZCCOMMON.C_XML_Read_パターン()

            ' Only the first target colour is tested. If it is empty, all ten colours are
            ' overwritten with the built-in defaults, stored as HTML colour strings so FromHtml
            ' can read them back.
            If ZCCOMMON.C_Set_Get(Ps.C31パターン配色対象1) = "" Then                                      '初期値がなければ... 
                ZCCOMMON.C_XML_Write(Ps.C31パターン配色対象1, ColorTranslator.ToHtml(PTColパターン配色対象1Def), False)
                ZCCOMMON.C_XML_Write(Ps.C31パターン配色対象2, ColorTranslator.ToHtml(PTColパターン配色対象2Def), False)
                ZCCOMMON.C_XML_Write(Ps.C31パターン配色対象3, ColorTranslator.ToHtml(PTColパターン配色対象3Def), False)
                ZCCOMMON.C_XML_Write(Ps.C31パターン配色対象4, ColorTranslator.ToHtml(PTColパターン配色対象4Def), False)
                ZCCOMMON.C_XML_Write(Ps.C31パターン配色対象5, ColorTranslator.ToHtml(PTColパターン配色対象5Def), False)
                ZCCOMMON.C_XML_Write(Ps.C32パターン配色置換1, ColorTranslator.ToHtml(PTColパターン配色置換1Def), False)
                ZCCOMMON.C_XML_Write(Ps.C32パターン配色置換2, ColorTranslator.ToHtml(PTColパターン配色置換2Def), False)
                ZCCOMMON.C_XML_Write(Ps.C32パターン配色置換3, ColorTranslator.ToHtml(PTColパターン配色置換3Def), False)
                ZCCOMMON.C_XML_Write(Ps.C32パターン配色置換4, ColorTranslator.ToHtml(PTColパターン配色置換4Def), False)
                ZCCOMMON.C_XML_Write(Ps.C32パターン配色置換5, ColorTranslator.ToHtml(PTColパターン配色置換5Def), False)

            End If

            'パターン
            S_Dgvパターン_INIT()
            Me.Show()

            'タブ前回
            Select Case ZCCOMMON.C_Set_Get(Ps.C0E前回タブ)
                Case "1"
                    TabMAIN.SelectedIndex = 1
                Case "2"
                    TabMAIN.SelectedIndex = 2
                Case Else
                    TabMAIN.SelectedIndex = 0
            End Select

        Catch ex As Exception
            ' The full exception text and this method's name are passed to the shared message
            ' routine under the "Cその他" key.
            ZCMESSAGE.M_Msg("Cその他", ex.ToString, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        End Try

    End Sub

End Class
