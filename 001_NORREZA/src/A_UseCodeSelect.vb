' A Windows Forms dialog that lists usage codes from the M_USE_LIST table of the application's
' SQLite database for one of three regulations and sends the chosen code back to the form that
' owns it. The constructor stores the launch kind, the preselected code, a display-string prefix
' and a button flag; Load then translates the form, builds two list columns, queries the master
' into dtbViewData and fills the list, selecting a row. Picking a row fills the detail boxes from
' the DataTable row with the same index, so list order and table order must stay identical. The
' Select button checks today's date against the row's effective and term dates, may ask for
' confirmation, then passes the code to the owner and closes; Clear passes empty strings instead.
' The dialog has to be shown with an Owner of type A_IngredientInfo, since both buttons cast Owner
' to that type.
Imports System.Data.SQLite
Imports Common

Public Class A_UseCodeSelect

#Region "定数"

    ''' <summary>日付のフォーマット </summary>
    Private Const C_FORMAT_DATE As String = "yyyy'-'MM'-'dd"
    ''' <summary>
    ''' Select文(マスタから期間内のグループを取得)
    ''' </summary>
    Private Const C_MSTGET_SQL As String = "SELECT " & _
                                           " REGULATION_ID         AS 規制コード " & _
                                           ",USE_ID                AS 用途コード " & _
                                           ",DISPLAY_STRING        AS 表示記号 " & _
                                           ",DESCRIPTION           AS 用途コード説明 " & _
                                           ",USE_NAME_E            AS 用途名英 " & _
                                           ",USE_NAME_J            AS 用途名日 " & _
                                           ",USE_NAME_C            AS 用途名中 " & _
                                           ",USE_NAME_1            AS 用途名予備１ " & _
                                           ",USE_NAME_2            AS 用途名予備２ " & _
                                           ",USE_NAME_3            AS 用途名予備３ " & _
                                           ",APP_TYPE              AS 適用除外区分 " & _
                                           ",FLAG_HG               AS HG " & _
                                           ",FLAG_CD               AS CD " & _
                                           ",FLAG_PB               AS PB " & _
                                           ",FLAG_CR               AS CR " & _
                                           ",FLAG_PBB              AS PBB " & _
                                           ",FLAG_PBDE             AS PBDE " & _
                                           ",FLAG_1                AS 予備物質１ " & _
                                           ",FLAG_2                AS 予備物質２ " & _
                                           ",FLAG_3                AS 予備物質３ " & _
                                           ",FLAG_4                AS 予備物質４ " & _
                                           ",FLAG_5                AS 予備物質５ " & _
                                           ",FLAG_6                AS 予備物質６ " & _
                                           ",FLAG_7                AS 予備物質７ " & _
                                           ",FLAG_8                AS 予備物質８ " & _
                                           ",FLAG_9                AS 予備物質９ " & _
                                           ",FLAG_10               AS 予備物質１０ " & _
                                           ",FLAG_VEHICLE          AS 車両本体 " & _
                                           ",FLAG_PARTS            AS 保守部品 " & _
                                           ",CATEGORY              AS category " & _
                                           ",EFFECTIVE_DATE        AS 発効日 " & _
                                           ",TERM_DATE             AS 期限 " & _
                                           ",SUBSTANCE_GROUP_ID    AS 群コード " & _
                                           ",GROUP_ID              AS グループ " & _
                                           ",EC_NO                 AS EC_Number " & _
                                           ",SUB_NO                AS Sub_No " & _
                                           ",COMMENT               AS 備考 " & _
                                           ",ENTRY_DATE            AS 登録日 " & _
                                           " FROM M_USE_LIST " & _
                                           " WHERE REGULATION_ID = @PARMREGULATIONID " & _
                                           " AND DISPLAY_STRING like @PARMCATEGORY " & _
                                           " ORDER BY " & _
                                           " DISPLAY_STRING"

#End Region

