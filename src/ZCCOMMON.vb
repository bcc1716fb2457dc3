' Shared state and helpers for the program: two OleDb connections, one shared transaction, a SQL
' log, and XML-backed settings and replacement patterns. The SQL helpers use PobjSQLConnect unless
' a connection is passed in, and they log every statement before running it. A multi-statement
' transaction is driven by C_SQL_Execute's mode argument through the single shared PobjSQLTrans.
' Settings are held in StrSettings: C_XML_Read fills it, C_Set_Get looks up a value, and
' C_XML_Write updates the array and can save it. The pattern pair loads and saves StrPTs, PstrFile
' and two DataTables of the main form in one XML file.
Imports System.Data.OleDb
Imports System.IO
Imports System.Xml

Module ZCCOMMON

    ''' <summary>
    ''' Default connection for C_SQL_DataSet and C_SQL_Execute when no ObjCN is given; opened by
    ''' C_DB_Connection and closed by C_DB_Close.
    ''' </summary>
    Public PobjSQLConnect As New OleDbConnection
    ''' <summary>
    ''' Only C_DB_Connection2 and C_DB_Close2 touch this connection; the SQL helpers use it only
    ''' when it is passed explicitly as ObjCN.
    ''' </summary>
    Public PobjSQLConnectMst As New OleDbConnection
    ''' <summary>
    ''' Non-Nothing means a transaction is pending. It is begun and committed in C_SQL_Execute, and
    ''' either SQL helper rolls it back and clears it on error. Because it is one shared field, only
    ''' one transaction can be open at a time across both connections.
    ''' </summary>
    Public PobjSQLTrans As OleDbTransaction
    ''' <summary>
    ''' Key/value settings, Nothing until the first read or write; lookups scan it linearly and the
    ''' first matching key wins.
    ''' </summary>
    Public StrSettings() As UdtSetting = Nothing
    Public StrPTs() As UdtPT
    ''' <summary>
    ''' Each entry is the text of one file element from the pattern XML; when saved from the list
    ''' view it is "T" or "F" (checked state) followed by subitem 4's text.
    ''' </summary>
    Public PstrFile() As String

    Public Function C_DB_Connection(ByVal strDBConnect As String) As Short
        '**************************************************************************************************
        'データベース接続
        '【引数】strDBConnect：データベース接続文字列  【戻値】0：正常、-1：異常
        '**************************************************************************************************

        On Error GoTo L_Err

        ' The connection string can only be assigned while the connection is closed, so an already
        ' open connection is reused and a different strDBConnect is ignored.
        If PobjSQLConnect.State = ConnectionState.Closed Then
            PobjSQLConnect.ConnectionString = strDBConnect
            PobjSQLConnect.Open()
        End If

        '正常リターン
        Return 0

        'エラーリターン
L_Err:
        ZCMESSAGE.M_Msg("Cその他", Err.Erl & vbCrLf & Err.Number & vbCrLf & Err.Description _
        , Reflection.MethodBase.GetCurrentMethod.Name)
        Return -1
    End Function

    Public Function C_DB_Connection2(ByVal strDBConnect As String) As Short
        '**************************************************************************************************
        'データベース接続2
        '【引数】strDBConnect：データベース接続文字列  【戻値】0：正常、-1：異常
        '**************************************************************************************************

        On Error GoTo L_Err

        If PobjSQLConnectMst.State = ConnectionState.Closed Then
            PobjSQLConnectMst.ConnectionString = strDBConnect
            PobjSQLConnectMst.Open()
        End If

        '正常リターン
        Return 0

        'エラーリターン
L_Err:
        Dim rtn As Integer = Err.Number
        ' When Err.Number is 5, the MDAC message is shown and Application.Exit is requested; Exit
        ' only asks the application to close, so this method still goes on to return -1.
        If rtn = 5 Then
            M_Msg("Cその他", "データベース接続ができませんでした。" & vbCrLf & "最新版のMDACのインストールをおこなってください。" & vbCrLf & "MDACはプログラムのインストールフォルダ、もしくはプログラムフォルダ、" & vbCrLf & "またはMicrosoft社のホームページからダウンロードしてください。", "データベース接続エラー")
            System.Windows.Forms.Application.Exit()
        Else
            ZCMESSAGE.M_Msg("Cその他", Err.Erl & vbCrLf & Err.Number & vbCrLf & Err.Description _
                    , Reflection.MethodBase.GetCurrentMethod.Name)

        End If

        Return -1
    End Function


    ''' <summary>
    ''' Only the main connection is closed; PobjSQLTrans is left as it is.
    ''' </summary>
    Public Function C_DB_Close() As Short
        '**************************************************************************************************
        'データベースクローズ
        '【引数】　なし　　【戻値】0：正常、-1：異常
        '**************************************************************************************************

        On Error GoTo L_Err

        If PobjSQLConnect.State = ConnectionState.Open Then PobjSQLConnect.Close()

        '正常リターン
        Return 0

        'エラーリターン
