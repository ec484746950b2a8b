' Holds the shared state of the A_BasicInfo window: its menu items, buttons, spreadsheet grid and
' labels, the SQL texts and status codes it compares against, and references to the other A_ forms
' it works with. The status constants are one-character codes that repeat across groups, so output
' "1", input "1" and XML "1" mean different things and must be checked against their own group.
' Dispose releases the components container before the base form. The constructor only calls
' InitializeComponent, so every other field starts with its declared initializer or the type
' default.
Imports Common
Imports FarPoint.Win.Spread.CellType
Imports System.Runtime.InteropServices
Imports log4net

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes MyBase.Dispose run even if disposing the container throws, so the
        ' form's own resources are still released.
        Try
            ' disposing is False on the finalizer path, where other managed objects must not be
            ' touched, and components stays Nothing when no container-owned component was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls, and assigning
    ''' a new instance to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents btn_save As System.Windows.Forms.Button
    Friend WithEvents btn_saveClient As System.Windows.Forms.Button
    Friend WithEvents btn_saveAdmit As System.Windows.Forms.Button
    Friend WithEvents Mem_Bar As System.Windows.Forms.MenuStrip
    Friend WithEvents mem_File As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Open As Common.CustomToolStripMenuItem
    Friend WithEvents mem_OpenNewScheme As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Print As Common.CustomToolStripMenuItem
    Friend WithEvents mem_CompanyInfo As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Input As Common.CustomToolStripMenuItem
    Friend WithEvents mem_PublishAuthorizerInfo As Common.CustomToolStripMenuItem
    Friend WithEvents mem_ClientInfo As Common.CustomToolStripMenuItem
    Friend WithEvents mem_DispLang As Common.CustomToolStripMenuItem
    Friend WithEvents mem_DispJpn As Common.CustomToolStripMenuItem
    Friend WithEvents mem_DispEng As Common.CustomToolStripMenuItem
    Friend WithEvents mem_DispChn As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Tool As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Compounding As Common.CustomToolStripMenuItem
    Friend WithEvents mem_AddNew As Common.CustomToolStripMenuItem
    Friend WithEvents mem_AddNewScheme As Common.CustomToolStripMenuItem
    Friend WithEvents mem_AddConvert As Common.CustomToolStripMenuItem
    Friend WithEvents mem_AddAISScheme As Common.CustomToolStripMenuItem
    Friend WithEvents mem_AddJGPSSIScheme As Common.CustomToolStripMenuItem
    Friend WithEvents mem_Version As Common.CustomToolStripMenuItem
    Friend WithEvents mem_End As Common.CustomToolStripMenuItem
    Friend WithEvents mem_BasicInfoOutput As Common.CustomToolStripMenuItem
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_P_ToolTile As System.Windows.Forms.Label
    Friend WithEvents BasicSpread As Common.CustomSpread
    ''' <summary>
    ''' Sheet of BasicSpread; reads and writes of grid cells go through this SheetView rather than
    ''' the control itself.
    ''' </summary>
    Friend WithEvents BasicSpread_Sheet As FarPoint.Win.Spread.SheetView
    Friend WithEvents lbl_Font_Control As System.Windows.Forms.Label
    Friend WithEvents lbl_Sort_Control As System.Windows.Forms.Label
    Friend WithEvents lbl_Control_Star As System.Windows.Forms.Label

    Friend WithEvents mem_SystemInfo As Common.CustomToolStripMenuItem

    ''' <summary>
    ''' 共通定数
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' <para>YYYY.MM.DD NAME TASK_NAME</para>
    ''' <para>2017.03.08 7_CheckList(8_LIST)対応 新規作成</para>
    ''' </history>
    Private Const C_VERGET_SQL As String = "SELECT MB1.VER_ALL,MB1.VER_M_SUBSTANCE,VER_M_AREA_INFO,MB1.VER_SUBSTANCE_LIST,MB1.VER_M_MATERIAL_LIST,MB1.VER_M_IEC_RELATION FROM M_VERSION MB1, (SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2 WHERE MB1.VER_ALL = MB2.VER_ALL"
    ''' <summary>
    ''' Unlike the query above, which joins M_VERSION to its own MAX(VER_ALL) so only rows of the
    ''' newest version come back, this reads every version row.
    ''' </summary>
    Private Const C_ALLVERGET_SQL As String = "SELECT * FROM M_VERSION"

    ''' <summary>
    ''' Returns each area's id with its three name columns, one row per M_AREA entry.
    ''' </summary>
    Private Const C_IRAGET_SQL As String = "SELECT AREA_ID, AREA_NAME_C, AREA_NAME_J, AREA_NAME_E FROM M_AREA"

    ''' <summary>
    ''' Output status codes run from "1" to "5" as strings, so they must be compared as text, not as
    ''' numbers.
    ''' </summary>
    Private Const C_STATUS_NO_OUTPUT As String = "1"                        ' ステータス: 未出力
    Private Const C_STATUS_TEMP_SAVE As String = "2"                        ' ステータス: 一時保存
    Private Const C_STATUS_CLIENT_OUTPUT As String = "3"
    Private Const C_STATUS_ERROR_OUTPUT As String = "4"                     ' ステータス: エラーあり保存
    Private Const C_STATUS_OUTPUT As String = "5"

    ''' <summary>
    ''' Input status uses its own "1" to "3" range, which overlaps the output codes above.
    ''' </summary>
    Private Const C_STATUS_INPUT_ADMIT As String = "1"                      ' ステータス: 入力OK
    Private Const C_STATUS_INPUT_TEMP_SAVE As String = "2"                  ' ステータス: 一時保存
    Private Const C_STATUS_INPUT_NULL As String = "3"                       ' ステータス: 未入力

    Private Const C_STATUS_XML_1 As String = "1"                           ' Xmlステータス: 都度入力
    Private Const C_STATUS_XML_2 As String = "2"                           ' Xmlステータス: Xml取込(手動設定)
    Private Const C_STATUS_XML_3 As String = "3"                           ' Xmlステータス: Xml取込(自動設定)

    ''' <summary>
    ''' Extensions carry their leading dot so they can be appended straight to a base file name.
    ''' </summary>
    Private Const C_IEC As String = ".xml"
    Private Const C_SHAI As String = ".shai"
    Private Const C_TEMP As String = "Temp"
    Private Const C_UNDERSCORE As String = "_"
    Private Const C_STAR As String = "*"
    Private Const C_LINE As String = "|"
    ''' <summary>
    ''' Both formats put the largest unit first, so stamps such as the 14-digit yyyyMMddHHmmss text
    ''' sort in time order as plain strings.
    ''' </summary>
    Private Const C_FORMART_DATE As String = "yyyyMMdd"
    Private Const C_FORMART_DATE_SS As String = "yyyyMMddHHmmss"
    ''' <summary>
    ''' Formatting a number with "000" pads it to at least three digits: 7 gives "007", 42 gives
    ''' "042" and 1234 stays "1234"; with C_NO_001 the first number becomes "001".
    ''' </summary>
    Private Const C_FORMART_NO As String = "000"
    Private Const C_REQUEST As String = "Request"
    Private Const C_FLODER_WORK As String = "Work"
    Private Const C_ARTICLE As String = "Article"
    Private Const C_ERROR As String = "Error"
    Private Const C_MD_LINE As String = "-"
    Private Const C_JGP4 As String = ".jgp4"
    Private Const C_NO_001 As Integer = 1
    ''' <summary>
    ''' Unit strings are all lowercase, so text matched against them must use the same case.
    ''' </summary>
    Private Const C_MG As String = "mg"
    Private Const C_KG As String = "kg"
    Private Const C_G As String = "g"
    Private Const C_PIECE As String = "piece"
    Private Const C_CM2 As String = "cm2"
    Private Const C_M2 As String = "m2"
    Private Const C_CM3 As String = "cm3"
    Private Const C_M3 As String = "m3"
    Private Const C_CM As String = "cm"
    Private Const C_M As String = "m"
    Private Const C_L As String = "l"

    ' チェックボックスのチェック可
    Private Const C_CHKE_TRUE As String = "1"

    ' チェックボックスのチェック不可
    Private Const C_CHKE_FALSE As String = "0"

    ''' <summary>
    ''' 社内タイミング共通定数 
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' <para>YYYY.MM.DD NAME TASK_NAME</para>
    ''' <para>2018.01.22 15_ログイン 新規作成</para>
    ''' </history>
    ' ローカル判断用：社内
    Private Const C_TIME_LOCAL As String = "local_check"

    ' Replyタイミング
    Private Const C_TIMING As String = "sample-vendor0331"

    ''' <summary>
    ''' The alert date falls before the cut-over date, leaving a period in which a warning can be
    ''' shown before the end is reached.
    ''' </summary>
    Private Const C_DATE_ENDLINE As Date = #3/1/2020#  ' カットオーバー日
    Private Const C_DATE_ALARTLINE As Date = #9/1/2019#  ' 警告日

    Private Const C_AD_YEAR As Integer = 2000                               ' 4桁西暦年から2桁年へ変換定数


    ''' <summary>
    ''' One reference per related form, each Nothing until the class assigns it.
    ''' </summary>
    Private aPublishAuthorizerInfo As A_PublishAuthorizerInfo
    Private aClientInfo As A_ClientInfo
    Private aIngredientInfo As A_IngredientInfo
    Private aRegulation As A_Regulation
    Private aCompounding As A_Compounding
    Private aContentsError As A_ContentsError
    Private aVersion As A_Version
    Private aSystem As A_System
    Private aRecognitionChk As A_RecognitionChk
    Private aInputAddRowCount As A_InputAddRowCount

    ''' <summary>
    ''' Neither the language manager nor the SQLite helper is created here; both stay Nothing until
    ''' assigned.
    ''' </summary>
    Private language As CommonLanguageManager

    Private sqlite As SQLiteDBHelper

    Private strVer As String = String.Empty                                     ' Ver.00.
    Private strHardCodingVer As String = String.Empty                           ' Ver.00.
    Private strFormName As String = String.Empty

    ' Issue.1146対応
    Private strPFormName As String = String.Empty
    Private strCFormName As String = String.Empty

    ''' <summary>
    ''' Created together with the form, so one CommonFileIo instance serves all of its file work.
    ''' </summary>
    Private comFileIo As CommonFileIo = New CommonFileIo


    ''' <summary>
    ''' dtbAreaChk has no initializer and is Nothing by default, the same starting value dtbAreaDB
    ''' is given explicitly.
    ''' </summary>
    Private dtbAreaChk As DataTable

    Private dtbAreaDB As DataTable = Nothing


    ' 別言語表示制御
    Private strlblEn As String = String.Empty
    Private strlblLocal As String = String.Empty

    ' 入力ステータス
    Private strNoInput As String = String.Empty
    ''' <summary>
    ''' Status labels start empty and show nothing until they are filled in.
    ''' </summary>
    Private strDecision As String = String.Empty
    Private strTempSave As String = String.Empty

    ' 出力ステータス    '2015.04.01 Commentオプションの保留フラグOFF START
    Private strNoOutput As String = String.Empty
    Private strSaveOutput As String = String.Empty
    Private strClentOutput As String = String.Empty
    Private strErrorOutput As String = String.Empty
    Private strOutput As String = String.Empty
    '2015.04.01 Commentオプションの保留フラグOFF END

    ' Xmlステータス
    Private strXmlStatus1 As String = String.Empty
    Private strXmlStatus2 As String = String.Empty
    Private strXmlStatus3 As String = String.Empty

    ''' <summary>
    ''' Starts at 0 by default.
    ''' </summary>
    Private intRowNo As Integer                                                 ' 行番号

    Private strPCountry As String = String.Empty
    Private strACountry As String = String.Empty
    Private strCCountry As String = String.Empty

    ''' <summary>
    ''' Starts True, unlike the Boolean default of False.
    ''' </summary>
    Private blnAreaCleaeFlg As Boolean = True                                   ' Issue.1839

    Private strIniData As String = String.Empty                                 ' Issue.1842

    ''' <summary>
    ''' Cell types are built once per form; one instance can be set on many cells, so changing its
    ''' items or settings affects every cell that uses it.
    ''' </summary>
    Private comboCellTypeMassUnit As ComboBoxCellType = New ComboBoxCellType()  ' パターン認識対応
    Private comboCellTypeReportingUnit As ComboBoxCellType = New ComboBoxCellType()  ' パターン認識対応

    Private ChkBoxCellType As CheckBoxCellType = New CheckBoxCellType()         ' パターン認識対応
    Private dateCellType As DateTimeCellType = New DateTimeCellType()  ' パターン認識対応

    ' [Issue.89]追記
    <DllImport("user32", EntryPoint:="SendMessageA", CharSet:=CharSet.Ansi, SetLastError:=True, ExactSpelling:=True)>
    Public Shared Function SendMessage(
        ByVal hwnd As IntPtr,
        ByVal wMsg As Integer,
        ByVal wParam As IntPtr,
        ByVal lParam As Byte()
    ) As Integer
    End Function

    ''' <summary>
    ''' EM_SETCUEBANNER sets the hint text an edit control shows while empty; the message expects a
    ''' wide-character string, so the Byte() passed through SendMessage must hold Unicode-encoded
    ''' text.
    ''' </summary>
    Public Const EM_SETCUEBANNER As Integer = &H1501 '[Issue.89]追記

    ' Issue.99
    Dim blnClickFlg As Boolean = True
    ''' <summary>
    ''' Row and column start at 0, which is also the first real cell, so these values alone cannot
    ''' tell "no click yet" from a click there; blnClickFlg starts True.
    ''' </summary>
    Dim intClickRowIndex As Integer = 0
    Dim intClickColIndex As Integer = 0

    ''' <summary>
    ''' Only InitializeComponent runs here, so no field above is assigned beyond its declared
    ''' initializer until a later event or method does it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
