'----------------------------------------------------------------------
' システム名 ：[PG]選択物質設定
' サブシステム名 ：[PG]選択物質設定
' プログラム名 ：[PG]選択物質設定画面
'----------------------------------------------------------------------
Option Strict On

Imports Common
Imports Common.CommonConst
Imports Common.SqlAccess
Imports Common.CommonDataSet
Imports System
Imports System.Data.SqlClient

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports log4net
Imports log4net.Repository
Imports GrapeCity.Win.PluginInputMan

Partial Public Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

#Region "メソッド"

#Region "[privateメソッド]"
#Region "[Listview物質リスト表示]"
    ''' <summary>
    ''' Listview物質リスト表示
    ''' </summary>
    ''' <param name="A_RoHsInapplicability">A_RoHsInapplicability</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2013.12.24 新規作成
    ''' </history>
    Private Sub sublistDataShow(ByVal A_RoHsInapplicability As A_RoHsInapplicability)
        ' Rebuilds ListView1 from dtbParaIn when rad_Term1 is checked, or from dtbParaOut when
        ' rad_Term2 is checked. The rows are narrowed by the checked substance option, then the
        ' checked category option, then the search text, with each step sorted by
        ' C_DISPLAY_STRING. The result is kept in dtbPara and copied to dtbMaePara. If neither
        ' term option is checked, dtbPara stays empty, so the list is cleared, the detail fields
        ' are reset and message AE00064 is shown.
        CommonLog.Out.Info("sublistDataShow(A_RoHsInapplicability) start")
        Try
            Dim drNarrowDown As DataRow()
            Dim drCategory As DataRow()

            '判定露開始
            RemoveHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
            '物質検索押下の場合、一覧のフィルタ処理を行う
            dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
            Dim dtbParaBKWithData As CommonDataSet.ApplicationListDataTableDataTable
            dtbParaBKWithData = New CommonDataSet.ApplicationListDataTableDataTable
            ' The index of the row selected before the rebuild is saved here, before ListView1 is
            ' cleared, so that subMaeKatuSet can later tell whether anything had been selected; -1
            ' means nothing was.
            intSelectRNum = -1
            If ListView1.SelectedItems.Count > 0 Then
                intSelectRNum = ListView1.SelectedItems.Item(0).Index
            End If
            '判定2013-01-14
            If rad_Term1.Checked = True Then
                ' The source table is merged into a fresh empty table, so the filters below never
                ' change dtbParaIn itself. With MissingSchemaAction.Ignore, source columns absent
                ' from ApplicationListDataTable are dropped rather than added.
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
                '判定2013-01-14
                If rad_NarrowDownB2.Checked = True Then
                    ' Select returns rows still owned by dtbPara, and a DataRow cannot be added to
                    ' a second table, so each match is copied by value through ItemArray into a
                    ' new table. The copy keeps the C_DISPLAY_STRING order of the Select, and
                    ' every later filter repeats this pattern.
                    drNarrowDown = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                ' Each substance option is tested on its own and reads Checked rather than
                ' Enabled, so a checked option still filters even after subSetSubstanceEnabled has
                ' disabled it. If several were checked, their conditions would run one after
                ' another, keeping only rows that pass all of them.
                If rad_NarrowDownB3.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB4.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB5.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB6.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL5, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB7.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL6, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB8.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL7, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB9.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL8, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB10.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL9, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB11.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL10, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If

                ' Category narrowing runs after the substance filter: A1 keeps rows whose category
                ' is exactly 'All', and A2 keeps those whose category is '8-9'. With neither
                ' checked, every category passes.
                If rad_NarrowDownA1.Checked = True Then
                    '判定2013-01-14
                    drCategory = dtbPara.Select("category='All'", C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drCategory.Count - 1
                        dtbPara.Rows.Add(drCategory(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownA2.Checked = True Then
                    '判定2013-01-14
                    drCategory = dtbPara.Select("category='8-9'", C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drCategory.Count - 1
                        dtbPara.Rows.Add(drCategory(i).ItemArray)
                    Next
                End If
                ' The search runs only for non-empty text. CaseSensitive governs how this table's
                ' Select compares strings, so the match is case-sensitive when
                ' CommonUtils.P_strLanName is "Japanese" and case-insensitive otherwise. The
                ' setting is lost when dtbPara is replaced after the search.
                If String.Empty.Equals(txt_SearchKey.Text) = False Then
                    If "Japanese".Equals(CommonUtils.P_strLanName) Then
                        dtbPara.CaseSensitive = True
                    Else
                        dtbPara.CaseSensitive = False
                    End If
                    Dim drSearch As DataRow()
                    Dim strSearchKey As String = txt_SearchKey.Text
                    ' Doubling single quotes keeps the key inside the quoted literal of the filter
                    ' expression; for example, O'Neil becomes O''Neil.
                    strSearchKey = strSearchKey.Replace("'", "''")
                    ' Each [ and ] in the key is bracketed so that it matches literally.
                    strSearchKey = System.Text.RegularExpressions.Regex.Replace(strSearchKey, "[\[\]]", "[$0]")
                    ' In a DataTable LIKE pattern, % and * are wildcards, so a key made only of
                    ' one of them is wrapped in brackets to match that character literally. A key
                    ' of % gives LIKE '%[%]%', which keeps only rows whose LANGUAGEFLAG contains a
                    ' percent sign.
                    If "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%[" & strSearchKey & "]%'", C_DISPLAY_STRING)
                    ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                        ' When wildcard characters appear among other text, each one is bracketed.
                        ' For example, 50% becomes 50[%], and the filter LIKE '%50[%]%' matches
                        ' any LANGUAGEFLAG containing 50%.
                        strSearchKey = strSearchKey.Replace("%", "[%]")
                        strSearchKey = strSearchKey.Replace("*", "[*]")
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strSearchKey & "%'", C_DISPLAY_STRING)
                    Else
                        ' Keys without wildcard characters are used as they stand, giving a plain
                        ' contains-match on LANGUAGEFLAG.
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strSearchKey & "%'", C_DISPLAY_STRING)
                    End If
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For no As Integer = 0 To drSearch.Count - 1
                        dtbPara.Rows.Add(drSearch(no).ItemArray)
                    Next
                End If
            End If
            ' This branch applies the same substance, category and search steps to dtbParaOut.
            ' Because it merges into the same dtbPara, if both term options were checked,
            ' dtbParaOut would be merged into whatever the rad_Term1 branch left and the filters
            ' would run again.
            If rad_Term2.Checked = True Then
                dtbPara.Merge(dtbParaOut, True, MissingSchemaAction.Ignore)
                '判定2013-01-14
                If rad_NarrowDownB2.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB3.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB4.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB5.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB6.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL5, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB7.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL6, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB8.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL7, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB9.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL8, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB10.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL9, C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1
                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownB11.Checked = True Then
                    drNarrowDown = dtbPara.Select(C_SQL10, C_DISPLAY_STRING)

                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drNarrowDown.Count - 1

                        dtbPara.Rows.Add(drNarrowDown(i).ItemArray)
                    Next
                End If

                If rad_NarrowDownA1.Checked = True Then
                    '判定2013-01-14
                    drCategory = dtbPara.Select("category='All'", C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drCategory.Count - 1
                        dtbPara.Rows.Add(drCategory(i).ItemArray)
                    Next
                End If
                If rad_NarrowDownA2.Checked = True Then
                    '判定2013-01-14
                    drCategory = dtbPara.Select("category='8-9'", C_DISPLAY_STRING)
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i As Integer = 0 To drCategory.Count - 1
                        dtbPara.Rows.Add(drCategory(i).ItemArray)
                    Next
                End If
                If String.Empty.Equals(txt_SearchKey.Text) = False Then
                    If "Japanese".Equals(CommonUtils.P_strLanName) Then
                        dtbPara.CaseSensitive = True
                    Else
                        dtbPara.CaseSensitive = False
                    End If
                    Dim drSearch As DataRow()
                    Dim strSearchKey As String = txt_SearchKey.Text
                    strSearchKey = strSearchKey.Replace("'", "''")
                    ' Brackets are escaped before the wildcard handling below, so the brackets
                    ' added around % and * are not escaped a second time; in the other order, [%]
                    ' would turn into [[]%[]] and no longer match a percent sign.
                    strSearchKey = System.Text.RegularExpressions.Regex.Replace(strSearchKey, "[\[\]]", "[$0]")
                    If "%".Equals(strSearchKey) OrElse "*".Equals(strSearchKey) Then
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%[" & strSearchKey & "]%'", C_DISPLAY_STRING)
                    ElseIf strSearchKey.IndexOf("%") >= 0 OrElse strSearchKey.IndexOf("*") >= 0 Then
                        strSearchKey = strSearchKey.Replace("%", "[%]")
                        strSearchKey = strSearchKey.Replace("*", "[*]")
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strSearchKey & "%'", C_DISPLAY_STRING)
                    Else
                        drSearch = dtbPara.Select("LANGUAGEFLAG LIKE '%" & strSearchKey & "%'", C_DISPLAY_STRING)
                    End If
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For i2 As Integer = 0 To drSearch.Count - 1
                        dtbPara.Rows.Add(drSearch(i2).ItemArray)
                    Next
                End If
            End If
            'ListView物質リスト表示
            ListView1.Items.Clear()
            ' dtbMaePara keeps a copy of the filtered table, including the rows skipped from the
            ' list below. As a result, ListView1 item indexes and dtbPara row indexes differ
            ' whenever a skipped row comes before a shown one.
            dtbMaePara = New CommonDataSet.ApplicationListDataTableDataTable
            dtbMaePara.Merge(dtbPara, True, MissingSchemaAction.Ignore)

            Dim lvi As ListViewItem

            ' Each remaining row becomes one item, except rows whose C_USE_ID equals
            ' C_NOEXEMPTION_CD or C_BELOWTHRESHOLD_CD; the ListViewItem made for those rows is
            ' simply discarded.
            For i As Integer = 0 To dtbPara.Rows.Count - 1

                lvi = New ListViewItem

                '除外用物質（No Exemption）
                If C_NOEXEMPTION_CD.Equals(dtbPara.Rows(i)(C_USE_ID)) Then
                    Continue For
                End If
                '閾値以下
                If C_BELOWTHRESHOLD_CD.Equals(dtbPara.Rows(i)(C_USE_ID)) Then
                    Continue For
                End If

                'Display String
                If IsDBNull(dtbPara.Rows(i)(C_DISPLAY_STRING)) OrElse dtbPara.Rows(i)(C_DISPLAY_STRING).Equals(String.Empty) Then
                    ' CStr would fail on DBNull, so a null or empty cell gives an empty first
                    ' column.
                    lvi.Text = String.Empty
                Else
                    lvi.Text = CStr(dtbPara.Rows(i)(C_DISPLAY_STRING))

                End If

                'LanguageFlag
                If IsDBNull(dtbPara.Rows(i)(C_LANGUAGEFLAG)) OrElse dtbPara.Rows(i)(C_LANGUAGEFLAG).Equals(String.Empty) Then
                    ' The LANGUAGEFLAG value, the column the search matches against, fills the
                    ' second column with the same null handling.
                    lvi.SubItems.Add(String.Empty)
                Else
                    lvi.SubItems.Add(CStr(dtbPara.Rows(i)(C_LANGUAGEFLAG)))

                End If

                ListView1.Items.Add(lvi)

            Next
            ' Selecting item 0 would normally raise SelectedIndexChanged, but the handler is
            ' detached while the list is rebuilt. It is therefore called once directly so the
            ' detail fields show the first row.
            If Not ListView1.Items.Count = 0 Then
                ListView1.Items(0).Selected = True
                ListView1.Focus()
                Call subListView1SelectIndexChange(Nothing, Nothing)
            Else
                ' With no rows left, the details from the earlier selection are cleared and
                ' message AE00064 is shown.
                subClearSelectedItem()
                Call CommonUtils.P_FuncMsgDisp("AE00064", 0, "")

            End If

        Catch ex As Exception
            ' The exception reaches the caller only after the Finally block has logged the end and
            ' re-attached the handler.
            Throw ex
        Finally
            ' The handler detached at the start is re-attached here, so it is restored whether the
            ' rebuild succeeds or throws. Without the earlier removal, clearing and refilling the
            ' list would fire it on every selection change.
            CommonLog.Out.Info("sublistDataShow(A_RoHsInapplicability) end")

            '判定露開始
            AddHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange

        End Try
    End Sub
#End Region

#Region "[subSelectRowTF]"
    ''' <summary>
    ''' 物質が選択されるかどうかが確認
    ''' </summary>
    ''' <param name="intSnum">int</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2013.12.24 新規作成
    ''' </history>
    Private Sub subSelectRowTF(ByRef intSnum As Integer)
        ' Reports through the ByRef intSnum whether any item of ListView1 is selected. It gives 0
        ' when none is and 1 as soon as the first selected item is found, since the loop exits
        ' there. For example, with three items of which the second and third are selected, intSnum
        ' ends as 1, not 2.
        CommonLog.Out.Info("subSelectRowTF(Integer) start")

        Try

            ' The value is reset first, so whatever the caller passed in never leaks into the
            ' result, including when the list is empty.
            intSnum = 0
            For i As Integer = 0 To ListView1.Items.Count - 1

                If ListView1.Items(i).Selected Then

                    intSnum = intSnum + 1
                    Exit Sub

                End If

            Next

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Out.Info("subSelectRowTF(Integer) end")
        End Try

    End Sub