#Region "列挙"

    ''' <summary>
    ''' Positions of the columns returned by C_MSTGET_SQL, used as row indexes such as
    ''' Rows(i)(enmDataCol.USE_NAME_J); the order must match the SELECT list exactly, because a
    ''' column added or moved in the query shifts every later value read through this enum.
    ''' </summary>
    Private Enum enmDataCol

        REGULATION_ID = 0                           '規制コード
        USE_ID                                      '用途コード
        DISPLAY_STRING                              '表示記号
        DESCRIPTION                                 '用途コード説明
        USE_NAME_E                                  '用途名英
        USE_NAME_J                                  '用途名日
        USE_NAME_C                                  '用途名中
        USE_NAME_1                                  '用途名予備１
        USE_NAME_2                                  '用途名予備２
        USE_NAME_3                                  '用途名予備３
        APP_TYPE                                    '適用除外区分
        FLAG_HG                                     'HG
        FLAG_CD                                     'CD
        FLAG_PB                                     'PB
        FLAG_CR                                     'CR
        FLAG_PBB                                    'PBB
        FLAG_PBDE                                   'PBDE
        FLAG_1                                      '予備物質１
        FLAG_2                                      '予備物質２
        FLAG_3                                      '予備物質３
        FLAG_4                                      '予備物質４
        FLAG_5                                      '予備物質５
        FLAG_6                                      '予備物質６
        FLAG_7                                      '予備物質７
        FLAG_8                                      '予備物質８
        FLAG_9                                      '予備物質９
        FLAG_10                                     '予備物質１０
        FLAG_VEHICLE                                '車両本体
        FLAG_PARTS                                  '保守部品
        CATEGORY                                    'category
        EFFECTIVE_DATE                              '発効日
        TERM_DATE                                   '期限
        SUBSTANCE_GROUP_ID                          '群コード
        GROUP_ID                                    'グループ
        EC_NO                                       'EC_Number
        SUB_NO                                      'Sub_No
        COMMENT                                     '備考
        ENTRY_DATE                                  '登録日

    End Enum

#End Region

#Region "変数"

    ''' <summary>画面起動区分</summary>
    Private intPageKbn As Integer = 0

    ''' <summary>選択されたコード</summary>
    Private strSelectedCode As String = String.Empty
    ''' <summary>部分文字列指定</summary>
    Private strCategory As String = String.Empty

    ''' <summary>活性・非活性</summary>
    Private blnEnable As Boolean = False

    ''' <summary>多言語設定用</summary>
    Private comLanguage As Common.CommonLanguageManager

    ''' <summary>DB接続</summary>
    Private sqlite As Common.SQLiteDBHelper

    ''' <summary>備考（日本語・中国語用）</summary>
    Private strComment As String = String.Empty

    ''' <summary>備考（日本語REACH DOT候補用）</summary>
    Private strCommentDOT As String = String.Empty

    ''' <summary>備考（日本語REACH DBT使用用）</summary>
    Private strCommentDBT As String = String.Empty

    ''' <summary>マスタデータ保持DataTable</summary>
    Private dtbViewData As New DataTable

#Region " ラベルキー値 "

    ''' <summary>
    ''' Label keys looked up through the language manager to set the heading for each launch kind.
    ''' </summary>
    Private strPOPsKey As String = "lbl_POPs"       'POPs物質選択
    Private strSVHCKey As String = "lbl_SVHC"       'SVHC物質選択
    Private strREACHKey As String = "lbl_REACH"     'REACH物質選択

    ''' <summary>
    ''' Keys for the note text appended to the selected-text label; REACH has separate notes for DOT
    ''' and DBT codes, while POPs and SVHC use a single note.
    ''' </summary>
    Private strCommentKey_POPs As String = "lbl_AddText_POPs"                       'POPs用
    Private strCommentKey_SVHC As String = "lbl_AddText_SVHC"                       'SVHC用
    Private strCommentKey_Reach_DOT As String = "lbl_AddText_Reach_DOT"             'REACH DOT候補用
    Private strCommentKey_Reach_DBT As String = "lbl_AddText_Reach_DBT"             'REACH DBT使用用

    ''' <summary>
    ''' Header text for the two list columns: the display string and the name in the current
    ''' language.
    ''' </summary>
    Private strColumnKey As String = "Key"          'カラムキー
    Private strColumnValue As String = "Display"    'カラム値

