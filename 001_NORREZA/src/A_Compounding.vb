' Declares a Windows Forms window with buttons, check boxes, a text box, labels and a spreadsheet
' control, plus its constants and working fields. It also overrides disposal so that its component
' container is released along with the form. The fields hold the management, client, confirmer and
' publisher data types from CommonXMLFileNORREZA, a product row, a regulation table, and helper
' objects for language, compression and file I/O.
Imports Common
Imports Common.CommonDataSet
Imports System.Xml
Imports Common.CommonXMLFileNORREZA

Imports GrapeCity.Win.PluginInputMan

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A_Compounding
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form still cleans up even if disposing the container throws.
        Try
            ' Owned components are released only on an explicit Dispose call (disposing True), and
            ' only if a container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base call comes last, so the form's own cleanup runs after its components are
            ' released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these buttons' events through Handles clauses.
    ''' </summary>
    Friend WithEvents btn_Addition As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_BasicInfo As System.Windows.Forms.Button
    Friend WithEvents btn_CompoundingRun As System.Windows.Forms.Button
    Friend WithEvents lbl_SbName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Five independent check boxes, so any combination of the categories can be selected at once.
    ''' </summary>
    Friend WithEvents chk_ProductInformation As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AdminInformation As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ApprovalInformation As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ReplyInformation As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PublisherInformation As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_ObjectEria As System.Windows.Forms.Label
    Friend WithEvents DetailDataSet As Common.CommonDataSet
    Friend WithEvents txt_ObjectEria As Common.CustomTextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Details_Title As System.Windows.Forms.Label
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    ''' <summary>
    ''' A sheet view object held separately from the CustomSpread control declared on the next line.
    ''' </summary>
    Friend WithEvents CompoundSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents CompoundSpread As Common.CustomSpread
    Friend WithEvents lbl_Font_Control As System.Windows.Forms.Label

#Region "定数"

    '要望対応2015/04/24 start
    Private Const C_AREA_NAME_J As Int32 = 2
    ''' <summary>
    ''' The declaration order differs from the value order: C maps to 1, J to 2 and E to 3.
    ''' </summary>
    Private Const C_AREA_NAME_C As Int32 = 1
    Private Const C_AREA_NAME_E As Int32 = 3
    '要望対応2015/04/24 end

    '要望対応2015/04/30 start
    Private Const C_TITLE_CLASS As Integer = 1
    ''' <summary>
    ''' C_TITLE_CLASS is 1 and this constant is 3, so the two cannot be mixed up with C_AREA_ID,
    ''' which is 0.
    ''' </summary>
    Private Const C_TITLE_NAME_CLASS As Integer = 3
    Private Const C_AREA_ID As Integer = 0
    '要望対応2015/04/30 end
#End Region

#Region "変数"

    ''' <summary>管理項目ステータス"入力許可"</summary>
    Private Const C_STATUS_INPUT_ADMIT As String = "1"
    ''' <summary>管理項目ステータス"仮保存"</summary>
    Private Const C_STATUS_INPUT_TEMP_SAVE As String = "2"
    ''' <summary>管理項目ステータス"未入力"</summary>
    Private Const C_STATUS_INPUT_NULL As String = "3"
    ''' <summary>管理項目フォーマット出力可能</summary>
    Private Const C_TRANSMIT_OUTPUT As String = "1"
    ''' <summary>管理項目フォーマット出力不可</summary>
    Private Const C_TRANSMIT_NO_OUTPUT As String = "0"

    ''' <summary>
    ''' Unit strings are lowercase, so plain equality only matches input such as "kg", not "KG".
    ''' </summary>
    Private Const C_MASSUNIT_KG As String = "kg"
    Private Const C_MASSUNIT_G As String = "g"
    Private Const C_MASSUNIT_MG As String = "mg"
    ''' <summary>
    ''' Has the same character value as C_CHAR_C.
    ''' </summary>
    Private Const C_DOTTO As Char = "."c
    ''' <summary>
    ''' Both extensions include the leading dot, so a base name can be joined directly, as in "abc"
    ''' &amp; C_IEC giving "abc.xml".
    ''' </summary>
    Private Const C_IEC As String = ".xml"
    Private Const C_SHAI As String = ".shai"
    Private Const C_UNDERSCORE As String = "_"

    Private Const C_STAR As String = "*"
    Private Const C_LINE As String = "|"

    '成分情報登録に使う用　▼2015/02/05
    Private Const C_NAME_CH As String = "Name_Ch"
    ''' <summary>
    ''' Column-style name keys, one per language, which sit alongside the three area constants
    ''' above.
    ''' </summary>
    Private Const C_NAME_JP As String = "Name_Jp"
    Private Const C_NAME_EN As String = "Name_En"
    Private Const C_CHAR_C As Char = "."c
    '成分情報登録に使う用　▲2015/02/05

    Private comLanguage As CommonLanguageManager

    ''' <summary>圧縮ファイル操作クラス</summary>
    Private comCompressFiles As CommonCompressFiles
    ''' <summary>ファイルIO処理クラス</summary>
    Private comFileIo As CommonFileIo

    '一時ファイル用パス

    'XMLファイル用データセット
#Region "NORREZA XMLファイル"
    Private struBaseData As CommonXMLFileNORREZA.struBaseInfo          '管理情報（基本部）
    Private struClientData As CommonXMLFileNORREZA.struClientInfo          'クライアント
    Private struConfirmerData As struConfirmerInfo     '製品の取扱の責任を有する者
    Private struPublisherData As struPublisherInfo     '発行者
    ''' <summary>
    ''' Holds a single product row, whereas the next field holds a whole regulation table.
    ''' </summary>
    Private drProductData As ProductDataTableRow           '製品データテーブル
    Private dtbRegulationData As RegulationDataTableDataTable    '規制不適合データテーブル
#End Region
    '▲コンポジションテーブルデータ取得

    '▼XMLファイル・zipファイル

    '格納用ファイル配列
    Private strFilesNames() As String
    '格納先フォルダパス
    'XMLファイル保存先フォルダパス
    '▲XMLファイル・zipファイル

    '▼外部変数
    'ErrList格納用Form
    Private aContentsError As A_ContentsError
    '並び順No
    '成分情報格納用Form
    Private aIngredientInfo As A_IngredientInfo


    '管理項目の定数
    '導入済
    '仮保存
    '空白

    '戻るボタンを押下した場合にtrue

    '▲外部変数
#End Region


End Class
