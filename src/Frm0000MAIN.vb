' Holds the member declarations of a main Windows Forms window whose controls cover file-level
' search and replace: buttons for settings, count check, replace and text export, combo boxes for
' read/write encoding and write line endings, option check boxes, a results list view with a
' rich-text preview, plus data tables and file/folder dialogs. Every control is a WithEvents
' field, so handlers declared with Handles clauses elsewhere in the partial class attach whenever
' a field is assigned. The constructor runs InitializeComponent, and the Dispose override releases
' the designer's component container before the base form cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Frm0000MAIN
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Data columns and tables are kept as fields so code can reach them by name; being WithEvents,
    ''' assigning a new instance here moves any Handles-bound handlers to it automatically.
    ''' </summary>
    Friend WithEvents DataColumn1 As System.Data.DataColumn
    Friend WithEvents DataColumn2 As System.Data.DataColumn
    Friend WithEvents DataColumn3 As System.Data.DataColumn
    Friend WithEvents DataColumn4 As System.Data.DataColumn
    Friend WithEvents DataColumn5 As System.Data.DataColumn
    Friend WithEvents DataTable2 As System.Data.DataTable
    Friend WithEvents DataColumn6 As System.Data.DataColumn
    Friend WithEvents DataTable3 As System.Data.DataTable
    Friend WithEvents DataColumn7 As System.Data.DataColumn
    Friend WithEvents DataTable4 As System.Data.DataTable
    Friend WithEvents DataColumn8 As System.Data.DataColumn
    ''' <summary>
    ''' Action buttons; each field is Nothing until InitializeComponent assigns it, so event
    ''' handlers only fire after construction.
    ''' </summary>
    Friend WithEvents Btn設定 As System.Windows.Forms.Button
    Friend WithEvents Btn件数チェック As System.Windows.Forms.Button
    Friend WithEvents Btn置換実行 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Pnlオプション As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The three encoding and line-ending combo boxes are separate from the option check boxes in
    ''' the option panel that follows.
    ''' </summary>
    Friend WithEvents Cmb書込改行コード As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb書込エンコード As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb読込エンコード As System.Windows.Forms.ComboBox
    Friend WithEvents Chk置換確認 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk大小区別 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Chk置換対象 As System.Windows.Forms.CheckBox
    Friend WithEvents TxtMAX強調 As System.Windows.Forms.TextBox
    Friend WithEvents Chk対象強調 As System.Windows.Forms.CheckBox
    Friend WithEvents Chk正規表現 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Nested split containers divide the window, so resizing one splitter affects the panels
    ''' inside the others.
    ''' </summary>
    Friend WithEvents SpcLeft As System.Windows.Forms.SplitContainer
    Friend WithEvents SpcRight As System.Windows.Forms.SplitContainer
    Friend WithEvents Lsv検索対象一覧 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Rxtプレビュー As System.Windows.Forms.RichTextBox
    Friend WithEvents Pnl候補 As System.Windows.Forms.Panel
    Friend WithEvents Btn候補次 As System.Windows.Forms.Button
    Friend WithEvents Btn候補前 As System.Windows.Forms.Button
    Friend WithEvents Txtフルパス As System.Windows.Forms.TextBox
    Friend WithEvents Chk検索結果一覧 As System.Windows.Forms.CheckBox
    Friend WithEvents Rxtダミー As System.Windows.Forms.RichTextBox
    Friend WithEvents SpcForm As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents SpcMoji As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Chk同一行出力 As System.Windows.Forms.CheckBox
    Friend WithEvents Btnテキスト出力 As System.Windows.Forms.Button
    Friend WithEvents Chk該当行のみ As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Dialogs are declared as fields, so each keeps its state, such as the last chosen path,
    ''' between uses for the life of the form.
    ''' </summary>
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Rdbカンマ区切り As System.Windows.Forms.RadioButton
    Friend WithEvents Rdbタブ区切り As System.Windows.Forms.RadioButton
    Friend WithEvents Chkダブルクォーテーション As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBOM As System.Windows.Forms.CheckBox
    Friend WithEvents Tsm送る As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Public and initialized to True when the instance is created, before the constructor body
    ''' runs, so any code reading it sees True until something sets it False.
    ''' </summary>
    Public Pflg処理 As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first; until it returns the control fields are Nothing and any
    ''' access to them would throw.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, and disposing is
        ' False on the finalizer path, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always releases its own window resources.
        MyBase.Dispose(disposing)
    End Sub

End Class