#End Region

    ''' <summary>分割文字</summary>
    Private strHyphen As String = "-"
    ''' <summary>
    ''' strColon joins number and prefix in the selected-text label; strPercent is appended to the
    ''' prefix to build the LIKE pattern.
    ''' </summary>
    Private strColon As String = ":"
    Private strPercent As String = "%"

#Region " SQL用パラメーター "

    Private strParm1 As String = "@PARMREGULATIONID"
    Private strParm2 As String = "@PARMCATEGORY"
    Private strParm3 As String = "@PARMSYSDATE"

#End Region

#Region " 規制コード "

    ''' <summary>
    ''' Regulation ids bound by launch kind: kind 0 uses LR05, kind 1 uses LR07 and kind 2 uses
    ''' LR06, so the kind order differs from the id order.
    ''' </summary>
    Private strPOPsDBKey As String = "LR05"                 'POPs
    Private strSVHCDBKey As String = "LR06"                 'SVHC
    Private strREACHDBKey As String = "LR07"                'REACH

#End Region

#End Region

#Region "イベント"

    ''' <summary>
    ''' Runs once when the dialog is shown, after the constructor has stored the launch settings;
    ''' every exception is logged and reported as message AE00198 rather than thrown to the caller.
    ''' </summary>
    Private Sub subLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        CommonLog.Loggers.Out().Info("subLoad(Object,EventArgs) start")

        Try

            ' When the constructor flag is True, both Select and Clear are disabled just below, so
            ' the dialog can only browse; when it is False they stay enabled.
            Me.MaximizeBox = False
            Me.MinimizeBox = True

            '非活性の場合
            If blnEnable Then
                'ボタン非活性
                Me.btn_Selection.Enabled = False
                Me.btn_Clear.Enabled = False
            End If

            'Language
            subSetLanguage()

            'カラム設定
            Me.ListViewSubstance.Columns.Add(strColumnKey)
            ' Column 0 shows DISPLAY_STRING at 80 pixels and column 1 shows the translated name at
            ' 460 pixels.
            Me.ListViewSubstance.Columns.Add(strColumnValue)
            Me.ListViewSubstance.Columns(0).Width = 80
            Me.ListViewSubstance.Columns(1).Width = 460

            '項目をクリア
            Call Me.subClear()

            'データビュー用意
            '部品マスター検索
            dtbViewData = Me.funcDtbGetViewData()

            ' With no matching master rows the list stays empty and nothing is selected; the
            ' selection handler and the Select button both guard against this state.
            If dtbViewData.Rows.Count = 0 Then
                Exit Sub
            End If

            'List用意
            Dim lvt As ListViewItem
            Dim KeyName As String
            Dim ViewName As String
            ' One ListViewItem is added per row in table order, which is what lets later handlers
            ' use the list index directly as the DataTable row index.
            For i As Integer = 0 To dtbViewData.Rows.Count - 1
                lvt = New ListViewItem
                KeyName = dtbViewData.Rows(i)(enmDataCol.DISPLAY_STRING)
                ViewName = String.Empty
                '言語に応じて値を変更
                If CommonUtils.P_strLanName.Equals("Japanese") Then
                    ' Japanese shows USE_NAME_J and English shows USE_NAME_E; any other language
                    ' name, not only Chinese, falls through to USE_NAME_C.
                    ViewName = dtbViewData.Rows(i)(enmDataCol.USE_NAME_J)
                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    ViewName = dtbViewData.Rows(i)(enmDataCol.USE_NAME_E)
                Else
                    ViewName = dtbViewData.Rows(i)(enmDataCol.USE_NAME_C)
                End If

                lvt.Text = KeyName
                lvt.SubItems.Add(ViewName)
                Me.ListViewSubstance.Items.Add(lvt)

            Next

            If dtbViewData.Rows.Count = 0 Then
                Exit Sub
            End If

            '初期選択情報が設定されている場合
            If String.IsNullOrEmpty(strSelectedCode) Then

                ' With no preselected code the first row is selected; Focus and EnsureVisible keep
                ' it highlighted and scrolled into view.
                Me.ListViewSubstance.Items.Item(0).Selected = True
                Me.ListViewSubstance.Focus()
                Me.ListViewSubstance.EnsureVisible(0)
            Else

                ' The preselected code is compared exactly against each DISPLAY_STRING; every row
                ' checked before a match selects item 0 through the Else branch, and when no row
                ' matches, item 0 is what ends up selected.
                For i As Integer = 0 To dtbViewData.Rows.Count - 1

                    '初期の場合、初期を選択
                    If strSelectedCode.Equals(dtbViewData.Rows(i)(enmDataCol.DISPLAY_STRING)) Then

                        Me.ListViewSubstance.Items.Item(i).Selected = True
                        Me.ListViewSubstance.Focus()
                        Me.ListViewSubstance.EnsureVisible(i)

                        Exit For
                    Else

                        Me.ListViewSubstance.Items.Item(0).Selected = True
                        Me.ListViewSubstance.Focus()
                        Me.ListViewSubstance.EnsureVisible(0)

                    End If

                Next

            End If

        Catch ex As Exception
            ' エラーの場合
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' The exception is stored in CommonUtils.errorContent before message AE00198 is shown.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally
            CommonLog.Loggers.Out().Info("subLoad(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 選択変更
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub subListViewSubstanceSelectedIndexChanged(sender As Object, e As EventArgs) Handles ListViewSubstance.SelectedIndexChanged

        CommonLog.Loggers.Out().Info("subListViewSubstanceSelectedIndexChanged(Object,EventArgs) start")

        Try

            ' SelectedIndexChanged also fires when a selection is removed, so nothing is updated
            ' while no item is selected or when no data is loaded.
            If Not (Me.ListViewSubstance.SelectedItems.Count > 0 AndAlso Me.dtbViewData.Rows.Count > 0) Then
                Exit Sub
            End If

            ' The list index is used directly as the row index, relying on Load having added the
            ' items in table order.
            Dim intSelectedIndex As Integer = Me.ListViewSubstance.SelectedItems.Item(0).Index

            Dim strSign As String = dtbViewData.Rows(intSelectedIndex)(enmDataCol.DISPLAY_STRING)
            If Not IsDBNull(strSign) AndAlso Not String.Empty.Equals(strSign) Then

                ' The code is split on the hyphen; exactly two parts with a numeric second part
                ' produce "number:prefix" plus a note. For example, DOT-12 gives 12:DOT followed
                ' by the DOT note, CR6-3 gives 3:CR6 with no note, and ABC-1 gives 1:ABC followed
                ' by strComment, while A-B-1 or X-Y leave the label empty.
                Dim strReviewSiens() As String = strSign.Split(strHyphen)
                Dim intRevNummer As Integer = 0
                If strReviewSiens.Length = 2 AndAlso
                    Integer.TryParse(strReviewSiens(1), intRevNummer) Then
                    If strReviewSiens(0) = "CR6" Then
                        Me.lbl_SelectedText.Text = strReviewSiens(1) & strColon & strReviewSiens(0)
                    ElseIf strReviewSiens(0) = "DOT" Then
                        Me.lbl_SelectedText.Text = strReviewSiens(1) & strColon & strReviewSiens(0) & strCommentDOT
                    ElseIf strReviewSiens(0) = "DBT" Then
                        Me.lbl_SelectedText.Text = strReviewSiens(1) & strColon & strReviewSiens(0) & strCommentDBT
                    Else
                        Me.lbl_SelectedText.Text = strReviewSiens(1) & strColon & strReviewSiens(0) & strComment
                    End If

                Else
                    Me.lbl_SelectedText.Text = ""
                End If

                ' The display string, effective date and term date are copied as stored; a DBNull
                ' date becomes an empty box.
                Me.txt_Sign.Text = strSign

                Me.txt_S_IssueDate.Text = If(IsDBNull(dtbViewData.Rows(intSelectedIndex)(enmDataCol.EFFECTIVE_DATE)), String.Empty, CStr(dtbViewData.Rows(intSelectedIndex)(enmDataCol.EFFECTIVE_DATE)))
                Me.txt_Deadline.Text = If(IsDBNull(dtbViewData.Rows(intSelectedIndex)(enmDataCol.TERM_DATE)), String.Empty, CStr(dtbViewData.Rows(intSelectedIndex)(enmDataCol.TERM_DATE)))

                '言語に応じて値を変更
                If CommonUtils.P_strLanName.Equals("Japanese") Then
                    ' The English name is always shown as the original; the reference translation
                    ' is Japanese or Chinese, and it stays empty for English, where
                    ' subSetOthersLan also hides it.
                    Me.txt_Original.Text = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_NAME_E)
                    Me.txt_ReferenceTran.Text = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_NAME_J)
                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    Me.txt_Original.Text = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_NAME_E)
                    Me.txt_ReferenceTran.Text = String.Empty
                Else
                    Me.txt_Original.Text = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_NAME_E)
                    Me.txt_ReferenceTran.Text = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_NAME_C)
                End If
            End If

        Catch ex As Exception
            ' エラーの場合
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally
            CommonLog.Loggers.Out().Info("subListViewSubstanceSelectedIndexChanged(Object,EventArgs) end")

        End Try

    End Sub


    ''' <summary>
    ''' 選択ボタン押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub subBtnSelectionClick(sender As Object, e As EventArgs) Handles btn_Selection.Click

        ' Builds the result sent to the owner from the selected row, warning first when today lies
        ' outside the row's validity period.
        CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) start")

        Dim strSysDate As String

        Try

            ' Shows AE00061 and keeps the dialog open when nothing is selected.
            If Not (Me.ListViewSubstance.SelectedItems.Count > 0 AndAlso Me.dtbViewData.Rows.Count > 0) Then
                '選択が無ければ終了
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                Exit Sub
            End If

            Dim intSelectedIndex As Integer = Me.ListViewSubstance.SelectedItems.Item(0).Index

            Dim strSign As String = dtbViewData.Rows(intSelectedIndex)(enmDataCol.DISPLAY_STRING)
            ' ToString turns DBNull into an empty string, so a missing use id or date becomes an
            ' empty string instead of raising an error.
            Dim strUseCodeId As String = dtbViewData.Rows(intSelectedIndex)(enmDataCol.USE_ID).ToString
            Dim strStartDate As String = dtbViewData.Rows(intSelectedIndex)(enmDataCol.EFFECTIVE_DATE).ToString
            Dim strEndDate As String = dtbViewData.Rows(intSelectedIndex)(enmDataCol.TERM_DATE).ToString
            '現在時刻
            strSysDate = Date.Now.Date.ToString(C_FORMAT_DATE)

            ' Dates are compared as strings, which matches date order only while the stored dates
            ' use the same yyyy-MM-dd form as C_FORMAT_DATE. A start date later than today, or an
            ' end date earlier than today, counts as out of range; a blank end date compares lower
            ' than any date, so it also triggers the warning.
            If strSysDate.CompareTo(strStartDate) = -1 OrElse strSysDate.CompareTo(strEndDate) = 1 Then
                '警告メッセージ  条件満たさない（有効範囲外）場合、処理を続くことが可能だと判定する

                If CommonUtils.P_FuncMsgDisp("AW10049", CommonUtils.enmFuncMsgButt.YesNo, "") = 2 Then
                    ' When the warning returns 2, nothing is sent to the owner and the dialog
                    ' stays open, so the user can pick again.
                    Exit Sub
                End If

            End If

            '親へデータ設定
            CType(Me.Owner, A_IngredientInfo).subSetInapplicabilityFromIAJ(intPageKbn, strSign, strUseCodeId)
            ' Closes only after the owner has received the launch kind, code and use id; if Owner
            ' is not an A_IngredientInfo, the cast throws first and the dialog stays open with
            ' AE00198.
            Me.Close()

        Catch ex As Exception
            ' エラーの場合
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally
            CommonLog.Loggers.Out().Info("subBtnSelectionClick(Object,EventArgs) end")

        End Try

    End Sub
    ''' <summary>
    ''' クリアボタン押下処理
    ''' </summary>
    ''' <param name="sender">呼び出し元</param>
    ''' <param name="e">イベント情報</param>
    ''' <remarks></remarks>
    Private Sub subBtnClearClick(sender As Object, e As EventArgs) Handles btn_Clear.Click

        ' Sends empty code and use id with the same launch kind, so the owner receives an empty
        ' selection, then closes; no selection or date check is made.
        CommonLog.Loggers.Out().Info("subBtnClearClick(Object,EventArgs) start")

        Try

            '親へデータ設定
            CType(Me.Owner, A_IngredientInfo).subSetInapplicabilityFromIAJ(intPageKbn, String.Empty, String.Empty)
            Me.Close()

        Catch ex As Exception
            ' エラーの場合
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally
            CommonLog.Loggers.Out().Info("subBtnClearClick(Object,EventArgs) end")

        End Try

    End Sub

#End Region

#Region "処理設定"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pIntKbn">画面起動区分
    ''' <para>0:POPs物質選択</para>
    ''' <para>1:REACH物質選択</para>
    ''' <para>2:SVHC物質選択</para>
    ''' </param>
    ''' <param name="pStrSelectedCode">選択されたコード</param>
    ''' <param name="pStrCategory">部分文字列指定</param>
    ''' <param name="pBlnEnable">活性・非活性</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal pIntKbn As Integer, ByVal pStrSelectedCode As String, ByVal pStrCategory As String, ByVal pBlnEnable As Boolean)

        ' InitializeComponent has to run before the fields are set, because Load, which runs later
        ' when the dialog is shown, reads these values to choose the regulation, the prefix and
        ' the initial selection.
        CommonLog.Loggers.Out().Info("New(Integer) start")

        Try

            InitializeComponent()

            Me.intPageKbn = pIntKbn
            Me.strSelectedCode = pStrSelectedCode
            Me.strCategory = pStrCategory
            Me.blnEnable = pBlnEnable

        Catch ex As Exception

            Throw ex

        Finally
            CommonLog.Loggers.Out().Info("New(Integer) end")

        End Try

    End Sub

    ''' <summary>
    ''' Load calls this before the list is built: it translates every control of the form, then sets
    ''' the texts that depend on the launch kind, then applies the common control font.
    ''' </summary>
    Public Sub subSetLanguage()

        CommonLog.Loggers.Out().Info("subSetLanguage() start")

        Try

            comLanguage = New Common.CommonLanguageManager
            '言語をセット
            comLanguage.subTranslateForm(Me)
            'コード以外の言語設定
            Call subSetOthersLan()

            Common.CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetLanguage() end")
        End Try

    End Sub

    ''' <summary>
    ''' Sets the title and heading for the launch kind and loads the notes used by the selection
    ''' handler; a launch kind outside 0 to 2 gets only the title.
    ''' </summary>
    Private Sub subSetOthersLan()

        CommonLog.Loggers.Out().Info("subSetOthersLan() start")

        Try
            'タイトル設定
            Dim strTitle As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = strTitle

            ' Notes are fetched only for Japanese or Chinese; in English they stay empty, so no
            ' note is appended, and the reference-translation pair is hidden to match the handler
            ' leaving it blank.
            If intPageKbn = 0 Then 'POPs物質選択

                'lblタイトル設定
                Me.lbl_UseCodeType.Text = comLanguage.funcstrTranslatestr(Me.Name, strPOPsKey, "")

                '備考取得
                If CommonUtils.P_strLanName.Equals("Japanese") OrElse CommonUtils.P_strLanName.Equals("Chinese") Then
                    '日本語と中国語'
                    strComment = comLanguage.funcstrTranslatestr(Me.Name, strCommentKey_POPs, "")

                    'lblを表す
                    Me.lbl_ReferenceTran.Visible = True
                    Me.txt_ReferenceTran.Visible = True

                Else
                    'lbl非表す
                    Me.lbl_ReferenceTran.Visible = False
                    Me.txt_ReferenceTran.Visible = False

                End If

            ElseIf intPageKbn = 1 Then 'REACH物質選択

                'lblタイトル設定
                Me.lbl_UseCodeType.Text = comLanguage.funcstrTranslatestr(Me.Name, strREACHKey, "")

                '備考取得
                If CommonUtils.P_strLanName.Equals("Japanese") OrElse CommonUtils.P_strLanName.Equals("Chinese") Then
                    '日本語と中国語'
                    strCommentDOT = comLanguage.funcstrTranslatestr(Me.Name, strCommentKey_Reach_DOT, "")
                    strCommentDBT = comLanguage.funcstrTranslatestr(Me.Name, strCommentKey_Reach_DBT, "")
                    'lblを表す
                    Me.lbl_ReferenceTran.Visible = True
                    Me.txt_ReferenceTran.Visible = True

                Else
                    'lbl非表す
                    Me.lbl_ReferenceTran.Visible = False
                    Me.txt_ReferenceTran.Visible = False

                End If

            ElseIf intPageKbn = 2 Then  'SVHC物質選択
                '用途コードタイトル設定
                Me.lbl_UseCodeType.Text = comLanguage.funcstrTranslatestr(Me.Name, strSVHCKey, "")

                If CommonUtils.P_strLanName.Equals("Japanese") OrElse CommonUtils.P_strLanName.Equals("Chinese") Then
                    '日本語と中国語'
                    strComment = comLanguage.funcstrTranslatestr(Me.Name, strCommentKey_SVHC, "")

                    Me.lbl_ReferenceTran.Visible = True
                    Me.txt_ReferenceTran.Visible = True

                Else
                    Me.lbl_ReferenceTran.Visible = False
                    Me.txt_ReferenceTran.Visible = False

                End If
                ' strComment is reset after the lookup, so for SVHC the selected-text label never
                ' carries a note in any language, and lbl_VisibleWord is hidden.
                strComment = String.Empty
                '非表す
                Me.lbl_VisibleWord.Visible = False

            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetOthersLan() end")
        End Try

    End Sub

