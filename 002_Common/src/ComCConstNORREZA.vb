Public Class ComCConstNORREZA


#Region "定数定義--Global"
    '2013/10/31 ADD START
    ''' <summary>
    ''' True
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TRUE As Int16 = 0

    ''' <summary>
    ''' False
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_FALSE As Int16 = -1

    ''' <summary>
    ''' AIM Template Editor
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_JAMP_NAME As String = "chemSHERPA"
    '2013/10/31 ADD END

    ''' <summary>
    ''' Article
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_ARTICLE As String = "Article"

    ''' <summary>
    ''' INIファイル名(IEC)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_IEC_INIFILE As String = "Article.INI"

    '2013/11/27 ADD START
    ''' <summary>
    ''' 言語ファイル名（中国）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_LAN_CH_FILE_NAME As String = "Article_chn.ini"
    ''' <summary>
    ''' 言語ファイル名（日本）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_LAN_JP_FILE_NAME As String = "Article_jpn.ini"
    ''' <summary>
    ''' 言語ファイル名（英語）
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_LAN_EN_FILE_NAME As String = "Article_eng.ini"
    '2013/11/27 ADD END

    ''' <summary>
    ''' log設定ファイル名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_LOG_SET_NAME As String = "log4net.config"

    ''' <summary>
    ''' 適用対象-製品ごとフォーム一覧
    ''' </summary>
    ''' <remarks>
    ''' 適用対象-製品ごとフォームグラフ情報を保存するＩＮＩ
    ''' </remarks>
    Public Const C_P_DEVELOPSFORM As String = "A_P_DevelopsForm.ini"

    ''' <summary>
    ''' 装飾品製品一覧
    ''' </summary>
    ''' <remarks>
    ''' 装飾品製品一覧のフォームグラフ情報を保持するＩＮＩのパス
    ''' </remarks>
    Public Const C_A_DEVELOPSFORM As String = "A_A_DevelopsForm.ini"

    ''' <summary>
    ''' 水道蛇口製品一覧
    ''' </summary>
    ''' <remarks>
    ''' 水道蛇口のフォームグラフ情報を保持するＩＮＩのパス
    ''' </remarks>
    Public Const C_C_DEVELOPSFORM As String = "A_C_DevelopsForm.ini"

#End Region

#Region "INIファイル"
    ''' <summary>
    ''' セクション名(環境情報)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_CTRL As String = "Control"

    ''' <summary>
    ''' キー名称：実行モード
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_EXECUTE_MODE As String = "ExecuteMode"

    ''' <summary>
    ''' セクション名(DB情報)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_DBCONF As String = "ConnectionInfo"

    ''' <summary>
    ''' キー名称：DB名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_DB_NAME As String = "DbName"

    ''' <summary>
    ''' セクション名(言語ファイル)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_LANGEFILE As String = "LangInfo"

    ''' <summary>
    ''' キー名称：言語名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_LAN_NAME As String = "LangChice"

    ''' <summary>
    ''' セクション：メッセージ情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_MSG As String = "MESSAGE"

    ''' <summary>
    ''' セクション名(機能選択)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_FUNCTION_ID As String = "FunctionID"

    ''' <summary>
    ''' キー：NORREZA01
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_FUNCTION_ID_NORREZA01 As String = "NORREZA01"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_XMLVALIDATIONCHK As String = "XMLValidationChk"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_XMLVALIDATIONCHK As String = "XMLValidationChk"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_01 As String = "REGULATION_TYPE_01"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_02 As String = "REGULATION_TYPE_02"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_03 As String = "REGULATION_TYPE_03"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_04 As String = "REGULATION_TYPE_04"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_05 As String = "REGULATION_TYPE_05"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_06 As String = "REGULATION_TYPE_06"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_07 As String = "REGULATION_TYPE_07"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_08 As String = "REGULATION_TYPE_08"

    ''' <summary>
    ''' セクション名
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"

    ''' <summary>
    ''' キー名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_REGULATION_TYPE_09 As String = "REGULATION_TYPE_09"

    ''' <summary>
    ''' セクション名(URL)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_WEBSITE As String = "WEBSITE"

    ''' <summary>
    ''' キー名(URL)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_WEBSITE As String = "WEBSITE"

    ''' <summary>
    ''' セクション名(TIMING)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_TIMING As String = "TIMING"

    ''' <summary>
    ''' キー名(TIMING)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_TIMING As String = "TIMING"

    '2013/09/10 ADD START
    ''' <summary>
    ''' キー：XSD_NAME-IEC
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_IEC_XSD_NAME As String = "IEC62474_Schema_X6.01_20150408.xsd"

    ''' <summary>
    ''' キー：XSD_NAME-DSIG
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_XMLDSIG_XSD_NAME As String = "xmldsig-core-schema.xsd"

    '2013/09/10 ADD START

    '2014/04/25 ADD START
    Public Const C_HARDCODING_VERSION As String = "chemSHERPA-A1.07.00"
    Public Const C_MODIFY_VERSION As String = ""

    ''' <summary>
    ''' セクション名(パス)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_SEC_PATH As String = "Path"

    ''' <summary>
    ''' キー：EXCELフォルダ
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_EXCEL_TEMPLATE As String = "EXCEL\"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_製品_基本情報_チェックリストテンプレート_中国
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_A_BASE_CHN As String = "A_BaseInfo_Template_chn.xlsx"

    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_製品_基本情報_チェックリストテンプレート_US
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_A_BASE_ENG As String = "A_BaseInfo_Template_eng.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_製品_基本情報_チェックリストテンプレート_日本
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_A_BASE_JPN As String = "A_BaseInfo_Template_jpn.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_成分_基本情報_チェックリストテンプレート_中国
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_INGREDIENT_CHN As String = "A_IngredientInfo_Template_chn.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_成分_基本情報_チェックリストテンプレート_US
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_INGREDIENT_ENG As String = "A_IngredientInfo_Template_eng.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_成分_基本情報_チェックリストテンプレート_日本
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_INGREDIENT_JPN As String = "A_IngredientInfo_Template_jpn.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_規制_基本情報_チェックリストテンプレート_中国
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_REGULATION_CHN As String = "A_Regulation_Template_chn.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_規制_基本情報_チェックリストテンプレート_US
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_REGULATION_ENG As String = "A_Regulation_Template_eng.xlsx"
    ''' <summary>
    ''' キー：Aインタフェース_ファイル-_規制_基本情報_チェックリストテンプレート_日本
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TEMPLATE_REGULATION_JPN As String = "A_Regulation_Template_jpn.xlsx"

    ''' <summary>
    ''' HOME情報
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_ARTICLE_HOME As String = "IecArticleHOME"

    ''' <summary>
    ''' セクション名(パス)
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_KEY_DATA_PATH As String = "DataPATH"
#End Region
    '2014/04/25 ADD END

