' Lets the user choose an entry from the use records of the M_USE_LIST table in the SQLite
' database and passes the choice back to the owning A_IngredientInfo form. The constructor stores
' the caller's parameters and turns a comma-separated category string into a filter list.
' funcdtbGetApplication turns that list into an OR of flag-column conditions on the query.
' subSetLanguage translates the form, and funcdtbChange copies the use name for the current
' language into a shared display column. The Selection button reports either one of two fixed
' strings or the chosen row, graded by date validity and category; the Clear button reports an
' empty row.
#Region "参照"

Imports Common.CommonInfoData
Imports Common.CommonLogClass
Imports Common
Imports Common.CommonClass
Imports Common.CommonProcess
Imports Common.CommonSearchLogClass
Imports Common.CommonUtils
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Common.SQLiteDBHelper

#End Region

Partial Public Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

#Region "変数定義"

    Private strVer As String = String.Empty         ''バージョン
    Private strSelectCode As String = String.Empty ''選択コード
    Private strSystemDate As String = String.Empty

    ''' <summary>
    ''' Query results are merged into this one instance on every funcdtbGetApplication call, and the
    ''' same instance is returned, so repeated calls add to the rows already held.
    ''' </summary>
    Private dtbResult As New CommonDataSet.ApplicationListDataTableDataTable   '検索用データテーブル
    Private dtbRtn As New CommonDataSet.ApplicationListDataTableDataTable  '返却値用データテーブル
    Private dtbSaveUseIn As New CommonDataSet.ApplicationListDataTableDataTable  '用途を保存するデータテーブル
    Private dtbSaveUseOut As New CommonDataSet.ApplicationListDataTableDataTable '用途を保存するデータテーブル
    Private blnEnable As Boolean = False
    Private strCategory As String = String.Empty


    '20151001
    Private dtbParaIn As New CommonDataSet.ApplicationListDataTableDataTable
    ''' <summary>
    ''' Same typed table as the other fields, so rows can be merged or passed between them without a
    ''' schema change.
    ''' </summary>
    Private dtbParaOut As New CommonDataSet.ApplicationListDataTableDataTable
    Private dtbPara As New CommonDataSet.ApplicationListDataTableDataTable
    '20151001

    Private dtbMaePara As New CommonDataSet.ApplicationListDataTableDataTable

    ''' <summary>
    ''' strNoExemption and strBelowThreshold are the values sent to the owner when the second or
    ''' third selection option is checked; an empty value stops the selection with message AE00061.
    ''' </summary>
    Private strDisplay As String = String.Empty
    Private strNoExemption As String = String.Empty
    Private strBelowThreshold As String = String.Empty

#Region "言語対応機能に使用"

    Private strPercent As String = "%"
    Private strParm As String = "@PARMCATEGORY"

#End Region


#End Region

#Region "SQL"


    ''' <summary>
    ''' Selects every column aliased to the matching column name of ApplicationListDataTable, so the
    ''' later Merge can map them; an alias with no matching column is dropped by
    ''' MissingSchemaAction.Ignore. Any filter built in funcdtbGetApplication begins with " AND" and
    ''' is appended directly after this WHERE.
    ''' </summary>
    Private Const C_MSTGET_SQL As String = "" _
    & "SELECT  " _
    & "REGULATION_ID         AS 規制コード " _
           & ",USE_ID                AS 用途コード " _
           & ",DISPLAY_STRING        AS 表示記号 " _
           & ",DESCRIPTION           AS 用途コード説明 " _
           & ",USE_NAME_E            AS 用途名英 " _
           & ",USE_NAME_J            AS 用途名日 " _
           & ",USE_NAME_C            AS 用途名中 " _
           & ",USE_NAME_1            AS 用途名予備１ " _
           & ",USE_NAME_2            AS 用途名予備２ " _
           & ",USE_NAME_3            AS 用途名予備３ " _
           & ",APP_TYPE              AS 適用除外区分 " _
           & ",FLAG_HG               AS HG " _
           & ",FLAG_CD               AS CD " _
           & ",FLAG_PB               AS PB " _
           & ",FLAG_CR               AS CR " _
           & ",FLAG_PBB              AS PBB " _
           & ",FLAG_PBDE             AS PBDE " _
           & ",FLAG_1                AS DEHP " _
           & ",FLAG_2                AS BBP " _
           & ",FLAG_3                AS DBP " _
           & ",FLAG_4                AS DIBP " _
           & ",FLAG_5                AS 予備物質５ " _
           & ",FLAG_6                AS 予備物質６ " _
           & ",FLAG_7                AS 予備物質７ " _
           & ",FLAG_8                AS 予備物質８ " _
           & ",FLAG_9                AS 予備物質９ " _
           & ",FLAG_10               AS 予備物質１０ " _
           & ",FLAG_VEHICLE          AS 車両本体 " _
           & ",FLAG_PARTS            AS 保守部品 " _
           & ",CATEGORY              AS category " _
           & ",EFFECTIVE_DATE        AS 発効日 " _
           & ",TERM_DATE             AS 期限 " _
           & ",SUBSTANCE_GROUP_ID    AS 群コード " _
           & ",GROUP_ID              AS グループ " _
           & ",EC_NO                 AS EC_Number " _
           & ",SUB_NO                AS Sub_No " _
           & ",COMMENT               AS 備考 " _
           & ",ENTRY_DATE            AS 登録日 " _
