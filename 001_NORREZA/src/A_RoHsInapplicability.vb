' Declares the designer-generated part of a Windows form: its state fields, the column-name and
' filter-expression constants, and the cleanup of its component container. The fields hold a
' language manager, an SQLite helper, a term length, selection and filter lists, and several
' integer flags. The constants name table columns, flag columns and pieces for building query
' conditions. Dispose releases the designer's components before the base form cleans itself up.
Option Explicit On

Imports Common.CommonDataSet
Imports Common.SQLiteDBHelper
Imports Common
Imports Common.CommonFunctions
Imports Common.ConstM
Imports Common.ConstSQL
Imports System.Data.SqlClient
Imports System.Data.SQLite
Imports System.text

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    '------------------------------------------------------------
    ' メンバー定義 
    '------------------------------------------------------------
    'バージョン

    ''' <summary>期限</summary>
    ''' <remarks>開始年月日から見て、期限が半年の場合は6</remarks>
    Private intDateTerm As Integer
    ''' <summary>言語処理用</summary> 
    Private comLanguage As CommonLanguageManager
    ''' <remarks>選択値の一時保存用配列
    ''' </remarks>
    Private strArrayList As ArrayList                                '選択値の一時保存用配列

    ''' <remarks>選択行の行数保存
    ''' </remarks>
    Private intSelectRNum As Integer

    ''' <summary>
    ''' 全て適用の状態保持用フラグ
    ''' </summary>
    Private intAllTkl As Integer

    ''' <summary>
    ''' 検索条件保持用
    ''' </summary>
    Private intSearchCondition As Integer

    ''' <summary>
    ''' 全て適用フラグ
    ''' </summary>
    Private intAlltekulFlag As Integer

    ''' <summary>
    ''' フィルタリストを格納する
    ''' </summary>
    Private mstrFilterList As ArrayList

    ''' <summary>
    ''' SQLiteファイルを示す
    ''' </summary>
    Private sqlite As SQLiteDBHelper

    '固定値
    '**************************************************
    '******                 定数定義 
    '**************************************************

    'パラメータ
    Private Const C_LANGUAGEFLAG As String = "LANGUAGEFLAG"

    'カラム
    Private Const C_USE_NAME_E As String = "用途名英"                     '用途名英
    ''' <summary>
    ''' Japanese and Chinese counterparts of the English use-name column above.
    ''' </summary>
    Private Const C_USE_NAME_J As String = "用途名日"                     '用途名日
    Private Const C_USE_NAME_C As String = "用途名中"                     '用途名中

    Private Const C_DISPLAY_STRING As String = "表示記号"               '表示記号
    Private Const C_DISPLAY_USE_NAME As String = "記号用途名"

    Private Const C_TERM_DATE As String = "期限"
    Private Const C_EC_NO As String = "EC_Number"

    ''' <summary>
    ''' These are substance flag columns. Each C_SQLn string below tests one of these columns, or
    ''' one of the names from C_FLAG_PBDE to C_FLAG_DIBP, against the value '1' that C_DATA_ONE also
    ''' holds.
    ''' </summary>
    Private Const C_FLAG_HG As String = "HG"                       '一覧テキストの取得用

    Private Const C_FLAG_CD As String = "CD"
    Private Const C_FLAG_PB As String = "PB"
    Private Const C_FLAG_CR As String = "CR"

    Private Const C_FLAG_VEHICLE As String = "車両本体"
    Private Const C_FLAG_PARTS As String = "保守部品"

    Private Const C_FLAG_PBDE As String = "PBDE"
    Private Const C_FLAG_PBB As String = "PBB"
    Private Const C_FLAG_DEHP As String = "DEHP"
    Private Const C_FLAG_BBP As String = "BBP"
    Private Const C_FLAG_DBP As String = "DBP"
    Private Const C_FLAG_DIBP As String = "DIBP"

    Private Const C_EFFECTIVE_DATE As String = "発効日"
    ''' <summary>
    ''' This is the use-code column that every C_SQLn condition filters on.
    ''' </summary>
    Private Const C_USE_ID As String = "用途コード"

    Private Const C_CATEGORY As String = "category"

    Private Const C_EIGHT_NIGHT As String = "8-9"
    Private Const C_ALL As String = "All"

    'パラメータ関連
    Private Const C_SIGN As String = "%"
    Private Const C_STAR As String = "*"
    Private Const C_SEARCHCONDITION1 As Integer = 1
    Private Const C_SEARCHCONDITION2 As Integer = 2
    ''' <summary>
    ''' .NET custom date formatting takes single-quoted hyphens literally, so the separator stays a
    ''' hyphen whatever the current culture's date separator is. The result is a four-digit year,
    ''' two-digit month and two-digit day.
    ''' </summary>
    Private Const C_FORMAT As String = "yyyy'-'MM'-'dd"
    Private Const C_EQUALS As String = "="

    '記号データ
    Private Const C_DATA_ONE As String = "1"
    ''' <summary>
    ''' The apostrophe is for wrapping text values in a condition. The two operators below end in a
    ''' space, so a value can be appended to them directly.
    ''' </summary>
    Private Const C_SYMBOL As String = "'"
    Private Const C_LARSING As String = "< "
    Private Const C_EQSMSING As String = ">= "

    '文字列関連

    ''適用除外コード・適用除外用途名
    Private Const C_NOEXEMPTION_CD As String = "0001"
    '適用除外コード・基準値未満用途名
    Private Const C_BELOWTHRESHOLD_CD As String = "0002"

    '語彙選択用のSQL
    Private Const C_SQL1 As String = "HG='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    ''' <summary>
    ''' Like C_SQL1, each of these keeps rows whose named flag column equals '1' and drops use codes
    ''' '0001' and '0002'. Those codes are written into the strings rather than taken from
    ''' C_NOEXEMPTION_CD and C_BELOWTHRESHOLD_CD, so changing those constants leaves these
    ''' conditions unchanged.
    ''' </summary>
    Private Const C_SQL2 As String = "CD='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL3 As String = "PB='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL4 As String = "CR='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL5 As String = "PBB='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL6 As String = "PBDE='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL7 As String = "DEHP='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL8 As String = "BBP='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL9 As String = "DBP='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL10 As String = "DIBP='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's Dispose run even if releasing the components
        ' throws. Components is released only on a disposing call and only when it is not Nothing.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