#Region "禁止文字"
    ''' <summary>
    ''' 入力禁止文字：半角01
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared strInvalidChars As String = "[" & System.Text.RegularExpressions.Regex.Replace("""" & ";&^%$#!%()=~|\-`[{;+:*]},<.>/?_'", ".", "\$&") & "]"
#End Region

    ''' <summary>
    ''' 空白文字：HUN ANGLE
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_EMPTY_ALLHALF As String = Chr(9)

    ''' <summary>
    ''' 空白文字：HALF ANGLE
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_EMPTY_HALF As String = Chr(9)

    ''' <summary>
    ''' 改行タグ
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_VB_CRLF As String = "vbCrLf"

    ''' <summary>
    ''' Language names in the order Chinese, Japanese, English. The same CH/JP/EN suffixes tag the
    ''' language file names above (Article_chn.ini, Article_jpn.ini, Article_eng.ini) and the
    ''' C_LAN_* codes below. To add a language, add one constant to each group under the same suffix
    ''' so the groups stay parallel.
    ''' </summary>
    Public Const C_KEY_LAN_CH As String = "Chinese"
    Public Const C_KEY_LAN_JP As String = "Japanese"
    ''' <summary>
    ''' English pairs with the file suffix eng and with the code US below, not with EN.
    ''' </summary>
    Public Const C_KEY_LAN_EN As String = "English"

    ''' <summary>
    ''' Two-letter codes for the same three languages. They do not match the three-letter suffixes
    ''' in the file names (CN against chn, US against eng), so a code and a file name cannot be
    ''' turned into each other by a simple text change. Each must be taken from its own constant.
    ''' </summary>
    Public Const C_LAN_CH As String = "CN"
    Public Const C_LAN_JP As String = "JP"
    ''' <summary>
    ''' English is coded US, so a check written against "EN" would never match this value.
    ''' </summary>
    Public Const C_LAN_EN As String = "US"

    ''' <summary>
    ''' Plain upper-case literal. String.Equals and VB's default Option Compare Binary are
    ''' case-sensitive, so "Form" or "form" would not equal it.
    ''' </summary>
    Public Const C_FORM As String = "FORM"

#Region "サイズ定数"
    ''' <summary>
    ''' Shared, not Const or ReadOnly, and has no initializer, so it holds Nothing until some code
    ''' assigns it. After that, the single value is seen by every user of the class in the process,
    ''' and a later assignment replaces it for all of them.
    ''' </summary>
    Public Shared P_strTempPath As String

    '2015/07/02 ADD START
    Public Const MAX_PATH As Integer = 150
    ''' <summary>
    ''' Equals the full type name of System.IO.PathTooLongException, as returned by
    ''' GetType().FullName or GetType().ToString(). It is text, not a type reference, so it matches
    ''' only that exact name and not any exception type derived from it.
    ''' </summary>
    Public Const PATH_TOO_LONG_EXCEPTION As String = "System.IO.PathTooLongException"
    '2015/07/02 ADD END
    Public Const EXCEL_EXCEPTION As String = "ActiveX"
#End Region

#Region "Log"
    ''' <summary>
    ''' Logger names for log4net, whose settings file is named by C_LOG_SET_NAME. log4net's
    ''' LogManager.GetLogger accepts any name, and a name missing from the configuration simply
    ''' inherits the root logger's settings, so a mistyped name here raises no error and only
    ''' changes where output goes.
    ''' </summary>
    Public Const C_LOG_INFO As String = "InfoLogger"
    Public Const C_LOG_DEBUG As String = "DebugLogger"
    Public Const C_LOG_WARN As String = "WarnLogger"
    Public Const C_LOG_ERROR As String = "ErrorLogger"
    Public Const C_LOG_FATAL As String = "FatalLogger"


    ''' <summary>
    ''' Upper-case level names that match log4net's standard level names. They are kept apart from
    ''' the logger names above, which all end in Logger.
    ''' </summary>
    Public Const C_LOGLEVEL_INFO As String = "INFO"
    Public Const C_LOGLEVEL_DEBUG As String = "DEBUG"
    Public Const C_LOGLEVEL_WARN As String = "WARN"
    Public Const C_LOGLEVEL_ERROR As String = "ERROR"
    Public Const C_LOGLEVEL_FATAL As String = "FATAL"

#End Region

#Region "メッセージID"

    ''' <summary>
    ''' メッセージ保存用
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_MSG_AERR1 As String = "このプログラムは既に起動されています。"

    ''' <summary>
    ''' メッセージ保存用
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_MSG_AERR2 As String = "環境設定ファイルの内容の取得に失敗しました。"

    ''' <summary>
    ''' Short IDs beside the longer seven-character series below. Only AERR1 and AERR2 have built-in
    ''' text, in C_MSG_AERR1 and C_MSG_AERR2 above. Those texts say the program is already running
    ''' and that reading the environment settings file failed. Being compiled-in Japanese literals,
    ''' they are available without reading any language file.
    ''' </summary>
    Public Const C_MSGID_AERR1 As String = "AERR1"
    Public Const C_MSGID_AERR2 As String = "AERR2"
    Public Const C_MSGID_AERR3 As String = "AERR3"
    Public Const C_MSGID_AERR4 As String = "AERR4"

    ''' <summary>
    ''' Same texts as C_LOGLEVEL_ERROR, C_LOGLEVEL_WARN and C_LOGLEVEL_INFO but declared
    ''' independently, so editing one set leaves the other unchanged.
    ''' </summary>
    Public Const C_MSG_ITEM_ERROR As String = "ERROR"
    Public Const C_MSG_ITEM_WARN As String = "WARN"
    Public Const C_MSG_ITEM_INFO As String = "INFO"

    ''' <summary>
    ''' Each message ID constant in this series holds exactly the text after C_MSGID_; for example,
    ''' C_MSGID_AE00001 is "AE00001". Every value has seven characters: two letters and five digits.
    ''' A new ID should keep name and value identical in the same way, since a mismatch would be
    ''' invisible at the call site.
    ''' </summary>
    Public Const C_MSGID_AE00001 As String = "AE00001"
    Public Const C_MSGID_AE00002 As String = "AE00002"
    Public Const C_MSGID_AE00003 As String = "AE00003"
    Public Const C_MSGID_AE00004 As String = "AE00004"
    Public Const C_MSGID_AE00005 As String = "AE00005"
    Public Const C_MSGID_AE00006 As String = "AE00006"
    Public Const C_MSGID_AE00007 As String = "AE00007"
    Public Const C_MSGID_AE00008 As String = "AE00008"
    Public Const C_MSGID_AE00009 As String = "AE00009"
    Public Const C_MSGID_AE00010 As String = "AE00010"

    Public Const C_MSGID_AE00011 As String = "AE00011"
    Public Const C_MSGID_AE00012 As String = "AE00012"
    Public Const C_MSGID_AE00013 As String = "AE00013"
    Public Const C_MSGID_AE00014 As String = "AE00014"
    Public Const C_MSGID_AE00015 As String = "AE00015"
    Public Const C_MSGID_AE00016 As String = "AE00016"
    Public Const C_MSGID_AE00017 As String = "AE00017"
    Public Const C_MSGID_AE00018 As String = "AE00018"
    Public Const C_MSGID_AE00019 As String = "AE00019"
    Public Const C_MSGID_AE00020 As String = "AE00020"

    Public Const C_MSGID_AE00021 As String = "AE00021"
    Public Const C_MSGID_AE00022 As String = "AE00022"
    Public Const C_MSGID_AE00023 As String = "AE00023"
    Public Const C_MSGID_AE00024 As String = "AE00024"
    Public Const C_MSGID_AE00025 As String = "AE00025"
    Public Const C_MSGID_AE00026 As String = "AE00026"
    Public Const C_MSGID_AE00027 As String = "AE00027"
    Public Const C_MSGID_AE00028 As String = "AE00028"
    Public Const C_MSGID_AE00029 As String = "AE00029"
    Public Const C_MSGID_AE00030 As String = "AE00030"

    Public Const C_MSGID_AE00031 As String = "AE00031"
    Public Const C_MSGID_AE00032 As String = "AE00032"
    Public Const C_MSGID_AE00033 As String = "AE00033"
    Public Const C_MSGID_AE00034 As String = "AE00034"
    Public Const C_MSGID_AE00035 As String = "AE00035"
    Public Const C_MSGID_AE00036 As String = "AE00036"
    Public Const C_MSGID_AE00037 As String = "AE00037"
    Public Const C_MSGID_AE00038 As String = "AE00038"
    Public Const C_MSGID_AE00039 As String = "AE00039"
    Public Const C_MSGID_AE00040 As String = "AE00040"

    Public Const C_MSGID_AE00041 As String = "AE00041"
    Public Const C_MSGID_AE00042 As String = "AE00042"
    Public Const C_MSGID_AE00043 As String = "AE00043"
    Public Const C_MSGID_AE00044 As String = "AE00044"
    Public Const C_MSGID_AE00045 As String = "AE00045"
    Public Const C_MSGID_AE00046 As String = "AE00046"
    Public Const C_MSGID_AE00047 As String = "AE00047"
    Public Const C_MSGID_AE00048 As String = "AE00048"
    Public Const C_MSGID_AE00049 As String = "AE00049"
    Public Const C_MSGID_AE00050 As String = "AE00050"


    Public Const C_MSGID_AE00051 As String = "AE00051"
    Public Const C_MSGID_AE00052 As String = "AE00052"
    Public Const C_MSGID_AE00053 As String = "AE00053"
    Public Const C_MSGID_AE00054 As String = "AE00054"
    Public Const C_MSGID_AE00055 As String = "AE00055"
    Public Const C_MSGID_AE00056 As String = "AE00056"
    Public Const C_MSGID_AE00057 As String = "AE00057"
    Public Const C_MSGID_AE00058 As String = "AE00058"
    Public Const C_MSGID_AE00059 As String = "AE00059"
    Public Const C_MSGID_AE00060 As String = "AE00060"

    Public Const C_MSGID_AE00061 As String = "AE00061"
    Public Const C_MSGID_AE00062 As String = "AE00062"
    Public Const C_MSGID_AE00063 As String = "AE00063"
    Public Const C_MSGID_AE00064 As String = "AE00064"
    Public Const C_MSGID_AE00065 As String = "AE00065"
    Public Const C_MSGID_AE00066 As String = "AE00066"
    Public Const C_MSGID_AE00067 As String = "AE00067"
    Public Const C_MSGID_AE00068 As String = "AE00068"
    Public Const C_MSGID_AE00069 As String = "AE00069"
    Public Const C_MSGID_AE00070 As String = "AE00070"

    Public Const C_MSGID_AE00071 As String = "AE00071"
    Public Const C_MSGID_AE00072 As String = "AE00072"
    Public Const C_MSGID_AE00073 As String = "AE00073"
    Public Const C_MSGID_AE00074 As String = "AE00074"
    Public Const C_MSGID_AE00075 As String = "AE00075"
    Public Const C_MSGID_AE00076 As String = "AE00076"
    Public Const C_MSGID_AE00077 As String = "AE00077"
    Public Const C_MSGID_AE00078 As String = "AE00078"
    Public Const C_MSGID_AE00079 As String = "AE00079"
    Public Const C_MSGID_AE00080 As String = "AE00080"

    Public Const C_MSGID_AE00081 As String = "AE00081"
    Public Const C_MSGID_AE00082 As String = "AE00082"
    Public Const C_MSGID_AE00083 As String = "AE00083"
    Public Const C_MSGID_AE00084 As String = "AE00084"
    Public Const C_MSGID_AE00085 As String = "AE00085"
    Public Const C_MSGID_AE00086 As String = "AE00086"
    Public Const C_MSGID_AE00087 As String = "AE00087"
    Public Const C_MSGID_AE00088 As String = "AE00088"
    Public Const C_MSGID_AE00089 As String = "AE00089"
    Public Const C_MSGID_AE00090 As String = "AE00090"

    Public Const C_MSGID_AE00091 As String = "AE00091"
    Public Const C_MSGID_AE00092 As String = "AE00092"
    Public Const C_MSGID_AE00093 As String = "AE00093"
    Public Const C_MSGID_AE00094 As String = "AE00094"
    Public Const C_MSGID_AE00095 As String = "AE00095"
    Public Const C_MSGID_AE00096 As String = "AE00096"
    Public Const C_MSGID_AE00097 As String = "AE00097"
    Public Const C_MSGID_AE00098 As String = "AE00098"
    Public Const C_MSGID_AE00099 As String = "AE00099"
    Public Const C_MSGID_AE00100 As String = "AE00100"


    Public Const C_MSGID_AE00101 As String = "AE00101"
    Public Const C_MSGID_AE00102 As String = "AE00102"
    Public Const C_MSGID_AE00103 As String = "AE00103"
    Public Const C_MSGID_AE00104 As String = "AE00104"
    Public Const C_MSGID_AE00105 As String = "AE00105"
    Public Const C_MSGID_AE00106 As String = "AE00106"
    Public Const C_MSGID_AE00107 As String = "AE00107"
    Public Const C_MSGID_AE00108 As String = "AE00108"
    Public Const C_MSGID_AE00109 As String = "AE00109"
    Public Const C_MSGID_AE00110 As String = "AE00110"

    Public Const C_MSGID_AE00111 As String = "AE00111"
    Public Const C_MSGID_AE00112 As String = "AE00112"
    Public Const C_MSGID_AE00113 As String = "AE00113"
    Public Const C_MSGID_AE00114 As String = "AE00114"
    Public Const C_MSGID_AE00115 As String = "AE00115"
    Public Const C_MSGID_AE00116 As String = "AE00116"
    Public Const C_MSGID_AE00117 As String = "AE00117"
    Public Const C_MSGID_AE00118 As String = "AE00118"
    Public Const C_MSGID_AE00119 As String = "AE00119"
    Public Const C_MSGID_AE00120 As String = "AE00120"

    Public Const C_MSGID_AE00121 As String = "AE00121"
    Public Const C_MSGID_AE00122 As String = "AE00122"
    Public Const C_MSGID_AE00123 As String = "AE00123"
    Public Const C_MSGID_AE00124 As String = "AE00124"
    Public Const C_MSGID_AE00125 As String = "AE00125"
    Public Const C_MSGID_AE00126 As String = "AE00126"
    Public Const C_MSGID_AE00127 As String = "AE00127"
    Public Const C_MSGID_AE00128 As String = "AE00128"
    Public Const C_MSGID_AE00129 As String = "AE00129"
    Public Const C_MSGID_AE00130 As String = "AE00130"

    Public Const C_MSGID_AE00131 As String = "AE00131"
    Public Const C_MSGID_AE00132 As String = "AE00132"
    Public Const C_MSGID_AE00133 As String = "AE00133"
    Public Const C_MSGID_AE00134 As String = "AE00134"
    Public Const C_MSGID_AE00135 As String = "AE00135"
    Public Const C_MSGID_AE00136 As String = "AE00136"
    Public Const C_MSGID_AE00137 As String = "AE00137"
    Public Const C_MSGID_AE00138 As String = "AE00138"
    Public Const C_MSGID_AE00139 As String = "AE00139"
    Public Const C_MSGID_AE00140 As String = "AE00140"

    Public Const C_MSGID_AE00141 As String = "AE00141"
    Public Const C_MSGID_AE00142 As String = "AE00142"
    Public Const C_MSGID_AE00143 As String = "AE00143"
    Public Const C_MSGID_AE00144 As String = "AE00144"
    Public Const C_MSGID_AE00145 As String = "AE00145"
    Public Const C_MSGID_AE00146 As String = "AE00146"
    ''' <summary>
    ''' AE00239 sits here, between AE00146 and AE00147, out of numeric order. When looking up or
    ''' adding IDs near AE00238 and AE00240, search by name rather than by position.
    ''' </summary>
    Public Const C_MSGID_AE00239 As String = "AE00239"

    Public Const C_MSGID_AE00147 As String = "AE00147"
    Public Const C_MSGID_AE00148 As String = "AE00148"
    Public Const C_MSGID_AE00149 As String = "AE00149"
    Public Const C_MSGID_AE00150 As String = "AE00150"
    Public Const C_MSGID_AE00151 As String = "AE00151"
    Public Const C_MSGID_AE00152 As String = "AE00152"
    Public Const C_MSGID_AE00153 As String = "AE00153"
    Public Const C_MSGID_AE00154 As String = "AE00154"
    Public Const C_MSGID_AE00155 As String = "AE00155"
    Public Const C_MSGID_AE00156 As String = "AE00156"
    Public Const C_MSGID_AE00157 As String = "AE00157"

    ''' <summary>
    ''' Numbering resumes at AE00168 after AE00157 on the previous line, so IDs between those two
    ''' are not declared as constants.
    ''' </summary>
    Public Const C_MSGID_AE00168 As String = "AE00168"
    Public Const C_MSGID_AE00169 As String = "AE00169"
    Public Const C_MSGID_AE00170 As String = "AE00170"
    Public Const C_MSGID_AE00171 As String = "AE00171"
    Public Const C_MSGID_AE00172 As String = "AE00172"
    Public Const C_MSGID_AE00173 As String = "AE00173"
    Public Const C_MSGID_AE00174 As String = "AE00174"
    Public Const C_MSGID_AE00175 As String = "AE00175"
    Public Const C_MSGID_AE00176 As String = "AE00176"
    Public Const C_MSGID_AE00177 As String = "AE00177"

    Public Const C_MSGID_AE00178 As String = "AE00178"
    Public Const C_MSGID_AE00179 As String = "AE00179"
    Public Const C_MSGID_AE00180 As String = "AE00180"
    Public Const C_MSGID_AE00181 As String = "AE00181"
    Public Const C_MSGID_AE00182 As String = "AE00182"
    Public Const C_MSGID_AE00183 As String = "AE00183"
    Public Const C_MSGID_AE00184 As String = "AE00184"
    Public Const C_MSGID_AE00185 As String = "AE00185"

    Public Const C_MSGID_AE00186 As String = "AE00186"
    Public Const C_MSGID_AE00187 As String = "AE00187"
    Public Const C_MSGID_AE00188 As String = "AE00188"
    Public Const C_MSGID_AE00189 As String = "AE00189"
    Public Const C_MSGID_AE00190 As String = "AE00190"
    Public Const C_MSGID_AE00191 As String = "AE00191"
    Public Const C_MSGID_AE00192 As String = "AE00192"
    Public Const C_MSGID_AE00193 As String = "AE00193"
    Public Const C_MSGID_AE00194 As String = "AE00194"
    Public Const C_MSGID_AE00195 As String = "AE00195"

    Public Const C_MSGID_AE00196 As String = "AE00196"

    Public Const C_MSGID_AE00197 As String = "AE00197"
    Public Const C_MSGID_AE00198 As String = "AE00198"
    Public Const C_MSGID_AE00199 As String = "AE00199"
    Public Const C_MSGID_AE00200 As String = "AE00200"
    Public Const C_MSGID_AE00201 As String = "AE00201"
    Public Const C_MSGID_AE00202 As String = "AE00202"
    Public Const C_MSGID_AE00203 As String = "AE00203"
    Public Const C_MSGID_AE00204 As String = "AE00204"
    Public Const C_MSGID_AE00205 As String = "AE00205"

    Public Const C_MSGID_AE00206 As String = "AE00206"
    Public Const C_MSGID_AE00207 As String = "AE00207"
    Public Const C_MSGID_AE00208 As String = "AE00208"
    Public Const C_MSGID_AE00209 As String = "AE00209"
    Public Const C_MSGID_AE00210 As String = "AE00210"
    Public Const C_MSGID_AE00211 As String = "AE00211"
    Public Const C_MSGID_AE00212 As String = "AE00212"
    Public Const C_MSGID_AE00213 As String = "AE00213"
    Public Const C_MSGID_AE00214 As String = "AE00214"
    Public Const C_MSGID_AE00215 As String = "AE00215"

    Public Const C_MSGID_AE00216 As String = "AE00216"
    Public Const C_MSGID_AE00217 As String = "AE00217"
    Public Const C_MSGID_AE00218 As String = "AE00218"
    Public Const C_MSGID_AE00219 As String = "AE00219"
    Public Const C_MSGID_AE00220 As String = "AE00220"

    Public Const C_MSGID_AE00221 As String = "AE00221"
    Public Const C_MSGID_AE00222 As String = "AE00222"
    Public Const C_MSGID_AE00223 As String = "AE00223"
    Public Const C_MSGID_AE00224 As String = "AE00224"
    Public Const C_MSGID_AE00225 As String = "AE00225"
    Public Const C_MSGID_AE00226 As String = "AE00226"
    Public Const C_MSGID_AE00227 As String = "AE00227"
    Public Const C_MSGID_AE00228 As String = "AE00228"
    Public Const C_MSGID_AE00229 As String = "AE00229"
    Public Const C_MSGID_AE00230 As String = "AE00230"

    Public Const C_MSGID_AE00231 As String = "AE00231"
    Public Const C_MSGID_AE00232 As String = "AE00232"
    Public Const C_MSGID_AE00233 As String = "AE00233"
    Public Const C_MSGID_AE00234 As String = "AE00234"
    Public Const C_MSGID_AE00235 As String = "AE00235"
    Public Const C_MSGID_AE00236 As String = "AE00236"
    Public Const C_MSGID_AE00237 As String = "AE00237"
    Public Const C_MSGID_AE00238 As String = "AE00238"

    ''' <summary>
    ''' Follows AE00238 directly, because AE00239 is declared earlier beside AE00146.
    ''' </summary>
    Public Const C_MSGID_AE00240 As String = "AE00240"
    Public Const C_MSGID_AE00241 As String = "AE00241"
    Public Const C_MSGID_AE00242 As String = "AE00242"
    Public Const C_MSGID_AE00243 As String = "AE00243"
    Public Const C_MSGID_AE00244 As String = "AE00244"
    Public Const C_MSGID_AE00245 As String = "AE00245"
    Public Const C_MSGID_AE00246 As String = "AE00246"
    Public Const C_MSGID_AE00247 As String = "AE00247"
    Public Const C_MSGID_AE00248 As String = "AE00248"
    Public Const C_MSGID_AE00249 As String = "AE00249"
    Public Const C_MSGID_AE00250 As String = "AE00250"
    Public Const C_MSGID_AE00251 As String = "AE00251"

    Public Const C_MSGID_AE00252 As String = "AE00252"
    Public Const C_MSGID_AE00253 As String = "AE00253"
    Public Const C_MSGID_AE00254 As String = "AE00254"
    Public Const C_MSGID_AE00255 As String = "AE00255"
    Public Const C_MSGID_AE00256 As String = "AE00256"
    Public Const C_MSGID_AE00257 As String = "AE00257"
    Public Const C_MSGID_AE00258 As String = "AE00258"
    Public Const C_MSGID_AE00259 As String = "AE00259"
    Public Const C_MSGID_AE00260 As String = "AE00260"

    ''' <summary>
    ''' The AE00xxx sequence goes from AE00260 straight to AE00262.
    ''' </summary>
    Public Const C_MSGID_AE00262 As String = "AE00262"

    Public Const C_MSGID_AE00263 As String = "AE00263"

    ''' <summary>
    ''' A second range starting at AE10001, separate from the AE00xxx range above. Both share the AE
    ''' prefix, so only the digits tell them apart; copying an ID between the ranges by hand risks
    ''' picking the wrong one.
    ''' </summary>
    Public Const C_MSGID_AE10001 As String = "AE10001"
    Public Const C_MSGID_AE10002 As String = "AE10002"
    Public Const C_MSGID_AE10003 As String = "AE10003"
    Public Const C_MSGID_AE10004 As String = "AE10004"
    Public Const C_MSGID_AE10005 As String = "AE10005"
    Public Const C_MSGID_AE10006 As String = "AE10006"
    Public Const C_MSGID_AE10007 As String = "AE10007"
    Public Const C_MSGID_AE10008 As String = "AE10008"
    Public Const C_MSGID_AE10009 As String = "AE10009"
    Public Const C_MSGID_AE10010 As String = "AE10010"

    Public Const C_MSGID_AE10011 As String = "AE10011"
    Public Const C_MSGID_AE10012 As String = "AE10012"
    Public Const C_MSGID_AE10013 As String = "AE10013"
    Public Const C_MSGID_AE10014 As String = "AE10014"
    Public Const C_MSGID_AE10015 As String = "AE10015"
    Public Const C_MSGID_AE10016 As String = "AE10016"
    Public Const C_MSGID_AE10017 As String = "AE10017"
    Public Const C_MSGID_AE10018 As String = "AE10018"
    Public Const C_MSGID_AE10019 As String = "AE10019"
    Public Const C_MSGID_AE10020 As String = "AE10020"

    Public Const C_MSGID_AE10021 As String = "AE10021"
    Public Const C_MSGID_AE10022 As String = "AE10022"
    Public Const C_MSGID_AE10023 As String = "AE10023"
    Public Const C_MSGID_AE10024 As String = "AE10024"
    Public Const C_MSGID_AE10025 As String = "AE10025"
    Public Const C_MSGID_AE10026 As String = "AE10026"
    Public Const C_MSGID_AE10027 As String = "AE10027"
    Public Const C_MSGID_AE10028 As String = "AE10028"
    Public Const C_MSGID_AE10029 As String = "AE10029"
    Public Const C_MSGID_AE10030 As String = "AE10030"

    Public Const C_MSGID_AE10031 As String = "AE10031"
    Public Const C_MSGID_AE10032 As String = "AE10032"
    Public Const C_MSGID_AE10033 As String = "AE10033"
    Public Const C_MSGID_AE10034 As String = "AE10034"
    Public Const C_MSGID_AE10035 As String = "AE10035"
    Public Const C_MSGID_AE10036 As String = "AE10036"
    Public Const C_MSGID_AE10037 As String = "AE10037"
    Public Const C_MSGID_AE10038 As String = "AE10038"

    Public Const C_MSGID_AE10039 As String = "AE10039"

    ''' <summary>
    ''' Same pattern as the AE IDs: the value equals the name's suffix, with two letters and five
    ''' digits.
    ''' </summary>
    Public Const C_MSGID_AW00001 As String = "AW00001"
    Public Const C_MSGID_AW00002 As String = "AW00002"
    Public Const C_MSGID_AW00003 As String = "AW00003"
    Public Const C_MSGID_AW00004 As String = "AW00004"
    Public Const C_MSGID_AW00005 As String = "AW00005"
    Public Const C_MSGID_AW00006 As String = "AW00006"
    Public Const C_MSGID_AW00007 As String = "AW00007"
    Public Const C_MSGID_AW00008 As String = "AW00008"
    Public Const C_MSGID_AW00009 As String = "AW00009"
    Public Const C_MSGID_AW00010 As String = "AW00010"

    Public Const C_MSGID_AW00011 As String = "AW00011"
    Public Const C_MSGID_AW00012 As String = "AW00012"
    Public Const C_MSGID_AW00013 As String = "AW00013"
    Public Const C_MSGID_AW00014 As String = "AW00014"
    Public Const C_MSGID_AW00015 As String = "AW00015"
    Public Const C_MSGID_AW00016 As String = "AW00016"
    Public Const C_MSGID_AW00017 As String = "AW00017"
    Public Const C_MSGID_AW00018 As String = "AW00018"
    Public Const C_MSGID_AW00019 As String = "AW00019"
    Public Const C_MSGID_AW00020 As String = "AW00020"

    Public Const C_MSGID_AW00021 As String = "AW00021"
    Public Const C_MSGID_AW00022 As String = "AW00022"
    Public Const C_MSGID_AW00023 As String = "AW00023"
    Public Const C_MSGID_AW00024 As String = "AW00024"
    Public Const C_MSGID_AW00025 As String = "AW00025"
    Public Const C_MSGID_AW00026 As String = "AW00026"

    Public Const C_MSGID_AW00027 As String = "AW00027"
    Public Const C_MSGID_AW00028 As String = "AW00028"
    Public Const C_MSGID_AW00029 As String = "AW00029"
    Public Const C_MSGID_AW00030 As String = "AW00030"
    Public Const C_MSGID_AW00031 As String = "AW00031"

    Public Const C_MSGID_AW10001 As String = "AW10001"
    Public Const C_MSGID_AW10002 As String = "AW10002"
    Public Const C_MSGID_AW10003 As String = "AW10003"

    ''' <summary>
    ''' The AW10 sequence goes from AW10003 straight to AW10007 here.
    ''' </summary>
    Public Const C_MSGID_AW10007 As String = "AW10007"
    Public Const C_MSGID_AW10008 As String = "AW10008"
    Public Const C_MSGID_AW10009 As String = "AW10009"
    Public Const C_MSGID_AW10010 As String = "AW10010"

    Public Const C_MSGID_AW10011 As String = "AW10011"
    Public Const C_MSGID_AW10012 As String = "AW10012"

    Public Const C_MSGID_AW10013 As String = "AW10013"
    Public Const C_MSGID_AW10014 As String = "AW10014"
    Public Const C_MSGID_AW10015 As String = "AW10015"
    Public Const C_MSGID_AW10016 As String = "AW10016"
    Public Const C_MSGID_AW10017 As String = "AW10017"
    Public Const C_MSGID_AW10018 As String = "AW10018"
    Public Const C_MSGID_AW10019 As String = "AW10019"
    Public Const C_MSGID_AW10020 As String = "AW10020"
    Public Const C_MSGID_AW10021 As String = "AW10021"
    Public Const C_MSGID_AW10022 As String = "AW10022"
    Public Const C_MSGID_AW10023 As String = "AW10023"
    Public Const C_MSGID_AW10024 As String = "AW10024"
    Public Const C_MSGID_AW10025 As String = "AW10025"
    Public Const C_MSGID_AW10026 As String = "AW10026"
    Public Const C_MSGID_AW10027 As String = "AW10027"
    Public Const C_MSGID_AW10028 As String = "AW10028"
    Public Const C_MSGID_AW10029 As String = "AW10029"
    Public Const C_MSGID_AW10030 As String = "AW10030"
    Public Const C_MSGID_AW10031 As String = "AW10031"
    Public Const C_MSGID_AW10032 As String = "AW10032"
    Public Const C_MSGID_AW10033 As String = "AW10033"
    Public Const C_MSGID_AW10034 As String = "AW10034"
    Public Const C_MSGID_AW10035 As String = "AW10035"
    Public Const C_MSGID_AW10036 As String = "AW10036"
    Public Const C_MSGID_AW10037 As String = "AW10037"
    Public Const C_MSGID_AW10038 As String = "AW10038"
    Public Const C_MSGID_AW10039 As String = "AW10039"
    Public Const C_MSGID_AW10040 As String = "AW10040"
    Public Const C_MSGID_AW10041 As String = "AW10041"
    Public Const C_MSGID_AW10042 As String = "AW10042"
    ''' <summary>
    ''' The AW10 sequence goes from AW10042 straight to AW10044 at this point.
    ''' </summary>
    Public Const C_MSGID_AW10044 As String = "AW10044"
    Public Const C_MSGID_AW10045 As String = "AW10045"
    Public Const C_MSGID_AW10046 As String = "AW10046"
    ''2014/07/07 Added Start
    Public Const C_MSGID_AW10047 As String = "AW10047"
    ''2014/07/07 Added End

    '2014/02/26 ADD BEGIN
    Public Const C_MSGID_AW10048 As String = "AW10048"
    '2014/02/26 ADD END
    'AW10049追加(読込時)　2020/3/18 START
    Public Const C_MSGID_AW10049 As String = "AW10049"
    'AW10049追加(読込時)　2020/3/18 END

    Public Const C_MSGID_AW10050 As String = "AW10050"
    Public Const C_MSGID_AW10051 As String = "AW10051"
    Public Const C_MSGID_AW10052 As String = "AW10052"
    Public Const C_MSGID_AW10053 As String = "AW10053"
    Public Const C_MSGID_AW10054 As String = "AW10054"
    Public Const C_MSGID_AW10055 As String = "AW10055"
    Public Const C_MSGID_AW10056 As String = "AW10056"
    Public Const C_MSGID_AW10057 As String = "AW10057"

    ''' <summary>
    ''' Thirteen IDs, AI00001 through AI00013, with no gaps in numbering.
    ''' </summary>
    Public Const C_MSGID_AI00001 As String = "AI00001"
    Public Const C_MSGID_AI00002 As String = "AI00002"
    Public Const C_MSGID_AI00003 As String = "AI00003"
    Public Const C_MSGID_AI00004 As String = "AI00004"
    Public Const C_MSGID_AI00005 As String = "AI00005"
    Public Const C_MSGID_AI00006 As String = "AI00006"
    Public Const C_MSGID_AI00007 As String = "AI00007"
    Public Const C_MSGID_AI00008 As String = "AI00008"
    Public Const C_MSGID_AI00009 As String = "AI00009"
    Public Const C_MSGID_AI00010 As String = "AI00010"

    Public Const C_MSGID_AI00011 As String = "AI00011"
    Public Const C_MSGID_AI00012 As String = "AI00012"
    Public Const C_MSGID_AI00013 As String = "AI00013"

#End Region
#Region "言語ファイル-ラベルコンポ㝍名"

    ''' <summary>
    ''' ラベルID：タイトル1
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME1 As String = "lbl_Title1"

    ''' <summary>
    ''' ラベルID：タイトル2
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME2 As String = "lbl_Title2"

    ''' <summary>
    ''' ラベルID：タイトル3
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME3 As String = "lbl_Title3"

    ''' <summary>
    ''' ラベルID：タイトル4
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME4 As String = "lbl_Title4"

    ''' <summary>
    ''' ラベルID：タイトル5
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME5 As String = "lbl_Title5"

    ''' <summary>
    ''' ラベルID：タイトル6
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_TITLE_NAME6 As String = "lbl_Title6"

    ''' <summary>
    ''' 英語名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_ENGLISH_NAME As String = "lbl_Com_En"

    ''' <summary>
    ''' 現地語名称
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_LOCAL_NAME As String = "lbl_Com_Local"

    ''' <summary>
    ''' 入力なし
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_NO_INPUT As String = "lbl_Com_No_Input"

    ''' <summary>
    ''' 確定
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_DECISION As String = "lbl_Com_Decision"

    ''' <summary>
    ''' 一時保存
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_TEMP_SAVE As String = "lbl_Com_Temp_Save"


    ''' <summary>
    ''' 出力なし
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_NO_OUTPUT As String = "lbl_Com_No_Output"

    ''' <summary>
    ''' 保存・出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_SAVE_OUTPUT As String = "lbl_Com_Save_Output"

    ''' <summary>
    ''' 事業者出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_CLENT_OUTPUT As String = "lbl_Com_Clent_Output"

    ''' <summary>
    ''' エラー出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_ERROR_OUTPUT As String = "lbl_Com_Error_Output"

    ''' <summary>
    ''' 出力
    ''' </summary>
    ''' <remarks></remarks>
    Public Const C_CONNM_OUTPUT As String = "lbl_Com_Output"


    ''' <summary>
    ''' Three label IDs that differ only in their numeric suffix and have no description of their
    ''' own, so the number is the only thing linking each to its label text.
    ''' </summary>
    Public Const C_CONNM_STATUS_1 As String = "lbl_Com_Status_1"
    Public Const C_CONNM_STATUS_2 As String = "lbl_Com_Status_2"
    Public Const C_CONNM_STATUS_3 As String = "lbl_Com_Status_3"

    Public Const C_CONNM_ENTRIES As String = "lbl_Com_Entries"
    ''' <summary>
    ''' Unlike its neighbours, this ID starts with txt_ rather than lbl_. Its constant name says
    ''' TRANSMIT while the value says Message, so search for the value text when tracing where it is
    ''' used.
    ''' </summary>
    Public Const C_CONNM_TRANSMIT As String = "txt_C_Message"


    ''' <summary>
    ''' Status codes held as one-character strings, not numbers. Comparing them with an Integer
    ''' needs an explicit conversion under Option Strict On, and a string comparison needs exactly
    ''' "2" or "3" with no padding.
    ''' </summary>
    Public Const C_XML_STATUS_TEMP As String = "2"
    Public Const C_XML_STATUS_ERROR As String = "3"

    '2015/10/10 ライン採番対応 start
    '一覧表示に「-」の代わりに「_」を採番する
    Public Shared C_OPEN_PATH As String = "C:\"
    ''' <summary>
    ''' Evaluated once, when the class's shared fields are initialised, from
    ''' Environment.GetFolderPath for the current user's Desktop folder. Reading a Const of this
    ''' class does not trigger that initialisation, because Const values are inlined into the
    ''' caller. As a Shared field, any assignment replaces the path for all later readers.
    ''' </summary>
    Public Shared C_SAVE_PATH As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Desktop)

    ''' <summary>
    ''' Five one-character String separators: comma, hyphen, at sign, underscore and slash. Because
    ''' they are Strings rather than Chars, passing one where a Char is expected needs a conversion
    ''' such as CChar(C_KONNMS).
    ''' </summary>
    Public Const C_KONNMS As String = ","
    Public Const C_RAINN As String = "-"
    Public Const C_TAG As String = "@"
    Public Const C_KASEN As String = "_"
    Public Const C_SHASEN As String = "/"
    '2015/10/10 ライン採番対応 end

#End Region
    ''' <summary>
    ''' Holds the same text as C_TITLE_NAME1, but the two are independent constants, so changing one
    ''' label ID leaves the other pointing at the old name.
    ''' </summary>
    Public Const C_CONNM_TITLE1 As String = "lbl_Title1"
    ''' <summary>
    ''' Grays built with FromArgb(red, green, blue), so alpha is 255 (opaque) and all three channels
    ''' are equal. The number in each name is its channel value; for example, C_COLOR_219 is RGB
    ''' 219, 219, 219. These are Shared fields, not ReadOnly, so assigning a new Color here changes
    ''' what every later reader gets.
    ''' </summary>
    Public Shared C_COLOR_100 As System.Drawing.Color = System.Drawing.Color.FromArgb(100, 100, 100)
    Public Shared C_COLOR_219 As System.Drawing.Color = System.Drawing.Color.FromArgb(219, 219, 219)
    Public Shared C_COLOR_216 As System.Drawing.Color = System.Drawing.Color.FromArgb(216, 216, 216)

    '2018/03/23 ADD START
    Public Const C_UNIT_G As String = "g"
    '2018/03/23 ADD END

    Public Const C_NUMBER_FORMAT As String = "0.####"

    '2019/8/22 ADD START
    Public Enum enmDateType As Integer
        ''' <summary>
        ''' Explicit values fix each member's integer, so reordering the members leaves stored or
        ''' compared numbers unchanged. 0 is also the default of any uninitialised enmDateType
        ''' variable, which therefore reads as ShortLine.
        ''' </summary>
        ShortLine = 0
        Original = 1
        ''' <summary>
        ''' CType(2, enmDateType) gives Slash. An Integer outside 0 to 2 still converts without
        ''' error but matches no member, so Select Case code needs a Case Else to catch it.
        ''' </summary>
        Slash = 2
    End Enum
    '2019/8/22 ADD END

End Class