&  " FROM M_USE_LIST " _
& " WHERE REGULATION_ID ='LR04'"


    ''' <summary>
    ''' Appended last, after the optional flag filter, so the rows come back sorted by display
    ''' symbol.
    ''' </summary>
    Private Const C_MSTGET_SQL_ORDER As String = " ORDER BY " _
           & "" _
           & " DISPLAY_STRING" _
           & ""
#End Region

#Region "メソッド"

#Region "New"
    '*****************************************************************************
    '                   関 数 名 : New
    '                   機能説明 : コンストラクタプロシージャ
    '                   引    数 : なし
    '                   戻 り 値 : なし
    '*****************************************************************************
    Public Sub New(ByVal pstrVer As String, ByVal pstrSelectCode As String, ByVal pintDateTerm As Integer, ByVal pintAllTkl As Integer, ByVal pintSearchCodition As Integer, ByVal pStrCategory As String, ByVal pBlnEnable As Boolean)
        CommonLog.Loggers.Out().Info("New(String,string,integer,integer,integer,string,Boolean) start")
        Try
            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ''パラメータセット
            strVer = pstrVer
            strSelectCode = pstrSelectCode
            intDateTerm = pintDateTerm
            intAllTkl = pintAllTkl

            mstrFilterList = New ArrayList
            ' A Nothing category makes Split throw, and the exception is rethrown to the caller;
            ' empty entries from doubled commas are skipped below.
            Dim temp() As String = pStrCategory.Split(","c)
            For i As Integer = 0 To temp.Length - 1
                If String.IsNullOrEmpty(temp(i)) = False Then
                    ' Only entries matching one of the ten flag constants, ignoring case, are
                    ' kept, and they keep their original casing; unknown names are dropped and
                    ' duplicates are kept.
                    If String.Compare(temp(i), C_FLAG_HG, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_CD, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_PB, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_CR, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_PBB, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_PBDE, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_DEHP, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_BBP, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_DBP, True) = 0 _
                    OrElse String.Compare(temp(i), C_FLAG_DIBP, True) = 0 Then
                        mstrFilterList.Add(temp(i))
                    End If
                End If
            Next

            intSearchCondition = pintSearchCodition
            blnEnable = pBlnEnable

            ListView1.Columns.Add("Key")
            ListView1.Columns.Add("Display")
            ListView1.Columns.Item(0).Width = 80
            ' Key and Display column widths are fixed here; the Display width of 565 takes up most
            ' of the list.
            ListView1.Columns.Item(1).Width = 565

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("New(String,string,integer,integer,integer,string,Boolean) end")
        End Try
    End Sub
#End Region

#Region "subSetLanguage"
    '*****************************************************************************
    '                   関 数 名 : subSetLanguage
    '                   機能説明 : 言語対応処理
    '                   引    数 : なし
    '                   戻 り 値 : なし
    '*****************************************************************************
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out().Info("subSetLanguage() start")
        Try
            ' The manager must be created before subSetOthersLan runs, because that method uses
            ' comLanguage to translate the title.
            comLanguage = New CommonLanguageManager

            comLanguage.subTranslateForm(Me)

            subSetOthersLan()

            Common.CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

#Region "subSetOthersLan"
    '*****************************************************************************
    '                   関 数 名 : subSetOthersLan
    '                   機能説明 : その他の言語対応処理
    '                   引    数 : なし
    '                   戻 り 値 : なし
    '*****************************************************************************
    Private Sub subSetOthersLan()
        Common.CommonLog.Loggers.Out().Info("subSetOthersLan() start")
        Try
            ' タイトルと他の項目言語対応 
            Dim strTitle As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = strTitle


            ' The reference-translation box and its label are shown only when the language name is
            ' exactly Japanese or Chinese; any other name hides them.
            If CommonUtils.P_strLanName.Equals("Japanese") OrElse CommonUtils.P_strLanName.Equals("Chinese") Then
                txt_S_ReferenceTranslation.Visible = True
                lbl_S_ReferenceTranslation.Visible = True
            Else
                txt_S_ReferenceTranslation.Visible = False
                lbl_S_ReferenceTranslation.Visible = False
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out().Info("subSetOthersLan() end")
        End Try
    End Sub
