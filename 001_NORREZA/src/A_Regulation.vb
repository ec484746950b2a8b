' Declares the state of a Windows Forms dialog built around a Spread grid (regulationFpSpread with
' its SheetView) plus text boxes, labels, buttons, radio buttons and a menu. It also holds the
' column-index groups, DataTable column names, label keys, SQL text for two master tables, and
' DataTables and flags that every part of this Partial class shares. Dispose releases the designer
' components container before the base form is disposed. The constructor runs the field
' initializers first and then InitializeComponent.
Imports Common
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.CalcEngine.CalcExcelUtil
Imports FarPoint.Excel
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.Model
Imports System.data.SQLite
Imports GrapeCity.Win.Input


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the components container throws,
        ' so the form's own handle is still released.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components is Nothing if the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in any part of the partial class bind to these controls, and
    ''' assigning a new instance to a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents btn_ErrChk As System.Windows.Forms.Button
    Friend WithEvents lblSbName As System.Windows.Forms.Label
    Friend WithEvents lbl_DecisionTime As System.Windows.Forms.Label
    Friend WithEvents lbl_ObjectEria As System.Windows.Forms.Label
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents lbl_ProductNo As System.Windows.Forms.Label
    Friend WithEvents lbl_ProductName As System.Windows.Forms.Label
    Friend WithEvents lbl_ContentJudge As System.Windows.Forms.Label
    Friend WithEvents btn_IngredienRegulationConversion As System.Windows.Forms.Button
    Friend WithEvents btn_BasicInfo As System.Windows.Forms.Button
    Friend WithEvents btn_SaveReturn As System.Windows.Forms.Button
    Friend WithEvents btn_AllClear As System.Windows.Forms.Button
    ''' <summary>
    ''' Typed dataset from Common; dtbTempVisible below uses its RegulationDataTableDataTable type.
    ''' </summary>
    Friend WithEvents DetailDataSet As Common.CommonDataSet
    Friend WithEvents txt_ObjectEria As Common.CustomTextBox
    Friend WithEvents txt_ProductNo As Common.CustomTextBox
    Friend WithEvents txt_ProductName As Common.CustomTextBox
    Friend WithEvents txt_DecisionTime As Common.CustomTextBox
    Friend WithEvents txt_ContentJudge As Common.CustomTextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Details_Title As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents txt_File As Common.CustomToolStripMenuItem
    Friend WithEvents txt_Print As Common.CustomToolStripMenuItem
    Friend WithEvents txt_Excel As Common.CustomToolStripMenuItem
    Friend WithEvents btn_CompAlldisp As System.Windows.Forms.RadioButton
    Friend WithEvents btn_CompInput1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_CompInput2 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_CompositionInfo As System.Windows.Forms.Button
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    Friend WithEvents regulationFpSpread As Common.CustomSpread
    ''' <summary>
    ''' The grid control and the sheet within it are held separately, so sheet-level events can be
    ''' handled apart from control-level ones.
    ''' </summary>
    Friend WithEvents regulationFpSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Font_Control As System.Windows.Forms.Label
    Friend WithEvents btn_Put As System.Windows.Forms.Button
    Friend WithEvents btn_Del As System.Windows.Forms.Button
    Friend WithEvents btn_Update As System.Windows.Forms.Button

    ''' <summary>
    ''' グリッド・ヘッダー
    ''' </summary>
    Private intColSubstance() As Integer = {0, 1, 2}
    ''' <summary>
    ''' The order is not ascending: column 8 sits between 5 and 6, so a loop over this array visits
    ''' 8 before 6 and 7.
    ''' </summary>
    Private intColRegulation() As Integer = {3, 4, 5, 8, 6, 7, 15}

    ''' <summary>
    ''' Groups may overlap. Column 2 is also in intColSubstance and column 15 is also in
    ''' intColRegulation, so a change through one group can affect the other.
    ''' </summary>
    Private intColInput() As Integer = {2, 8, 9, 10, 11, 13, 14, 15}

    ''' <summary>
    ''' Table and column names used to reach DataTable columns by string; renaming a column in the
    ''' dataset means changing the matching constant here.
    ''' </summary>
    Private Const cstrTABLE_NAME As String = "RegulationDataTable"
    Private Const cstrCAS_NO As String = "Cas_No"
    Private Const cstrSUBSTANCE_GROUP As String = "Substance_Group"
    Private Const cstrREGULATIONID As String = "RegulationId"
    Private Const cstrLAWS_REGULATIONS As String = "Laws_Regulations"
    Private Const cstrREPORT_USE As String = "Report_Use"
    Private Const cstrCLASSIFICATION As String = "Classification"
    Private Const cstrTHRESHOLD_DENOMINATOR As String = "Threshold_Denominator"
    Private Const cstrCONTENTJUDGE As String = "ContentJudge"
    Private Const cstrMAX_CONTENT As String = "Max_Content"
    Private Const cstrCONTENT As String = "Content"
    Private Const cstrCONTENT_UNIT As String = "Content_Unit"
    Private Const cstrUSE As String = "Use"
    Private Const cstrUSE_PART As String = "Use_Part"
    Private Const cstrUSE_CODE As String = "Use_Code"
    Private Const cstrCOMMENT As String = "Comment"

    ''' <summary>
    ''' Name of a column or property compared by string, like the other names above.
    ''' </summary>
    Private Const cstrVisible As String = "Visible"

    ''' <summary>
    ''' 基本情報表ID
    ''' </summary>
    Private Const cstrBASIC_INFO_ID = "A_BasicInfo"
    ''' <summary>
    ''' 配合情報ヘッダ
    ''' </summary>
    Private Const cstrINGREDIENT_INFO As String = "A_IngredientInfo"
    ''' <summary>
    ''' 入力可能か否かを判定するヘッダー情報
    ''' </summary>
    Private Const cstrENTRY_Y As String = "Entry Y"
    ''' <summary>
    ''' □無のラベル名
    ''' </summary>
    Private Const cstrMU As String = "lbl_Mu"
    ''' <summary>
    ''' □有のラベル名
    ''' </summary>
    Private Const cstrYU As String = "lbl_Yu"
    ''' <summary>
    ''' Ｎを表すデータ型
    ''' </summary>
    Private Const cstrN As String = "N"
    ''' <summary>
    ''' Ｙを表すデータ型
    ''' </summary>
    Private Const cstrY As String = "Y"
	''' <summary>
	''' 抽出する区分のデータ型 (2014/02/26)
    ''' </summary>
    Private Const cstrALL As String = "lbl_All"
    ''' <summary>
    ''' □有のラベル名
    ''' </summary>
    Private Const cstrYU_HYOJI As String = "btn_Aridisp"
    ''' <summary>
    ''' Ｙを表すデータ型
    ''' </summary>
    Private Const cstrY_HYOJI As String = "btn_Ydisp"
    ''' <summary>
    ''' 半角スペース(2014/02/28)
    ''' </summary>
    Private Const cstrSPACE As String = " "
    ''' <summary>
    ''' 製品情報の集計を表すデータ型
    ''' </summary>
    Private Const cstrSEI_HIN As String = "1"
    ''' <summary>
    ''' 材料情報の集計を表すデータ型
    ''' </summary>
    Private Const cstrZAI_RYO As String = "2"
    ''' <summary>
    ''' 副原料情報の集計を表すデータ型
    ''' </summary>
    Private Const cstrTZAI_RYO As String = "3"
    ''' <summary>
    ''' 部品情報の集計を表すデータ型
    ''' </summary>
    Private Const cstrBU_HIN As String = "4"

    ''' <summary>
    ''' 単位表示用
    ''' </summary>
    Private Const cintUnit_KG As Int32 = 1000
    ''' <summary>
    ''' Factors relative to grams: one kilogram is cintUnit_KG = 1000 grams, so 2.5 kg corresponds
    ''' to 2.5 × 1000 = 2500 g.
    ''' </summary>
    Private Const cintUnit_G As Int32 = 1
    Private Const cstrUnit_KG As String = "kg"
    Private Const cstrUnit_G As String = "g"
    Private Const cstrUnit_MG As String = "mg"
    Private Const cstrUnit_UG As String = "μg"
    Private Const cstr_GROUP As String = "G"

    '法規制種類
    Private Const cstrREGULATION_TYPE_VALUE_1 As String = "1"
    ''' <summary>
    ''' Each type value pairs with the label key of the same suffix: "1" with lbl_Regulation1, "2"
    ''' with lbl_Regulation2, "99" with lbl_Regulation99.
    ''' </summary>
    Private Const cstrREGULATION_TYPE_VALUE_2 As String = "2"
    Private Const cstrREGULATION_TYPE_VALUE_99 As String = "99"
    Private Const cstrREGULATION_TYPE_NAME_1 As String = "lbl_Regulation1"
    Private Const cstrREGULATION_TYPE_NAME_2 As String = "lbl_Regulation2"
    Private Const cstrREGULATION_TYPE_NAME_99 As String = "lbl_Regulation99"


    Private Const cintMAX_LENGTH As Integer = 1024
    ''' <summary>
    ''' エラーフラグ(1) あり
    ''' </summary>
    Private Const cstrERROR_FLAG_1 As String = "1"
    ''' <summary>
    ''' エラーフラグ(0) なし
    ''' </summary>
    Private Const cstrERROR_FLAG_0 As String = "0"
    ''' <summary>
    ''' 集計結果情報 入力状態()
    ''' </summary>
    Private Const cstrINPUT_STATUS_SURE As String = "確定"
    ''' <summary>
    ''' 集計結果情報 入力状態()
    ''' </summary>
    Private Const cstrINPUT_STATUS_SAVE As String = "一時保存"

    ''' <summary>
    ''' 言語切替 圏名取得用(2014/04/22)
    ''' </summary>
    Private Const C_AREA_NAME_J As Integer = 2
    ''' <summary>
    ''' The three language indexes are distinct but not sequential by name (C=1, J=2, E=3), so each
    ''' must be looked up by its own constant.
    ''' </summary>
    Private Const C_AREA_NAME_C As Integer = 1
    Private Const C_AREA_NAME_E As Integer = 3

    ''' <summary>
    ''' 圏ID(2014/02/21)
    ''' </summary>
    Private Const C_AREA_ID As String = "AREA_ID"

    ''' <summary>
    ''' 物質群コード用(2014/02/24)
    ''' </summary>
    Private Const cstrGROUP As String = "txt_Group"

    ''' <summary>
    ''' 物質コード用(2014/02/24)
    ''' </summary>
    Private Const cstrSUBSTANCE As String = "txt_Substance"

	''' <summary>
	''' Shares the value "3" with cstrINPUT_STATUS_3 below, although the two are declared
	''' separately.
	''' </summary>
	Private Const cstrDecisionStatus_3 As String = "3"          '更新状態

    ''' <summary>入力状況（入力中）</summary>
    Private Const cstrINPUT_STATUS_1 As String = "1"
    ''' <summary>入力状況（入力済)</summary>
    Private Const cstrINPUT_STATUS_2 As String = "2"
	''' <summary>入力状況（確定)</summary>
    Private Const cstrINPUT_STATUS_3 As String = "3"

    ''' <summary>
    ''' Quoted separators are literal, so the text always uses hyphens and a colon whatever the
    ''' current culture's separators are. This pattern stops at minutes.
    ''' </summary>
    Private Const cstrDATE_FORMAT As String = "yyyy'-'MM'-'dd HH':'mm"

    Private Const C_FORMAT_DATE As String = "yyyy'-'MM'-'dd"
    ''' <summary>
    ''' No separators at all, so the result is a fixed 14-digit string down to seconds.
    ''' </summary>
    Private Const C_FORMART_DATE_SS As String = "yyyyMMddHHmmss"

    Private Const cstrAT As String = "@"
	''' <summary>
	''' At most four decimals with trailing zeros dropped and at least one integer digit: 1.50000
	''' gives "1.5", 2 gives "2", 0.123456 rounds to "0.1235".
	''' </summary>
	Private Const cstrDEC_FORMAT As String = "0.####"

    Private Const C_REQUIRED_FLG As String = "1"
    Private Const C_REPORT_ID_ALL As String = "ALL"

    '-- 20140228 データセット検索 (start)--
    Private Const C_REGULATION_ID As String = "REGULATION_ID"
    Private Const C_USE_ID As String = "USE_ID"
    Private Const C_EFFECTIVE_DATE As String = "EFFECTIVE_DATE"
    Private Const C_TERM_DATE As String = "TERM_DATE"

    ''' <summary>
    ''' Neither query has a WHERE clause, so each returns every row of its table. The leading and
    ''' trailing spaces keep tokens apart if text is joined before or after.
    ''' </summary>
    Private Const C_REGULATION_SQL As String = " SELECT REGULATION_ID    , REGULATION_ABB    , REGULATION_VER FROM M_REGULATION "
    Private Const C_USELIST_SQL As String = " SELECT REGULATION_ID       , USE_ID       , DESCRIPTION       , DISPLAY_STRING       , USE_NAME_E       , USE_NAME_J       , USE_NAME_C       , APP_TYPE       , EFFECTIVE_DATE       , TERM_DATE     FROM M_USE_LIST "

    '-- 凡例表示フラグ(2014/02/28)
    Private strGroup As String = String.Empty           '-- 物質群の表示フラグを取得
    Private strSubstance As String = String.Empty       '-- 物質の表示フラグを取得
    ''' <summary>
    ''' Unlike the flags around them, these two start with set values, "0" and "1", rather than an
    ''' empty string.
    ''' </summary>
    Private strMu As String = "0"
    Private strYu As String = "1"
    Private strALL As String = String.Empty
    Private strYuHyoJi As String = String.Empty
    Private strYHyoJi As String = String.Empty
    Private intYuHyoJi As Integer = 1

    ''' <summary>
    ''' エラーフラグ(Newデータ取得)
    ''' </summary>
    Private strErrorFlag As String = String.Empty
    ''' <summary>
    ''' 入力状態
    ''' </summary>
    Private strInputStatus As String = String.Empty

    ''' <summary>
    ''' フォーム名
    ''' </summary>
    Private strFormName As String = String.Empty

    '-- 承認状態取得 (2014/03/13) --
    Private comLanguage As CommonLanguageManager

    Private _strVer As String
    Private _strProductWeight As String = String.Empty
    Private _strProductMass As String
    Private _strWeightUnit As String = String.Empty

    Private _streParentId As String = String.Empty
    '-- 020140221 親IDより共有情報を取得 --
    Private _strXMLpath As String = String.Empty
    '-- 2014/02/26 較正 --
    Private aContentsError As A_ContentsError   '-- 使用物質別含有物質 画面の定義
    Private aUseCodeRegulation As A_UseCodeRegulation
    '-- 画面遷移　変数定義 2014/02/27--（Start）
    Private aMessageInfo As A_MessageInfo       '-- 各法規制値一覧(表) (2014/02/25)
    '-- 画面遷移　変数定義 2014/02/27--（End）

    Private sqlite As SQLiteDBHelper                            'SQLiteDBへのアクセス(2014/02/19)
    ''' <summary>
    ''' DataTables created by New at field initialization exist and are empty before any form code
    ''' runs, so reading them before a load yields zero rows. By contrast, dtbDisplayString,
    ''' drVisible, dtbTempVisible and regulationDataGridView are Nothing until assigned.
    ''' </summary>
    Private areaSubstanceDataTable As New DataTable             '物質群マスタのデータテーブル定義(2014/02/19)
    Private areaInfoDataTable As New DataTable					'圏情報のデータテーブル定義
    Private MaterialListDataTable As New DataTable				'材料リストのデータテーブル定義(2014/02/25)
    Private gridListDataTable As New DataTable ' (2014/02/21)

    Private _dtbArea As New DataTable          '-- 圏マスタ (2014/02/19)

    '-- R会用 (2014/02/27)
    Private mdtbAreaReguration As New DataTable             '-- 圏物質リスト情報
    Private mdtbReguration As New DataTable                 '-- 法規制情報
    Private mdtbUseList As New DataTable                    '-- 法規制情報用途情報

    Private mstrRequiredMsg As String = String.Empty        '-- Error用メッセージ (2014/03/14)
    Private mblnAllFlg As Boolean = False                   '-- 抽出する区分フラグ (2014/03/14)

    Private _strProductNo As String = String.Empty
    Private _strProductName As String = String.Empty

    Private strAreaIds As String = String.Empty             '-- 圏ID
    Private strUseELV As String = String.Empty
    Private strUseRohs As String = String.Empty

    Private _streDecisionTime As String = String.Empty

    '-- 2014/04/14 Use_Codeの結合文字カンマを半角スペース編集(Start)--(mod 2014/05/07)
    Private useCodeDataTable As New DataTable

    '-- 品目登録解除 (2014/03/20) --
    Private _streRegulationStatus As String = String.Empty
    Private _streIngredientInfoStatus As String = String.Empty
    Private _strIngredientDecisionTime As String = String.Empty

    Private strRegulationName1 As String = String.Empty
    Private strRegulationName2 As String = String.Empty
    Private strRegulationName99 As String = String.Empty

    ''' <summary>
    ''' Array of rows, Nothing until assigned.
    ''' </summary>
    Private drVisible() As System.Data.DataRow
    Private dtbTempVisible As CommonDataSet.RegulationDataTableDataTable
    '-- 2014/7/2
    Private blnBack As Boolean = False
    Private strFinalize As String = String.Empty
    Private strReleaseFinalize As String = String.Empty

    ''' <summary>
    ''' Each value equals a control name, and the release key is that name with "_Release" appended.
    ''' </summary>
    Private Const cstrFINALIZE As String = "btn_Decision"                   '-- 確定
    Private Const cstrRELEASEFINALIZE As String = "btn_Decision_Release"    '-- 確定解除
    Private blnFinalizeFlg As Boolean = False                               '-- 確定より状態を保持

    '-- 2014/07/23
    Private comboCellTypeYN As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    ''' <summary>
    ''' Cell type objects are created once per form instance, so every cell given the same instance
    ''' shares its settings.
    ''' </summary>
    Private comboCellTypeENTRYYN As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    '-- 2014/07/25
    Private ChkBoxCellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType

    Private blnClickFlg As Boolean = True

    '-- 選択セル (2014/2/3)
    Private intClickRowIndex As Integer = 0
    Private intClickColIndex As Integer = 0
    '--
    Private _blnCompounding As Boolean = False
    Private Const cstrConvlog As String = "ConvertFromComposition.txt"
    ''' <summary>
    ''' Built once when the form is created: the application directory, a "Log" subfolder and the
    ''' file name. Path.Combine only joins text and neither checks nor creates the folder.
    ''' </summary>
    Private strLogFilePath As String = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Log", cstrConvlog)
    ''' <summary>
    ''' Encoding.GetEncoding throws if the runtime does not support the named encoding; because this
    ''' is a field initializer, that would surface while the form is being constructed.
    ''' </summary>
    Private sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    '-- 2016.6.16 法規制表示設定画面の「備考」表示対応 ↓
    Private dtbDisplayString As DataTable
    '-- 2016.6.16 法規制表示設定画面の「備考」表示対応 ↑

    Private regulationDataGridView As Object

    ''' <summary>
    ''' Field initializers run before InitializeComponent, so the DataTables, cell types, log path
    ''' and encoding already exist when the designer code runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
