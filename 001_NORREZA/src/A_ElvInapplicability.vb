' Lets the user pick a use entry of one regulation from the M_USE_LIST table in the SQLite
' database and passes the choice back to the owning A_IngredientInfo form. The constructor stores
' the caller's settings and substance filter. subLoad then queries the database once, fills a name
' column in the current UI language, and splits the rows by today's date into an in-force table
' and a table of the rest. sublistDataShow rebuilds dtbPara from one of those tables, narrowed by
' the substance radio and the search text, and lists it; the Tag of each list item is a row index
' into dtbPara. Event handlers are detached while code changes radios or the list, so each change
' rebuilds the list only once.
Imports Common
Imports Common.CommonLog
Imports Common.CommonUtils
Imports Common.CommonDataSet
Imports System.Data.SQLite
Imports System.Text.RegularExpressions

''' <summary>
''' Works in one of three modes chosen by the selection-condition radios. In list mode the user
''' picks a row. The other two modes show no list and return the display string of use code 0001 or
''' 0002.
''' </summary>
Public Class A_ElvInapplicability

    Inherits System.Windows.Forms.Form

#Region "定数、共有変数"
    ''' <summary>Version</summary>
    Private strVer As String = String.Empty
    ''' <summary>SelectCode</summary>
    Private strSelectCode As String = String.Empty
    ''' <summary>区分</summary>
    Private strCategory As String = String.Empty
    ''' <summary>Filter用</summary>
    Private mstrFilterList As ArrayList = Nothing
    ''' <summary>日付区分</summary>
    Private intDateTerm As Integer = 0
    ''' <summary>検索条件区分</summary>
    Private intSearchCondition As Integer = 0
    ''' <summary>ボタン使用可能判断</summary>
    Private blnEnable As Boolean = False
    '選択した行数
    Private intSelectRNum As Integer