#End Region

#Region "[placeselectitem]"
    ''' <summary>
    ''' 前回 選択物質設定
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2013.12.24
    ''' </history>
    Private Sub subMaeKatuSet(ByVal dtbMea As ApplicationListDataTableDataTable)

        ' Shows message AE00064 and, when intSelectRNum recorded a selection during the last
        ' sublistDataShow, moves focus to ListView1.
        CommonLog.Out.Info("subMaeKatuSet(ApplicationListDataTableDataTable) start")
        Try
            ' データ取得件数表示
            CommonUtils.P_FuncMsgDisp("AE00064", 0, "")
            'フォーカス設定
            If intSelectRNum >= 0 Then
                ' intSelectRNum is -1 when nothing was selected before the last rebuild, so in
                ' that case focus is left where it is.
                ListView1.Focus()
            End If

        Catch ex As Exception
            Throw ex

        Finally
            CommonLog.Out.Info("subMaeKatuSet(ApplicationListDataTableDataTable) end")
        End Try
    End Sub

#End Region

#Region "Judging the substances"
    ''' <summary>
    ''' Judging the substances
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2013.12.24
    ''' </history>
    Private Sub subSetSubstanceEnabled(ByVal strList As ArrayList)
        ' Enables only those of the narrowing options B2 to B11 whose substance flag appears in
        ' strList, comparing without regard to case. An empty list enables all ten.
        CommonLog.Out.Info("subSetSubstanceEnabled(ArrayList) start")
        Try
            ' All ten options are disabled first, so each call starts from the same state and
            ' options enabled by an earlier call do not stay enabled. Disabling an option does not
            ' uncheck it.
            rad_NarrowDownB2.Enabled = False
            rad_NarrowDownB3.Enabled = False
            rad_NarrowDownB4.Enabled = False
            rad_NarrowDownB5.Enabled = False
            rad_NarrowDownB6.Enabled = False
            rad_NarrowDownB7.Enabled = False
            rad_NarrowDownB8.Enabled = False
            rad_NarrowDownB9.Enabled = False
            rad_NarrowDownB10.Enabled = False
            rad_NarrowDownB11.Enabled = False

            ' An empty list means no restriction; in that case the loop below runs zero times.
            If strList.Count = 0 Then
                rad_NarrowDownB2.Enabled = True
                rad_NarrowDownB3.Enabled = True
                rad_NarrowDownB4.Enabled = True
                rad_NarrowDownB5.Enabled = True
                rad_NarrowDownB6.Enabled = True
                rad_NarrowDownB7.Enabled = True
                rad_NarrowDownB8.Enabled = True
                rad_NarrowDownB9.Enabled = True
                rad_NarrowDownB10.Enabled = True
                rad_NarrowDownB11.Enabled = True
            End If

            ' Each entry is compared against all ten flags, so entries matching no flag enable
            ' nothing, and a list of only unknown entries leaves every option disabled. Duplicates
            ' are harmless. For example, a list holding C_FLAG_CD in other letter case plus
            ' C_FLAG_DIBP enables only B3 and B11.
            For i As Integer = 0 To strList.Count - 1
                If String.Compare(CType(strList(i), String), C_FLAG_HG, True) = 0 Then
                    rad_NarrowDownB2.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_CD, True) = 0 Then
                    rad_NarrowDownB3.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_PB, True) = 0 Then
                    rad_NarrowDownB4.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_CR, True) = 0 Then
                    rad_NarrowDownB5.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_PBB, True) = 0 Then
                    rad_NarrowDownB6.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_PBDE, True) = 0 Then
                    rad_NarrowDownB7.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_DEHP, True) = 0 Then
                    rad_NarrowDownB8.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_BBP, True) = 0 Then
                    rad_NarrowDownB9.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_DBP, True) = 0 Then
                    rad_NarrowDownB10.Enabled = True
                End If
                If String.Compare(CType(strList(i), String), C_FLAG_DIBP, True) = 0 Then
                    rad_NarrowDownB11.Enabled = True
                End If
            Next

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Out.Info("subSetSubstanceEnabled(ArrayList) end")
        End Try
    End Sub