#End Region

#Region "Method"

    ''' <summary>
    '''項目をクリア
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subClear()

        ' Empties the detail boxes and removes all list items; Load calls it just before the list
        ' is filled, so each load starts from an empty list.
        CommonLog.Loggers.Out().Info("subClear() start")

        '変数
        Me.txt_Sign.Text = String.Empty
        Me.txt_S_IssueDate.Text = String.Empty
        Me.txt_Deadline.Text = String.Empty
        Me.txt_Original.Text = String.Empty
        Me.txt_ReferenceTran.Text = String.Empty
        Me.ListViewSubstance.Items.Clear()

        CommonLog.Loggers.Out().Info("subLoad() end")

    End Sub
    ''' <summary>
    ''' データビュー用意
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcDtbGetViewData() As DataTable

        ' Opens a new helper on the configured database path for each call and runs the
        ' parameterized select; errors are rethrown to Load, which reports them.
        CommonLog.Loggers.Out().Info("funcDtbGetViewData() start")

        Try

            sqlite = New Common.SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()

            Dim sdrMstDateDt As SQLiteDataReader = Nothing

            Dim params As SQLiteParameter() = Nothing

            Dim paramsPmtrType As SQLiteParameter = Nothing

            ' The launch kind picks the regulation id bound to @PARMREGULATIONID; the query
            ' returns only rows of that one regulation.
            If intPageKbn = 0 Then

                paramsPmtrType = New SQLiteParameter(strParm1)
                paramsPmtrType.Value = strPOPsDBKey

            ElseIf intPageKbn = 1 Then
                paramsPmtrType = New SQLiteParameter(strParm1)
                paramsPmtrType.Value = strREACHDBKey
                'SVHC
            ElseIf intPageKbn = 2 Then
                paramsPmtrType = New SQLiteParameter(strParm1)
                paramsPmtrType.Value = strSVHCDBKey
            End If

            Dim paramsCategory As SQLiteParameter = Nothing
            paramsCategory = New SQLiteParameter(strParm2)
            ' The prefix plus % forms the LIKE pattern. For example, DOT gives DOT%, which matches
            ' DOT-1 and DOT-12, and an empty prefix gives %, which matches every non-null display
            ' string; any % or _ in the prefix also act as wildcards.
            paramsCategory.Value = strCategory & strPercent

            params = New SQLiteParameter() {paramsPmtrType, paramsCategory
                                             }
            '参照したテーブル日付を選択
            sqlite.subExecuteDataTable(C_MSTGET_SQL, params, dtbViewData)

            ' The helper is handed the dtbViewData field, and that same table is returned, ordered
            ' by DISPLAY_STRING as the query specifies.
            Return dtbViewData

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed in Finally, so it is released even when the query fails.
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcDtbGetViewData() end")
        End Try

    End Function

#End Region

End Class