L_Err:
        ZCMESSAGE.M_Msg("Cその他", Err.Erl & vbCrLf & Err.Number & vbCrLf & Err.Description _
        , Reflection.MethodBase.GetCurrentMethod.Name)
        Return -1
    End Function

    Public Function C_DB_Close2() As Short
        '**************************************************************************************************
        'データベースクローズ2
        '【引数】　なし　　【戻値】0：正常
        '**************************************************************************************************

        On Error Resume Next

        If PobjSQLConnectMst.State = ConnectionState.Open Then PobjSQLConnectMst.Close()

        '正常リターン
        Return 0

    End Function

    ''' <summary>
    ''' Fill appends to objdt, so rows the caller's table already holds count too: a table with 3
    ''' rows and a query returning none gives 0, not 1.
    ''' </summary>
    Public Function C_SQL_DataSet(ByVal strSQL As String, _
                                    ByRef objdt As DataTable, _
                                    Optional ByVal ObjCN As Data.OleDb.OleDbConnection = Nothing) As Short
        '****************************************************************************************************
        'ＳＱＬ文（SELECT)を実行してDataTableに取り込む
        '【引数】strSQL、objdt、ObjCN　　【戻値】0：レコードあり、1：レコードなし、-1：異常
        '****************************************************************************************************
        Dim objCMD As New OleDbCommand
        Dim objDA As New OleDbDataAdapter
        'SQL:③ Commandオブジェクトのプロパティを設定
        'ValCommandオブジェクトのプロパティを設定
        On Error GoTo L_Err
        With objCMD
            If ObjCN Is Nothing Then
                .Connection = PobjSQLConnect
            Else
                .Connection = ObjCN
            End If
            ' OleDb rejects a command on a connection with a pending transaction unless its
            ' Transaction is set, so reads join the shared transaction.
            If PobjSQLTrans Is Nothing = False Then .Transaction = PobjSQLTrans
            .CommandType = CommandType.Text
            .CommandText = strSQL
            ' Logged before execution, so a failing statement is still recorded.
            C_LOG_Create(1, strSQL)
        End With
        'SQL:④ DataAdapterのオブジェクトを作成し、DataTableへ反映
        objDA.SelectCommand = objCMD
        objDA.Fill(objdt)
        With objdt
            If .Rows.Count = 0 Then
                Return 1
            End If
        End With
        On Error Resume Next
        Return 0
