' Holds the fixed strings and numbers this class draws on when it reads master data, fills form
' controls and writes IEC 62474 style XML. These include SELECT texts for master tables, area,
' property and sub-class IDs, control and container names, XML element and attribute names, unit
' and language codes, DataTable column names and number formats. Every member is a Private Const,
' so each value is fixed at compile time and reachable only from code of this class. The version
' query joins M_VERSION to its own MAX(VER_ALL), so it returns every row carrying the highest
' VER_ALL, and more than one row if that value repeats. The relation query carries the parameter
' @IEC62474_DB_VER, which must be bound before it runs, while both CAS queries filter on
' CHEMICAL_TYPE 'G' in the SQL text itself.
Option Explicit On
Option Strict On
Imports Common.CommonLogFile
Imports WK7Common.Common
Imports System.Xml
Imports System.Xml.Schema

Partial Public Class CommonXMLFileNORREZA

    '='==========================================================================================
    'パス名、ファイル名、メソッド名
    '='------------------------------------------------------------------------------------------
#Region "クラス・メソッド名"

    '資材変換表

    Private Const C_CONMAT_SQL As String = _
        "SELECT NS_MATERIAL_ID" & _
        "      , NS_CLASS_ID " & _
        "    , JAMP_MATERIAL_ID " & _
        "    , JAMP_CLASS_ID " & _
        " FROM M_CONV_MATERIAL"


    '最新バージョンを取得SQL
    Private Const C_VERSION_SQL As String = "SELECT MB1.VER_XSD AS VER_XSD," & _
                                                                    "MB1.VER_SUBSTANCE_LIST AS VER_SUBSTANCE_LIST," & _
                                                                    "MB1.VER_TOOL AS VER_TOOL," & _
                                                                    "MB1.VER_ALL AS VER_ALL" & _
                                                                    " FROM M_VERSION MB1," & _
                                                                    "(SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2" & _
                                                                    " WHERE MB1.VER_ALL = MB2.VER_ALL"

    '資材表
    Private Const C_MATLST_SQL As String = "SELECT MATERIAL_APP_NAME_E" & _
                                                                 "     , MATERIAL_APP_NAME_J" & _
                                                                 "     , MATERIAL_APP_NAME_C" & _
                                                                 "     , CLASS_SYMBOL_E" & _
                                                                 "     , CLASS_SYMBOL_J" & _
                                                                 "     , CLASS_SYMBOL_C" & _
                                                                 "     , MATERIAL_ID" & _
                                                                 "     , CLASS_ID" & _
                                                                 "     , IEC_MATERIAL_ID " & _
                                                                 " FROM M_MATERIAL_LIST "
    'CAS表
    Private Const C_CONCAS_SQL As String = "SELECT NS_CAS_NO" & _
                                                                 "     , JAMP_CAS_NO " & _
                                                                 " FROM M_CONV_CAS "


    '物質表
    Private Const C_SUBSTANCE_SQL As String = "SELECT CHEMICAL_CD" & _
                                                                   "        , SUBSTANCE_NAME_E" & _
                                                                   "        , SUBSTANCE_NAME_J" & _
                                                                   "        , SUBSTANCE_NAME_C" & _
                                                                   "        , USAGE_CONDITION_03" & _
                                                                   "        , USAGE_CONDITION_04" & _
                                                                   "        , USAGE_CONDITION_05" & _
                                                                   "        , USAGE_CONDITION_06" & _
                                                                   "        , USAGE_CONDITION_07" & _
                                                                   "     FROM M_SUBSTANCE "


    '基本用途表
    Private Const C_USELIST_SQL As String = " SELECT REGULATION_ID" & _
                                                                   "       , USE_ID" & _
                                                                   "       , DESCRIPTION" & _
                                                                   "       , DISPLAY_STRING" & _
                                                                   "       , USE_NAME_E" & _
                                                                   "       , USE_NAME_J" & _
                                                                   "       , USE_NAME_C" & _
                                                                   "       , APP_TYPE" & _
                                                                   "       , EFFECTIVE_DATE" & _
                                                                   "       , TERM_DATE" & _
                                                                   "       , JAMP_DESCRIPTION" & _
                                                                   "       , CATEGORY" & _
                                                                   "       , FLAG_HG" & _
                                                                   "       , FLAG_CD" & _
                                                                   "       , FLAG_PB" & _
                                                                   "       , FLAG_CR" & _
                                                                   "       , FLAG_PBB" & _
                                                                   "       , FLAG_PBDE" & _
                                                                   "       , FLAG_1" & _
                                                                   "       , FLAG_2" & _
                                                                   "       , FLAG_3" & _
                                                                   "       , FLAG_4" & _
                                                                   "     FROM M_USE_LIST "

    '日本語対応表
    Private Const C_AREA_SQL As String = " SELECT AREA_ID" & _
                                                                  "      , NS_REPORT_ID" & _
                                                                  "      , REPORT_ID" & _
                                                                  "      , DENOMINATOR" & _
                                                                  "      , CHEMICAL_CD" & _
                                                                  "      , CHEMICAL_TYPE" & _
                                                                  "      , SORT_NO" & _
                                                                  "      , REPORTING_TRESHOLD_NAME_E" & _
                                                                  "      , AREA_CHEMICAL_NAME_E" & _
                                                                  "      , AREA_CHEMICAL_NAME_J" & _
                                                                  "      , AREA_CHEMICAL_NAME_C" & _
                                                                  " FROM M_AREA_INFO "


    '日本語対応表CAS
    Private Const C_AREA_SUBSTANCE As String = " SELECT CHEMICAL_TYPE" & _
                                                                  "      , CHEMICAL_CD" & _
                                                                  "      , CAS_NO" & _
                                                                  "      , METAL_CONVERSION" & _
                                                                  " FROM M_AREA_SUBSTANCE " & _
                                                                  " WHERE  CHEMICAL_TYPE = 'G' AND CHEMICAL_CD= 'SG003' "


    '日本語対応表CAS2
    Private Const C_AREA_SUBSTANCE_ALL As String = " SELECT CHEMICAL_TYPE" & _
                                                                  "      , CHEMICAL_CD" & _
                                                                  "      , CAS_NO" & _
                                                                  "      , METAL_CONVERSION" & _
                                                                  " FROM M_AREA_SUBSTANCE " & _
                                                                  " WHERE  CHEMICAL_TYPE = 'G'"

    '規定表
    Private Const C_REGULATION_SQL As String = " SELECT REGULATION_ID" & _
                                                                "    , REGULATION_ABB" & _
                                                                "    , REGULATION_VER" & _
                                                                " FROM M_REGULATION "

    '一部複合物質表
    Private Const C_COMPOUND_SQL As String = " SELECT NS_REPORT_ID" & _
                                                                   "  , JGPSSI_CASNO" & _
                                                                    " FROM M_CONV_COMPOUND "

    '日本語対応表　規定
    Private Const C_AREA_DETAIL_SQL As String = " SELECT AREA_ID" & _
                                                                         "      , NS_REPORT_ID" & _
                                                                         "      , REPORT_ID" & _
                                                                         "      , REGULATION_NAME_E" & _
                                                                         "      , REGULATION_NAME_J" & _
                                                                         "      , REGULATION_NAME_C" & _
                                                                         "      , REPORT_APP_E" & _
                                                                         "      , REPORT_APP_J" & _
                                                                         "      , REPORT_APP_C" & _
                                                                         "      , CHEMICAL_CD  " & _
                                                                         " FROM M_AREA_INFO "

    '用途変換表UseYN
    Private Const C_CON_USEYN_SQL As String = " SELECT USE_ID" & _
                                                                     "    , YN_FALG" & _
                                                                     "    , AREA_ID" & _
                                                                     "    , NS_REPORT_ID" & _
                                                                     " FROM M_CONV_USE_YN "

    '用途変換表
    Private Const C_CON_USE_SQL As String = " SELECT REGULATION_ID" & _
                                                                  "  , USE_ID" & _
                                                                  "  , JGP_USE" & _
                                                                  " FROM M_CONV_USE "

    '関連表
    Private Const C_IEC_RELATION_SQL As String = "SELECT AREA_ID" & _
                                                             "     , REPORT_ID" & _
                                                             "     , NS_REPORT_ID" & _
                                                             " FROM M_IEC_RELATION" & _
                                                            " WHERE IEC62474_DB_VER =@IEC62474_DB_VER "

    'スキーマ（エリア）コード用
    Private Const C_VERSION_0 As String = "Ver.4.0"
    ''' <summary>
    ''' Schema area codes keep the literal "Ver." prefix and a dotted number, so a comparison
    ''' against them must use the same full form; "4.1" alone would not equal C_VERSION_1.
    ''' </summary>
    Private Const C_VERSION_1 As String = "Ver.4.1"

    'エリアID
    Private Const C_CLASS_017 As String = "KJA017"                 '作成日
    ''' <summary>
    ''' Like KJA017 above, each area ID is "KJA" plus three digits, and the set is not contiguous
    ''' (017, 018, 019, 026 to 031), so IDs cannot be produced by counting and must be matched as
    ''' whole strings.
    ''' </summary>
    Private Const C_CLASS_026 As String = "KJA026"                 '開発品フラグ
    Private Const C_CLASS_018 As String = "KJA018"                 '要求構成情報
    Private Const C_CLASS_019 As String = "KJA019"                 '管理情報
    Private Const C_CLASS_027 As String = "KJA027"                 '構成一覧
    Private Const C_CLASS_028 As String = "KJA028"                 '閾値を超える物質
    Private Const C_CLASS_029 As String = "KJA029"                 '用途してはならない物質
    Private Const C_CLASS_030 As String = "KJA030"                 '用途としてはならない物質を含有する場合に、使用が認められる用途
    ''' <summary>
    ''' KJA031 is the only area ID here whose remark names REACH; its sub-class EDK031-001 follows
    ''' in the next group.
    ''' </summary>
    Private Const C_CLASS_031 As String = "KJA031"                 'REACH
    ''' <summary>
    ''' Each sub-class ID repeats the three digits of its area ID and appends "-001": KJA027 pairs
    ''' with EDK027-001 and KJA031 with EDK031-001. Only area IDs 027 to 031 have a sub-class in
    ''' this list.
    ''' </summary>
    Private Const C_SUB_CLASS_027 As String = "EDK027-001"         '構成一覧（sub）
    Private Const C_SUB_CLASS_028 As String = "EDK028-001"         '閾値を超える物質
    Private Const C_SUB_CLASS_029 As String = "EDK029-001"         '用途してはならない物質
    Private Const C_SUB_CLASS_030 As String = "EDK030-001"         '用途としてはならない物質を含有する場合に、使用が認められる用途
    Private Const C_SUB_CLASS_031 As String = "EDK031-001"         'REACH

    'プロパティID
    Private Const C_PROPERTY_136 As String = "KJE136"             '発行者→企業名（和名）
    ''' <summary>
    ''' Property IDs use the "KJE" prefix with three digits and are listed in no numeric order (136,
    ''' 098, 181, 182, 016...), so a lookup must match the full string rather than a numeric range.
    ''' </summary>
    Private Const C_PROPERTY_098 As String = "KJE098"             '請求者→日付
    Private Const C_PROPERTY_181 As String = "KJE181"             '依頼者連絡先 名前
    Private Const C_PROPERTY_182 As String = "KJE182"             '依頼者連絡先 部署名
    Private Const C_PROPERTY_016 As String = "KJE016"             '要求構成情報 依頼元事業所/組織 識別ID
    Private Const C_PROPERTY_017 As String = "KJE017"             '要求構成情報 依頼元事業所/組織　国識別子
    Private Const C_PROPERTY_014 As String = "KJE014"             '製品情報 要求構成/報告書 作成/写しの原紙 参照番号
    Private Const C_PROPERTY_012 As String = "KJE012"             '製品情報 要求構成/報告書 写し 参照番号
    Private Const C_PROPERTY_297 As String = "KJE297"             '要求構成情報 営業担当者の組織名
    Private Const C_PROPERTY_138 As String = "KJE138"             '要求構成情報 依頼者連絡者の組織名
    Private Const C_PROPERTY_011 As String = "KJE011"             '製品情報 依頼案件 参照番号
    Private Const C_PROPERTY_143 As String = "KJE143"             'ベース製品情報 品名
    Private Const C_PROPERTY_144 As String = "KJE144"             'ベース製品情報 識別名称
    Private Const C_PROPERTY_145 As String = "KJE145"             'ベース製品情報 製造所名
    Private Const C_PROPERTY_147 As String = "KJE147"             '製品群-製品 質量値
    Private Const C_PROPERTY_101 As String = "KJE101"             '選報告変更都市
    Private Const C_PROPERTY_172 As String = "KJE172"             '管理情報改訂内容
    Private Const C_PROPERTY_018 As String = "KJE018"             '要求構成情報 経路指定/コメント
    Private Const C_PROPERTY_173 As String = "KJE173"             '発行者連絡者  名前
    Private Const C_PROPERTY_174 As String = "KJE174"             '発行者連絡者  部署名
    Private Const C_PROPERTY_177 As String = "KJE177"             ' 管理情報発行者
    Private Const C_PROPERTY_023 As String = "KJE023"             '製品情報-資材表コメント-発行者
    Private Const C_PROPERTY_055 As String = "KJE055"             '製品情報-資材表コメント-依頼者
    Private Const C_PROPERTY_057 As String = "KJE057"             '製品情報-名称・識別用
    Private Const C_PROPERTY_059 As String = "KJE059"             '製品情報-製品群-製品 選択解定
    Private Const C_PROPERTY_185 As String = "KJE185"             '依頼者所属組織の都市
    Private Const C_PROPERTY_187 As String = "KJE187"             '依頼者会社コメント
    Private Const C_PROPERTY_189 As String = "KJE189"             'WEEE/バッテリー指令のコメント
    Private Const C_PROPERTY_190 As String = "KJE190"             '構成報告 発行者所在地　都市
    ''' <summary>
    ''' KJE190 and KJE128 both carry an issuer city in their remarks but are separate IDs, so
    ''' choosing one selects a different property than the other.
    ''' </summary>
    Private Const C_PROPERTY_128 As String = "KJE128"             '発行者所在地　都市
    Private Const C_PROPERTY_296 As String = "KJE296"             '発行組織の地方自治体
    Private Const C_PROPERTY_070 As String = "KJE070"             '製品-関連文書　製品 選択解定
    Private Const C_PROPERTY_071 As String = "KJE071"             '製品-関連文書-文書ID
    Private Const C_PROPERTY_131 As String = "KJE131"             '製品群-製品ID
    Private Const C_PROPERTY_191 As String = "KJE191"             '依頼者所属組織の地方自治体
    ''' <summary>
    ''' KJE192 and KJE195 hold the requester and issuer country; KJE017 above carries a separate
    ''' country identifier for the requesting organisation.
    ''' </summary>
    Private Const C_PROPERTY_192 As String = "KJE192"             '依頼者所属組織国
    Private Const C_PROPERTY_195 As String = "KJE195"             '発行者所属組織国

    'unit
    Private Const C_UNIT_PC As String = "PC"
    ''' <summary>
    ''' Reporting unit codes are upper-case letters; with the default Option Compare Binary, String
    ''' equality is case-sensitive, so "mtr" does not match C_UNIT_MTR.
    ''' </summary>
    Private Const C_UNIT_MTR As String = "MTR"
    Private Const C_UNIT_MTK As String = "MTK"
    Private Const C_UNIT_MTQ As String = "MTQ"
    Private Const C_UNIT_CMT As String = "CMT"
    Private Const C_UNIT_CMK As String = "CMK"
    Private Const C_UNIT_CMQ As String = "CMQ"
    ''' <summary>
    ''' Single-letter prefixes: joined with C_MASSUNIT_G, "k" &amp; "g" gives "kg" and "m" &amp; "g"
    ''' gives "mg", the same text as C_MASSUNIT_KG and C_MASSUNIT_MG.
    ''' </summary>
    Private Const C_MASSUNIT_K As String = "k"
    Private Const C_MASSUNIT_M As String = "m"
    Private Const C_EMPTY As String = ""
    ''' <summary>
    ''' The word "micro" spelled out, as opposed to the single symbol used in C_UNIT_UG; the two
    ''' never compare equal.
    ''' </summary>
    Private Const C_MICRO As String = "micro"
    ''' <summary>
    ''' Mass symbols kg, g and mg are lower case; "KG" or "Mg" would not compare equal under binary
    ''' comparison.
    ''' </summary>
    Private Const C_MASSUNIT_KG As String = "kg"
    Private Const C_MASSUNIT_G As String = "g"
    Private Const C_MASSUNIT_MG As String = "mg"
    ''' <summary>
    ''' Holds the Greek letter mu, a non-ASCII character, so "ug" typed with a Latin u is a
    ''' different string and will not compare equal.
    ''' </summary>
    Private Const C_UNIT_UG As String = "μg"
    ''' <summary>
    ''' The character "1" as a String, not the Integer 1; under Option Strict On it cannot be
    ''' compared with an Integer without an explicit conversion.
    ''' </summary>
    Private Const C_NUM_1 As String = "1"

    '発行企業コード
    Private Const C_LINECODE_100 As String = "100"
    ''' <summary>
    ''' Issuing company codes are Strings and are matched by exact text, so "100" does not equal
    ''' "0100" or "100 ".
    ''' </summary>
    Private Const C_LINECODE_110 As String = "110"
    Private Const C_LINECODE_120 As String = "120"
    Private Const C_LINECODE_200 As String = "200"
    Private Const C_LINECODE_300 As String = "300"
    Private Const C_LINECODE_600 As String = "600"
    ''' <summary>
    ''' The codes jump from 120 to 200, 300, 600 and 700, so no arithmetic relation between them can
    ''' be relied on.
    ''' </summary>
    Private Const C_LINECODE_700 As String = "700"

    'JGPSSI 対応バージョン
    Private Const C_JGPSSI_VERSION_XX As String = "4."
    ''' <summary>
    ''' Language selectors are the digit strings "0", "1" and "2"; the "4." prefix above matches
    ''' "4.0" and "4.1" with StartsWith but not "40", because the dot is part of the prefix.
    ''' </summary>
    Private Const C_JGPSSI_LAN_JP As String = "0"
    Private Const C_JGPSSI_LAN_EN As String = "1"
    Private Const C_JGPSSI_LAN_CH As String = "2"

    '='------------------------------------------------------------------------------------------
    'コンテナ名
    Private Const C_FORM_NM_NORREZA01 As String = "A_BasicInfo"         '基本情報タブID
    ''' <summary>
    ''' Tab container names all begin with "A_"; the constant names (NORREZA01, IAB01, IAC01...) do
    ''' not resemble their values, so search by value when tracing a tab.
    ''' </summary>
    Private Const C_FORM_NM_IAB01 As String = "A_IngredientInfo"    '構成情報タブID
    Private Const C_FORM_NM_IAC01 As String = "A_Regulation"        '規定状況タブID
    Private Const C_FORM_NM_IMA01 As String = "A_PublishAuthorizerInfo"         '発行権限者情報タブID
    Private Const C_FORM_NM_IMB01 As String = "A_ClientInfo"          '依頼者情報タブID
    '='------------------------------------------------------------------------------------------

    '基本情報タブ
    Private Const C_CONNM_CREATIONDATE As String = "lbl_P_CreationDate"                 '作成日
    ''' <summary>
    ''' Label controls use the "lbl_" prefix and text boxes further down use "txt_"; many fields
    ''' exist in both forms, for example lbl_P_CreationDate here and txt_P_CreationDate below.
    ''' </summary>
    Private Const C_CONNM_PUBLISHDATE As String = "lbl_P_PublishDate"                   '発行日
    Private Const C_CONNM_CLIENTCOMMENT As String = "lbl_ClientComment"                 '依頼者コメント
    Private Const C_CONNM_PUBLISHCOMMENT As String = "lbl_PublishComment"               '発行者コメント
    Private Const C_CONNM_C_COMPANYNAME As String = "lbl_C_CompanyName"                 '依頼者会社名
    Private Const C_CONNM_PUBLISHERNAME As String = "lbl_PublisherName"                 '発行者会社名
    ''' <summary>
    ''' Issuer reference label; the requester's label lbl_C_ReferenceNo is held under the
    ''' C_LBLCONNM_ prefix rather than C_CONNM_.
    ''' </summary>
    Private Const C_CONNM_REFERENCENO As String = "lbl_P_ReferenceNo"                   '発行者参照番号
    Private Const C_LBLCONNM_REFERENCENO As String = "lbl_C_ReferenceNo" '依頼参照番号
    Private Const C_LBLCONNM_REQUESTDATE As String = "lbl_RequestDate" '請求日
    Private Const C_CONNM_PRODUCTNO As String = "lbl_C_ProductNo"                       '依頼品番
    Private Const C_CONNM_PRODUCTNAME As String = "lbl_C_ProductName"                   '依頼品名
    Private Const C_CONNM_P_PRODUCTNO As String = "lbl_P_ProductNo"                     '開発品番
    Private Const C_CONNM_P_PRODUCTNAME As String = "lbl_P_ProductName"                 '開発品名
    Private Const C_CONNM_SERIESNAME As String = "lbl_SeriesName"                       'シリーズ名
    Private Const C_CONNM_MAKERNAME As String = "lbl_MakerName"                         '製造所名
    ''' <summary>
    ''' Mass and its unit are separate labels, lbl_Mass and lbl_MassUnit, so a mass read from one
    ''' carries no unit on its own.
    ''' </summary>
    Private Const C_CONNM_MASS As String = "lbl_Mass"                                     '質量
    Private Const C_CONNM_MASSUNIT As String = "lbl_MassUnit"                                     '質量単位
    Private Const C_CONNM_REPORTINGUNIT As String = "lbl_ReportingUnit"                               '報告単位
    Private Const C_CONNM_CHANGEDATE As String = "lbl_P_ChangeDate"                                  '変更日
    Private Const C_CONNM_AMENDMENTHISTRY As String = "lbl_AmendmentHistry"                          '改訂履歴
    Private Const C_CONNM_P_COMMENT As String = "lbl_P_Comment"                                              'コメント
    ''' <summary>
    ''' Requester company ID label; its text-box counterpart txt_C_CompanyID is held under
    ''' C_TXTCONNM_C_COMPANYID.
    ''' </summary>
    Private Const C_CONNM_C_COMPANYID As String = "lbl_C_CompanyID"                                              '依頼者会社ID
    Private Const C_CONNM_TELNO As String = "lbl_C_TelNo"                                              '電話番号　依頼者
    ''' <summary>
    ''' The value is spelled "lbl_C_Maiil" with a doubled i, while the text box below is
    ''' "txt_C_Mail"; a control found by this name must carry exactly that spelling.
    ''' </summary>
    Private Const C_CONNM_C_MAIIL As String = "lbl_C_Maiil" 'メールアドレス　依頼者
    Private Const C_CONNM_C_DEPARTMENTNAME As String = "lbl_C_DepartmentName" '依頼者部署名称
    Private Const C_CONNM_CLIENTNAME As String = "lbl_ClientName"   '依頼者連絡者名
    ''' <summary>
    ''' Held under C_LBLCONNM_ so it does not clash with C_CONNM_P_TELNO, which names the text box
    ''' txt_P_TelNo; VB requires distinct constant names.
    ''' </summary>
    Private Const C_LBLCONNM_P_TELNO As String = "lbl_P_TelNo"      '電話番号　発行者
    Private Const C_CONNM_COMPANYNAME As String = "lbl_P_CompanyName" '発行者会社名
    ''' <summary>
    ''' Issuer group identifier label; txt_P_OrganizationID below is the text-box counterpart.
    ''' </summary>
    Private Const C_CONNM_ORGANIZATIONID As String = "lbl_P_OrganizationID"          '発行者企業グループ識別子
    Private Const C_CONNM_COMPANYID As String = "lbl_P_CompanyID"          '発行者会社ID
    Private Const C_CONNM_DEPARTNAME As String = "lbl_P_DepartmentName"          '発行部署名称
    ''' <summary>
    ''' Label form of the field that the text boxes txt_P_CitiesTownsVillages_L and
    ''' txt_P_CitiesTownsVillages_E hold in local and English text.
    ''' </summary>
    Private Const C_CONNM_CITIESTOWNSVILLAGES As String = "lbl_P_CitiesTownsVillages" '都道府県
    Private Const C_CONNM_MAIL As String = "lbl_P_Mail"         'メールアドレス　発行者

    '管理情報（規定状況）
    Private Const C_CONNM_REGULATIONID As String = "lbl_RegulationId" '規定識別子
    Private Const C_CONNM_CONTENT As String = "lbl_Content" '含有量基準値
    Private Const C_CONNM_MAXCONTENT As String = "lbl_MaxContent" '最大含有量
    Private Const C_CONNM_USE As String = "lbl_Use" '適用の用途
    Private Const C_CONNM_USEPART As String = "lbl_UsePart" '用途の使われている部分                     
    Private Const C_CONNM_USECODE As String = "lbl_UseCode" '用途コード                   
    ''' <summary>
    ''' lbl_Comment on the regulation status tab is a different control from lbl_P_Comment on the
    ''' basic tab.
    ''' </summary>
    Private Const C_CONNM_COMMENT As String = "lbl_Comment" 'コメント

    '構成情報タブ
    '品目表
    Private Const C_CONNM_CLASS As String = "txt_Class"        '区分
    ''' <summary>
    ''' Item fields pair a plain text box with name and number variants: txt_Class, txt_Name_Class
    ''' and txt_Number_Class.
    ''' </summary>
    Private Const C_CONNM_CLSNM As String = "txt_Name_Class"    '品目名称
    Private Const C_CONNM_CLSNUM As String = "txt_Number_Class"  '品目番号

    '部品表
    Private Const C_CONNM_PARTS As String = "txt_Parts" '部品表
    ''' <summary>
    ''' Parts follow the same pattern as items: txt_Parts, txt_Name_Parts and txt_Number_Parts.
    ''' </summary>
    Private Const C_CONNM_PARTSNM As String = "txt_Name_Parts" '部品名称
    Private Const C_CONNM_PARTSNUM As String = "txt_Number_Parts" '部品番号

    '材料表
    Private Const C_CONNM_QUALITYMATERIAL As String = "txt_QualityMaterial" '材料
    Private Const C_CONNM_QMUSE As String = "txt_Use_l_QualityMaterial"    '用途
    Private Const C_CONNM_QMCL As String = "txt_ClassLetter_QualityMaterial"    '種類の記号
    Private Const C_CONNM_QMNM As String = "txt_Name_QualityMaterial"    '品名
    ''' <summary>
    ''' Mass and unit are separate text boxes (txt_Mass_QualityMaterial and
    ''' txt_Unit_QualityMaterial), so a material mass value read alone carries no unit.
    ''' </summary>
    Private Const C_CONNM_QMMS As String = "txt_Mass_QualityMaterial"    '質量
    Private Const C_CONNM_QMUNIT As String = "txt_Unit_QualityMaterial"    '単位
    Private Const C_CONNM_QMFS As String = "txt_OfficialStandard"    '品位
    Private Const C_CONNM_QMMEMO As String = "txt_Comment_QualityMaterial"    '備考欄

    '含有物質群/物質
    Private Const C_CONNM_SUBSTANCE As String = "txt_Substance"    '物質
    ''' <summary>
    ''' CAS number text box, distinct from the NS_CAS_NO and JAMP_CAS_NO columns that C_CONCAS_SQL
    ''' reads.
    ''' </summary>
    Private Const C_CONNM_CASNO As String = "txt_CasNo"    'CAS番号
    Private Const C_CONNM_SBNM As String = "txt_Substance_Name"        '物質群
    Private Const C_CONNM_SBMEMO As String = "txt_Comment_Substance"    '物質群備考欄
    ''' <summary>
    ''' Content threshold text box in the substance block; lbl_Content on the regulation tab is a
    ''' different control.
    ''' </summary>
    Private Const C_CONNM_SUB_CONTENT As String = "txt_Content"    '含有量閾値基準

    '非該当法規
    Private Const C_CONNM_LR03 As String = "txt_LR03_Inapplicability"    '非該当法規理由EU ELV 規定 (2000/53/EC)
    ''' <summary>
    ''' Reason text boxes for non-applicable regulations are keyed LR03, LR04, LR05 and LR07; the
    ''' same suffixes appear in C_REGULATIONABB_LR03 (ELV), LR04 (RoHS), LR05 (POPs) and LR07 (REACH
    ''' Annex XVII).
    ''' </summary>
    Private Const C_CONNM_LR04 As String = "txt_LR04_Inapplicability"    '非該当法規理由EU RoHS 規定 (2011/65/EU)
    Private Const C_CONNM_LR05 As String = "txt_LR05_Inapplicability"    '非該当法規理由規定 (REGULATION EU No.2019/1021)
    Private Const C_CONNM_LR07 As String = "txt_LR07_Inapplicability"    '非該当法規理由規定  (REGULATION EC No 1907/2006)

    '基本情報タブ
    Private Const C_CONNM_LAWHEADER As String = "txt_LawHeader"                                     '法規種類
    ''' <summary>
    ''' Reference number text boxes for issuer and requester; across the control names, P marks the
    ''' issuer side and C the requester side.
    ''' </summary>
    Private Const C_CONNM_P_REFERENCENO As String = "txt_P_ReferenceNo" '参照番号 発行者
    Private Const C_CONNM_C_REFERENCENO As String = "txt_C_ReferenceNo" '参照番号  依頼者
    Private Const C_CONNM_P_CREATIONDATE As String = "txt_P_CreationDate" '作成日
    ''' <summary>
    ''' Request date text box; the label form lbl_RequestDate is held under C_LBLCONNM_REQUESTDATE.
    ''' </summary>
    Private Const C_CONNM_REQUESTDATE As String = "txt_RequestDate" '依頼日
    Private Const C_CONNM_PUBLISHCOMMENT_E As String = "txt_PublishComment_E" '発行者コメント(英語)
    Private Const C_CONNM_PUBLISHCOMMENT_L As String = "txt_PublishComment_L" '発行者コメント(現地語)
    ''' <summary>
    ''' Same value as C_CONNM_PUBLISHERNAME_L below, so both constants locate the one control
    ''' txt_PublisherName_L.
    ''' </summary>
    Private Const C_TXTCONNM_PUBLISHERNAME_L As String = "txt_PublisherName_L" '発行者会社名
    '製品情報
    '列番号
    Private Const C_COLNO_C_PRODUCTNM As Integer = 1 '依頼品名
    ''' <summary>
    ''' Product grid column positions are Integers running from 1 to 14, so under Option Strict On
    ''' they cannot be passed where a String column name is expected.
    ''' </summary>
    Private Const C_COLNO_C_PRODUCTNO As Integer = 2 '依頼品番
    Private Const C_COLNO_PRODUCTNAME As Integer = 3 '開発品名
    Private Const C_COLNO_PRODUCTNO As Integer = 4 '開発品番
    Private Const C_COLNO_MAKERNAME As Integer = 5 '製造所名
    Private Const C_COLNO_MASS As Integer = 6 '質量
    ''' <summary>
    ''' Mass and mass unit sit in adjacent columns 6 and 7.
    ''' </summary>
    Private Const C_COLNO_MASSUNIT As Integer = 7 '質量単位
    Private Const C_COLNO_SERIESNAME As Integer = 8 'シリーズ名
    Private Const C_COLNO_REPORTINGUNIT As Integer = 9 '報告単位
    Private Const C_COLNO_COMMENT As Integer = 10 'コメント
    ''' <summary>
    ''' No constant names column 11, so the publish date sits at 12 and any code counting columns
    ''' after COMMENT (10) must skip one position.
    ''' </summary>
    Private Const C_COLNO_PUBLISHDATE As Integer = 12 '発行日
    Private Const C_COLNO_CHANGEDATE As Integer = 13 '変更日
    Private Const C_COLNO_AMENDMENTHISTRY As Integer = 14 '改訂履歴
    '発行権限者情報
    Private Const C_CONNM_C_DEPARTMENTNAME_E As String = "txt_C_DepartmentName_E" '依頼者部署名称(英語)
    ''' <summary>
    ''' Requester text boxes come in English (_E) and local-language (_L) pairs: department, contact
    ''' name, company name and comment each have both forms.
    ''' </summary>
    Private Const C_CONNM_CLIENTNAME_E As String = "txt_ClientName_E" '依頼者連絡者名(英語)
    Private Const C_CONNM_C_TELNO As String = "txt_C_TelNo" '電話番号　依頼者
    Private Const C_CONNM_C_MAIL As String = "txt_C_Mail" 'メールアドレス　依頼者
    Private Const C_CONNM_C_COMPANYNAME_E As String = "txt_C_CompanyName_E" '依頼者会社名(英語)
    Private Const C_CONNM_C_ORGANIZATIONID As String = "txt_C_OrganizationID" '依頼者企業グループ識別子
    ''' <summary>
    ''' Held as C_TXTCONNM_ so its name does not collide with C_CONNM_C_COMPANYID, which names the
    ''' label lbl_C_CompanyID.
    ''' </summary>
    Private Const C_TXTCONNM_C_COMPANYID As String = "txt_C_CompanyID" '依頼者会社ID
    Private Const C_CONNM_CLIENTCOMMENT_E As String = "txt_ClientComment_E" '依頼者コメント(英語)
    Private Const C_CONNM_CLIENTCOMMENT_L As String = "txt_ClientComment_L" '依頼者コメント(現地語)
    Private Const C_CONNM_C_DEPARTMENTNAME_L As String = "txt_C_DepartmentName_L" '依頼者部署名称(現地)
    Private Const C_CONNM_CLIENTNAME_L As String = "txt_ClientName_L" '依頼者連絡者名(現地語)
    Private Const C_CONNM_C_COMPANYNAME_L As String = "txt_C_CompanyName_L" '依頼者会社名(現地語)
    '発行者連絡者情報
    Private Const C_CONNM_P_COMPANYNAME_E As String = "txt_P_CompanyName_E" '発行者会社名(英語)
    ''' <summary>
    ''' Issuer text boxes follow the same _E/_L pairing for company, department and city, while
    ''' telephone and mail have one box each.
    ''' </summary>
    Private Const C_CONNM_P_COMPANYNAME_L As String = "txt_P_CompanyName_L" '発行者会社名(現地語)
    Private Const C_CONNM_P_ORGANIZATIONID As String = "txt_P_OrganizationID" '発行者企業グループ識別子
    Private Const C_CONNM_P_COMPANYID As String = "txt_P_CompanyID" '発行者会社ID
    Private Const C_CONNM_P_DEPARTMENTNAME_L As String = "txt_P_DepartmentName_L" '発行部署名称(現地)
    Private Const C_CONNM_P_DEPARTMENTNAME_E As String = "txt_P_DepartmentName_E" '発行部署名称(英語)
    Private Const C_CONNM_P_CITIESTOWNSVILLAGES_L As String = "txt_P_CitiesTownsVillages_L" '都道府県
    Private Const C_CONNM_P_CITIESTOWNSVILLAGES_E As String = "txt_P_CitiesTownsVillages_E" '都道府県(英語)
    Private Const C_CONNM_P_TELNO As String = "txt_P_TelNo" '連絡者　発行者
    Private Const C_CONNM_P_MAIL As String = "txt_P_Mail" '連絡者メール 発行者
    Private Const C_CONNM_PUBLISHERNAME_L As String = "txt_PublisherName_L" '発行者会社名
    ''' <summary>
    ''' Same value as C_CONNM_C_COMPANYNAME_L, so both constants resolve to txt_C_CompanyName_L.
    ''' </summary>
    Private Const C_TXTCONNM_COMPANYNAME_L As String = "txt_C_CompanyName_L" '依頼者会社名
    ''' <summary>
    ''' English counterpart of txt_PublisherName_L; the two differ only in the final letter.
    ''' </summary>
    Private Const C_CONNM_PUBLISHERNAME_E As String = "txt_PublisherName_E" '発行者社名(英語)

    ''スプレット(XML)
    Private Const C_TAB_ABOVELEVEL As String = "aboveThresholdLevel" '閾値を超える濃度
    ''' <summary>
    ''' XML element and attribute names; XML names are case-sensitive, so values differing only in
    ''' case, such as "response" and "Response", name different nodes and must not be merged.
    ''' </summary>
    Private Const C_TAB_NUMBEROFUNITS As String = "numberOfUnits" '数量
    ''' <summary>
    ''' Material class ID element; C_CONMAT_SQL reads the material and class ID conversion pairs
    ''' from M_CONV_MATERIAL.
    ''' </summary>
    Private Const C_TAB_MATERIALCLASSID As String = "materialClassID" '材料表コード（JAMP事務局コード）
    Private Const C_TAB_THRESHOLD As String = "Threshold" '閾値
    Private Const C_TAB_REPORTTHRESHOLD As String = "reportingThreshold"    '報告閾値
    Private Const C_TAB_REPORTAPP As String = "reportableApplication"    '閾値を超えている物質の対象用途
    Private Const C_TAB_TOOLNAMEVERSIONID As String = "ToolNameVersionID"    'ツール名とバージョンID
    Private Const C_TAB_REQUEST As String = "Request" '要求構成
    Private Const C_TAB_REQUESTCOMPANY As String = "RequestCompany"    '依頼者
    Private Const C_TAB_UNIQUEID As String = "UniqueID"    '一意の（グローバルに）依頼識別情報
    Private Const C_TAB_CONTACT As String = "Contact" '担当者
    Private Const C_TAB_RESPONSE As String = "response"    '回答
    Private Const C_TAB_P_RESPONSE As String = "Response" '回答
    Private Const C_TAB_SUPPLYCOMPANY As String = "SupplyCompany"    '発行者
    Private Const C_TAB_AUTHORIZER As String = "Authorizer"    '発行権限者
    Private Const C_TAB_MAIN As String = "Main" '品目ブロック
    Private Const C_TAB_PRODUCT As String = "Product" '品目／名称・識別情報
    Private Const C_TAB_PRODUCTID As String = "ProductID" '品目／一意の（グローバルに）依頼者の品目参照情報
    ''' <summary>
    ''' "Mass" here and "mass" in C_TAB_MASSVALUE differ only in the case of the first letter, as do
    ''' MassPercent and massPercent, and Version and version.
    ''' </summary>
    Private Const C_TAB_MASS As String = "Mass" '品目／基本単位の質量
    Private Const C_TAB_SUBSTANCEGROUP As String = "SubstanceGroup" '物質の状態
    ''' <summary>
    ''' QueryList and Query, like Exemptions and Exemption, differ only by a trailing List or s, so
    ''' a lookup by name must use the exact form.
    ''' </summary>
    Private Const C_TAB_QUERYLIST As String = "QueryList" '物質の状態／報告リスト
    Private Const C_TAB_QUERY As String = "Query"    '物質の状態／報告
    Private Const C_TAB_STATEMENT As String = "statement" '物質の状態／記述
    Private Const C_TAB_MASSPERCENT As String = "MassPercent" '物質の状態／含有率
    Private Const C_TAB_VALMASSPERCENT As String = "massPercent" '含有率値
    Private Const C_TAB_MATMASSPERCENT As String = "MatMassPercent"    '直接含有率値
    Private Const C_TAB_EXEMPTIONS As String = "Exemptions" '適用除外／規定リスト
    Private Const C_TAB_EXEMPTION As String = "Exemption"    '適用除外／規定
    Private Const C_TAB_PRODUCTPART As String = "ProductPart" '物質の状態の場所／品目／一意の（グローバルに）依頼品目構成部品参照情報
    Private Const C_TAB_MATERIAL As String = "Material" '物質の状態の場所／物質／一意の（グローバルに）依頼されている材料参照情報
    Private Const C_TAB_SUBSTANCE As String = "Substance" '物質
    Private Const C_TAB_IDENTIFIER As String = "identifier" '物質／識別子
    Private Const C_TAB_UNITTYPE As String = "unitType"    '物質／構成／質量単位

    ''' <summary>
    ''' Namespace prefix including its colon: "ns:" &amp; C_TAB_MAIN gives "ns:Main". XPath in
    ''' System.Xml resolves such a prefix only when "ns" is registered in an XmlNamespaceManager
    ''' passed to the query.
    ''' </summary>
    Private Const C_NAMESPACE As String = "ns:"

    ''' <summary>
    ''' DataTable column names must match the spelling in the SELECT texts at the top; DENOMINATOR
    ''' and REPORTING_TRESHOLD_NAME_E come from C_AREA_SQL, with TRESHOLD spelled as in that query.
    ''' </summary>
    Private Const C_DENOMINATORE As String = "DENOMINATOR"
    Private Const C_TRESHOLD_NAME_E As String = "REPORTING_TRESHOLD_NAME_E"
    ''' <summary>
    ''' Class symbol columns in three languages and IEC_MATERIAL_ID, all selected by C_MATLST_SQL.
    ''' </summary>
    Private Const C_CLASS_SYMBOL_C As String = "CLASS_SYMBOL_C"
    Private Const C_CLASS_SYMBOL_E As String = "CLASS_SYMBOL_E"
    Private Const C_CLASS_SYMBOL_J As String = "CLASS_SYMBOL_J"
    Private Const C_IEC_MATERIAL_ID As String = "IEC_MATERIAL_ID"

    ''' <summary>
    ''' Column selected by C_REGULATION_SQL alongside REGULATION_ID and REGULATION_ABB.
    ''' </summary>
    Private Const C_REGULATION_VER As String = "REGULATION_VER"

    Private Const C_TAB_SCHEMADATABASEVERSION As String = "schemaDatabaseVersion" 'スキーマ（エリア）規定バージョン
    Private Const C_TAB_SUBSTANCEDATABASEVERSION As String = "substanceDatabaseVersion" '共通DB（物質）規定バージョン
    ''' <summary>
    ''' Namespace declaration attributes: xmlns pairs with the IEC namespace in C_URL_XMLNS and
    ''' xmlns:xsi with the XML Schema instance namespace in C_URL_XSI.
    ''' </summary>
    Private Const C_TAB_XMLNS As String = "xmlns" 'xmlns
    Private Const C_TAB_XSI As String = "xmlns:xsi" 'xsi
    Private Const C_TAB_FIELDLOCK As String = "fieldLock" 'fieldLock
    Private Const C_TAB_MODE As String = "mode" 'mode
    Private Const C_TAB_BUSINESSINFO As String = "BusinessInfo" '業務情報
    Private Const C_TAB_DATE As String = "date" '日付
    Private Const C_TAB_DOCID As String = "docID"
    Private Const C_TAB_NAME As String = "name"
    Private Const C_TAB_TITLE As String = "title"
    Private Const C_TAB_EMAIL As String = "email"
    Private Const C_TAB_PHONE As String = "phone"
    Private Const C_TAB_INTERNALADDRESS As String = "internalAddress"
    ''' <summary>
    ''' Address parts; the R_, A_ and P_ input keys below reuse city and stateProvince with a
    ''' prefix, for example R_city and P_stateProvince.
    ''' </summary>
    Private Const C_TAB_STREET As String = "street"
    Private Const C_TAB_CITY As String = "city"
    Private Const C_TAB_STATEPROVINCE As String = "stateProvince"
    Private Const C_TAB_COUNTRY As String = "country"
    Private Const C_TAB_POSTALCODE As String = "postalCode"
    Private Const C_TAB_COMMENT As String = "comment"
    Private Const C_TAB_AUTHORITY As String = "authority"
    Private Const C_TAB_IDENTITY As String = "identity"
    Private Const C_TAB_DESCRIPTION As String = "description"
    Private Const C_TAB_RESPONDBYDATE As String = "respondByDate"
    Private Const C_TAB_PRODUCTFAMILYNAME As String = "productFamilyName"
    Private Const C_TAB_EFFECTIVEDATE As String = "effectiveDate"
    Private Const C_TAB_VERSION As String = "version"
    Private Const C_TAB_REQUESTERNAME As String = "requesterName"
    Private Const C_TAB_REQUESTERIDENTIFIER As String = "requesterIdentifier"
    Private Const C_TAB_MASSVALUE As String = "mass"
    Private Const C_TAB_UNITOFMEASURE As String = "unitOfMeasure"
    ''' <summary>
    ''' Capitalised "Version", distinct from C_TAB_VERSION "version" because XML names are
    ''' case-sensitive.
    ''' </summary>
    Private Const C_TAB_ALLVERSION As String = "Version"                          '汎用バージョン
    Private Const C_TAB_LANGUAGE As String = "language" 'language

    '情報入力(MA)
    '依頼者会社情報
    Private Const C_TAB_REQUEST_FLG As String = "Request_flg"                      '依頼会社情報
    ''' <summary>
    ''' Requester input keys begin with "R_", authorizer keys with "A_" and issuer-contact keys with
    ''' "P_"; suffixes such as name, title, city, stateProvince and comment recur in each block.
    ''' </summary>
    Private Const C_TAB_R_COMPANYNAME As String = "R_companyName" '依頼者会社名
    Private Const C_TAB_R_NAME As String = "R_name" '依頼者名
    Private Const C_TAB_R_POST_ENG As String = "R_post_eng" '依頼役職名(英語)
    ''' <summary>
    ''' The constant name says POST but the value says division; the key to look up is the value
    ''' "R_division_local".
    ''' </summary>
    Private Const C_TAB_R_POST_LOCAL As String = "R_division_local" '依頼部署名(現地語)
    Private Const C_TAB_R_TITLE As String = "R_title" '依頼者敬称

    Private Const C_TAB_R_AREA As String = "R_area" '依頼者地域
    ''' <summary>
    ''' R_notification has no A_ or P_ counterpart in these lists.
    ''' </summary>
    Private Const C_TAB_R_NOTIFICATION As String = "R_notification" '依頼者日本非該当

    Private Const C_TAB_R_ADDRESS As String = "R_address" '依頼者住所
    Private Const C_TAB_R_CITY As String = "R_city" '依頼者都市
    Private Const C_TAB_R_STATEPROVINCE As String = "R_stateProvince" '依頼者州/省
    Private Const C_TAB_R_COMMENT As String = "R_comment" '依頼者コメント

    '発行権限者情報
    Private Const C_TAB_P_COMPANYNAME As String = "P_companyName" '発行者会社名
    ''' <summary>
    ''' A_date has no R_ or P_ counterpart; only the authorizer block carries a date key.
    ''' </summary>
    Private Const C_TAB_A_DATE As String = "A_date" '発行権限者日付
    Private Const C_TAB_A_NAME As String = "A_name" '発行権限者名
    Private Const C_TAB_A_POST_ENG As String = "A_post_eng" '発行権限者役職名(英語)
    Private Const C_TAB_A_POST_LOCAL As String = "A_division_local" '発行権限者部署名(現地語)
    Private Const C_TAB_A_TITLE As String = "A_title" '発行権限者敬称
    Private Const C_TAB_A_ADDRESS As String = "A_address" '発行権限者住所
    Private Const C_TAB_A_CITY As String = "A_city" '発行権限者都市
    Private Const C_TAB_A_STATEPROVINCE As String = "A_stateProvince" '発行権限者州/省
    Private Const C_TAB_A_COMMENT As String = "A_comment" '発行権限者コメント

    '発行者連絡者情報
    Private Const C_TAB_P_NAME As String = "P_name" '発行者連絡者名
    Private Const C_TAB_P_POST_ENG As String = "P_post_eng" '発行会社部署名英語)
    Private Const C_TAB_P_POST_LOCAL As String = "P_division_local" '発行会社部署名(現地語)
    Private Const C_TAB_P_TITLE As String = "P_title" '発行者敬称
    Private Const C_TAB_P_COMMENT As String = "P_comment" '発行者コメント
    ''' <summary>
    ''' P_area and R_area are the only area keys; the authorizer block has none.
    ''' </summary>
    Private Const C_TAB_P_AREA As String = "P_area" '発行者地域名(英語)
    Private Const C_TAB_P_ADDRESS As String = "P_address" '発行者住所
    Private Const C_TAB_P_CITY As String = "P_city" '発行者都市
    Private Const C_TAB_P_STATEPROVINCE As String = "P_stateProvince" '発行者州/省

    '依頼者品目情報
    Private Const C_TAB_MAKERNAME As String = "makerName" '製造所名
    Private Const C_TAB_PRODUCTCOMMENT As String = "productComment" '品目コメント
    Private Const C_TAB_PRODUCTSTATUS As String = "productStatus"

    ''' <summary>
    ''' Registration and composition status each sit next to a decision date: productRegStatus with
    ''' decisionRegDate, and productCompStatus with decisionIngDate.
    ''' </summary>
    Private Const C_TAB_PRODUCTREGSTATUS As String = "productRegStatus"
    Private Const C_TAB_DECISIONREGDATE As String = "decisionRegDate"
    Private Const C_TAB_PRODUCTCOMPSTATUS As String = "productCompStatus"
    Private Const C_TAB_DECISIONINGDATE As String = "decisionIngDate"


    'add 20170215
    Private Const C_REGULATIONABB_LR04 As String = "RoHS"
    ''' <summary>
    ''' Regulation abbreviations are compared as whole strings; "REACH Annex XVII" includes spaces
    ''' and mixed case, so a value differing in any character will not match.
    ''' </summary>
    Private Const C_REGULATIONABB_LR03 As String = "ELV"
    Private Const C_REGULATIONABB_LR05 As String = "POPs"

    'add 20180112
    Private Const C_REGULATIONABB_LR07 As String = "REACH Annex XVII"

    ''' <summary>
    ''' RevisionDate starts with a capital R, unlike the lower-case date and effectiveDate names
    ''' above.
    ''' </summary>
    Private Const C_TAB_REVISIONDATE As String = "RevisionDate" '改訂履歴改訂日付

    '***************************************************
    '** JGPSSI Ver2.0対応
    '***************************************************
    Private Const C_SUBSTANCEGROUP_NO_A17 As String = "A17" '物質群No.A17

    Private Const C_CAS As String = "CAS" 'CAS

    ''' <summary>
    ''' Denominator codes are text and are compared with DENOMINATOR column values, so "01" or " 1"
    ''' would not equal C_DENOMINATORE_1; the set jumps from 4 to 99.
    ''' </summary>
    Private Const C_DENOMINATORE_1 As String = "1"
    Private Const C_DENOMINATORE_2 As String = "2"
    Private Const C_DENOMINATORE_3 As String = "3"
    Private Const C_DENOMINATORE_4 As String = "4"
    Private Const C_DENOMINATORE_99 As String = "99"

    'IEC拡張子
    Private Const C_EXTENSION_IEC As String = ".xml" 'XMLファイル

    ''' <summary>
    ''' Three zeros as text; "0" or "0000" are different strings and will not match.
    ''' </summary>
    Private Const C_ALLZERO As String = "000"

    '閾値を超える濃度
    Private Const C_TAB_ABOVELEVEL_Y As String = "Y"
    ''' <summary>
    ''' Values for aboveThresholdLevel: Y, N, EY and "Entry Y"; the last contains a space and is not
    ''' equal to "EY".
    ''' </summary>
    Private Const C_TAB_ABOVELEVEL_N As String = "N"
    Private Const C_TAB_ABOVELEVEL_EY As String = "EY"

    Private Const C_TAB_ABOVELEVEL_ENTRY As String = "Entry Y"
    '物質表
    Private Const C_NEWCAS_NO As String = "NS_CAS_NO"
    ''' <summary>
    ''' Substance name columns from C_SUBSTANCE_SQL; the E/J/C suffix scheme matches
    ''' MATERIAL_APP_NAME_E/J/C and CLASS_SYMBOL_E/J/C in the materials query.
    ''' </summary>
    Private Const C_SUBSTANCE_NMC As String = "SUBSTANCE_NAME_C"
    Private Const C_SUBSTANCE_NMJ As String = "SUBSTANCE_NAME_J"
    Private Const C_SUBSTANCE_NME As String = "SUBSTANCE_NAME_E"

    ''' <summary>
    ''' GROUP_NAME_E belongs with GROUP_NAME_J and GROUP_NAME_C, which are declared a few lines
    ''' further down.
    ''' </summary>
    Private Const C_GROUP_NME As String = "GROUP_NAME_E"


    '物質表
    Private Const C_GROUP_NMJ As String = "GROUP_NAME_J"
    Private Const C_GROUP_NMC As String = "GROUP_NAME_C"


    'エリア情報表 
    Private Const C_AREA_CHEMICAL_NAME As String = "AREA_CHEMICAL_NAME_E"
#End Region

    '='------------------------------------------------------------------------------------------
    '共通クラス
#Region "共通DB関連 独自定数定義"

    ''' <summary>
    ''' C_AREA_CHEMICAL_NAME_E holds the same text as C_AREA_CHEMICAL_NAME above, so either name
    ''' reads the same C_AREA_SQL column.
    ''' </summary>
    Private Const C_AREA_CHEMICAL_NAME_J As String = "AREA_CHEMICAL_NAME_J"
    Private Const C_AREA_CHEMICAL_NAME_E As String = "AREA_CHEMICAL_NAME_E"
    Private Const C_AREA_CHEMICAL_NAME_C As String = "AREA_CHEMICAL_NAME_C"
    '品目コメント
    Private Const C_DISPLAY_STRING As String = "DISPLAY_STRING"


    '使用用途表
    Private Const C_DESCRIPTION As String = "DESCRIPTION"
    '使用用途表　条約
    Private Const C_JAMP_DESCRIPTION As String = "JAMP_DESCRIPTION"
    '資材ID
    Private Const C_MATERIAL_ID As String = "NS_MATERIAL_ID"
    '区分ID
    Private Const C_CLASS_ID As String = "NS_CLASS_ID"
    '資材・区分名称
    Private Const C_MATERIAL_NME As String = "MATERIAL_APP_NAME_E"
    Private Const C_MATERIAL_NMJ As String = "MATERIAL_APP_NAME_J"
    Private Const C_MATERIAL_NMC As String = "MATERIAL_APP_NAME_C"
    'REACH
    Private Const C_REGULATION_ABB As String = "REGULATION_ABB"

#End Region

#Region "IEC固定"
    '`E---------------------------------------------------------------------------------------
    '発行企業コード
    Private Const C_OFFICE_060 As String = "0060"
    ''' <summary>
    ''' Office codes are four-character strings with leading zeros, held as text so "0060" never
    ''' becomes 60.
    ''' </summary>
    Private Const C_OFFICE_147 As String = "0147"

    'IEC値 　企業識別スキーマ　IDコード管理者ID
    Private Const C_AGENCYID_DUNS As String = "DUNS"
    ''' <summary>
    ''' Agency identifiers for the company identification scheme; comparisons are exact and
    ''' case-sensitive.
    ''' </summary>
    Private Const C_AGENCYID_CII As String = "CII"

    'IEC値 　単位
    Private Const C_UNIT As String = "unit"
    Private Const C_PREFIX As String = "prefix"
    ''' <summary>
    ''' Repeats the value of C_MASSUNIT_MG under a different name.
    ''' </summary>
    Private Const C_UNIT_MG As String = "mg"

    '国際支持
    Private Const C_CLASS_LANG As String = "LANG"
    ''' <summary>
    ''' Lower-case two-letter language codes; the key "LANG" above is upper case and is a separate
    ''' string.
    ''' </summary>
    Private Const C_LANG_EN As String = "en"
    Private Const C_LANG_JA As String = "ja"
    Private Const C_LANG_ZH As String = "zh"

    '規定種類
    Private Const C_REGULATION_TYPE_LR02 As String = "LR02"
    ''' <summary>
    ''' LR03 is also the suffix of the text box txt_LR03_Inapplicability.
    ''' </summary>
    Private Const C_REGULATION_TYPE_LR03 As String = "LR03"

    ''' <summary>
    ''' SORT_NO is a column selected by C_AREA_SQL.
    ''' </summary>
    Private Const C_SORT_NO As String = "SORT_NO"


    'WhereKey IECwebsite名
    Private Const C_URL_XMLNS As String = "http://std.iec.ch/iec62474"
    ''' <summary>
    ''' Piece unit in Japanese, English and Chinese; C_UNIT_KO and C_UNIT_KO_CHN are different
    ''' non-ASCII characters and never match each other.
    ''' </summary>
    Private Const C_UNIT_KO As String = "個"
    Private Const C_UNIT_KO_EN As String = "piece"
    Private Const C_UNIT_KO_CHN As String = "个"
    ''' <summary>
    ''' "each" is one more spelling for a count unit, alongside "piece".
    ''' </summary>
    Private Const C_UNIT_EACH As String = "each"

    ''' <summary>
    ''' Length, area and volume units appear in several spellings, such as m2 and m^2 or cm3 and
    ''' cm^3; exact string matching treats each spelling as a different value, so each form has its
    ''' own constant.
    ''' </summary>
    Private Const C_UNIT_M As String = "m"
    Private Const C_UNIT_M3 As String = "m3"
    Private Const C_UNIT_M2 As String = "m2"
    Private Const C_UNIT_CM As String = "cm"
    Private Const C_UNIT_CM2 As String = "cm2"
    Private Const C_UNIT_CM3 As String = "cm3"
    ''' <summary>
    ''' Same text as C_UNIT_KO_EN.
    ''' </summary>
    Private Const C_UNIT_PIECE As String = "piece"


    Private Const C_UNIT_MM As String = "mm"
    Private Const C_UNIT_MM2 As String = "mm2"
    ''' <summary>
    ''' "cc" is another spelling for cubic centimetres and differs in text from cm3 and cm^3.
    ''' </summary>
    Private Const C_UNIT_CC As String = "cc"

    Private Const C_UNIT_LITER As String = "liter"
    Private Const C_UNIT_L As String = "l"


    ''' <summary>
    ''' Caret forms for squared units, distinct from m2 and cm2.
    ''' </summary>
    Private Const C_UNIT_CMAND2 As String = "cm^2"
    Private Const C_UNIT_MAND2 As String = "m^2"

    ''' <summary>
    ''' Caret forms for cubed units, distinct from m3 and cm3.
    ''' </summary>
    Private Const C_UNIT_CMAND3 As String = "cm^3"
    Private Const C_UNIT_MAND3 As String = "m^3"

    'IEC(Ver4.0以降）のデータ構成に基づいて作成する
    Private Const C_URL_XSI As String = "http://www.w3.org/2001/XMLSchema-instance"

    '品目系統
    Private Const C_EXTENSION_XML As String = ".xml" 'XMLファイル
    ''' <summary>
    ''' Extension for the compressed package; C_EXTENSION_XML and C_EXTENSION_IEC both hold ".xml".
    ''' </summary>
    Private Const C_EXTENSION_JGP4 As String = ".jgp4" 'ZIPファイル・XMLをzip圧縮したファイル

    ''' <summary>
    ''' Client flag as text, "1" for yes and "0" for no, the same digits as C_CLIENT_Y and
    ''' C_CLIENT_N below.
    ''' </summary>
    Private Const C_CLIENTFLG_Y As String = "1"
    Private Const C_CLIENTFLG_N As String = "0"

#End Region

#Region "定数定義"
    '='------------------------------------------------------------------------------------------
    'エリア情報表レイアウト
    '='------------------------------------------------------------------------------------------
    Private Const C_REPORT_ID As String = "NS_REPORT_ID" 'シート番号
    ''' <summary>
    ''' REPORT_ID and NS_REPORT_ID are separate columns; C_AREA_SQL, C_AREA_DETAIL_SQL and
    ''' C_IEC_RELATION_SQL each select both.
    ''' </summary>
    Private Const C_IECREPORT_ID As String = "REPORT_ID" 'シート番号


    'エリア情報表 列名CHEMICAL_TYPE　追加 20171130
    Private Const C_CHEMICAL_TYPE As String = "CHEMICAL_TYPE"

    'エリア情報表 エリアコードID 20170404
    Private Const C_AREA_CODE As String = "IEC62474"


    'エリア情報表 列名
    '規定情報
    Private Const C_REGULATION_NMC As String = "REGULATION_NAME_C" '規定名称(中国語)
    Private Const C_REGULATION_NMJ As String = "REGULATION_NAME_J" '規定名称(和名)
    Private Const C_REGULATION_NME As String = "REGULATION_NAME_E" '規定名称(英語)

    '一意の（グローバルに）依頼品目参照情報
    Private Const C_CHEMICAL_CD As String = "CHEMICAL_CD" '化学物質コード

    '一意の（グローバルに）規定YN参照情報
    Private Const C_REPORT_APPC As String = "REPORT_APP_C" '報告用途名(中国語)
    Private Const C_REPORT_APPJ As String = "REPORT_APP_J" '報告用途名(日本語)
    Private Const C_REPORT_APPE As String = "REPORT_APP_E" '報告用途名(英語)

    'USE_ID追加
    Private Const C_USE_ID As String = "USE_ID" '用途ID


    '一意の（グローバルに）規定参照情報
    Private Const C_REGULATION_ID As String = "REGULATION_ID" '規定識別子

    '発効日
    Private Const C_EFFECTIVE_DATE As String = "EFFECTIVE_DATE"

    '失効日
    Private Const C_TERM_DATE As String = "TERM_DATE"

    '='------------------------------------------------------------------------------------------
    '部品表レイアウト
    '共通項目
    Private Const C_OPERATE_GROUP_NM As String = "SHERPA-IT" '作成元称
    ''' <summary>
    ''' The tool name and creator name are fixed literals.
    ''' </summary>
    Private Const C_TOOLSYSTEM_NM As String = "chemSHERPA" 'ツール名

    '　クライアントフラグ
    Private Const C_FLG_DISTRIBUTE As String = "Distribute" 'Distributeのタグ名

    ''' <summary>
    ''' Text for the Request/Reply mode, paired with "Distribute".
    ''' </summary>
    Private Const C_FLG_REQUESTREPLY As String = "Request/Reply" 'Request/Replyのタグ名

    ''' <summary>
    ''' Requester is "1" and recipient "0", the same digits as C_CLIENTFLG_Y and C_CLIENTFLG_N.
    ''' </summary>
    Private Const C_CLIENT_Y As String = "1" '依頼者
    Private Const C_CLIENT_N As String = "0" '受領者

    '　RoHS適用可否
    Private Const C_VALUE_FALSE As String = "false"
    ''' <summary>
    ''' Lower-case boolean text; Boolean.ToString returns "True" and "False" with capitals, so these
    ''' literals supply the lower-case form that xs:boolean uses.
    ''' </summary>
    Private Const C_VALUE_TRUE As String = "true"


    ''' <summary>
    ''' A relative folder name, so the location it resolves to depends on the path it is combined
    ''' with.
    ''' </summary>
    Private Const C_FLODER_WORK As String = "Work"

    '文字コード　文字コードはShift-JIS
    Private Const C_ENCODING_SHIFTJIS As String = "Shift-JIS"

    '文字コード　文字コードはUTF-8
    Private Const C_ENCODING_UTF8 As String = "UTF-8"

    '桁数
    Private Const C_DEC_FORMAT As String = "0.############################"
    ''' <summary>
    ''' Allows up to four decimals and drops trailing zeros: 0.123456 formats as "0.1235" and 2 as
    ''' "2", with no decimal point. C_DEC_FORMAT above keeps far more places but likewise turns 1.50
    ''' into "1.5".
    ''' </summary>
    Private Const C_DEC_FORMAT_8 As String = "0.####"
    Private Const C_ZERO As String = "0"
    ''' <summary>
    ''' Half-width space; C_SPACEALL below is the full-width ideographic space, a different
    ''' character, so removing one leaves the other.
    ''' </summary>
    Private Const C_SPACE As String = " "
    Private Const C_SPACEALL As String = "　"


    'Year追加
    Private Const C_CHEMICAL_TYPE_G As String = "G"
    ''' <summary>
    ''' Chemical types G and C; the CAS queries at the top write CHEMICAL_TYPE = 'G' directly in
    ''' their WHERE clause.
    ''' </summary>
    Private Const C_CHEMICAL_TYPE_C As String = "C"

    'JGP 2.0 change start 2014/04/10
    'JGP1.0での開発品を調査した結果をフォローするため、C_PROCOMPSTATUS_2に処理を制限し、
    '開発品の場合は「3：対象ではない」を提供情報とする

    Private Const C_PROCOMPSTATUS_2 As String = "2" '提供情報区分（JGP1.0）->2（管理された使用）
    Private Const C_PROCOMPSTATUS_3 As String = "3" '提供情報区分（JGP1.0）->3（対象ではない）(暫定対応)

    'JGP 2.0 change start 2014/03/24
    '用途ID　該当しない(適用除外), 閾値未満
    Private Const C_USE_ID_NO_EXEMPTION As String = "0001" '該当しない(適用除外)
    ''' <summary>
    ''' Four-digit use IDs with leading zeros must stay as text, since "0001" converted to a number
    ''' would become 1.
    ''' </summary>
    Private Const C_USE_ID_BELOW_THRESHOLD As String = "0002" '閾値未満
    'JGP 2.0 change end 2014/03/24

    '作成日の形式
    Private Const C_FORMAT_DATE As String = "yyyy-MM-dd"

    '規定表
    Private Const C_CATEGORY As String = "CATEGORY"
    'RoHSカテゴリー 
    Private Const C_ROHS_CATEGORY_89 As String = "8-9"
    ''' <summary>
    ''' CATEGORY is a column of C_USELIST_SQL; these values are matched as exact text, so "all"
    ''' differs from "All".
    ''' </summary>
    Private Const C_ROHS_CATEGORY_ALL As String = "All"

    ''' <summary>
    ''' Prefixing "FLAG_" to HG, CD, PB, CR, PBB or PBDE gives a column selected by C_USELIST_SQL,
    ''' for example "FLAG_" &amp; "HG" = "FLAG_HG".
    ''' </summary>
    Private Const C_FLAG_HG As String = "HG"
    Private Const C_FLAG_CD As String = "CD"
    Private Const C_FLAG_PB As String = "PB"
    Private Const C_FLAG_CR As String = "CR"
    Private Const C_FLAG_PBDE As String = "PBDE"
    Private Const C_FLAG_PBB As String = "PBB"

    ''' <summary>
    ''' DBP and DIBP differ by a single letter, so they must be matched in full.
    ''' </summary>
    Private Const C_FLAG_DEHP As String = "DEHP"
    Private Const C_FLAG_BBP As String = "BBP"
    Private Const C_FLAG_DBP As String = "DBP"
    Private Const C_FLAG_DIBP As String = "DIBP"

    Private Const C_PFOS As String = "PFOS"
    Private Const C_DBT As String = "DBT"


    Private Const C_DOT As String = "DOT"


    ''' <summary>
    ''' CR6 is a separate code from CR above, and the two do not match each other.
    ''' </summary>
    Private Const C_CR6 As String = "CR6"


    '文字列分割文字
    Private Const C_SPLIT_SC As Char = ";"c

#End Region
End Class