#End Region

    '言語モジュールクラス
    Dim comLanguage As CommonLanguageManager
    ''' <summary>
    ''' Holds the rows read from the database. funcdtbGetApplication merges into this field and
    ''' returns it, so after loading this is the same table instance as dtbRtn.
    ''' </summary>
    Private dtbResult As New CommonDataSet.ApplicationListDataTableDataTable
    ''' <summary>
    ''' Source for all filtering at load: every queried row, with its LANGUAGEFLAG column filled for
    ''' the current language. The in-force and other-term tables are copied from it once, in
    ''' subLoad.
    ''' </summary>
    Private dtbRtn As New CommonDataSet.ApplicationListDataTableDataTable
    Private dtbSaveUseIn As New CommonDataSet.ApplicationListDataTableDataTable
    Private dtbSaveUseOut As New CommonDataSet.ApplicationListDataTableDataTable
    Private strArrayList As ArrayList = Nothing
    ''' <summary>
    ''' Created and opened inside funcdtbGetApplication for its single query, then closed there once
    ''' the query has run.
    ''' </summary>
    Private sqlite As SQLiteDBHelper
    '検索用データテーブル
    Private dtbParaIn As New CommonDataSet.ApplicationListDataTableDataTable
    '検索用データテーブル
    Private dtbParaOut As New CommonDataSet.ApplicationListDataTableDataTable
    ''' <summary>
    ''' Rows currently shown in the list. It is replaced, never edited, on every rebuild. Each
    ''' ListView item's Tag is a row index into it, so the table and the list must always be rebuilt
    ''' together.
    ''' </summary>
    Private dtbPara As New CommonDataSet.ApplicationListDataTableDataTable
    ''' <summary>
    ''' 表示用文字列（“除外”or“適用なし”）
    ''' </summary>
    ''' <remarks></remarks>
    Private strDisplay As String = String.Empty
    ''' <summary>
    ''' 除外
    ''' </summary>
    Private strNoExemption As String = String.Empty

    ''' <summary>
    ''' 適用なし
    ''' </summary>
    ''' <remarks></remarks>
    Private strBelowThreshold As String = String.Empty

    ''' <summary>
    ''' A flag column counts as set only when its text equals this value. DBNull or any other value
    ''' counts as not set when the detail check boxes are filled.
    ''' </summary>
    Private Const C_DATA_ONE = "1"
    Private Const C_SIGN As String = "%"
    Private Const C_STAR As String = "*"
    ''' <summary>
    ''' Column that funcdtbChange fills with the use name in the current UI language. The list's
    ''' second column shows it, and the text search matches against it.
    ''' </summary>
    Private Const C_LANGUAGEFLAG = "LANGUAGEFLAG" '言語コード
    ''' <summary>
    ''' These names are the column aliases given in C_MSTGET_SQL, so each must stay identical to its
    ''' alias there and to the typed table's column name.
    ''' </summary>
    Private Const C_USE_ID As String = "用途コード"      '用途コード
    Private Const C_USE_NAME_E As String = "用途名英"      '用涂名英(use_name_e)
    Private Const C_USE_NAME_J As String = "用途名日"      '用涂名日(use_name_j)
    Private Const C_USE_NAME_C As String = "用途名中"      '用涂名中(use_name_c)
    Private Const C_DISPLAY_STRING As String = "表示記号"      '表示記号(display_string)
    Private Const C_DISPLAY_USE_NAME As String = "記号用途名"    '表示記号用途名(display_use_name)
    Private Const C_TERM_DATE As String = "期限"        '期限(term_date)
    Private Const C_EFFECTIVE_DATE As String = "発効日"    '発効日(effective_date)
    Private Const C_EC_NO As String = "EC_Number"     'EC_Number(ec_no)
    '物質
    Private Const C_FLAG_HG As String = "HG"          '水銀
    ''' <summary>
    ''' Together with HG, these four codes are both the flag column aliases and the only category
    ''' values the constructor keeps. Caller values are matched against them ignoring case.
    ''' </summary>
    Private Const C_FLAG_CD As String = "CD"          'カドミウム
    Private Const C_FLAG_PB As String = "PB"          '鉛
    Private Const C_FLAG_CR As String = "CR"  '6価クロム
    '車両本体
    Private Const C_FLAG_VEHICLE As String = "車両本体"     '車両本体(flag_vehicle)
    '保守部品
    Private Const C_FLAG_PARTS As String = "保守部品"   '保守部品(flag_parts)
    ''' <summary>
    ''' Row filters for the four substance radios. A row qualifies when that substance's flag is
    ''' '1'. The two special codes 0001 and 0002 are excluded, so narrowing never returns them.
    ''' </summary>
    Private Const C_SQL1 As String = "HG='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL2 As String = "CD='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL3 As String = "PB='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_SQL4 As String = "CR='1' AND 用途コード <> '0001' AND 用途コード <> '0002'"
    Private Const C_LARSING As String = "< "
    Private Const C_EQSMSING As String = ">= "
    Private strPercent As String = "%"
    Private strParm As String = "@PARMCATEGORY"
    ''' <summary>除外なし</summary>
    Private Const C_NOEXEMPTION_CD As String = "0001"
    ''' <summary>閾値以下</summary>
    Private Const C_BELOWTHRESHOLD_CD As String = "0002"
    ''' <summary>
    ''' Values for intSearchCondition and intDateTerm. Any value other than 1 or 2 falls back to
    ''' list mode and to the in-force table.
    ''' </summary>
    Private Const C_SEARCHCONDITION1 As Integer = 1
    Private Const C_SEARCHCONDITION2 As Integer = 2

    ''' <summary>
    ''' Today is formatted with this pattern and compared as text with the effective and term dates.
    ''' That ordering matches date order only when those columns hold dates in the same
    ''' year-month-day form.
    ''' </summary>
    Private Const C_FORMAT As String = "yyyy'-'MM'-'dd"

    ''' <summary>
    ''' Column aliases here are the typed table's column names. funcdtbGetApplication merges by name
    ''' with MissingSchemaAction.Ignore, so a changed alias drops that column instead of raising an
    ''' error. The optional substance clause is appended after the fixed regulation filter, followed
    ''' by C_MSTGET_SQL_ORDER.
    ''' </summary>
    Private Const C_MSTGET_SQL As String = "SELECT " _
                                                            & " REGULATION_ID         AS 規制コード " _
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
                                                            & ",ENTRY_DATE            AS 登録日  FROM M_USE_LIST " _
                                                            & " WHERE REGULATION_ID ='LR03'"
    ''' <summary>
    ''' Appended last, after any substance clause, so the query always returns rows sorted by
    ''' display string.
    ''' </summary>
    Private Const C_MSTGET_SQL_ORDER As String = " ORDER BY " _
                                                             & " DISPLAY_STRING"
    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Loggers.Out.Info("subLoad(Object,EventArgs) start")
        Try
            Dim rowsListTemp() As DataRow
            Dim rowsList() As DataRow
            Dim dtbTemp As DataTable
            Dim strTerm As String = String.Empty '期間表示用変数
            ' Detach the handlers that rebuild the list or refresh the detail pane, so the radio
            ' and list changes made below do not trigger sublistDataShow. The Finally block
            ' reattaches them on every exit, including the early exit for an empty result.
            RemoveHandler rad_InapplicabilityNarrowDown1.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown1Change
            RemoveHandler rad_InapplicabilityNarrowDown2.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown2Change
            RemoveHandler rad_InapplicabilityNarrowDown3.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown3Change
            RemoveHandler rad_InapplicabilityNarrowDown4.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown4Change
            RemoveHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            RemoveHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change
            RemoveHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
            'MaximizeBoxをFalse、MinimizeBoxをTrueに設定
            Me.MaximizeBox = False
            Me.MinimizeBox = True
            '言語クラスのモジュールを呼び出す
            subSetLanguage()
            ' Each selection-condition radio keeps its Handles-wired handler, which is not
            ' detached, so checking one here shows or hides the matching controls at once. Search
            ' condition 1 opens the no-exemption mode, 2 the below-threshold mode, and anything
            ' else the list.
            If intSearchCondition = C_SEARCHCONDITION1 Then
                rad_SelectionCondition2.Checked = True
            ElseIf intSearchCondition = C_SEARCHCONDITION2 Then
                rad_SelectionCondition3.Checked = True
            Else
                rad_SelectionCondition1.Checked = True
            End If
            ' Checked while the term handlers are detached, so no list is built yet. The final
            ' term choice is made further down, after the tables are split.
            rad_Term1.Checked = True
            Me.ActiveControl = txt_SearchKey
            dtbSaveUseOut = New ApplicationListDataTableDataTable

            strTerm = String.Empty

            dtbResult = New ApplicationListDataTableDataTable
            dtbRtn = New ApplicationListDataTableDataTable
            dtbPara = New ApplicationListDataTableDataTable
            dtbParaIn = New ApplicationListDataTableDataTable
            dtbParaOut = New ApplicationListDataTableDataTable
            dtbTemp = New DataTable

            ' funcdtbGetApplication returns the dtbResult instance itself. funcdtbChange fills its
            ' language column in place and returns it, so dtbResult and dtbRtn end up as one
            ' table.
            dtbResult = funcdtbGetApplication() '用途リストデータテーブルを取得
            dtbRtn = funcdtbChange(dtbResult)

            ' With no rows the method stops here. Nothing is listed, no empty-list message
            ' appears, and the substance radios are left as they are because
            ' subSetSubstanceEnabled is not reached.
            If dtbRtn.Rows.Count = 0 Then
                Exit Sub
            Else
            End If

            ' Records the display strings of the two special codes so the no-exemption and
            ' below-threshold modes can return them later. If a code is absent, its string stays
            ' empty and the select button reports AE00061 in that mode.
            For i As Integer = 0 To dtbRtn.Rows.Count - 1 Step 1

                Dim strUseId As String = CStr(dtbRtn.Rows(i)(C_USE_ID))
                ' strDisplay is only scratch storage for each row's display string inside this
                ' loop.
                strDisplay = dtbRtn.Select(C_USE_ID & "=" & strUseId)(0)(C_DISPLAY_STRING)
                If C_NOEXEMPTION_CD.Equals(dtbRtn.Rows(i)(C_USE_ID)) Then
                    strNoExemption = strDisplay
                ElseIf C_BELOWTHRESHOLD_CD.Equals(dtbRtn.Rows(i)(C_USE_ID)) Then
                    strBelowThreshold = strDisplay
                End If
            Next

            ' Today's date is read once. A row is in force when its effective date is before today
            ' and today is before its term date, both compared as yyyy-MM-dd text. The filter for
            ' the other table is the logical negation of the in-force filter, so a row with both
            ' dates set lands in exactly one of the two tables.
            Dim dtmToday As Date = Now
            strTerm = dtmToday.ToString(C_FORMAT)
            rowsList = dtbRtn.Select("発効日>= '" & strTerm & "' OR '" & strTerm & "'>= 期限", C_DISPLAY_STRING) '2013/03/01 仕様変更
            rowsListTemp = dtbRtn.Select("発効日< '" & strTerm & "' AND '" & strTerm & "'< 期限", C_DISPLAY_STRING) '2013/03/01 仕様変更
            ListView1.Items.Clear()

            ' Rows are copied by ItemArray into separate typed tables, so dtbParaIn and dtbParaOut
            ' do not share rows with dtbRtn. For example, a row effective since yesterday with a
            ' term ending next year is copied here, while one that becomes effective tomorrow goes
            ' to dtbParaOut.
            For cut As Integer = 0 To rowsListTemp.Count - 1
                dtbParaIn.Rows.Add(rowsListTemp(cut).ItemArray)
            Next
            For cut As Integer = 0 To rowsList.Count - 1
                dtbParaOut.Rows.Add(rowsList(cut).ItemArray)
            Next

            ' intDateTerm picks the table shown first. 2 shows the other-term table; 1 or any
            ' other value shows the in-force table. The term handlers are still detached, so
            ' checking the radio only records the choice for later rebuilds.
            If intDateTerm = C_SEARCHCONDITION1 Then
                rad_Term1.Checked = True
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
            ElseIf intDateTerm = C_SEARCHCONDITION2 Then
                rad_Term2.Checked = True
                dtbPara.Merge(dtbParaOut, True, MissingSchemaAction.Ignore)
            Else
                rad_Term1.Checked = True
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
            End If

            ' With no preselected code, a caller filter of exactly one substance checks that
            ' substance's radio and narrows the list to it. With zero or several substances, the
            ' term table is listed unnarrowed.
            If String.IsNullOrEmpty(strSelectCode) Then
                '健康影響項目
                If mstrFilterList.Count = 1 Then

                    Dim rowsTemp() As DataRow = Nothing
                    ' The filter list can hold only the four substance codes, so one branch always
                    ' matches and rowsTemp is set before it is used.
                    If String.Compare(CStr(mstrFilterList.Item(0)), C_FLAG_HG, True) = 0 Then
                        rad_InapplicabilityNarrowDown1.Checked = True
                        rowsTemp = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                    ElseIf String.Compare(CStr(mstrFilterList.Item(0)), C_FLAG_CD, True) = 0 Then
                        rad_InapplicabilityNarrowDown2.Checked = True
                        rowsTemp = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                    ElseIf String.Compare(CStr(mstrFilterList.Item(0)), C_FLAG_PB, True) = 0 Then
                        rad_InapplicabilityNarrowDown3.Checked = True
                        rowsTemp = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                    ElseIf String.Compare(CStr(mstrFilterList.Item(0)), C_FLAG_CR, True) = 0 Then
                        rad_InapplicabilityNarrowDown4.Checked = True
                        rowsTemp = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)
                    End If

                    ' dtbPara is replaced by copies of the matching rows, which renumbers them
                    ' from zero. The list Tags are assigned only after this, so they index the
                    ' narrowed table.
                    dtbPara = New ApplicationListDataTableDataTable
                    For cut As Integer = 0 To rowsTemp.Count - 1
                        dtbPara.Rows.Add(rowsTemp(cut).ItemArray)
                    Next
                End If
            Else
                ' With a preselected code, that code's row decides the narrowing. If exactly one
                ' of its four substance flags is set, that substance's radio is checked. For
                ' example, HG=1, CD=0, PB=0, CR=0 sums to 1 and selects the HG radio. HG=1 with
                ' PB=1 sums to 2 and leaves the list unnarrowed, as does a code with no matching
                ' row.
                Dim rows() As DataRow
                rows = dtbRtn.Select(C_USE_ID & "=" & strSelectCode)

                If rows.Count > 0 Then
                    Dim cntHg As Integer = P_FuncGetInt(dtbRtn.Select(C_USE_ID & "=" & strSelectCode)(0)(C_FLAG_HG))
                    Dim cntCd As Integer = P_FuncGetInt(dtbRtn.Select(C_USE_ID & "=" & strSelectCode)(0)(C_FLAG_CD))
                    Dim cntPb As Integer = P_FuncGetInt(dtbRtn.Select(C_USE_ID & "=" & strSelectCode)(0)(C_FLAG_PB))
                    Dim cntCr As Integer = P_FuncGetInt(dtbRtn.Select(C_USE_ID & "=" & strSelectCode)(0)(C_FLAG_CR))
                    '四物質
                    If cntHg + cntCd + cntPb + cntCr = 1 Then
                        Dim rowsTemp() As DataRow = Nothing
                        If cntHg = 1 Then
                            rad_InapplicabilityNarrowDown1.Checked = True
                            rowsTemp = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                        ElseIf cntCd = 1 Then
                            rad_InapplicabilityNarrowDown2.Checked = True
                            rowsTemp = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                        ElseIf cntPb = 1 Then
                            rad_InapplicabilityNarrowDown3.Checked = True
                            rowsTemp = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                        ElseIf cntCr = 1 Then
                            rad_InapplicabilityNarrowDown4.Checked = True
                            rowsTemp = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)
                        End If

                        dtbPara = New ApplicationListDataTableDataTable
                        For cut As Integer = 0 To rowsTemp.Count - 1
                            dtbPara.Rows.Add(rowsTemp(cut).ItemArray)
                        Next
                    End If
                End If
            End If

            ' Builds one item per displayable row. The Tag is set to the row index before rows
            ' with codes 0001 and 0002 are skipped, so Tags can have gaps. Always use the Tag,
            ' never the item index, to reach the row; if row 0 is code 0001, the first item
            ' carries Tag 1.
            For j As Integer = 0 To dtbPara.Rows.Count - 1 Step 1
                Dim lst = New ListViewItem
                lst.Tag = j
                If C_NOEXEMPTION_CD.Equals(dtbPara.Rows(j)(C_USE_ID)) Then
                    Continue For
                ElseIf C_BELOWTHRESHOLD_CD.Equals(dtbPara.Rows(j)(C_USE_ID)) Then
                    Continue For
                End If
                ' A DBNull or empty display string gives a blank first column. The second column
                ' shows the name from LANGUAGEFLAG, or a blank when that name is missing.
                If IsDBNull(dtbPara.Rows(j)(C_DISPLAY_STRING)) OrElse dtbPara.Rows(j)(C_DISPLAY_STRING).Equals(String.Empty) Then
                    lst.Text = String.Empty
                Else
                    lst.Text = dtbPara.Rows(j)(C_DISPLAY_STRING)
                End If
                If IsDBNull(dtbPara.Rows(j)(C_LANGUAGEFLAG)) OrElse dtbPara.Rows(j)(C_LANGUAGEFLAG).Equals(String.Empty) Then
                    lst.SubItems.Add(String.Empty)
                Else
                    lst.SubItems.Add(dtbPara.Rows(j)(C_LANGUAGEFLAG))
                End If
                ListView1.Items.Add(lst)
            Next

            ' Selection and the detail pane are set up only in list mode and only when dtbPara has
            ' rows. In the two fixed modes the list is hidden, so nothing is selected.
            If dtbPara.Count = 0 Then
            ElseIf intSearchCondition = C_SEARCHCONDITION1 Then
            ElseIf intSearchCondition = C_SEARCHCONDITION2 Then
            Else
                ' In list mode the first item is selected by default. A preselected ordinary code
                ' then moves the selection to its item. MultiSelect is off, so selecting it
                ' deselects item 0.
                If ListView1.Items.Count > 0 Then
                    ListView1.Items.Item(0).Selected = True
                    ListView1.Focus()
                    ListView1.EnsureVisible(0)
                    ' Codes 0001 and 0002 never appear in the list, so they are excluded from the
                    ' match. Each item's Tag leads back to its row in dtbPara, where the use code
                    ' is compared.
                    If Not strSelectCode.Equals(String.Empty) Then
                        For Each lstItem As ListViewItem In ListView1.Items
                            If Not strSelectCode.Equals(C_NOEXEMPTION_CD) AndAlso _
                               Not strSelectCode.Equals(C_BELOWTHRESHOLD_CD) AndAlso _
                                 strSelectCode.Equals(dtbPara.Rows(CInt(lstItem.Tag))(C_USE_ID).ToString) Then
                                lstItem.Selected = True
                                ListView1.Focus()
                                ListView1.EnsureVisible(lstItem.Index)
                                Exit For
                            End If
                        Next
                    End If
                    If intSearchCondition = C_SEARCHCONDITION1 OrElse _
                       intSearchCondition = C_SEARCHCONDITION2 Then
                        ListView1.Items.Item(0).Selected = True
                        ListView1.Focus()
                        ListView1.EnsureVisible(0)
                    End If
                    ' Called directly because the list's SelectedIndexChanged handler is detached
                    ' during load. Without this call the detail pane would stay empty for the
                    ' selected item.
                    subListView1SelectIndexChange(sender, e)
                Else
                End If
            End If
            'チェックボックス使用不能設定
            subSetSubstanceEnabled(mstrFilterList)
            ' When the caller passes the enable flag as True, the select and clear buttons are
            ' disabled, so neither can send a choice back to the owner. The same flag also skips
            ' the confirmation for other-term rows in the select handler.
            If blnEnable = True Then
                btn_Selection.Enabled = False
                btn_Clear.Enabled = False
            Else

            End If
            ' An empty list reports AI00010 only in list mode. In the two fixed modes the list is
            ' hidden, so an empty list is expected.
            If ListView1.Items.Count = 0 Then
                If intSearchCondition = C_SEARCHCONDITION1 OrElse _
                    intSearchCondition = C_SEARCHCONDITION2 Then
                Else
                    P_FuncMsgDisp("AI00010", 0, "")
                End If
            End If
        Catch ex As Exception
            ' Errors are logged, kept in errorContent and shown as AE00198 instead of being
            ' rethrown, so the form still opens after a failed load.
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subLoad(Object,EventArgs) end")
            ' イベントハンドラーの追加
            AddHandler rad_InapplicabilityNarrowDown1.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown1Change
            AddHandler rad_InapplicabilityNarrowDown2.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown2Change
            AddHandler rad_InapplicabilityNarrowDown3.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown3Change
            AddHandler rad_InapplicabilityNarrowDown4.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown4Change
            AddHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            AddHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change
            AddHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
        End Try
    End Sub
    ''' <summary>
    ''' 選択条件(１)選択used
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadSelectionCondition1Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_SelectionCondition1.CheckedChanged
        Loggers.Out.Info("subRadSelectionCondition1Change(Object,EventArgs) start")
        Try
            ' Only the radio that becomes checked acts; the CheckedChanged event raised when a
            ' radio is unchecked is ignored. List mode shows the search, narrowing, term and
            ' detail controls, then focuses the list.
            If rad_SelectionCondition1.Checked = True Then
                gbx_Search.Visible = True
                gbx_SelectVis.Visible = True
                gbx_Term.Visible = True
                ListView1.Visible = True
                txt_S_Sign.Visible = True   '記号
                txt_S_Sig.Visible = True
                txt_Term.Visible = True     '期限
                txt_S_Term.Visible = True
                txt_Text.Visible = True     '原文
                txt_S_Text.Visible = True
                txt_S_ReferenceTran.Visible = True '参考訳
                txt_S_ReferenceTranslation.Visible = True
                txt_EcNo.Visible = True    'ECナンバー
                txt_S_EcNo.Visible = True
                chk_S_Substance1.Visible = True
                chk_S_Substance2.Visible = True
                chk_S_Substance3.Visible = True
                chk_S_Substance4.Visible = True
                chk_S_Vehicle.Visible = True
                chk_S_Parts.Visible = True
                txt_S_Substance1.Visible = True
                txt_S_Substance2.Visible = True
                txt_S_Substance3.Visible = True
                txt_S_Substance4.Visible = True
                txt_S_Vehicle.Visible = True
                txt_S_Parts.Visible = True

                ListView1.Focus()

            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadSelectionCondition1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 選択条件(２)現在日付によらず該当無し
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadSelectionCondition2Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_SelectionCondition2.CheckedChanged
        Loggers.Out.Info("subRadSelectionCondition2Change(Object,EventArgs) start")
        Try
            ' Condition 2 hides every list-mode control. The select button then returns the
            ' no-exemption display string recorded at load instead of a list row.
            If rad_SelectionCondition2.Checked = True Then
                gbx_Search.Visible = False
                gbx_SelectVis.Visible = False
                gbx_Term.Visible = False
                ListView1.Visible = False
                txt_S_Sign.Visible = False   '記号
                txt_S_Sig.Visible = False
                txt_Term.Visible = False     '期限
                txt_S_Term.Visible = False
                txt_Text.Visible = False     '原文
                txt_S_Text.Visible = False
                txt_S_ReferenceTran.Visible = False '参考訳
                txt_S_ReferenceTranslation.Visible = False
                txt_EcNo.Visible = False    'ECナンバー
                txt_S_EcNo.Visible = False
                chk_S_Substance1.Visible = False
                chk_S_Substance2.Visible = False
                chk_S_Substance3.Visible = False
                chk_S_Substance4.Visible = False
                chk_S_Vehicle.Visible = False
                chk_S_Parts.Visible = False
                txt_S_Substance1.Visible = False
                txt_S_Substance2.Visible = False
                txt_S_Substance3.Visible = False
                txt_S_Substance4.Visible = False
                txt_S_Vehicle.Visible = False
                txt_S_Parts.Visible = False

            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadSelectionCondition2Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 選択条件(３)閾値を超えない
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadSelectionCondition3Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_SelectionCondition3.CheckedChanged
        Loggers.Out.Info("subRadSelectionCondition3Change(Object,EventArgs) start")
        Try
            ' Hides the same controls as condition 2. In this mode the select button returns the
            ' below-threshold display string instead.
            If rad_SelectionCondition3.Checked = True Then
                gbx_Search.Visible = False
                gbx_SelectVis.Visible = False
                gbx_Term.Visible = False
                ListView1.Visible = False
                txt_S_Sign.Visible = False   '記号
                txt_S_Sig.Visible = False
                txt_Term.Visible = False     '期限
                txt_S_Term.Visible = False
                txt_Text.Visible = False     '原文
                txt_S_Text.Visible = False
                txt_S_ReferenceTran.Visible = False '参考訳
                txt_S_ReferenceTranslation.Visible = False
                txt_EcNo.Visible = False    'ECナンバー
                txt_S_EcNo.Visible = False
                chk_S_Substance1.Visible = False
                chk_S_Substance2.Visible = False
                chk_S_Substance3.Visible = False
                chk_S_Substance4.Visible = False
                chk_S_Vehicle.Visible = False
                chk_S_Parts.Visible = False
                txt_S_Substance1.Visible = False
                txt_S_Substance2.Visible = False
                txt_S_Substance3.Visible = False
                txt_S_Substance4.Visible = False
                txt_S_Vehicle.Visible = False
                txt_S_Parts.Visible = False

            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadSelectionCondition3Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 表示用選択①;Mercury
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadInapplicabilityNarrowDown1Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_InapplicabilityNarrowDown1.CheckedChanged
        Loggers.Out.Info("subRadInapplicabilityNarrowDown1Change(Object,EventArgs) start")
        Try
            ' Checking a substance radio rebuilds the list for that substance within the current
            ' term and search text. The handler for the radio being unchecked does nothing, so a
            ' switch between radios rebuilds once.
            If rad_InapplicabilityNarrowDown1.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadInapplicabilityNarrowDown1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 表示用選択②;Cadmium
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadInapplicabilityNarrowDown2Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_InapplicabilityNarrowDown2.CheckedChanged
        Loggers.Out.Info("subRadInapplicabilityNarrowDown2Change(Object,EventArgs) start")
        Try
            ' sublistDataShow reads every radio's state itself, so this handler only triggers the
            ' rebuild. This radio applies the CD filter.
            If rad_InapplicabilityNarrowDown2.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadInapplicabilityNarrowDown2Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 表示用選択③;Lead
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadInapplicabilityNarrowDown3Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_InapplicabilityNarrowDown3.CheckedChanged
        Loggers.Out.Info("subRadInapplicabilityNarrowDown3Change(Object,EventArgs) start")
        Try
            ' Same trigger as the other substance radios; sublistDataShow applies the PB filter
            ' when this radio is checked.
            If rad_InapplicabilityNarrowDown3.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadInapplicabilityNarrowDown3Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 表示用選択④;Chromium(Ⅵ)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadInapplicabilityNarrowDown4Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_InapplicabilityNarrowDown4.CheckedChanged
        Loggers.Out.Info("subRadInapplicabilityNarrowDown4Change(Object,EventArgs) start")
        Try
            ' Same trigger as the other substance radios; sublistDataShow applies the CR filter
            ' when this radio is checked.
            If rad_InapplicabilityNarrowDown4.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadInapplicabilityNarrowDown4Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 期間(１)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadTerm1Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_Term1.CheckedChanged
        Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) start")
        Try
            ' Switching to the in-force term rebuilds the list from dtbParaIn. The checked
            ' substance radio and the search text are kept.
            If rad_Term1.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadTerm1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 期間(２)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subRadTerm2Change(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad_Term2.CheckedChanged
        Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) start")
        Try
            ' Switching to the other term rebuilds the list from dtbParaOut. Unless the enable
            ' flag was passed, choosing a row from it asks for confirmation in the select handler.
            If rad_Term2.Checked = True Then
                sublistDataShow(Me)
            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subRadTerm2Change(Object,EventArgs) end")
        End Try
    End Sub


    ''' <summary>
    ''' 選択した場合
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subListView1SelectIndexChange(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Loggers.Out.Info("subListView1SelectIndexChange(Object,EventArgs) start")
        Dim strUseNameDrtn As String = String.Empty
        Try
            ' The event also fires when an item is deselected and nothing is selected yet. In that
            ' case the detail pane keeps its previous values.
            If ListView1.SelectedItems.Count > 0 Then
                Dim i As Integer
                ' The Tag of the selected item holds its row index in dtbPara.
                i = CInt(ListView1.SelectedItems.Item(0).Tag)
                '選択された場合、記号
                If IsDBNull(dtbPara.Rows(i)(C_DISPLAY_STRING)) OrElse String.Empty.Equals(dtbPara.Rows(i)(C_DISPLAY_STRING)) Then
                    txt_S_Sig.Text = String.Empty
                Else
                    txt_S_Sig.Text = dtbPara.Rows(i)(C_DISPLAY_STRING)
                End If
                '期限
                If IsDBNull(dtbPara.Rows(i)(C_TERM_DATE)) OrElse String.Empty.Equals(dtbPara.Rows(i)(C_TERM_DATE)) Then
                    txt_S_Term.Text = String.Empty
                Else
                    txt_S_Term.Text = dtbPara.Rows(i)(C_TERM_DATE)
                End If
                '原文
                If IsDBNull(dtbPara.Rows(i)(C_USE_NAME_E)) OrElse _
                    String.Empty.Equals(dtbPara.Rows(i)(C_USE_NAME_E)) Then
                    txt_S_Text.Text = String.Empty
                Else
                    txt_S_Text.Text = dtbPara.Rows(i)(C_USE_NAME_E)
                End If

                '参考訳
                If "Chinese".Equals(P_strLanName) Then
                    strUseNameDrtn = C_USE_NAME_C
                ElseIf "Japanese".Equals(P_strLanName) Then
                    strUseNameDrtn = C_USE_NAME_J
                Else
                    'English
                End If
                If Not String.IsNullOrEmpty(strUseNameDrtn) Then
                    If IsDBNull(dtbPara.Rows(i)(strUseNameDrtn)) OrElse _
                        String.Empty.Equals(dtbPara.Rows(i)(strUseNameDrtn)) Then
                        txt_S_ReferenceTranslation.Text = String.Empty
                    Else
                        txt_S_ReferenceTranslation.Text = dtbPara.Rows(i)(strUseNameDrtn)
                    End If
                End If

                If IsDBNull(dtbPara.Rows(i)(C_EC_NO)) OrElse _
                    String.Empty.Equals(dtbPara.Rows(i)(C_EC_NO)) Then
                    txt_S_EcNo.Text = String.Empty
                Else
                    txt_S_EcNo.Text = dtbPara.Rows(i)(C_EC_NO)
                End If

                ' Each check box is ticked only when the flag's text is exactly "1". DBNull, "0"
                ' or any other value leaves it unticked.
                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_HG)) Then
                    If dtbPara.Rows(i)(C_FLAG_HG).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Substance1.Checked = True
                    Else
                        chk_S_Substance1.Checked = False
                    End If
                Else
                    chk_S_Substance1.Checked = False
                End If

                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_CD)) Then
                    If dtbPara.Rows(i)(C_FLAG_CD).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Substance2.Checked = True
                    Else
                        chk_S_Substance2.Checked = False
                    End If
                Else
                    chk_S_Substance2.Checked = False
                End If

                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_PB)) Then
                    If dtbPara.Rows(i)(C_FLAG_PB).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Substance3.Checked = True
                    Else
                        chk_S_Substance3.Checked = False
                    End If
                Else
                    chk_S_Substance3.Checked = False
                End If

                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_CR)) Then
                    If dtbPara.Rows(i)(C_FLAG_CR).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Substance4.Checked = True
                    Else
                        chk_S_Substance4.Checked = False
                    End If
                Else
                    chk_S_Substance4.Checked = False
                End If

                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_VEHICLE)) Then
                    If dtbPara.Rows(i)(C_FLAG_VEHICLE).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Vehicle.Checked = True
                    Else
                        chk_S_Vehicle.Checked = False
                    End If
                Else
                    chk_S_Vehicle.Checked = False
                End If

                If Not IsDBNull(dtbPara.Rows(i)(C_FLAG_PARTS)) Then
                    If dtbPara.Rows(i)(C_FLAG_PARTS).ToString.Equals(C_DATA_ONE) Then
                        chk_S_Parts.Checked = True
                    Else
                        chk_S_Parts.Checked = False
                    End If
                Else
                    chk_S_Parts.Checked = False
                End If

            Else
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subListView1SelectIndexChange(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''【ボタン】解除   クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub subBtnReleaseClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Release.Click
        Loggers.Out.Info("subBtnReleaseClick(Object,EventArgs) start")
        Try
            ' Detaches the substance-radio and term handlers so that clearing four radios does not
            ' rebuild the list four times. The single explicit call below rebuilds the list once.
            RemoveHandler rad_InapplicabilityNarrowDown1.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown1Change
            RemoveHandler rad_InapplicabilityNarrowDown2.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown2Change
            RemoveHandler rad_InapplicabilityNarrowDown3.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown3Change
            RemoveHandler rad_InapplicabilityNarrowDown4.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown4Change
            RemoveHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            RemoveHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change
            rad_InapplicabilityNarrowDown1.Checked = False
            rad_InapplicabilityNarrowDown2.Checked = False
            rad_InapplicabilityNarrowDown3.Checked = False
            rad_InapplicabilityNarrowDown4.Checked = False
            ' With every substance radio cleared, sublistDataShow applies only the term table and
            ' the search text.
            sublistDataShow(Me)
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subBtnReleaseClick(Object,EventArgs) end")
            ' Reattached in Finally so that a failed rebuild does not leave the radios without
            ' handlers.
            AddHandler rad_InapplicabilityNarrowDown1.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown1Change
            AddHandler rad_InapplicabilityNarrowDown2.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown2Change
            AddHandler rad_InapplicabilityNarrowDown3.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown3Change
            AddHandler rad_InapplicabilityNarrowDown4.CheckedChanged, AddressOf subRadInapplicabilityNarrowDown4Change
            AddHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            AddHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change
        End Try
    End Sub

    ''' <summary>
    '''【ボタン】文字検索   クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' </remarks>
    Private Sub subBtnRefersKeyClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RefersKey.Click
        Loggers.Out.Info("subBtnRefersKeyClick(Object,EventArgs) start")
        Try
            ' Rebuilds the list with the current search text. An empty search box lists the
            ' narrowed term table unchanged.
            sublistDataShow(Me)
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subBtnRefersKeyClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnSelectionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Selection.Click
        Loggers.Out.Info("subBtnSelectionClick(Object,EventArgs) start")

        Try
            Dim intSelectCount As Integer = 0
            ' In the no-exemption mode the list is not used. The owner receives code 0001's
            ' display string, no row, and 0 and 1 in the last two arguments, and the dialog
            ' closes. AE00061 appears when that code was not found at load.
            If rad_SelectionCondition2.Checked = True Then
                If String.IsNullOrEmpty(strNoExemption) Then
                    P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                Else
                    CType(Me.Owner, A_IngredientInfo).subSetELVInapplicabilityFromIAH(strNoExemption, Nothing, 0, 1)
                    Me.Close()
                End If
            ElseIf rad_SelectionCondition3.Checked = True Then
                ' The below-threshold mode sends code 0002's display string with 0 and 2 in the
                ' last two arguments, under the same rule for a missing code.
                If String.IsNullOrEmpty(strBelowThreshold) Then
                    P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                Else
                    CType(Me.Owner, A_IngredientInfo).subSetELVInapplicabilityFromIAH(strBelowThreshold, Nothing, 0, 2)
                    Me.Close()
                End If
            Else
                '１、選択される行数チェック
                subSelectRowTF(intSelectCount)
                If (dtbPara.Rows.Count = 0) OrElse _
                    (intSelectCount = 0) Then            '選択な場合
                    P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                End If
                '選択される行数を取得する
                Dim i As Integer
                ' Row i of dtbPara is the row recorded in the Tag of the selected list item when
                ' the list was built, so skipped 0001 or 0002 rows do not shift it.
                i = CInt(ListView1.SelectedItems.Item(0).Tag)
                ' Tags are always assigned from loop indices starting at zero, so this branch is
                ' only a guard.
                If i < 0 Then
                    P_FuncMsgDisp("AE00061", 0, "")
                    Exit Sub
                Else
                    ' Choosing a row from the other-term table asks for confirmation with AW10049
                    ' unless the enable flag was passed. A result of 2 cancels and keeps the
                    ' dialog open.
                    If (blnEnable = False) AndAlso _
                     rad_Term2.Checked = True Then
                        Dim strMsgID As String = "AW10049"
                        Dim intResult = P_FuncMsgDisp(strMsgID, 1, "")
                        If intResult = 2 Then '「いいえ」を選択した場合
                            Exit Sub
                        End If
                    End If

                    ' The chosen row is sent with 1 for the in-force term or 2 for the other term.
                    ' The last argument is 0, unlike the two fixed modes.
                    If rad_Term1.Checked = True Then
                        CType(Me.Owner, A_IngredientInfo).subSetELVInapplicabilityFromIAH(String.Empty, dtbPara.Item(i), 1, 0)
                    Else
                        CType(Me.Owner, A_IngredientInfo).subSetELVInapplicabilityFromIAH(String.Empty, dtbPara.Item(i), 2, 0)
                    End If
                    Me.Close()
                End If
            End If
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subBtnSelectionClick(Object,EventArgs) end")
        End Try
    End Sub
    ''' <summary>
    ''' クリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Clear.Click
        Loggers.Out.Info("subBtnClearClick(Object,EventArgs) start")
        Try
            ' Close is requested first; the remaining statements of this handler still run in the
            ' same call afterwards.
            Close()
            Dim itmRow As CommonDataSet.ApplicationListDataTableRow
            ' The new row has dtbPara's schema but is never added to the table. Only its display
            ' string is set, to empty, before it is sent to the owner with 0 and 0 as the cleared
            ' choice.
            itmRow = dtbPara.NewApplicationListDataTableRow
            itmRow.表示記号 = String.Empty
            CType(Me.Owner, A_IngredientInfo).subSetELVInapplicabilityFromIAH(String.Empty, itmRow, 0, 0)
            ListView1.Clear()
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out.Info("subBtnClearClick(Object,EventArgs) end")
        End Try
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal pstrVer As String, ByVal pstrSelectCode As String, ByVal pintDateTerm As Integer, ByVal pintSearchCodition As Integer, ByVal pStrCategory As String, ByVal pBlnEnable As Boolean)
        Loggers.Out.Info("New(String,string,Integer,integer,string,Boolean) start")
        Try
            ' この呼び出しはデザイナーで必要です。
            InitializeComponent()

            ' InitializeComponent() 呼び出しの後で初期化を追加します。
            'Valueを解析
            strVer = pstrVer
            strSelectCode = pstrSelectCode
            intDateTerm = pintDateTerm
            intSearchCondition = pintSearchCodition
            mstrFilterList = New ArrayList
            ' pStrCategory must not be Nothing, since Split is called on it directly. An entry is
            ' kept only when it matches HG, CD, PB or CR ignoring case, and keeps its original
            ' case. For example, "hg,,XX,Pb" gives the list hg, Pb.
            For Each strNum As String In pStrCategory.Split(","c)
                If Not String.IsNullOrEmpty(strNum) Then
                    If String.Compare(strNum, C_FLAG_HG, True) = 0 OrElse _
                       String.Compare(strNum, C_FLAG_CD, True) = 0 OrElse _
                       String.Compare(strNum, C_FLAG_PB, True) = 0 OrElse _
                       String.Compare(strNum, C_FLAG_CR, True) = 0 Then
                        mstrFilterList.Add(strNum)
                    Else
                        Continue For
                    End If
                Else
                    Continue For
                End If
            Next
            blnEnable = pBlnEnable
            ' Key holds the display string and Display holds the name from LANGUAGEFLAG. They
            ' match the item text and the single subitem added whenever rows are listed.
            ListView1.Columns.Add("Key")
            ListView1.Columns.Add("Display")
            ListView1.Columns(0).Width = 80
            ListView1.Columns(1).Width = 460

        Catch ex As Exception
            ' Rethrown to the code creating the form, so a failed setup stops construction.
            Throw ex
        Finally
            Loggers.Out.Info("New(String,string,Integer,integer,string,Boolean) end")
        End Try
    End Sub
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        Loggers.Out.Info("subSetLanguage() start")
        Try
            ' A new language manager is created and stored on each call because subSetOthersLan
            ' reads it for the title. Translation runs before the font is applied.
            comLanguage = New CommonLanguageManager
            comLanguage.subTranslateForm(Me)
            subSetOthersLan()
            P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetLanguage() end")
        End Try

    End Sub
    ''' <summary>
    ''' その他言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        Loggers.Out.Info("subSetOthersLan() start")
        Try
            Dim strTitle As String
            ' The window title comes from the lbl_Title1 translation entry for this form's name.
            strTitle = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", String.Empty)
            Me.Text = strTitle
            '参考訳テキストボックス
            If P_strLanName.Equals("Japanese") OrElse _
                P_strLanName.Equals("Chinese") Then
                Me.txt_S_ReferenceTranslation.Visible = True
                txt_S_ReferenceTran.Visible = True
            Else
                Me.txt_S_ReferenceTranslation.Visible = False
                txt_S_ReferenceTran.Visible = False
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub
    ''' <summary>
    ''' 該当の用途部品情報を取得する
    ''' </summary>
    ''' <returns>該当の用途部品情報</returns>
    ''' <remarks></remarks>
    Private Function funcdtbGetApplication() As ApplicationListDataTableDataTable
        Loggers.Out.Info("funcdtbGetApplication() start")
        Dim strSQL As String = String.Empty
        Dim strWhere As String = String.Empty
        Try
            ' Opens the database file built from the shared data path and file name for this one
            ' query.
            sqlite = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            sqlite.subOpenDB()

            Dim sqlDataReader As SQLiteDataReader = Nothing
            Dim dtb As DataTable = New DataTable()

            'where条件を作る
            For i As Integer = 0 To mstrFilterList.Count - 1
                If strWhere.Length > 0 Then
                    strWhere &= " OR "
                End If
                ' Codes are upper-cased to form the database column name. Only the four substance
                ' codes reach this point, because the constructor discards everything else.
                strWhere &= "FLAG_" & CStr(mstrFilterList.Item(i)).ToUpper & "='1'"
                If strWhere.Length > 0 AndAlso i = mstrFilterList.Count - 1 Then
                    strWhere = " AND (" & strWhere & ")"
                End If
            Next
            strSQL = C_MSTGET_SQL + strWhere + C_MSTGET_SQL_ORDER
            ' Fills dtb with the query result; no parameters are passed, since the whole condition
            ' is already in the text.
            sqlite.subExecuteDataTable(strSQL, Nothing, dtb)
            sqlite.subCloseDB()

            '取得したデータをデータテーブルに格納
            dtbResult.Merge(dtb, True, MissingSchemaAction.Ignore)

            Return dtbResult
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("funcdtbGetApplication() end")
        End Try
    End Function

    ''' <summary>
    ''' 言語コードを追加する。
    ''' </summary>
    ''' <param name="dtbParaMp">該当の用途記号情報</param>
    ''' <returns> 該当の用途記号情報</returns>
    ''' <remarks></remarks>
    Private Function funcdtbChange(ByVal dtbParaMp As CommonDataSet.ApplicationListDataTableDataTable) As CommonDataSet.ApplicationListDataTableDataTable
        Loggers.Out.Info("funcdtbChange(ApplicationListDataTableDataTable) start")
        Try
            If dtbParaMp.Rows.Count > 0 Then
                ' Fills LANGUAGEFLAG in place with the Chinese, Japanese or English use name for
                ' the current UI language. For any other language the column is left as it was, so
                ' the list's name column and the text search find no name.
                For i As Integer = 0 To dtbParaMp.Rows.Count - 1 Step 1
                    If "Chinese".Equals(P_strLanName) Then
                        dtbParaMp.Rows(i)(C_LANGUAGEFLAG) = dtbParaMp.Rows(i)(C_USE_NAME_C)
                    ElseIf "Japanese".Equals(P_strLanName) Then
                        dtbParaMp.Rows(i)(C_LANGUAGEFLAG) = dtbParaMp.Rows(i)(C_USE_NAME_J)
                    ElseIf "English".Equals(P_strLanName) Then
                        dtbParaMp.Rows(i)(C_LANGUAGEFLAG) = dtbParaMp.Rows(i)(C_USE_NAME_E)
                    Else
                        'OTHER
                    End If
                Next
            End If
            ' Returns the same table instance it was given.
            Return dtbParaMp
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("funcdtbChange(ApplicationListDataTableDataTable) end")
        End Try
    End Function

    ''' <summary>
    ''' リストに表示するデータを作る
    ''' </summary>
    ''' <param name="A_ElvInapplicability">A_ElvInapplicabilityの情報</param>
    ''' <remarks></remarks>
    Private Sub sublistDataShow(ByVal A_ElvInapplicability As A_ElvInapplicability)
        Loggers.Out.Info("sublistDataShow(A_ElvInapplicability) start")
        Try
            Dim rows() As DataRow

            ' The list's selection handler is detached while items are cleared and re-added, and
            ' restored in Finally. The detail pane is refreshed instead by one direct call at the
            ' end.
            RemoveHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
            '新しいデータテーブルの情報を追加する
            dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
            ListView1.Items.Clear()
            ' For the in-force term, the rebuild starts from a full copy of dtbParaIn. A checked
            ' substance radio then replaces that copy with its matching rows, taken from dtbParaIn
            ' itself. If several radios were checked, the last block in this order would win.
            If rad_Term1.Checked = True Then
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
                If rad_InapplicabilityNarrowDown1.Checked = True Then
                    rows = dtbParaIn.Select(C_SQL1, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown2.Checked = True Then
                    rows = dtbParaIn.Select(C_SQL2, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown3.Checked = True Then
                    rows = dtbParaIn.Select(C_SQL3, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown4.Checked = True Then
                    rows = dtbParaIn.Select(C_SQL4, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                ' The search runs on the already narrowed dtbPara, matching LANGUAGEFLAG with
                ' LIKE. Matching is case-sensitive for the Japanese UI and case-insensitive for
                ' other languages.
                If Not String.Empty.Equals(txt_SearchKey.Text) Then
                    If "Japanese".Equals(P_strLanName) Then
                        dtbPara.CaseSensitive = True
                    Else
                        dtbPara.CaseSensitive = False
                    End If
                    Dim strTxt As String = txt_SearchKey.Text
                    ' Escapes the text for the DataTable expression. A single quote is doubled so
                    ' it stays inside the literal, and each [ or ] is wrapped in brackets so it
                    ' matches literally.
                    strTxt = strTxt.Replace("'", "''")
                    strTxt = Regex.Replace(strTxt, "[\[\]]", "[$0]")
                    ' A lone % or * becomes the pattern %[%]% or %[*]%, which matches names
                    ' containing that character. Otherwise every % and * is bracketed: the input
                    ' a*b becomes %a[*]b%, which matches a literal asterisk rather than any text.
                    If "%".Equals(strTxt) OrElse "*".Equals(strTxt) Then
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%[" & strTxt & "]%'", C_DISPLAY_STRING)
                    ElseIf strTxt.IndexOf("%") >= 0 OrElse strTxt.IndexOf("*") >= 0 Then
                        strTxt = strTxt.Replace("%", "[%]")
                        strTxt = strTxt.Replace("*", "[*]")
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strTxt & "%'", C_DISPLAY_STRING)
                    Else
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strTxt & "%'", C_DISPLAY_STRING)
                    End If
                    ' Matching rows are copied into a fresh dtbPara so the list Tags index the
                    ' searched result.
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If
            End If

            ' For the other term, the same narrowing and search are applied to dtbParaOut. Each
            ' term block tests only its own radio, so if neither is checked dtbPara stays empty
            ' and the empty-list message follows.
            If rad_Term2.Checked = True Then
                dtbPara.Merge(dtbParaOut, True, MissingSchemaAction.Ignore)
                If rad_InapplicabilityNarrowDown1.Checked = True Then
                    rows = dtbParaOut.Select(C_SQL1, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown2.Checked = True Then
                    rows = dtbParaOut.Select(C_SQL2, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown3.Checked = True Then
                    rows = dtbParaOut.Select(C_SQL3, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If rad_InapplicabilityNarrowDown4.Checked = True Then
                    rows = dtbParaOut.Select(C_SQL4, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If

                If Not String.Empty.Equals(txt_SearchKey.Text) Then
                    If "Japanese".Equals(P_strLanName) Then
                        dtbPara.CaseSensitive = True
                    Else
                        dtbPara.CaseSensitive = False
                    End If
                    Dim strTxt As String = txt_SearchKey.Text
                    strTxt = strTxt.Replace("'", "''")
                    strTxt = Regex.Replace(strTxt, "[\[\]]", "[$0]")
                    If "%".Equals(strTxt) OrElse "*".Equals(strTxt) Then
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%[" & strTxt & "]%'", C_DISPLAY_STRING)
                    ElseIf strTxt.IndexOf("%") >= 0 OrElse strTxt.IndexOf("*") >= 0 Then
                        strTxt = strTxt.Replace("%", "[%]")
                        strTxt = strTxt.Replace("*", "[*]")
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strTxt & "%'", C_DISPLAY_STRING)
                    Else
                        rows = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strTxt & "%'", C_DISPLAY_STRING)
                    End If
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To rows.Count - 1
                        dtbPara.Rows.Add(rows(i).ItemArray)
                    Next
                End If
            End If

            ' Items are listed by the same rules as at load. Tags are row indices into dtbPara,
            ' assigned before rows with codes 0001 and 0002 are skipped.
            For j As Integer = 0 To dtbPara.Rows.Count - 1 Step 1
                Dim lst As New ListViewItem
                lst.Tag = j
                If C_NOEXEMPTION_CD.Equals(dtbPara.Rows(j)(C_USE_ID)) Then
                    Continue For
                ElseIf C_BELOWTHRESHOLD_CD.Equals(dtbPara.Rows(j)(C_USE_ID)) Then
                    Continue For
                End If
                If IsDBNull(dtbPara.Rows(j)(C_DISPLAY_STRING)) OrElse dtbPara.Rows(j)(C_DISPLAY_STRING).Equals(String.Empty) Then
                    lst.Text = String.Empty
                Else
                    lst.Text = dtbPara.Rows(j)(C_DISPLAY_STRING)
                End If
                If IsDBNull(dtbPara.Rows(j)(C_LANGUAGEFLAG)) OrElse dtbPara.Rows(j)(C_LANGUAGEFLAG).Equals(String.Empty) Then
                    lst.SubItems.Add(String.Empty)
                Else
                    lst.SubItems.Add(dtbPara.Rows(j)(C_LANGUAGEFLAG))
                End If
                ListView1.Items.Add(lst)
            Next

            ' After a rebuild, the first item is selected and its details are shown by a direct
            ' call. An empty result, including one made up only of special-code rows, clears the
            ' detail pane and reports AE00064.
            If ListView1.Items.Count <> 0 Then
                ListView1.Items(0).Selected = True
                ListView1.Focus()
                subListView1SelectIndexChange(Nothing, Nothing)
            Else
                subClearSelectedItem()
                P_FuncMsgDisp("AE00064", 0, "")
            End If

        Catch ex As Exception
            ' Rethrown so the calling event handler logs the error and shows AE00198.
            Throw ex
        Finally
            Loggers.Out.Info("sublistDataShow(A_ElvInapplicability) end")
            AddHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
        End Try
    End Sub

    ''' <summary>
    ''' 選択した行数をチェック
    ''' </summary>
    ''' <param name="intSnum">選択した行数</param>
    ''' <remarks></remarks>
    Private Sub subSelectRowTF(ByRef intSnum As Integer)
        Loggers.Out.Info("subSelectRowTF(Integer) start")
        Try
            ' Stops at the first selected item, so intSnum ends as 0 or 1, which is all the select
            ' handler checks.
            intSnum = 0
            For i As Integer = 0 To ListView1.Items.Count - 1
                If ListView1.Items(i).Selected Then
                    intSnum += 1
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSelectRowTF(Integer) end")
            ' Detaching and reattaching leaves the list's selection handler attached once,
            ' provided it was attached once on entry.
            RemoveHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
            AddHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
        End Try
    End Sub

    ''' <summary>
    ''' Filterより、Checkboxが使用可能かを設定
    ''' </summary>
    ''' <param name="strList">Filterリスト</param>
    ''' <remarks></remarks>
    Private Sub subSetSubstanceEnabled(ByVal strList As ArrayList)
        Loggers.Out.Info("subSetSubstanceEnabled(ArrayList) start")
        Try
            ' All four substance radios start disabled. An empty filter enables them all;
            ' otherwise only the radios for substances in the filter are enabled. With the filter
            ' CD, only the second radio can be used.
            rad_InapplicabilityNarrowDown1.Enabled = False
            rad_InapplicabilityNarrowDown2.Enabled = False
            rad_InapplicabilityNarrowDown3.Enabled = False
            rad_InapplicabilityNarrowDown4.Enabled = False

            If strList.Count = 0 Then
                rad_InapplicabilityNarrowDown1.Enabled = True
                rad_InapplicabilityNarrowDown2.Enabled = True
                rad_InapplicabilityNarrowDown3.Enabled = True
                rad_InapplicabilityNarrowDown4.Enabled = True
            End If

            'チェックボックス使用可能な設定
            For i As Integer = 0 To strList.Count - 1
                If String.Compare(CStr(strList.Item(i)), C_FLAG_HG, True) = 0 Then
                    rad_InapplicabilityNarrowDown1.Enabled = True
                End If
                If String.Compare(CStr(strList.Item(i)), C_FLAG_CD, True) = 0 Then
                    rad_InapplicabilityNarrowDown2.Enabled = True
                End If
                If String.Compare(CStr(strList.Item(i)), C_FLAG_PB, True) = 0 Then
                    rad_InapplicabilityNarrowDown3.Enabled = True
                End If
                If String.Compare(CStr(strList.Item(i)), C_FLAG_CR, True) = 0 Then
                    rad_InapplicabilityNarrowDown4.Enabled = True
                End If
            Next

        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subSetSubstanceEnabled(ArrayList) end")
        End Try
    End Sub

    ''' <summary>
    ''' 選択したアイテムの情報を削除
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subClearSelectedItem()
        Loggers.Out.Info("subClearSelectedItem() start")
        Try
            ' Resets every detail field the selection handler fills. Used when a rebuild leaves no
            ' item to select.
            txt_S_Sig.Text = String.Empty
            txt_S_Term.Text = String.Empty
            txt_S_Text.Text = String.Empty
            txt_S_ReferenceTranslation.Text = String.Empty
            txt_S_EcNo.Text = String.Empty

            chk_S_Substance1.Checked = False
            chk_S_Substance2.Checked = False
            chk_S_Substance3.Checked = False
            chk_S_Substance4.Checked = False
            chk_S_Vehicle.Checked = False
            chk_S_Parts.Checked = False
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out.Info("subClearSelectedItem() end")
        End Try
    End Sub
End Class