#End Region

#Region "funcdtbGetApplication"
    '*****************************************************************************
    '                   関 数 名 : funcdtbGetApplication
    '                   機能説明 : Mst取得処理
    '                   引    数 : なし
    '                   戻 り 値 : なし
    '*****************************************************************************
    Private Function funcdtbGetApplication() As CommonDataSet.ApplicationListDataTableDataTable
        CommonLog.Loggers.Out().Info("funcdtbGetApplication() start")
        Dim strSqlList As String = String.Empty
        Dim StrSqlwhere As String = String.Empty
        Try
            ' A new helper is opened for each call and closed once the query has finished.
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()

            Dim cmd As SQLite.SQLiteCommand = Nothing
            Dim Reader As SQLite.SQLiteDataReader = Nothing
            Dim dat As DataTable = New DataTable

            ' Builds one condition per filter entry joined by OR, and on the last entry wraps the
            ' whole string as " AND (...)". For a list of two entries the result is " AND
            ' (FLAG_x='1' OR FLAG_y='1')". An empty list adds nothing, so every row for the fixed
            ' regulation code is read.
            For i As Integer = 0 To mstrFilterList.Count - 1
                If StrSqlwhere.Length > 0 Then
                    StrSqlwhere &= " OR "
                End If

                ' The name is uppercased and then compared exactly with the four constants that
                ' map to numbered columns FLAG_1 to FLAG_4. Any other name is used as-is in the
                ' column name FLAG_<name>.
                Dim strTagName As String = CType(mstrFilterList.Item(i), String).ToUpper()

                If strTagName.Equals(C_FLAG_DEHP) Then
                    strTagName = "1"
                ElseIf strTagName.Equals(C_FLAG_BBP) Then
                    strTagName = "2"
                ElseIf strTagName.Equals(C_FLAG_DBP) Then
                    strTagName = "3"
                ElseIf strTagName.Equals(C_FLAG_DIBP) Then
                    strTagName = "4"
                End If

                StrSqlwhere &= "FLAG_" & strTagName & "='1'"
                If StrSqlwhere.Length > 0 AndAlso i = mstrFilterList.Count - 1 Then
                    StrSqlwhere = " AND (" & StrSqlwhere & ")"
                End If
            Next

            strSqlList = C_MSTGET_SQL & StrSqlwhere & C_MSTGET_SQL_ORDER
            ' The query is run with no parameters; the filter text comes only from the entries
            ' that passed the constructor's whitelist.
            Call sqlite.subExecuteDataTable(strSqlList, Nothing, dat)

            ' preserveChanges is True, so rows already present keep their current values if the
            ' table has a key that matches.
            dtbResult.Merge(dat, True, MissingSchemaAction.Ignore)

            Return dtbResult

        Catch ex As Exception
            Throw ex
        Finally
            ' The helper is closed on both success and failure; the Return above still runs this
            ' block before leaving.
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcdtbGetApplication() end")
        End Try
    End Function
#End Region

#Region "funcdtbChange"
    '*****************************************************************************
    '                   関 数 名 : funcdtbChange
    '                   機能説明 : 言語対応処理と組み合わせる
    '                   引    数 : なし
    '                   戻 り 値 : なし
    '*****************************************************************************
    Private Function funcdtbChange(ByVal dtbParaMp As CommonDataSet.ApplicationListDataTableDataTable) As CommonDataSet.ApplicationListDataTableDataTable
        CommonLog.Loggers.Out().Info("funcdtbChange(ApplicationListDataTableDataTable) start")
        Try
            Dim i As Integer = Nothing
            ' The table is changed in place and the same instance is returned. For any language
            ' name other than the three listed, C_LANGUAGEFLAG is left as it was.
            If dtbParaMp.Rows.Count > 0 Then
                For i = 0 To dtbParaMp.Rows.Count - 1
                    If "Chinese".Equals(CommonUtils.P_strLanName) Then
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_USE_NAME_C)
                    ElseIf "Japanese".Equals(CommonUtils.P_strLanName) Then
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_USE_NAME_J)
                    ElseIf "English".Equals(CommonUtils.P_strLanName) Then
                        dtbParaMp.Rows(i).Item(C_LANGUAGEFLAG) = dtbParaMp.Rows(i).Item(C_USE_NAME_E)
                    End If
                Next
            End If

            Return dtbParaMp
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funcdtbChange(ApplicationListDataTableDataTable) end")
        End Try

    End Function
