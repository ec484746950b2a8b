' Declares the fields, constants and lifetime code of a Windows Forms screen that lists materials,
' substances and masses in a FarPoint spread grid. The SQL constants read whole master tables
' (substances, regulations, use list, material conversion), or only the CAS numbers that one
' regulation flag marks. The form-level DataTables are created empty so that they exist before any
' result is loaded into them. Several name constants only work if they match other text exactly:
' the usage-condition names must equal the substance query's aliases, and the Max(...) expressions
' must name the new-number columns. Construction runs the field initializers and then
' InitializeComponent, and Dispose releases the component container before the base form.
Option Explicit On

Imports FarPoint.Win
Imports System.Data.SQLite
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.SheetView

'----------------------------------------------------------------------
'　機能：材料、物質、質量一覧部
'　備考：design(XXX_Design.VB)は弄らないでください
'----------------------------------------------------------------------
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handler methods that use a Handles clause attach automatically
    ''' whenever a control is assigned to one of these fields, and moves them to the new object if
    ''' the field is reassigned.
    ''' </summary>
    Friend WithEvents btn_ErrChk As System.Windows.Forms.Button
    Friend WithEvents lbl_IngredientInfo As System.Windows.Forms.Label
    Friend WithEvents lbl_DecisionTime As System.Windows.Forms.Label
    Friend WithEvents lbl_ObjectEria As System.Windows.Forms.Label
    Friend WithEvents btn_SaveReturn As System.Windows.Forms.Button
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents btn_RegulationInfo As System.Windows.Forms.Button
    Friend WithEvents btn_BasicInfo As System.Windows.Forms.Button
    Friend WithEvents lbl_ProductNo As System.Windows.Forms.Label
    Friend WithEvents lbl_ProductName As System.Windows.Forms.Label
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents DetailDataSet As Common.CommonDataSet
    Friend WithEvents btn_UpdateSubstance As System.Windows.Forms.Button
    Friend WithEvents btn_AllClear As System.Windows.Forms.Button
    Friend WithEvents txt_ObjectEria As Common.CustomTextBox
    Friend WithEvents txt_DecisionTime As Common.CustomTextBox
    Friend WithEvents txt_ProductNo As Common.CustomTextBox
    Friend WithEvents txt_ProductName As Common.CustomTextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As Common.CustomToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As Common.CustomToolStripMenuItem
    Friend WithEvents mem_IngredientInfoOutput As Common.CustomToolStripMenuItem
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Details_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    Friend WithEvents IngredientSpread As Common.CustomSpread
    ''' <summary>
    ''' The sheet is kept in its own field beside the spread control.
    ''' </summary>
    Friend WithEvents IngredientSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Font_Control As System.Windows.Forms.Label
    Friend WithEvents txt_ProductMass As Common.CustomTextBox
    Friend WithEvents lbl_ProductMass As System.Windows.Forms.Label

    '材質の列位置(配列です)
    Private intColClass() As Integer = {0, 1}
    '分類記号の列位置(配列です)
    Private intColParts() As Integer = {2, 3}
    '材質の010～Alltextの列位置(配列です)
    Private intColQualityMaterial() As Integer = {4, 5, 6, 7, 8, 9, 10}

    '材質の分類記号、材質名称のマージフラグ
    Private Const C_MARGED_FLG As String = "MARGED"

    '全て空のキー値
    Private Const C_ALLNULL As String = "ALLNULL"
    '@キー値
    Private Const C_CHAR_AT As Char = "@"
    'キー値
    Private Const C_SET As String = "1"

    'ボタン押下下
    Private Const C_COMMA As String = ","

    'ドットの場所への変換
    Private Const C_DOTTO As Char = "."

    '日付フォーマット
    Private Const C_DATETIME_FORMAT As String = "yyyy'-'MM'-'dd HH':'mm"

    'ファイル作成日時
    Private Const C_FORMART_DATE_SS As String = "yyyyMMddHHmmss"

    'エリアID
    Private Const C_AREA_ID As Integer = 0
    '対象エリア ：言語
    Private Const C_AREA_NAME_J As Integer = 2
    ''' <summary>
    ''' The language indexes are 2 for J, 1 for C and 3 for E, which is not the order of the names,
    ''' and C_AREA_ID is 0. Pick the index by constant, not by adding an offset.
    ''' </summary>
    Private Const C_AREA_NAME_C As Integer = 1
    ''' <summary>
    ''' English is index 3, the highest of the three language indexes.
    ''' </summary>
    Private Const C_AREA_NAME_E As Integer = 3

    '新しい分類番号
    Private Const C_COL_CLASSNO As String = "NewClassNo"
    '新しい分類番号
    Private Const C_COL_PARTSNO As String = "NewPartsNo"
    '新しい品番号
    Private Const C_COL_QUALINO As String = "NewQualiNo"
    'すべてNULL
    Private Const C_COL_ALLNULL As String = "NewFlg"

    'EVL適用除外期間
    Private Const C_COL_ELVKIKAN As String = "ELV適用除外期間"
    'RoHS適用除外期間
    Private Const C_COL_ROHSKIKAN As String = "RoHS適用除外期間"
    'RoHS選択条件区分
    Private Const C_COL_ROHSSELECT As String = "RoHS選択条件区分"
    'EVL選択条件区分
    Private Const C_COL_ELVSELECT As String = "ELV選択条件区分"
    'RoHSカテゴリ区分
    Private Const C_COL_ROHSKATEI As String = "RoHS全カテゴリー"
    '材質分類ID（切り替えなく固定）
    Private Const C_COL_MATERIALID As String = "材質分類ID"

    'E-V用途コード
    Private Const C_COL_USE_ID_ELV As String = "EVL用途コード"
    'RoHS選択条件区分
    Private Const C_COL_USE_ID_ROHS As String = "RoHS用途コード"
    '用途コード
    Private Const C_COL_USE_ID As String = "用途コード"

    ''' <summary>
    ''' These 22 names must stay identical to the aliases in C_SUBSTANCE_SQL, where for example
    ''' USAGE_CONDITION_05 is returned as 用途画面表示条件_05. A changed digit or character would no longer
    ''' match any column of the query result.
    ''' </summary>
    Private Const C_COL_USAGE_CONDITION_01 As String = "用途画面表示条件_01"
    Private Const C_COL_USAGE_CONDITION_02 As String = "用途画面表示条件_02"
    Private Const C_COL_USAGE_CONDITION_03 As String = "用途画面表示条件_03"
    Private Const C_COL_USAGE_CONDITION_04 As String = "用途画面表示条件_04"
    Private Const C_COL_USAGE_CONDITION_05 As String = "用途画面表示条件_05"
    Private Const C_COL_USAGE_CONDITION_06 As String = "用途画面表示条件_06"
    Private Const C_COL_USAGE_CONDITION_07 As String = "用途画面表示条件_07"
    Private Const C_COL_USAGE_CONDITION_08 As String = "用途画面表示条件_08"
    Private Const C_COL_USAGE_CONDITION_09 As String = "用途画面表示条件_09"
    Private Const C_COL_USAGE_CONDITION_10 As String = "用途画面表示条件_10"
    Private Const C_COL_USAGE_CONDITION_11 As String = "用途画面表示条件_11"
    Private Const C_COL_USAGE_CONDITION_12 As String = "用途画面表示条件_12"
    Private Const C_COL_USAGE_CONDITION_13 As String = "用途画面表示条件_13"
    Private Const C_COL_USAGE_CONDITION_14 As String = "用途画面表示条件_14"
    Private Const C_COL_USAGE_CONDITION_15 As String = "用途画面表示条件_15"
    Private Const C_COL_USAGE_CONDITION_16 As String = "用途画面表示条件_16"
    Private Const C_COL_USAGE_CONDITION_17 As String = "用途画面表示条件_17"
    Private Const C_COL_USAGE_CONDITION_18 As String = "用途画面表示条件_18"
    Private Const C_COL_USAGE_CONDITION_19 As String = "用途画面表示条件_19"
    Private Const C_COL_USAGE_CONDITION_20 As String = "用途画面表示条件_20"
    Private Const C_COL_USAGE_CONDITION_21 As String = "用途画面表示条件_21"
    ''' <summary>
    ''' Number 22 matches the last usage column that C_SUBSTANCE_SQL selects.
    ''' </summary>
    Private Const C_COL_USAGE_CONDITION_22 As String = "用途画面表示条件_22"

    '材質分類ID(Integer値)
    Private Const C_COL_MATERIALID_INT As Integer = 41

    '入力判定：判定
    Private Const C_INPUT_DECIDE As String = "1"
    '入力判定：仮登録
    Private Const C_INPUT_TEMP As String = "2"
    '入力判定：判定
    Private Const C_INPUT_NONE As String = "3"
    'NO EXEMPTION
    Private Const C_NO_EXEMPTION As String = "No exemption"
    'BELOW THRESHOLD
    Private Const C_BELOW_THRESHOLD As String = "Below threshold"
    '用途コード:0001
    Private Const C_USE_ID_NO_EXEMPTION As String = "0001"
    '用途コード:0002
    Private Const C_USE_ID_BELOW_THRESHOLD As String = "0002"

    '条件区分
    Private Const C_SPACE As String = " "
    ''' <summary>
    ''' Unlike the constants around it, this separator is a per-instance field, so code in the class
    ''' can reassign it.
    ''' </summary>
    Private strSemicolon As String = ";"


    '準化学物質
    'DBT
    Private Const C_DBT As String = "DBT"
    'DOT
    Private Const C_DOT As String = "DOT"
    'PFOS
    Private Const C_PFOS As String = "PFOS"
    'SVHC
    Private Const C_UBCV As String = "SVHC"

    '質量単位
    'mg
    Private Const C_MG As String = "mg"
    'kg
    Private Const C_KG As String = "kg"
    'g
    Private Const C_G As String = "g"
    'μg
    Private Const C_UG As String = "μg"

    ''' <summary>
    ''' Has no WHERE clause, so it returns every M_SUBSTANCE row. The Japanese aliases become the
    ''' column names of the result, so code that reads by name must use these aliases, not the
    ''' database column names. It is Friend, so other code in the same assembly can read it.
    ''' </summary>
    Friend Const C_SUBSTANCE_SQL As String = "SELECT CHEMICAL_TYPE         AS 物質コード種別 " _
                                               & ",CHEMICAL_CD           AS CAS番号 " _
                                               & ",EC_NO                 AS EC_NO " _
                                               & ",SUBSTANCE_NAME_E      AS 物質名英 " _
                                               & ",SUBSTANCE_NAME_J      AS 物質名日 " _
                                               & ",SUBSTANCE_NAME_C      AS 物質名中 " _
                                               & ",SUBSTANCE_SYNONYMS_E  AS 物質名別名英 " _
                                               & ",SUBSTANCE_SYNONYMS_J  AS 物質名別名日 " _
                                               & ",SUBSTANCE_SYNONYMS_C  AS 物質名別名中 " _
                                               & ",SUBSTANCE_GROUP_E     AS 参考物質群名英 " _
                                               & ",SUBSTANCE_GROUP_J     AS 参考物質群名日 " _
                                               & ",SUBSTANCE_GROUP_C     AS 参考物質群名中 " _
                                               & ",REGULATION_TYPE_01    AS 規制種別_01 " _
                                               & ",REGULATION_TYPE_02    AS 規制種別_02 " _
                                               & ",REGULATION_TYPE_03    AS 規制種別_03 " _
                                               & ",REGULATION_TYPE_04    AS 規制種別_04 " _
                                               & ",REGULATION_TYPE_05    AS 規制種別_05 " _
                                               & ",REGULATION_TYPE_06    AS 規制種別_06 " _
                                               & ",REGULATION_TYPE_07    AS 規制種別_07 " _
                                               & ",REGULATION_TYPE_08    AS 規制種別_08 " _
                                               & ",REGULATION_TYPE_09    AS 規制種別_09 " _
                                               & ",ENTRY_DATE            AS 登録日 " _
                                               & ",USAGE_CONDITION_01    AS 用途画面表示条件_01 " _
                                               & ",USAGE_CONDITION_02    AS 用途画面表示条件_02 " _
                                               & ",USAGE_CONDITION_03    AS 用途画面表示条件_03 " _
                                               & ",USAGE_CONDITION_04    AS 用途画面表示条件_04 " _
                                               & ",USAGE_CONDITION_05    AS 用途画面表示条件_05 " _
                                               & ",USAGE_CONDITION_06    AS 用途画面表示条件_06 " _
                                               & ",USAGE_CONDITION_07    AS 用途画面表示条件_07 " _
                                               & ",USAGE_CONDITION_08    AS 用途画面表示条件_08 " _
                                               & ",USAGE_CONDITION_09    AS 用途画面表示条件_09 " _
                                               & ",USAGE_CONDITION_10    AS 用途画面表示条件_10 " _
                                               & ",USAGE_CONDITION_11    AS 用途画面表示条件_11 " _
                                               & ",USAGE_CONDITION_12    AS 用途画面表示条件_12 " _
                                               & ",USAGE_CONDITION_13    AS 用途画面表示条件_13 " _
                                               & ",USAGE_CONDITION_14    AS 用途画面表示条件_14 " _
                                               & ",USAGE_CONDITION_15    AS 用途画面表示条件_15 " _
                                               & ",USAGE_CONDITION_16    AS 用途画面表示条件_16 " _
                                               & ",USAGE_CONDITION_17    AS 用途画面表示条件_17 " _
                                               & ",USAGE_CONDITION_18    AS 用途画面表示条件_18 " _
                                               & ",USAGE_CONDITION_19    AS 用途画面表示条件_19 " _
                                               & ",USAGE_CONDITION_20    AS 用途画面表示条件_20 " _
                                               & ",USAGE_CONDITION_21    AS 用途画面表示条件_21 " _
                                               & ",USAGE_CONDITION_22    AS 用途画面表示条件_22 " _
                                               & " FROM M_SUBSTANCE "       'マスタ化学物質_CAS登録番号、SQL
    ''' <summary>
    ''' Reads every regulation row without a filter. C_REGULATION_ID and C_REGULATION_ABB name
    ''' columns of this result.
    ''' </summary>
    Private Const C_REGULATION_SQL As String = "SELECT  REGULATION_ID,REGULATION_ABB,REGULATION_NAME_E,REGULATION_NAME_J,REGULATION_NAME_C,REGULATION_ABB FROM M_REGULATION"   '規制情報SQL
    ''' <summary>
    ''' Returns only CAS numbers whose REGULATION_TYPE_05 is the text '1' and whose
    ''' USAGE_CONDITION_05 holds at least one character. For example, a flagged substance with an
    ''' empty-string condition is left out, and so is one with NULL.
    ''' </summary>
    Private Const C_CHEMLIST_LR05_SQL As String = "SELECT CHEMICAL_CD FROM M_SUBSTANCE " _
                                                    & "WHERE REGULATION_TYPE_05 = '1' " _
                                                    & "                       AND USAGE_CONDITION_05 IS NOT NULL " _
                                                    & "                       AND LENGTH(USAGE_CONDITION_05) > 0" 'EU ELV、日本 資源循環法対象物質SQL
    ''' <summary>
    ''' Uses the same filter as the 05 list, applied to REGULATION_TYPE_07 and USAGE_CONDITION_07.
    ''' </summary>
    Private Const C_CHEMLIST_LR07_SQL As String = "SELECT CHEMICAL_CD FROM M_SUBSTANCE " _
                                                    & "WHERE REGULATION_TYPE_07 = '1' " _
                                                    & "                       AND USAGE_CONDITION_07 IS NOT NULL " _
                                                    & "                       AND LENGTH(USAGE_CONDITION_07) > 0" 'EU ELV、日本 資源循環法対象物質SQL
    ''' <summary>
    ''' Created empty with the form, so a lookup before loading finds no rows instead of hitting
    ''' Nothing.
    ''' </summary>
    Private mdtbChem05List As System.Data.DataTable = New DataTable
    ''' <summary>
    ''' Is a separate table from the 05 list, so the two regulation columns are never mixed.
    ''' </summary>
    Private mdtbChem07List As System.Data.DataTable = New DataTable

    ''' <summary>
    ''' Gives a date-only counterpart to C_DATETIME_FORMAT. The quoted hyphens are written
    ''' literally, so the separator stays a hyphen under any culture's date separator.
    ''' </summary>
    Private Const C_FORMAT_DATE As String = "yyyy'-'MM'-'dd"

    ''' <summary>
    ''' These four names equal columns selected by C_USELIST_SQL, and renaming a column in that
    ''' query breaks lookups by these constants.
    ''' </summary>
    Private Const C_REGULATION_ID As String = "REGULATION_ID"
    Private Const C_USE_ID As String = "USE_ID"
    Private Const C_EFFECTIVE_DATE As String = "EFFECTIVE_DATE"
    Private Const C_TERM_DATE As String = "TERM_DATE"
    ''' <summary>
    ''' Like the other tables declared with New, it starts empty rather than Nothing.
    ''' </summary>
    Private mdtbReguration As System.Data.DataTable = New DataTable
    Private mdtbUseList As System.Data.DataTable = New DataTable

    ''' <summary>
    ''' Reads all of M_USE_LIST with no filter, including the EFFECTIVE_DATE and TERM_DATE columns
    ''' that C_EFFECTIVE_DATE and C_TERM_DATE name.
    ''' </summary>
    Private Const C_USELIST_SQL As String = " SELECT REGULATION_ID       " _
                                               & ", USE_ID       " _
                                               & ", DESCRIPTION       " _
                                               & ", DISPLAY_STRING       " _
                                               & ", USE_NAME_E       " _
                                               & ", USE_NAME_J       " _
                                               & ", USE_NAME_C       " _
                                               & ", APP_TYPE       " _
                                               & ", EFFECTIVE_DATE       " _
                                               & ", TERM_DATE " _
                                               & "    FROM M_USE_LIST "


    ''' <summary>
    ''' Returns all material conversion rows, pairing NS_MATERIAL_ID and NS_CLASS_ID with
    ''' JAMP_MATERIAL_ID and JAMP_CLASS_ID.
    ''' </summary>
    Private Const C_CONMAT_SQL As String = "SELECT NS_MATERIAL_ID " _
                                               & "     , NS_CLASS_ID " _
                                               & "    , JAMP_MATERIAL_ID " _
                                               & "    , JAMP_CLASS_ID " _
                                               & " FROM M_CONV_MATERIAL"    '材質変換マスタSQL
    ''' <summary>
    ''' The three counters start at 0. The C_COMPUTE_MAX_* strings are DataTable.Compute expressions
    ''' over columns that must be named exactly as C_COL_CLASSNO, C_COL_PARTSNO and C_COL_QUALINO.
    ''' Compute returns DBNull when no row matches, so the result must be checked before it is
    ''' converted to Integer.
    ''' </summary>
    Private intNewClassNo As Integer = 0        '新しい分類番号
    Private intNewPartsNo As Integer = 0        '新しい部品番号
    Private intNewQualiNo As Integer = 0        '新しい品質番号

    ''' <summary>
    ''' 新しい分類番号の最大値を求める
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_COMPUTE_MAX_CLASS As String = "Max(NewClassNo)"


    ''' <summary>
    ''' 新しい部品番号の最大値を求める
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_COMPUTE_MAX_PARTS As String = "Max(NewPartsNo)"


    ''' <summary>
    ''' 新しい品質番号の最大値を求める
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_COMPUTE_MAX_QUALI As String = "Max(NewQualiNo)"

    '規制略称
    Private Const C_REGULATION_ABB As String = "REGULATION_ABB"

    ''' <summary>
    ''' Gives the name of the header table, and the next seven constants are its column names. Any
    ''' code that reads or writes these columns by name depends on the exact strings.
    ''' </summary>
    Private Const C_IAB01HEADER As String = "IAB01Header"
    Private Const C_PRODUCT_NO As String = "製品品番"
    Private Const C_PRODUCT_NAME As String = "製品名"
    Private Const C_DECISION_TIME As String = "確定日時"
    Private Const C_AREA As String = "対象エリア"
    Private Const C_MASS As String = "製品質量"
    Private Const C_MASS_TOTAIL As String = "材料質量総計"
    Private Const C_MASS_RATE As String = "製品質量に対する材料総計比"

    ''' <summary>
    ''' Names the material total table and its three columns.
    ''' </summary>
    Private Const C_IAB01MATERIALTOTAIL As String = "IAB01MaterialTotail"
    Private Const C_MATERIAL_SYMBOL As String = "分類記号"
    Private Const C_MATERIAL_NAME As String = "材質名称"
    Private Const C_MATERIAL_MASS As String = "質量"

    ''' <summary>
    ''' Names the substance total table and the columns from 312 to 319.
    ''' </summary>
    Private Const C_IAB01SUBSTANCETOTAIL As String = "IAB01SubstanceTotail"
    Private Const C_SUBSTANCE_NAME As String = "物質名"
    Private Const C_CAS_NO As String = "CAS番号"
    ''' <summary>
    ''' Has the same text as C_MATERIAL_MASS, which is harmless only because the two columns belong
    ''' to different tables.
    ''' </summary>
    Private Const C_SUBSTANCE_MASS As String = "質量"
    Private Const C_SVHC As String = "SVHC該当"
    Private Const C_SUBSTANCE_RATE As String = "製品中含有率"
    Private Const C_REACH As String = "REACH該当"
    Private Const C_ROHS As String = "RoHS該当"
    Private Const C_MAX_RATE As String = "材質中最大含有率"

    Private Const C_IAB01MASSTOTAIL As String = "IAB01MassTotail"
    Private Const C_MASS_MATERIAL As String = "材質質量員数"
    Private Const C_MASS_SUBSTANCE As String = "物質質量員数"
    Private Const C_MASS_UNIT As String = "質量単位"
    Private Const C_MASS_MARGE As String = "MargeFlg1"

    '共通クラス
    Private comLanguage As Common.CommonLanguageManager

    '共通クラス
    Private comFileIo As Common.CommonFileIo


    Private _strVer As String = String.Empty

    Private _strTempPath As String = String.Empty

    Private strFormName As String = String.Empty
    Private strBasicInfoName As String = String.Empty
    ''' <summary>
    ''' Has no initializer, so unlike the neighbouring strings it is Nothing rather than empty, and
    ''' calling a String method on it fails until it is assigned.
    ''' </summary>
    Private _strRegulationInfo As String
    ''' <summary>
    ''' This field and the next stay Nothing until assigned.
    ''' </summary>
    Private aContentsError As A_ContentsError
    Private aMessageInfo As A_MessageInfo
    ''' <summary>
    ''' Unlike the DataTables declared with New, this one is Nothing until assigned.
    ''' </summary>
    Private _dtbArea As DataTable

    '製品品番
    Private _strProductNo As String = String.Empty
    '製品名
    Private _strProductName As String = String.Empty
    '入力判定日時
    Private _streDecisionTime As String = String.Empty
    '判定日時
    Private _strRegulationDecisionTime As String = String.Empty
    '判定内容
    Private _strRegulationContentJudge As String = String.Empty
    '製品質量
    Private _strProductMass As String = String.Empty

    ''' <summary>
    ''' Starts at 0.
    ''' </summary>
    Private intErrorState As Integer = 0

    ''' <summary>
    ''' 入力状態
    ''' </summary>
    Private _strInputState As String = C_INPUT_NONE

    ''' <summary>
    ''' Is declared as String despite its prefix, so any arithmetic needs an explicit conversion
    ''' first.
    ''' </summary>
    Private _decWeight As String = String.Empty
    Private _strWeightUnit As String = String.Empty
    Private blnBack As Boolean = False

    Private _blnCompounding As Boolean = False
    'ファイナンス用
    Private strFinalize As String = String.Empty
    Private strReleaseFinalize As String = String.Empty

    ''' <summary>
    ''' Holds the same text as the field name btn_Decision, and the release constant adds the suffix
    ''' _Release to it.
    ''' </summary>
    Private Const cstrFINALIZE As String = "btn_Decision"
    Private Const cstrRELEASEFINALIZE As String = "btn_Decision_Release"
    ''' <summary>
    ''' Starts False for each new form.
    ''' </summary>
    Private blnFinalizeFlg As Boolean = False

    ''' <summary>
    ''' Both cell type objects are created once per form instance, as field initializers, before
    ''' InitializeComponent runs.
    ''' </summary>
    Private comboCellType As New FarPoint.Win.Spread.CellType.ComboBoxCellType
    Private ChkBoxCellType As New FarPoint.Win.Spread.CellType.CheckBoxCellType

    'マウスクリックした際に、繰り返しをやめる
    Private blnClickFlg As Boolean = True

    ''' <summary>
    ''' Both indexes start at 0, which is also the first valid row and column. A value of 0
    ''' therefore does not by itself show that no click has been recorded.
    ''' </summary>
    Private intClickRowIndex As Integer = 0
    Private intClickColIndex As Integer = 0

    ''' <summary>
    ''' This table and the next start empty with the form.
    ''' </summary>
    Private mdtbConMat As DataTable = New DataTable
    Private mdtbMassTotail As DataTable = New DataTable


    ''' <summary>
    ''' Is a per-instance field, not a constant, so code in the class can change it for one form.
    ''' </summary>
    Private intArbitrarySubstance As Integer = 15

    ''' <summary>
    ''' Visual Basic runs the field initializers above (DataTables, cell types, defaults) before
    ''' this constructor body. InitializeComponent then creates the controls and assigns them to the
    ''' WithEvents fields, which attaches their Handles handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            ' Managed components are released only when disposing is True, meaning a call from
            ' Dispose rather than from a finalizer. The check against Nothing covers a form whose
            ' designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Lets the base Form release its window handle and child controls after the container.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