L_Err:

        ' A failed SELECT also rolls back the whole pending transaction, undoing statements run
        ' earlier in a mode 2/3 sequence.
        If PobjSQLTrans Is Nothing = False Then
            PobjSQLTrans.Rollback()
            PobjSQLTrans = Nothing
        End If
        ZCMESSAGE.M_Msg("Cその他", Err.Erl & vbCrLf & Err.Number & vbCrLf & Err.Description _
         , Reflection.MethodBase.GetCurrentMethod.Name)
        On Error Resume Next
        Return -1
    End Function

    ''' <summary>
    ''' Mode trace: 0 runs without a transaction; 1 begins, runs and commits; 2 and 3 begin only if
    ''' none is pending and run inside it; 4 runs inside the pending one and commits. For example,
    ''' calls with 2, 3, 3, 4 put four statements in one transaction.
    ''' </summary>
    Public Function C_SQL_Execute(ByVal strSQL As String, ByVal shrTrans As Short, _
                        Optional ByVal ObjCN As Data.OleDb.OleDbConnection = Nothing) As Short
        '****************************************************************************************************
        '選択クエリ以外の実行
        '【引数】strSQL、shrTrans、ObjCN　　【戻値】0：登録完了、-1：失敗
        '【SHRTRAN】 0:トランなし
        '　　　　　　1:単独トラン       2:トラン開始  3:トラン中間  4:トラン終了
        '
        '****************************************************************************************************

        Dim objCMD As New OleDbCommand
        'SQL:② Commandオブジェクトのプロパティを設定
        'ValCommandオブジェクトのプロパティを設定
        On Error GoTo L_Err

        With objCMD
            If ObjCN Is Nothing Then
                .Connection = PobjSQLConnect
            Else
                .Connection = ObjCN
            End If
            .CommandType = CommandType.Text
            .CommandText = strSQL
            'SQL:トランザクション開始
            If (shrTrans = 1 Or shrTrans = 2 Or shrTrans = 3) And PobjSQLTrans Is Nothing Then PobjSQLTrans = .Connection.BeginTransaction()
            ' For mode 4 this attaches the transaction begun by earlier calls; mode 0 leaves
            ' Transaction unset.
            If shrTrans >= 1 Then .Transaction = PobjSQLTrans
            C_LOG_Create(1, strSQL)
            objCMD.ExecuteNonQuery()
            'SQL:トランの終了
            If shrTrans = 1 Or shrTrans = 4 Then
                ' Commit and clear, so the next mode 1 or 2 call starts a new transaction.
                PobjSQLTrans.Commit()
                PobjSQLTrans = Nothing
            End If
        End With
        '事後処理
        On Error Resume Next
        Return 0

L_Err:
        ' The rollback covers every statement since the transaction began, not only the one that
        ' failed.
        If PobjSQLTrans Is Nothing = False Then
            PobjSQLTrans.Rollback()
            PobjSQLTrans = Nothing
        End If
        ZCMESSAGE.M_Msg("Cその他", Err.Erl & vbCrLf & Err.Number & vbCrLf & Err.Description _
        , Reflection.MethodBase.GetCurrentMethod.Name)
        On Error Resume Next
        Return -1
    End Function


    ''' <summary>
    ''' Appends one entry to PTstrAPPF &amp; PTstrLog &amp; ".log" in the system default encoding.
    ''' Shr区分 0 writes an [ERROR] timestamp line, 1 writes a [ LOG ] line, and any other value
    ''' writes the content with no header. Each entry ends with a blank line. Errors are shown
    ''' through M_Msg and never thrown to the caller.
    ''' </summary>
    Public Sub C_LOG_Create(ByVal Shr区分 As Short, ByVal Str内容 As String)
        Try
            Dim PtstrLogname As String = Mod0000.PTstrAPPF & Mod0000.PTstrLog & ".log"
            If File.Exists(PtstrLogname) = False Then
                Dim fs As FileStream
                fs = File.Create(PtstrLogname)
                fs.Close()
            End If

            Dim sw As New StreamWriter(PtstrLogname, True, System.Text.Encoding.Default)

            Select Case Shr区分
                Case 0
                    sw.Write("[ERROR] " & Format(Now(), "yyyy/MM/dd HH:mm:ss") + vbCrLf)
                Case 1
                    sw.Write("[ LOG ] " & Format(Now(), "yyyy/MM/dd HH:mm:ss") + vbCrLf)
            End Select
            sw.Write(Str内容 & vbCrLf & vbCrLf)

            sw.Close()
        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
    End Sub

    ''' <summary>
    ''' Always updates or appends the pair in memory; only when Boo書込 is True is the whole file
    ''' rewritten from the full array. Example: ("A","1") then ("A","2",True) saves a single element
    ''' A with value 2.
    ''' </summary>
    Public Sub C_XML_Write(ByVal Strキー As String, ByVal Str値 As String, Optional ByVal Boo書込 As Boolean = False)
        'XMLファイル作成
        Dim writr_XML As XmlWriter = Nothing

        Try
            Dim IntSettingCount As Integer
            Dim ShrFlgFind As Short = 0
            If IsNothing(StrSettings) Then
                ' With no array, the upper bound is taken as -1, so the search loop is skipped and
                ' the ReDim below creates index 0.
                IntSettingCount = -1
            Else
                IntSettingCount = UBound(StrSettings)
            End If

            For ICNT02 As Integer = 0 To IntSettingCount
                If StrSettings(ICNT02).StrKey = Strキー Then
                    StrSettings(ICNT02).StrVal = Str値
                    ShrFlgFind = 1
                    Exit For
                End If
            Next

            If ShrFlgFind = 0 Then
                'ここに来るのは[キー]が保持されてないとき
                ReDim Preserve StrSettings(IntSettingCount + 1)
                StrSettings(UBound(StrSettings)).StrKey = Strキー
                StrSettings(UBound(StrSettings)).StrVal = Str値
            End If

            '書き込みオプション
            If Boo書込 Then
                Dim Strファイル名 As String = Mod0000.PTstrAPPF & Mod0000.PTstrXml & ".xml"
                'インスタンス生成　（XMLライタ設定クラス）
                Dim objXML As XmlWriterSettings = New XmlWriterSettings()
                '文字コード設定
                objXML.Encoding = System.Text.Encoding.UTF8
                'インデント（下記の「IndentChars」プロパティで設定した文字を使用してインデントします）
                objXML.Indent = True
                'インデント文字
                objXML.IndentChars = (vbTab)
                'インスタンス生成（ファイル名・XMLライタ設定）
                writr_XML = XmlWriter.Create(Strファイル名, objXML)

                'XML宣言を書き込む
                writr_XML.WriteStartDocument()
                '要素と文字列値書き込む（開始要素タグ）
                writr_XML.WriteStartElement("TExchangeSetting")
                '要素と文字列値書き込む（１設定ずつ）
                For Each sett As UdtSetting In StrSettings
                    ' Keys become element names, so a key that is not a valid XML name makes
                    ' WriteElementString throw, and the exception is handled by the Catch below.
                    writr_XML.WriteElementString(sett.StrKey, sett.StrVal)
                Next
                '要素と文字列値書き込む（終了要素タグ）
                writr_XML.WriteEndElement()
                'XML宣言を書き込む（終了タグ）
                writr_XML.WriteEndDocument()

            End If

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            'Closeしないと電話をおかけになった回線が混みあっています何とかかんとか
            If IsNothing(writr_XML) = False Then writr_XML.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Entries are appended to StrSettings, not replacing it, so reading twice duplicates keys, and
    ''' C_Set_Get then returns the first copy.
    ''' </summary>
    Public Sub C_XML_Read()
        'XMLファイル読み込み

        Dim objreaderXML As XmlReader = Nothing
        Try

            'ファイルパス
            Dim Strファイル名 As String = Mod0000.PTstrAPPF & Mod0000.PTstrXml & ".xml"
            ' A missing file leaves StrSettings unchanged; on a first start it stays Nothing, so
            ' C_Set_Get returns "" for every key.
            If File.Exists(Strファイル名) = False Then
                ZCMESSAGE.M_Msg("Iその他", "設定ファイルが見つかりません。" & vbCrLf & "設定ファイルを作成し、初期設定で起動します。", "")
                Exit Sub
            End If

            'インスタンス生成（ファイル名・XMLリーダ設定）
            objreaderXML = XmlReader.Create(Strファイル名)

            Dim IntSettingCount As Integer
            '一覧のインデックスを設定するための変数
            If IsNothing(StrSettings) Then
                IntSettingCount = -1
            Else
                IntSettingCount = UBound(StrSettings)
            End If

            'xmlファイルからデータを読み込む
            While objreaderXML.Read
                Select Case objreaderXML.NodeType
                    Case XmlNodeType.Element 'Startタグの場合
                        ' IntSettingCount moves only after a text node, so an element with no text
                        ' is overwritten by the next one. Trace: root TExchangeSetting fills slot
                        ' 0, child A reuses slot 0, its text "1" sets the count to 0, and child B
                        ' then takes slot 1.
                        ReDim Preserve StrSettings(IntSettingCount + 1)
                        StrSettings(UBound(StrSettings)).StrKey = objreaderXML.LocalName
                    Case XmlNodeType.Text 'テキストの場合
                        StrSettings(UBound(StrSettings)).StrVal = objreaderXML.Value
                        IntSettingCount = UBound(StrSettings)
                End Select
            End While

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            'Closeしないと電話をおかけになった回線が混みあっています何とかかんとか
            If objreaderXML IsNot Nothing Then objreaderXML.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored string, or "" when the array is empty, the key is absent or an error
    ''' occurs.
    ''' </summary>
    Public Function C_Set_Get(ByVal Strキー As String) As Object
        Try
            If IsNothing(StrSettings) Then
                Return ""
            End If

            For Each wSett As UdtSetting In StrSettings
                If wSett.StrKey = Strキー Then
                    Return wSett.StrVal
                End If
            Next

            Return ""

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' ShrElemFlg remembers the last start tag, so the following text node lands in the right
    ''' field. Both the long element names and the short ones written by C_XML_Write_パターン are
    ''' accepted. PstrFile and both tables are reset first, but StrPTs is appended to. Unknown
    ''' elements, including the root, set the flag to 0, so their text is ignored.
    ''' </summary>
    Public Sub C_XML_Read_パターン()
        Dim IntStrPTsCount As Integer
        Dim IntTexCount As Integer
        Dim ShrElemFlg As Short
        Dim Strファイル名 As String
        Dim objreaderXML As XmlReader = Nothing

        Try
            'ファイルパス
            Strファイル名 = Mod0000.PTstrAPPF & Mod0000.PTstrXmlPT & ".xml"
            If File.Exists(Strファイル名) = False Then
                Exit Sub
            End If

            'インスタンス生成（ファイル名・XMLリーダ設定）
            objreaderXML = XmlReader.Create(Strファイル名)


            IntTexCount = 0

            '一覧のインデックスを設定するための変数
            IntStrPTsCount = 0


            ShrElemFlg = 0
            If IsNothing(StrPTs) Then
                IntStrPTsCount = -1
            Else
                IntStrPTsCount = UBound(StrPTs)
            End If

            PstrFile = Nothing

            Frm0000MAIN.dsTex.Tables("DtHT").Clear()
            Frm0000MAIN.dsTex.Tables("DtHD").Clear()

            ' ノードタイプを判定する
            'xmlファイルからデータを読み込む
            While objreaderXML.Read
                Select Case objreaderXML.NodeType
                    Case XmlNodeType.Element 'Startタグの場合
                        '要素タグ確認
                        Select Case objreaderXML.LocalName
                            Case "有効", "PE"
                                ' If the last pattern never received replacement text, its slot is
                                ' reused by this new one. For example, an empty PD element
                                ' (written as <PD />, with no text node) causes its pattern to be
                                ' overwritten by the next PE.
                                If Not IsNothing(StrPTs) Then
                                    If StrPTs(UBound(StrPTs)).P03Str置換文字列 = "" Then
                                        IntStrPTsCount = UBound(StrPTs)
                                    End If
                                End If
                                ReDim Preserve StrPTs(IntStrPTsCount + 1)
                                StrPTs(UBound(StrPTs)).P02Str対象文字列 = ""
                                StrPTs(UBound(StrPTs)).P03Str置換文字列 = ""
                                ShrElemFlg = 1

                            Case "対象文字列", "PT"
                                ShrElemFlg = 2

                            Case "置換文字列", "PD"
                                ShrElemFlg = 3

                            Case "F"
                                ShrElemFlg = 4

                            Case "T"
                                ShrElemFlg = 5

                            Case "D"
                                ShrElemFlg = 6

                            Case Else
                                ShrElemFlg = 0
                        End Select

                    Case XmlNodeType.Text
                        'テキスト取得
                        Select Case ShrElemFlg
                            Case 1
                                ' CBool accepts the "True"/"False" text the writer produces; any
                                ' other text throws, and reading stops in the Catch.
                                StrPTs(UBound(StrPTs)).P01Boo有効 = CBool(objreaderXML.Value)
                            Case 2
                                ' XML parsing turns CRLF into LF, so the line ends are restored to
                                ' CRLF here and for the other multi-line values.
                                StrPTs(UBound(StrPTs)).P02Str対象文字列 = objreaderXML.Value.Replace(vbLf, vbCrLf)
                            Case 3
                                StrPTs(UBound(StrPTs)).P03Str置換文字列 = objreaderXML.Value.Replace(vbLf, vbCrLf)
                                ' Advancing the count only after the replacement text is what
                                ' keeps this pattern from being overwritten by the next one.
                                IntStrPTsCount = UBound(StrPTs)
                            Case 4
                                ReDim Preserve PstrFile(IntTexCount)
                                PstrFile(IntTexCount) = objreaderXML.Value
                                IntTexCount = IntTexCount + 1
                            Case 5
                                ' Each T or D value becomes a one-value row, so it fills the
                                ' table's first column.
                                Frm0000MAIN.dsTex.Tables("DtHT").Rows.Add(New Object() {objreaderXML.Value.Replace(vbLf, vbCrLf)})

                            Case 6
                                Frm0000MAIN.dsTex.Tables("DtHD").Rows.Add(New Object() {objreaderXML.Value.Replace(vbLf, vbCrLf)})
                        End Select

                End Select
            End While

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            'Closeしないと電話をおかけになった回線が混みあっています何とかかんとか
            If objreaderXML IsNot Nothing Then objreaderXML.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds StrPTs from the grid and, unless the C0D前回対象ファイル setting is exactly "False",
    ''' rebuilds PstrFile from the list view. It then overwrites the pattern file with all PE/PT/PD
    ''' triples, then F, T and D elements. The reader needs PE before PT and PD, because PE is what
    ''' creates a pattern slot.
    ''' </summary>
    Public Sub C_XML_Write_パターン()
        'XMLファイル作成

        Dim writr_XML As XmlWriter = Nothing

        Try

            Dim IntStrPTsCount As Integer
            Dim Strファイル名 As String
            Dim dtrow As DataGridViewRow
            Dim itrow As ListViewItem

            IntStrPTsCount = 0

            StrPTs = Nothing
            PstrFile = Nothing


            '書き込みオプション
            For Each dtrow In Frm0000MAIN.Dgvパターン.Rows
                With dtrow
                    ' The grid's new-row placeholder is its last row, so leaving the loop there
                    ' skips only that row.
                    If dtrow.IsNewRow Then Exit For
                    ReDim Preserve StrPTs(IntStrPTsCount)
                    With StrPTs(IntStrPTsCount)
                        ' A DBNull or Nothing 有効 cell is saved as enabled (True).
                        .P01Boo有効 = V_ToBoo(IIf(IsDBNull(dtrow.Cells("有効").Value) Or _
                                            IsNothing(dtrow.Cells("有効").Value), True, dtrow.Cells("有効").Value))
                    End With
                    StrPTs(IntStrPTsCount).P02Str対象文字列 = V_ToStr(dtrow.Cells("対象文字列").Value)
                    StrPTs(IntStrPTsCount).P03Str置換文字列 = V_ToStr(dtrow.Cells("置換文字列").Value)
                    IntStrPTsCount = IntStrPTsCount + 1
                End With
            Next


            ' C_Set_Get returns "" for a missing setting, so the file list is saved unless the
            ' value is "False". If it is "False", PstrFile stays Nothing from above and no F
            ' elements are written.
            If C_Set_Get(Ps.C0D前回対象ファイル) <> "False" Then
                IntStrPTsCount = 0
                For Each itrow In Frm0000MAIN.Lsv対象.Items
                    ReDim Preserve PstrFile(IntStrPTsCount)
                    If itrow.Checked = True Then
                        PstrFile(IntStrPTsCount) = "T" & itrow.SubItems(4).Text
                    Else
                        PstrFile(IntStrPTsCount) = "F" & itrow.SubItems(4).Text
                    End If
                    IntStrPTsCount = IntStrPTsCount + 1
                Next

            End If


            'ファイルパス
            Strファイル名 = Mod0000.PTstrAPPF & Mod0000.PTstrXmlPT & ".xml"


            'インスタンス生成　（XMLライタ設定クラス）
            Dim objXML As XmlWriterSettings = New XmlWriterSettings()

            '文字コード設定
            objXML.Encoding = System.Text.Encoding.UTF8
            'インデント（下記の「IndentChars」プロパティで設定した文字を使用してインデントします）
            objXML.Indent = True
            'インデント文字
            objXML.IndentChars = (vbTab)
            'インスタンス生成（ファイル名・XMLライタ設定）
            writr_XML = XmlWriter.Create(Strファイル名, objXML)

            'XML宣言を書き込む
            writr_XML.WriteStartDocument()
            '要素と文字列値書き込む（開始要素タグ）
            writr_XML.WriteStartElement("TExchangePT")
            '要素と文字列値書き込む（１設定ずつ）
            If IsNothing(StrPTs) = False Then
                For Each sett As UdtPT In StrPTs
                    ' The Boolean is written in its string form "True" or "False", which the
                    ' reader converts back with CBool.
                    writr_XML.WriteElementString("PE", sett.P01Boo有効)
                    writr_XML.WriteElementString("PT", sett.P02Str対象文字列)
                    writr_XML.WriteElementString("PD", sett.P03Str置換文字列)
                Next
            End If

            If IsNothing(PstrFile) = False Then
                For Each sett01 As String In PstrFile
                    writr_XML.WriteElementString("F", sett01)
                Next
            End If

            ' Only the first column of each DtHT row is saved, matching the single value the
            ' reader adds per row.
            For Each tr As DataRow In Frm0000MAIN.dsTex.Tables("DtHT").Rows
                writr_XML.WriteElementString("T", tr(0).ToString)
            Next

            For Each dr As DataRow In Frm0000MAIN.dsTex.Tables("DtHD").Rows
                writr_XML.WriteElementString("D", dr(0).ToString)
            Next

            '要素と文字列値書き込む（終了要素タグ）
            writr_XML.WriteEndElement()
            'XML宣言を書き込む（終了タグ）
            writr_XML.WriteEndDocument()

        Catch ex As Exception
            M_Msg("Cその他", ex.ToString, System.Reflection.MethodBase.GetCurrentMethod.Name)
        Finally
            'Closeしないと電話をおかけになった回線が混みあっています何とかかんとか
            If IsNothing(writr_XML) = False Then writr_XML.Close()
        End Try
    End Sub

    ''' <summary>
    ''' One setting; StrKey also serves as the XML element name in the settings file.
    ''' </summary>
    Structure UdtSetting
        Public StrKey As String
        Public StrVal As String
    End Structure

    ''' <summary>
    ''' One replacement pattern: enabled flag, target string and replacement string, stored with
    ''' CRLF line ends.
    ''' </summary>
    Structure UdtPT
        Public P01Boo有効 As Boolean
        Public P02Str対象文字列 As String
        Public P03Str置換文字列 As String
    End Structure

End Module