#End Region

#End Region

#Region "イベント"

    Private Sub subBtnSelectionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Selection.Click
        CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) start")
        Try
            Dim intSelectedIdex As Integer = 0
            ' The second and third options skip the list entirely. Each sends its fixed string
            ' with no row, both grade arguments set to 0, and a final mode of 1 or 2 respectively.
            If Me.rad_SelectionCondition2.Checked = True Then
                If String.IsNullOrEmpty(strNoExemption) Then
                    CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                End If

                CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(strNoExemption, Nothing, 0, 0, 1)
                Me.Close()
                Exit Sub
            ElseIf Me.rad_SelectionCondition3.Checked = True Then
                If String.IsNullOrEmpty(strBelowThreshold) Then
                    CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                End If

                CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(strBelowThreshold, Nothing, 0, 0, 2)
                Me.Close()
                Exit Sub
            End If

            ' intSelectedIdex starts at 0; if it is still 0 after this call, or dtbMaePara holds
            ' no rows, the selection is rejected with AE00061.
            Call subSelectRowTF(intSelectedIdex)

            If dtbMaePara.Rows.Count = 0 OrElse intSelectedIdex = 0 Then
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                Exit Sub
            End If
            ' The ListView index is used directly as a row index into dtbMaePara, so the list
            ' items must be in the same order as that table's rows.
            Dim intRowIndex As Integer = ListView1.SelectedItems(0).Index

            If intRowIndex < 0 Then
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                Exit Sub
            End If

            ' The confirmation AW10049 is asked only when blnEnable is False and the second term
            ' option is checked; an answer returning 2 cancels without closing the form.
            If Not blnEnable AndAlso rad_Term2.Checked = True AndAlso CommonUtils.P_FuncMsgDisp("AW10049", 1, "") = 2 Then
                Exit Sub
            End If

            ''期限 
            Dim strDateTerm As String = dtbMaePara.Rows(intRowIndex).Item(C_TERM_DATE).ToString
            ''Category
            Dim strCategory As String = dtbMaePara.Rows(intRowIndex).Item(C_CATEGORY).ToString
            ' This local strCategory shadows the form field of the same name, so the field is not
            ' changed here.
            Dim strEffectdate As String = dtbMaePara.Rows(intRowIndex).Item(C_EFFECTIVE_DATE).ToString
            ' Dates are compared as strings, so this works only when the stored dates and
            ' strSystemDate share one fixed-width format. A row whose term is after today and
            ' whose effective date is before today sends 1 as the third argument; all others,
            ' including equal dates, send 2. The fourth argument is 1 when the category equals
            ' C_ALL, else 2.
            If strDateTerm.CompareTo(strSystemDate) > 0 _
            AndAlso strEffectdate.CompareTo(strSystemDate) < 0 Then
                If C_ALL.Equals(strCategory) Then
                    CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(String.Empty, dtbMaePara.Item(intRowIndex), 1, 1, 0)
                Else
                    CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(String.Empty, dtbMaePara.Item(intRowIndex), 1, 2, 0)
                End If
            Else
                If C_ALL.Equals(strCategory) Then
                    CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(String.Empty, dtbMaePara.Item(intRowIndex), 2, 1, 0)
                Else
                    CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(String.Empty, dtbMaePara.Item(intRowIndex), 2, 2, 0)
                End If
            End If

            Me.Close()

        Catch ex As Exception
            ' Any failure, including a missing selection, is logged, stored in errorContent and
            ' shown as AE00198; the form stays open.
            CommonLog.Loggers.Out().Error(ex.ToString)

            CommonUtils.errorContent = ex

            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) end")
        End Try
    End Sub

    Private Sub subBtnClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        CommonLog.Loggers.Out().Info("subBtnClearClick(Object,EventArgs) start")
        Try

            Me.Close()

            ' NewApplicationListDataTableRow only creates a detached row, so dtbMaePara is not
            ' changed. The owner receives this row with an empty display symbol, an empty string
            ' and 0 for all three grade and mode arguments.
            Dim drNew As CommonDataSet.ApplicationListDataTableRow = Me.dtbMaePara.NewApplicationListDataTableRow
            drNew.表示記号 = String.Empty
            CType(Owner, A_IngredientInfo).subSeteRoHsInapplicabilityFromIAF(String.Empty, drNew, 0, 0, 0)
            ' Runs after Close has been called; the list is emptied whether or not the form is
            ' still shown.
            Me.ListView1.Clear()

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)

            CommonUtils.errorContent = ex

            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnClearClick(Object,EventArgs) end")
        End Try
    End Sub

#End Region

End Class