#End Region

#Region "[subClearSelectedItem]"
    ''' <summary>
    ''' 選択項目クリア
    ''' </summary>
    ''' <remarks></remarks>
    ''' <history>
    ''' 2013.12.24
    ''' </history>
    Private Sub subClearSelectedItem()

        ' Resets the six detail text boxes and the ten substance check boxes. sublistDataShow
        ' calls it when filtering leaves no rows, so details from an earlier selection are not
        ' left on screen.
        CommonLog.Out.Info("subClearSelectedItem() start")
        Try

            txt_S_Sign.Text = String.Empty
            txt_S_OpeningDay.Text = String.Empty
            txt_S_Term.Text = String.Empty
            txt_S_Text.Text = String.Empty
            txt_S_ReferenceTranslation.Text = String.Empty
            txt_S_EcNo.Text = String.Empty

            chk_S_Substance1.Checked = False
            chk_S_Substance2.Checked = False
            chk_S_Substance3.Checked = False
            chk_S_Substance4.Checked = False
            chk_S_Substance5.Checked = False
            chk_S_Substance6.Checked = False
            chk_S_Substance7.Checked = False
            chk_S_Substance8.Checked = False
            chk_S_Substance9.Checked = False
            chk_S_Substance10.Checked = False


        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Out.Info("subClearSelectedItem() end")
        End Try

    End Sub
#End Region
#End Region

#End Region

End Class
