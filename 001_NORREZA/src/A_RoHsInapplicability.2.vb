' Prepares this form when it loads, and shows or hides its search area when the
' selection-condition radio buttons change. On load it fetches the use records and splits them by
' whether they are valid today. It then keeps only the chosen term and category, may narrow them
' to one substance filter, and fills ListView1 from the result. The load reads fields set before
' it runs (intSearchCondition, intDateTerm, intAllTkl, strSelectCode, mstrFilterList) and writes
' the data tables and strings that the rest of the class uses. The load also detaches several
' CheckedChanged and SelectedIndexChanged handlers first and attaches them again in Finally, so
' setting the controls from code does not run those handlers partway through.
Imports Common

Partial Public Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

    ''' <summary>イベント[Form.Load]</summary>
    Private Sub subLoad(sender As Object, e As System.EventArgs) Handles MyBase.Load
        'ログ出力(START)
        CommonLog.Loggers.Out.Info("subLoad(Object,EventArgs) start")

        ' Finally always runs, even on the early Exit Sub below or on an error, so the handlers
        ' detached here are always attached again and the end log line is always written.
        Try
            'イベントを解除する
            RemoveHandler rad_NarrowDownB2.CheckedChanged, AddressOf subRadNarrowDownB2Change
            ' The handlers are detached because this method sets Checked on these radio buttons
            ' itself, which would otherwise raise CheckedChanged and re-filter the list before the
            ' data tables exist.
            RemoveHandler rad_NarrowDownB3.CheckedChanged, AddressOf subRadNarrowDownB3Change
            RemoveHandler rad_NarrowDownB4.CheckedChanged, AddressOf subRadNarrowDownB4Change
            RemoveHandler rad_NarrowDownB5.CheckedChanged, AddressOf subRadNarrowDownB5Change
            RemoveHandler rad_NarrowDownB6.CheckedChanged, AddressOf subRadNarrowDownB6Change
            RemoveHandler rad_NarrowDownB7.CheckedChanged, AddressOf subRadNarrowDownB7Change
            RemoveHandler rad_NarrowDownB8.CheckedChanged, AddressOf subRadNarrowDownB8Change
            RemoveHandler rad_NarrowDownB9.CheckedChanged, AddressOf subRadNarrowDownB9Change
            RemoveHandler rad_NarrowDownB10.CheckedChanged, AddressOf subRadNarrowDownB10Change
            RemoveHandler rad_NarrowDownB11.CheckedChanged, AddressOf subRadNarrowDownB11Change

            ' The A and term radio buttons are detached for the same reason, since lines further
            ' down set them from intAllTkl and intDateTerm.
            RemoveHandler rad_NarrowDownA1.CheckedChanged, AddressOf subRadNarrowDownA1Change
            RemoveHandler rad_NarrowDownA2.CheckedChanged, AddressOf subRadNarrowDownA2Change

            RemoveHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            RemoveHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change

            ' Detaching the selection handler lets the code below select rows silently, then call
            ' the handler once explicitly after the list is complete.
            RemoveHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange

            '最大化ボタンを非活性
            Me.MaximizeBox = False

            '最小化ボタンを表示する
            Me.MinimizeBox = True

            'フォームの言語を設定する
            subSetLanguage()

            'Ｂの選択状態を初期化
            If intSearchCondition = 1 Then
                ' rad_SelectionCondition1 to 3 are bound with Handles and are not detached, so
                ' checking one here runs its CheckedChanged handler, which shows or hides the
                ' search controls. An intSearchCondition of 1 maps to button 2, 2 maps to button
                ' 3, and any other value maps to button 1.
                rad_SelectionCondition2.Checked = True
            ElseIf intSearchCondition = 2 Then
                rad_SelectionCondition3.Checked = True
            Else
                rad_SelectionCondition1.Checked = True
            End If

            '期間のデフォルトRadioButton
            rad_Term1.Checked = True

            'フォーカスを置く項目の設定
            Me.ActiveControl = txt_SearchKey

            ' Each load builds fresh tables of the same typed schema, so rows from an earlier load
            ' never carry over. dtbParaIn and dtbParaOut hold the current and expired splits, and
            ' dtbPara holds the rows to be shown.
            dtbSaveUseOut = New Common.CommonDataSet.ApplicationListDataTableDataTable
            dtbResult = New CommonDataSet.ApplicationListDataTableDataTable
            dtbRtn = New CommonDataSet.ApplicationListDataTableDataTable
            dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
            dtbParaIn = New CommonDataSet.ApplicationListDataTableDataTable
            dtbParaOut = New CommonDataSet.ApplicationListDataTableDataTable

            Dim dtbMap As New DataTable
            Dim rowFilter() As DataRow
            '現在に有効なレコード
            Dim rowFilterN() As DataRow
            '廃止
            Dim rowFilterY() As DataRow

            '検索処理（DBアクセス)
            dtbResult = funcdtbGetApplication()

            ' dtbRtn, the converted form of the query result, is the only source for every filter
            ' below. The raw result in dtbResult is not filtered directly.
            dtbRtn = funcdtbChange(dtbResult)

            ' With no rows the method ends here, so the list stays empty and no "no results"
            ' message is shown. The Finally block still attaches the handlers again.
            If dtbRtn.Rows.Count = 0 Then
                Exit Sub
            End If

            For index As Integer = 0 To dtbRtn.Rows.Count - 1
                'カテゴリー（用途コード）
                Dim strKey As String = CStr(dtbRtn.Rows(index).Item(C_USE_ID))

                ' This looks up the display string of the row whose use code equals strKey, using
                ' a DataTable expression. The two special codes keep their display strings in
                ' strNoExemption and strBelowThreshold.
                strDisplay = CStr(dtbRtn.Select("用途コード=" + strKey)(0).Item(C_DISPLAY_STRING))

                ' The constant is compared with the raw cell object through Equals, so the match
                ' needs the same type as well as the same value.
                If C_NOEXEMPTION_CD.Equals(dtbRtn.Rows(index).Item(C_USE_ID)) Then
                    'Ｂ－１　適用除外免除なしと判定された用途
                    strNoExemption = strDisplay
                ElseIf C_BELOWTHRESHOLD_CD.Equals(dtbRtn.Rows(index).Item(C_USE_ID)) Then
                    '"Ｂ－１２適用除外免除なしと判定された基準未満の含有率に入りますので、表示対象外
                    strBelowThreshold = strDisplay
                End If
            Next

            'システム日付
            strSystemDate = Now.ToString(C_FORMAT)
            '廃止
            rowFilterY = dtbRtn.Select("発効日>= '" + strSystemDate + "' OR '" + strSystemDate + "'>= 期限", C_DISPLAY_STRING)

            '現在に有効なレコード
            rowFilterN = dtbRtn.Select("発効日< '" + strSystemDate + "' AND '" + strSystemDate + "'< 期限", C_DISPLAY_STRING)


            '一覧項目を取り除く
            ListView1.Items.Clear()

            '現在に有効なレコード
            For index As Integer = 0 To rowFilterN.Count - 1
                ' ItemArray copies only the values into a new row, because a DataRow that already
                ' belongs to dtbRtn cannot be added to another table. A row is current only if its
                ' effective date is strictly before now and now is strictly before its expiry. For
                ' example, a row whose effective date equals the system date string fails the
                ' strict test and goes to the expired split.
                dtbParaIn.Rows.Add(rowFilterN(index).ItemArray)
            Next index

            ' The two filters are exact opposites, so each dated row goes into exactly one of
            ' dtbParaIn and dtbParaOut.
            For index As Integer = 0 To rowFilterY.Count - 1
                dtbParaOut.Rows.Add(rowFilterY(index).ItemArray)
            Next index

            '選択条件にある有効期限により色表示部を再表示
            If intDateTerm = 1 Then
                ' The term radio button is set again to match intDateTerm. A value of 2 shows the
                ' expired split, and any other value shows the current split.
                rad_Term1.Checked = True
                ' dtbPara is empty at this point, so Merge simply copies the chosen split into it.
                ' MissingSchemaAction.Ignore drops any column that dtbPara's schema lacks.
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
            ElseIf intDateTerm = 2 Then
                rad_Term2.Checked = True
                dtbPara.Merge(dtbParaOut, True, MissingSchemaAction.Ignore)
            Else
                rad_Term1.Checked = True
                dtbPara.Merge(dtbParaIn, True, MissingSchemaAction.Ignore)
            End If

            '選択条件にある判断により列表示部を再表示
            If intAllTkl = 1 Then
                rad_NarrowDownA1.Checked = True
                ' An intAllTkl of 2 keeps the category '8-9' rows. Any other value keeps the
                ' category 'All' rows. Both results are sorted by the display string column.
                rowFilter = dtbPara.Select("category='All'", C_DISPLAY_STRING)
            ElseIf intAllTkl = 2 Then
                rad_NarrowDownA2.Checked = True
                rowFilter = dtbPara.Select("category='8-9'", C_DISPLAY_STRING)
            Else
                rad_NarrowDownA1.Checked = True
                rowFilter = dtbPara.Select("category='All'", C_DISPLAY_STRING)
            End If
            ' dtbPara is replaced rather than cleared, so afterward it holds only the rows kept by
            ' the category filter.
            dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
            For index As Integer = 0 To rowFilter.Count - 1
                dtbPara.Rows.Add(rowFilter(index).ItemArray)
            Next

            ' With no code chosen in B-2, the substance filter is restored from mstrFilterList.
            ' That happens only when the list has exactly one entry; with zero or several entries,
            ' dtbPara stays as filtered by category.
            If String.IsNullOrEmpty(strSelectCode) Then
                '前回の適用規格項目が「Ｂ－３」、「Ｂ－４」、「Ｂ－５」、「Ｂ－６」の場合、
                If mstrFilterList.Count = 1 Then
                    Dim rowFilterB() As DataRow = Nothing
                    ' String.Compare with True ignores case, so the stored flag name matches its
                    ' column constant regardless of letter case. Each branch checks the matching
                    ' radio button and applies its own C_SQL filter expression.
                    If String.Compare(mstrFilterList(0), C_FLAG_HG, True) = 0 Then
                        'Ｂ－３　水銀使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB2.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_CD, True) = 0 Then
                        'Ｂ－４　Cd使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB3.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_PB, True) = 0 Then
                        'Ｂ－５　Pb使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB4.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_CR, True) = 0 Then
                        'Ｂ－６　Cr6+使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB5.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_PBB, True) = 0 Then
                        'Ｂ－７　PBB使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB6.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL5, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_PBDE, True) = 0 Then
                        'Ｂ－８　PBDE使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB7.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL6, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_DEHP, True) = 0 Then
                        'Ｂ－９　DEHP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB8.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL7, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_BBP, True) = 0 Then
                        'Ｂ－１０　BBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB9.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL8, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_DBP, True) = 0 Then
                        'Ｂ－１１　DBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB10.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL9, C_DISPLAY_STRING)

                    ElseIf String.Compare(mstrFilterList(0), C_FLAG_DIBP, True) = 0 Then
                        'Ｂ－１２　DIBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                        rad_NarrowDownB11.Checked = True
                        rowFilterB = dtbPara.Select(C_SQL10, C_DISPLAY_STRING)
                    End If

                    ' The substance-filtered rows replace dtbPara in the same way as the category
                    ' step, so the list shows the intersection of the term, category and substance
                    ' filters.
                    dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                    For index As Integer = 0 To rowFilterB.Count - 1
                        dtbPara.Rows.Add(rowFilterB(index).ItemArray)
                    Next
                End If

            Else
                'B-2より選択した場合
                Dim rowFilterCode() As DataRow = dtbRtn.Select("用途コード=" + strSelectCode)
                ' If strSelectCode matches no use code in dtbRtn, no substance filter is applied
                ' and dtbPara stays as filtered by term and category.
                If rowFilterCode.Count > 0 Then
                    ' Each flag is read from the first row with the selected use code and
                    ' converted to an integer. The ten flags follow the same column order as the
                    ' ten B radio buttons.
                    Dim intB02Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_HG))
                    Dim intB03Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_CD))
                    Dim intB04Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_PB))
                    Dim intB05Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_CR))
                    Dim intB06Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_PBB))
                    Dim intB07Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_PBDE))
                    Dim intB08Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_DEHP))
                    Dim intB09Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_BBP))
                    Dim intB10Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_DBP))
                    Dim intB11Flag As Integer = CommonUtils.P_FuncGetInt(dtbRtn.Select("用途コード=" + strSelectCode)(0).Item(C_FLAG_DIBP))
                    '対象の用途コードにおいて、一件のみの場合
                    If (intB02Flag + intB03Flag + intB04Flag + intB05Flag + intB06Flag + intB07Flag + intB08Flag + intB09Flag + intB10Flag + intB11Flag) = 1 Then
                        Dim rowFilterB() As DataRow = Nothing
                        ' The first flag in the chain that equals 1 decides which radio button is
                        ' checked and which C_SQL expression filters dtbPara.
                        If intB02Flag = 1 Then
                            'Ｂ－３　水銀使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB2.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL1, C_DISPLAY_STRING)
                        ElseIf intB03Flag = 1 Then
                            'Ｂ－４　Cd使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB3.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL2, C_DISPLAY_STRING)
                        ElseIf intB04Flag = 1 Then
                            'Ｂ－５　Pb使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB4.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL3, C_DISPLAY_STRING)
                        ElseIf intB05Flag = 1 Then
                            'Ｂ－６　Cr6+使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB5.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL4, C_DISPLAY_STRING)

                        ElseIf intB06Flag = 1 Then
                            'Ｂ－７　PBB使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB6.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL5, C_DISPLAY_STRING)

                        ElseIf intB07Flag = 1 Then
                            'Ｂ－８　PBDE使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB7.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL6, C_DISPLAY_STRING)

                        ElseIf intB08Flag = 1 Then
                            'Ｂ－９　DEHP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB8.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL7, C_DISPLAY_STRING)

                        ElseIf intB09Flag = 1 Then
                            'Ｂ－１０　BBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB9.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL8, C_DISPLAY_STRING)

                        ElseIf intB10Flag = 1 Then
                            'Ｂ－１１　DBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB10.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL9, C_DISPLAY_STRING)

                        ElseIf intB11Flag = 1 Then
                            'Ｂ－１２　DIBP使用以外に適用除外なしと判定された製品（Ｂ－２で判断されたものは除外）
                            rad_NarrowDownB11.Checked = True
                            rowFilterB = dtbPara.Select(C_SQL10, C_DISPLAY_STRING)

                        End If
                        ' dtbPara is rebuilt from the chosen substance filter, just as in the
                        ' branch driven by mstrFilterList.
                        dtbPara = New CommonDataSet.ApplicationListDataTableDataTable
                        For index As Integer = 0 To rowFilterB.Count - 1
                            dtbPara.Rows.Add(rowFilterB(index).ItemArray)
                        Next
                    End If
                End If
            End If

            ' The rows shown at load are also merged into dtbMaePara, a table kept outside this
            ' method. Later code can therefore see what the form first displayed.
            dtbMaePara.Merge(dtbPara, True, MissingSchemaAction.Ignore)

            '一覧項目を設定する。
            For index As Integer = 0 To dtbPara.Rows.Count - 1
                ' A new item is created for every row, but it is added to the list only for rows
                ' that are not one of the two special use codes.
                Dim item1 As New ListViewItem

                ' The no-exemption and below-threshold rows are never shown. As a result,
                ' ListView1's item indexes differ from dtbPara's row indexes whenever such rows
                ' come before others.
                If C_NOEXEMPTION_CD.Equals(dtbPara.Rows(index).Item(C_USE_ID)) Then
                    Continue For
                ElseIf C_BELOWTHRESHOLD_CD.Equals(dtbPara.Rows(index).Item(C_USE_ID)) Then
                    Continue For
                Else
                    ' A missing or empty display string gives an item with blank text, so the row
                    ' still takes a place in the list.
                    If IsDBNull(dtbPara.Rows(index).Item(C_DISPLAY_STRING)) OrElse dtbPara.Rows(index).Item(C_DISPLAY_STRING).Equals(String.Empty) Then
                        '検索条件を実施した後、、項目はnullの場合
                        item1.Text = String.Empty
                    Else
                        '検索条件を実施した後、、項目を表示する
                        item1.Text = CStr(dtbPara.Rows(index).Item(C_DISPLAY_STRING))
                    End If
                    ' The language flag becomes the second column. A null or empty value still
                    ' adds a blank sub-item, so every item has the same number of columns.
                    If IsDBNull(dtbPara.Rows(index).Item(C_LANGUAGEFLAG)) OrElse dtbPara.Rows(index).Item(C_LANGUAGEFLAG).Equals(String.Empty) Then
                        '検索条件を実施した後、、項目はnullの場合
                        item1.SubItems.Add(String.Empty)
                    Else
                        '検索条件を実施した後、、項目を表示する
                        item1.SubItems.Add(CStr(dtbPara.Rows(index).Item(C_LANGUAGEFLAG)))
                    End If
                    ' Items are added in dtbPara order, which is sorted by the display string.
                    ListView1.Items.Add(item1)
                End If
            Next

            '検索結果が存在する場合
            If ListView1.Items.Count <> 0 Then
                ' The first row is selected automatically only in the mode where
                ' rad_SelectionCondition1 was chosen above. In the other two modes ListView1 is
                ' hidden.
                If intSearchCondition <> 1 AndAlso intSearchCondition <> 2 Then
                    ListView1.Items(0).Selected = True
                    ListView1.Focus()
                    ListView1.EnsureVisible(0)

                    '選択されたコード情報を受け取る
                    ' 一覧の「適用規格」列の「文字列」条件をセットする。
                    If Not strSelectCode.Equals(String.Empty) Then
                        ' itemIdx counts only the rows that became list items. It skips the same
                        ' two special codes as the fill loop, so it stays in line with the
                        ' ListView indexes. For example, with dtbPara rows [no-exemption code, X,
                        ' Y] and strSelectCode Y, row 0 is skipped, X moves itemIdx to 1, and Y
                        ' selects item 1.
                        Dim itemIdx As Integer = 0
                        For idx As Integer = 0 To dtbPara.Rows.Count - 1
                            If C_NOEXEMPTION_CD.Equals(dtbPara.Rows(idx).Item(C_USE_ID)) OrElse C_BELOWTHRESHOLD_CD.Equals(dtbPara.Rows(idx).Item(C_USE_ID)) Then
                                Continue For
                            End If
                            If Not strSelectCode.Equals(C_NOEXEMPTION_CD) AndAlso
                                     Not strSelectCode.Equals(C_BELOWTHRESHOLD_CD) AndAlso
                                     strSelectCode.Equals(dtbPara.Rows(idx).Item(C_USE_ID).ToString()) Then
                                ' Selecting this item adds to the first item's selection unless
                                ' the list allows only one selection. EnsureVisible scrolls the
                                ' list so the item can be seen.
                                ListView1.Items(itemIdx).Selected = True
                                ListView1.Focus()
                                ListView1.EnsureVisible(itemIdx)
                                Exit For
                            End If
                            itemIdx += 1
                        Next
                    End If
                End If

            End If

            '検索結果一覧部
            subListView1SelectIndexChange(sender, e)

            ' The substance controls are set up from the same mstrFilterList that may have
            ' narrowed the list above.
            subSetSubstanceEnabled(mstrFilterList)

            '閲覧権限はENBLEをFALSEとする
            If blnEnable Then
                ' When blnEnable is true, the selection and clear buttons are disabled after
                ' everything else has been set up.
                btn_Selection.Enabled = False
                btn_Clear.Enabled = False
            End If

            ' The "no results" message appears only in the list mode. In modes 1 and 2 an empty
            ' list is expected because the list is hidden.
            If ListView1.Items.Count = 0 AndAlso intSearchCondition <> 1 AndAlso intSearchCondition <> 2 Then
                CommonUtils.P_FuncMsgDisp("AI00010", 0, "")
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is kept on CommonUtils before the message is shown, so the message
            ' routine or later code can read it.
            CommonUtils.errorContent = ex
            'メッセージ出力(DB関する処理で異常発生)
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
            ' Exit Sub inside Catch still runs Finally, so the handlers are attached again even
            ' after a failed load.
            Exit Sub
        Finally
            'ログ出力(END)
            CommonLog.Loggers.Out.Info("subLoad(Object,EventArgs) end")

            'イベントを再設定する
            AddHandler rad_NarrowDownB2.CheckedChanged, AddressOf subRadNarrowDownB2Change
            ' The handlers are attached again only here, so any Checked changes made during the
            ' load never ran them.
            AddHandler rad_NarrowDownB3.CheckedChanged, AddressOf subRadNarrowDownB3Change
            AddHandler rad_NarrowDownB4.CheckedChanged, AddressOf subRadNarrowDownB4Change
            AddHandler rad_NarrowDownB5.CheckedChanged, AddressOf subRadNarrowDownB5Change
            AddHandler rad_NarrowDownB6.CheckedChanged, AddressOf subRadNarrowDownB6Change
            AddHandler rad_NarrowDownB7.CheckedChanged, AddressOf subRadNarrowDownB7Change
            AddHandler rad_NarrowDownB8.CheckedChanged, AddressOf subRadNarrowDownB8Change
            AddHandler rad_NarrowDownB9.CheckedChanged, AddressOf subRadNarrowDownB9Change
            AddHandler rad_NarrowDownB10.CheckedChanged, AddressOf subRadNarrowDownB10Change
            AddHandler rad_NarrowDownB11.CheckedChanged, AddressOf subRadNarrowDownB11Change

            AddHandler rad_NarrowDownA1.CheckedChanged, AddressOf subRadNarrowDownA1Change
            AddHandler rad_NarrowDownA2.CheckedChanged, AddressOf subRadNarrowDownA2Change

            AddHandler rad_Term1.CheckedChanged, AddressOf subRadTerm1Change
            AddHandler rad_Term2.CheckedChanged, AddressOf subRadTerm2Change

            AddHandler ListView1.SelectedIndexChanged, AddressOf subListView1SelectIndexChange
        End Try
    End Sub

    ''' <summary>イベント[rad_SelectionCondition1.CheckedChanged]</summary>
    Private Sub subRadSelectionCondition1Change(sender As Object, e As System.EventArgs) Handles rad_SelectionCondition1.CheckedChanged

        'ログ出力(START)
        CommonLog.Loggers.Out.Info("subRadSelectionCondition1Change(Object,EventArgs) start")

        Try
            ' CheckedChanged fires on the button being checked and again on the one being
            ' unchecked. Only the checked side changes visibility, so two handlers never fight
            ' over the same controls.
            If rad_SelectionCondition1.Checked Then
                ' Showing the group box, list and every label, text box and substance check box
                ' brings back the full search and detail layout that
                ' subRadSelectionCondition2Change hides.
                gbx_Search.Visible = True
                ListView1.Visible = True
                txt_S_Sign.Visible = True
                lbl_S_Sign.Visible = True

                txt_S_OpeningDay.Visible = True
                lbl_S_OpeningDay.Visible = True
                lbl_S_Term.Visible = True
                txt_S_Term.Visible = True

                lbl_S_Text.Visible = True
                txt_S_Text.Visible = True
                lbl_S_ReferenceTranslation.Visible = True
                txt_S_ReferenceTranslation.Visible = True
                lbl_S_EcNo.Visible = True
                txt_S_EcNo.Visible = True

                chk_S_Substance1.Visible = True
                chk_S_Substance2.Visible = True
                chk_S_Substance3.Visible = True
                chk_S_Substance4.Visible = True
                chk_S_Substance5.Visible = True
                chk_S_Substance6.Visible = True
                chk_S_Substance7.Visible = True
                chk_S_Substance8.Visible = True
                chk_S_Substance9.Visible = True
                chk_S_Substance10.Visible = True
                txt_S_Substance1.Visible = True
                txt_S_Substance2.Visible = True
                txt_S_Substance3.Visible = True
                txt_S_Substance4.Visible = True
                txt_S_Substance5.Visible = True
                txt_S_Substance6.Visible = True
                txt_S_Substance7.Visible = True
                txt_S_Substance8.Visible = True
                txt_S_Substance9.Visible = True
                txt_S_Substance10.Visible = True
                ' The list gets focus so the keyboard works on the results straight away.
                ListView1.Focus()
            Else
                ' Return still runs Finally, so the end log line is written on the unchecked event
                ' as well.
                Return
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' Errors are handled the same way as on load: logged, stored on CommonUtils, then
            ' shown as message AE00198.
            CommonUtils.errorContent = ex
            'メッセージ出力(DB関する処理で異常発生)
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
            Exit Sub
        Finally
            'ログ出力(END)
            CommonLog.Loggers.Out.Info("subRadSelectionCondition1Change(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>イベント[rad_SelectionCondition2.CheckedChanged]</summary>
    Private Sub subRadSelectionCondition2Change(sender As Object, e As System.EventArgs) Handles rad_SelectionCondition2.CheckedChanged

        'ログ出力(START)
        CommonLog.Loggers.Out.Info("subRadSelectionCondition2Change(Object,EventArgs) start")

        Try
            ' This branch hides exactly the controls that rad_SelectionCondition1's handler shows,
            ' leaving only the parts of the form that neither handler touches.
            If rad_SelectionCondition2.Checked Then
                gbx_Search.Visible = False
                ListView1.Visible = False
                txt_S_Sign.Visible = False
                lbl_S_Sign.Visible = False

                txt_S_OpeningDay.Visible = False
                lbl_S_OpeningDay.Visible = False
                lbl_S_Term.Visible = False
                txt_S_Term.Visible = False

                lbl_S_Text.Visible = False
                txt_S_Text.Visible = False
                lbl_S_ReferenceTranslation.Visible = False
                txt_S_ReferenceTranslation.Visible = False
                lbl_S_EcNo.Visible = False
                txt_S_EcNo.Visible = False

                chk_S_Substance1.Visible = False
                chk_S_Substance2.Visible = False
                chk_S_Substance3.Visible = False
                chk_S_Substance4.Visible = False
                chk_S_Substance5.Visible = False
                chk_S_Substance6.Visible = False
                chk_S_Substance7.Visible = False
                chk_S_Substance8.Visible = False
                chk_S_Substance9.Visible = False
                chk_S_Substance10.Visible = False

                txt_S_Substance1.Visible = False
                txt_S_Substance2.Visible = False
                txt_S_Substance3.Visible = False
                txt_S_Substance4.Visible = False
                txt_S_Substance5.Visible = False
                txt_S_Substance6.Visible = False
                txt_S_Substance7.Visible = False
                txt_S_Substance8.Visible = False
                txt_S_Substance9.Visible = False
                txt_S_Substance10.Visible = False
            Else
                ' The unchecked event changes nothing here. Visibility is set only by whichever
                ' selection-condition handler receives the checked event.
                Return
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is stored before the message is shown, the same as in the other
            ' handlers.
            CommonUtils.errorContent = ex
            'メッセージ出力(DB関する処理で異常発生)
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
            Exit Sub
        Finally
            'ログ出力(END)
            CommonLog.Loggers.Out.Info("subRadSelectionCondition2Change(Object,EventArgs) end")
        End Try
    End Sub
End Class
