Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

#Region "定数"

    '一時保存
#End Region

#Region "メンバー変数"

    '入力ステータス:①「確定」　②「一時保存」

    '製品重量

    '単位

    'XMLファイルのパス

    'エラーチェック表示フォーム

    '用途種類表示フォーム

    '規制DBアクセス
    '規制候補テーブル
    '用途リストテーブル

    '画面編集中かどうか

    ' ログファイルのパス取得

#End Region

    ''' <summary>
    ''' Only btn_CompAlldisp's CheckedChanged is handled, so the input-mode branch runs when that
    ''' event fires while btn_CompInput1 is checked; if neither button is checked, column visibility
    ''' is left unchanged.
    ''' </summary>
    Private Sub subCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompAlldisp.CheckedChanged
        Common.CommonLog.Loggers.Out().Info("subCheckedChanged(System.Object, System.EventArgs) start")
        Try
            '全コントロールを使用不能にします。
            Common.CommonUtils.P_SubDisable(Me)

            ' With no regulation rows the handler returns before touching any column; Finally
            ' still runs, so this early exit does not leave the form disabled.
            If DetailDataSet.RegulationDataTable.Rows.Count = 0 Then
                Exit Sub
            End If

            If btn_CompAlldisp.Checked Then

                ' Columns 0, 4 and 5 are shown together in all-display mode and hidden together in
                ' input mode, so a column meant to follow this mode has to be added to both
                ' branches.
                regulationFpSpread_Sheet.Columns(0).Visible = True
                regulationFpSpread_Sheet.Columns(4).Visible = True
                regulationFpSpread_Sheet.Columns(5).Visible = True

            ElseIf btn_CompInput1.Checked Then

                regulationFpSpread_Sheet.Columns(0).Visible = False
                regulationFpSpread_Sheet.Columns(4).Visible = False
                regulationFpSpread_Sheet.Columns(5).Visible = False
            End If

        Catch ex As Exception
            ' The exception is not rethrown; after logging and the message, Finally re-enables the
            ' controls.
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            '全コントロールを使用可能にします。
            Common.CommonUtils.P_SubEnable(Me)

            Common.CommonLog.Loggers.Out().Info("subCheckedChanged(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' A double-click on a body cell in column 12 opens A_UseCodeRegulation as a modal dialog. A
    ''' double-click on header row 1, column 2 or 8, toggles a row filter, and the header cell's own
    ''' value holds the on/off state of that filter.
    ''' </summary>
    Private Sub regulationFpSpread_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles regulationFpSpread.CellDoubleClick
        Common.CommonLog.Loggers.Out().Info("regulationFpSpread_CellDoubleClick(System.Object, System.EventArgs) start")

        Try
            If e.ColumnHeader = False AndAlso e.ColumnHeader = False Then
                'KT-181 一覧の用途項目のセルをダブルクリックすると、用途種類を修正する画面を表示するように改修
                If e.Column = 12 Then
                    ' A table holding a single row with an empty 規制CAS番号 stands for an empty list,
                    ' so there is nothing to edit and no dialog opens.
                    If DetailDataSet.RegulationDataTable.Rows.Count = 1 AndAlso String.IsNullOrEmpty(DetailDataSet.RegulationDataTable(0).規制CAS番号) Then
                        Exit Sub
                    End If
                    'ヘッダー以外の場合
                    If e.ColumnHeader Then
                        Exit Sub
                    End If

                    ' Locked cells are not editable from here, so no dialog opens for them.
                    If regulationFpSpread_Sheet.Cells(e.Row, e.Column).Locked Then
                        Exit Sub
                    End If
                    '列数取得
                    Dim intColumnCount As Integer = e.Column
                    '行数取得
                    Dim intRowCount As Integer = e.Row
                    '項目位置
                    If 12 <> intColumnCount Then
                        Call Common.CommonUtils.P_FuncMsgDisp("AE00073")
                        Exit Sub
                    End If

                    '規制種別
                    Dim strRegulation_ID As String = String.Empty

                    '用途
                    Dim strUse_ID As String = String.Empty

                    '１行データ
                    Dim drRegulation As Common.CommonDataSet.RegulationDataTableRow
                    ' The grid row index is used directly as the data-table index, so the grid and
                    ' RegulationDataTable must list rows in the same order.
                    drRegulation = DetailDataSet.RegulationDataTable(intRowCount)
                    Dim blnEffective As Boolean
                    blnEffective = False
                    'DB規制候補テーブルDB用途リストデータチェック
                    If mdtbReguration.Rows.Count <= 0 Or mdtbUseList.Rows.Count <= 0 Then
                        ' The candidate and use-list tables are filled from SQLite only while they
                        ' are empty, and each query runs only for the table that is still empty;
                        ' later double-clicks reuse the filled tables without opening the
                        ' database.
                        sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath + Common.CommonUtils.P_strDbName)
                        sqlite.subOpenDB()

                        If mdtbReguration.Rows.Count <= 0 Then
                            sqlite.subExecuteDataTable(C_REGULATION_SQL, Nothing, mdtbReguration)
                        End If

                        If mdtbUseList.Rows.Count <= 0 Then
                            sqlite.subExecuteDataTable(C_USELIST_SQL, Nothing, mdtbUseList)
                        End If
                        sqlite.subCloseDB()
                    End If
                    ' Both IDs are comma-separated lists paired by position: with "R1,R2" and
                    ' "U1,U2" the lookups are (R1, U1) and then (R2, U2). If the use list has
                    ' fewer entries than the regulation list, indexing strUse_IDs throws and the
                    ' handler reports AE00198.
                    strRegulation_ID = funcStrConverToString(drRegulation.規制種別ID)
                    strUse_ID = funcStrConverToString(drRegulation.用途コードID)
                    If Not String.IsNullOrEmpty(strRegulation_ID) AndAlso Not String.IsNullOrEmpty(strUse_ID) Then
                        Dim strRegulation_IDs() As String = strRegulation_ID.Split(","c)
                        Dim strUse_IDs() As String = strUse_ID.Split(","c)
                        For i As Integer = 0 To strRegulation_IDs.Length - 1
                            Dim rows() As DataRow
                            ' Single quotes are doubled so that an apostrophe inside an ID cannot
                            ' end the string literal in the DataTable.Select filter.
                            rows = mdtbUseList.Select("REGULATION_ID ='" & strRegulation_IDs(i).Replace("'", "''") & "' AND USE_ID ='" & strUse_IDs(i).Replace("'", "''") & "'")
                            If rows.Length > 0 Then
                                ' The dates are compared as strings in C_FORMAT_DATE, so the order
                                ' is only right if that format sorts the same as the dates do.
                                ' Both bounds are strict: a row whose window strictly contains
                                ' today leaves blnEffective False, a row on or beyond either bound
                                ' sets it True and ends the loop, and IDs with no matching row are
                                ' skipped.
                                If CStr(rows(0)(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And CStr(rows(0)(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE) Then

                                Else
                                    blnEffective = True
                                    Exit For
                                End If

                            End If
                        Next
                    End If

                    ' Column 16 of the clicked row must hold a value, because ToString is called
                    ' on it directly. Cancelling the event stops the grid's own double-click
                    ' handling, so only the modal dialog opens. The dialog binds each comma-separated
                    ' entry as an AREA_ID, so the area IDs are passed, not the area names shown.
                    aUseCodeRegulation = New A_UseCodeRegulation(strRegulation_ID, strAreaIds.Replace("', '", ","), regulationFpSpread_Sheet.Cells(intRowCount, 16).Value.ToString, blnEffective, blnFinalizeFlg, strUse_ID)
                    e.Cancel = True
                    ' Owner ties the dialog to this form, and ShowDialog blocks this handler until
                    ' the dialog closes.
                    aUseCodeRegulation.Owner = Me
                    aUseCodeRegulation.ShowDialog()
                End If
            End If


            ' Header double-clicks are handled separately, after the body-cell branch.
            If e.ColumnHeader Then
                ' Column 2 filter: when the header value is True, all rows are shown and the value
                ' is set to False; otherwise only rows whose 変換有無 converts to True stay visible
                ' and the value is set to True. Grid rows are again read through the same index in
                ' RegulationDataTable.
                If e.Column = 2 And e.Row = 1 Then
                    Dim intCount As Integer
                    If String.IsNullOrEmpty(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value) = False AndAlso CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value) Then
                        For intCount = 0 To regulationFpSpread_Sheet.RowCount - 1
                            regulationFpSpread_Sheet.Rows(intCount).Visible = True
                        Next
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value = False
                    Else
                        For intCount = 0 To regulationFpSpread_Sheet.RowCount - 1
                            ' 変換有無 is text converted with CBool; an empty value counts as False
                            ' without converting, and text that CBool cannot convert throws and
                            ' ends in AE00198.
                            If String.IsNullOrEmpty(DetailDataSet.RegulationDataTable(intCount).変換有無) = False AndAlso CBool(DetailDataSet.RegulationDataTable(intCount).変換有無) Then
                                regulationFpSpread_Sheet.Rows(intCount).Visible = True
                            Else
                                regulationFpSpread_Sheet.Rows(intCount).Visible = False
                            End If
                        Next
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value = True
                    End If
                End If
                ' Column 8 filter: when the header value is False, rows whose column 8 text is
                ' exactly "N" are hidden, the others are shown and the value is set to True; when
                ' it is True, every row is shown again and the value is reset to False. The
                ' conversion handler performs the same reset after it rebuilds the grid.
                If e.Column = 8 And e.Row = 1 Then
                    Dim intCount As Integer
                    If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value) = False Then
                        For intCount = 0 To regulationFpSpread_Sheet.RowCount - 1
                            If "N".Equals(CStr(regulationFpSpread_Sheet.Cells(intCount, 8).Text)) = False Then
                                regulationFpSpread_Sheet.Rows(intCount).Visible = True
                            Else
                                regulationFpSpread_Sheet.Rows(intCount).Visible = False
                            End If
                        Next
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value = True
                    Else
                        For intCount = 0 To regulationFpSpread_Sheet.RowCount - 1
                            regulationFpSpread_Sheet.Rows(intCount).Visible = True
                        Next
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value = False
                    End If
                End If
            End If
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out().Info("regulationFpSpread_CellDoubleClick(System.Object, System.EventArgs) end")
        End Try
    End Sub


    ''' <summary>
    ''' Runs subErrorCheck into a fresh error table. With zero rows it shows AI00003 and sets
    ''' strErrorFlag to "0"; otherwise it fills a new A_ContentsError, shows it without blocking and
    ''' sets strErrorFlag to "1". The placeholder-list message AI00004 does not stop the check.
    ''' </summary>
    Private Sub subBtnErrChkClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ErrChk.Click
        Common.CommonLog.Loggers.Out().Info("subBtnErrChkClick(System.Object, System.EventArgs) start")

        Try
            If DetailDataSet.RegulationDataTable.Rows.Count = 1 AndAlso String.IsNullOrEmpty(DetailDataSet.RegulationDataTable(0).規制CAS番号) Then
                Common.CommonUtils.P_FuncMsgDisp("AI00004")
            End If
            '　エラーチェック結果一覧の初期化
            If IsNothing(aContentsError) Then
                ' The error list form is kept in a member, so the previous instance can be reached
                ' and closed on the next click.
                aContentsError = New A_ContentsError
            Else
                ' Closing the previous result window keeps an old list from staying on screen
                ' beside the new one.
                aContentsError.Close()
                aContentsError = Nothing
                aContentsError = New A_ContentsError
            End If

            'エラーデータテーブルの生成
            Dim dtErrorList As DataTable = _
                     New Common.CommonDataSet.ErrorDataTableDataTable
            subErrorCheck(dtErrorList)

            '　エラー数が0の場合
            If dtErrorList.Rows.Count = 0 Then
                'メッセージを表示する。
                ' AI00003 エラーはありません。 () 
                Common.CommonUtils.P_FuncMsgDisp("AI00003")

                ' strErrorFlag records the outcome of the last check as "0" or "1"; the decision
                ' and save handlers set it too.
                strErrorFlag = "0"

            Else
                aContentsError = New A_ContentsError
                '　一覧にデータを格納する。
                aContentsError.subSetErrorDt(dtErrorList)

                'エラーチェック結果一覧の表示
                aContentsError.Show()

                strErrorFlag = "1"
            End If

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out().Info("subBtnErrChkClick(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' Toggles between finalizing and releasing. When blnFinalizeFlg is True it confirms AW10056,
    ''' clears the flag and the decision time, saves, resets the button text and, if the master
    ''' versions changed, rebuilds the grid before returning. Otherwise it runs the error check,
    ''' stops on real errors, confirms AW10020, stamps the decision time, saves, and on success
    ''' marks the status as finalized and switches the button to release.
    ''' </summary>
    Private Sub subBtnDecisionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Decision.Click
        Common.CommonLog.Loggers.Out().Info("subBtnDecisionClick(System.Object, System.EventArgs) start")

        Dim dtChecktable As New DataTable
        Dim strTemp As String = String.Empty

        Dim bln As Boolean
        Dim strMsgId As String

        Try
            '全コントロールを使用不能にします。
            Common.CommonUtils.P_SubDisable(Me)

            ' The grid's contents are copied into DetailDataSet before either path checks or
            ' saves, because both paths write DetailDataSet.RegulationDataTable.
            Call subSetDataFromForm()

            bln = False
            strMsgId = String.Empty
            '//20150511 パフォーマンス対応START
            If blnFinalizeFlg = True Then
                'メッセージを表示する。@interruptFlg=Trueのため、P_FuncMsgDisp()の戻り値は0又は1となる
                If Common.CommonUtils.P_FuncMsgDisp("AW10056", 1) <> 1 Then
                    Exit Sub
                End If

                '解除処理
                blnFinalizeFlg = False
                ' An empty decision time is what subBtnSaveReturnClick reads as not finalized; it
                ' asks AW10023 only when this box holds text.
                txt_DecisionTime.Text = String.Empty

                '完了状態保存
                bln = Common.CommonXMLFileNORREZA.funcblnSetRegulationInfo(_strXMLpath, DetailDataSet.RegulationDataTable, strMsgId)
                ' blnFinalizeFlg and the button text are reset whether or not this save succeeds;
                ' only strInputStatus depends on the result.
                If bln Then
                    strInputStatus = cstrINPUT_STATUS_SAVE
                Else
                    Common.CommonUtils.P_FuncMsgDisp(strMsgId)
                End If

                btn_Decision.Text = strFinalize

                ' A rebuild is needed if either version pair differs; both current versions are
                ' then set to their maximums, and the same sequence as btn_Update_Click follows.
                If ((Not Common.CommonUtils.P_IECSubStanceListMaxVersion.Equals(Common.CommonUtils.P_IECSubStanceListCurVersion)) _
                       OrElse _
                   (Not Common.CommonUtils.P_MIECRelationMaxVersion.Equals(Common.CommonUtils.P_MIECRelationCurVersion))) Then

                    Common.CommonUtils.P_IECSubStanceListCurVersion = Common.CommonUtils.P_IECSubStanceListMaxVersion
                    Common.CommonUtils.P_MIECRelationCurVersion = Common.CommonUtils.P_MIECRelationMaxVersion

                    'グリッド内容クリア
                    subClearDataGrid(False)

                    '入力地域内容取得
                    Call subDtbGetAreaInfo()

                    '２　IEC物質データ取得
                    subGetMaterialList()

                    '２　地域別IEC物質設定
                    subGetAreaSubstance()

                    '地域別規制対象提示
                    subGetAreaReguration()

                    '規制対象一覧に表示する
                    subInitRegulation()

                    ' The saved work file is laid over the rebuilt grid unless it is the
                    ' placeholder form: one row with an empty IEC報告ID. With zero rows Count <> 1
                    ' is true, so OrElse never reads row 0 and subInitRegulationFromWorkFile gets
                    ' the empty table; one row with an ID, or three rows, are applied.
                    If Not String.IsNullOrWhiteSpace(_strXMLpath) Then
                        Dim dtWorkTable As New Common.CommonDataSet.RegulationDataTableDataTable
                        Dim strMsg As String = String.Empty
                        Common.CommonXMLFileNORREZA.funcblnGetRegulationInfo(_strXMLpath, dtWorkTable, strMsg)
                        If dtWorkTable.Rows.Count <> 1 OrElse Not String.IsNullOrEmpty(dtWorkTable(0).IEC報告ID) Then
                            subInitRegulationFromWorkFile(dtWorkTable)
                        End If
                    End If

                    '含有判定　再設定
                    subSetGanYuHanTei()

                End If

                '選択した製品の任意半導体情報の入力内容を読み込んで表示します。
                subSetPageEnable(blnFinalizeFlg)


                ' The release path ends here, so the error check and the finalize prompt below
                ' never run after a release.
                Exit Sub
            End If
            '//20150511 パフォーマンス対応END

            dtChecktable = New Common.CommonDataSet.ErrorDataTableDataTable
            'エラーチェック処理
            Call subErrorCheck(dtChecktable)

            'エラーチェック警告一覧表示処理
            If dtChecktable.Rows.Count > 0 Then
                aContentsError = New A_ContentsError
                aContentsError.subSetErrorDt(dtChecktable)
                '　エラーチェック結果一覧の表示
                aContentsError.Show()

                ' Warnings alone leave the list on screen and let finalizing continue; only when
                ' funcHasError reports an error does it stop with strErrorFlag "1".
                If funcHasError(dtChecktable) Then
                    'エラーが存在する場合、タグに１をセット
                    strErrorFlag = "1"
                    Exit Sub
                End If
            End If

            '「AW10020　確定します。よろしいですか？ 」を表示する。
            '戻り値により、処理を分岐する。　@interruptFlg=Trueのため、P_FuncMsgDisp()の戻り値は0又は1となる
            If Common.CommonUtils.P_FuncMsgDisp("AW10020", 1) <> 1 Then
                Exit Sub
            Else
                ' The decision time is stamped into the text box before the save, and strErrorFlag
                ' is set to "0" whether or not the save reports success.
                strTemp = Now.ToString(cstrDATE_FORMAT)

                txt_DecisionTime.Text = strTemp

                '完了状態保存
                bln = Common.CommonXMLFileNORREZA.funcblnSetRegulationInfo(_strXMLpath, DetailDataSet.RegulationDataTable, strMsgId)

                'エラーフラグ「0」
                strErrorFlag = "0"
            End If

            ' bln is True only when the user confirmed and the save succeeded; a failed save shows
            ' the message ID returned in strMsgId.
            If bln Then

                strInputStatus = cstrINPUT_STATUS_SURE

                '//20150511 パフォーマンス対応START
                If blnFinalizeFlg = False Then
                    blnFinalizeFlg = True
                    btn_Decision.Text = strReleaseFinalize
                    '選択した製品の任意半導体情報の入力内容を読み込んで表示します。
                    subSetPageEnable(blnFinalizeFlg)
                    ' These three buttons are enabled after subSetPageEnable, so they stay usable
                    ' whatever that call set.
                    btn_Decision.Enabled = True
                    btn_BasicInfo.Enabled = True
                    btn_CompositionInfo.Enabled = True
                End If

                'メッセージを表示する。
                'AI00006が存在しないので、メッセージコードを流用する。
                '＊＊先般に組成情報の「確定」の適用メッセージがないため、「AI00006 確定しました。」
                Common.CommonUtils.P_FuncMsgDisp("AI00006")
            Else
                Common.CommonUtils.P_FuncMsgDisp(strMsgId)
            End If

            '含有判定　再設定
            subSetGanYuHanTei()

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            '全コントロールを使用可能にします。
            Common.CommonUtils.P_SubEnable(Me)

            Common.CommonLog.Loggers.Out().Info("subBtnDecisionClick(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Temporary save: each row's cells in columns 13, 14, 15 and 9 are checked and errors are
    ''' collected in dtError. Any error shows the list and stops without writing. Otherwise the data
    ''' is written directly if the record is not finalized, or after the user confirms AW10023 and
    ''' the decision time is cleared.
    ''' </summary>
    Private Sub subBtnSaveReturnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveReturn.Click
        Common.CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(System.Object, System.EventArgs) start")
        Dim bln As Boolean = False
        Dim strMsg As String = String.Empty
        Try
            Call subSetDataFromForm()
            Dim dtError As DataTable
            dtError = New DataTable
            dtError = New Common.CommonDataSet.ErrorDataTableDataTable
            strErrorFlag = "0"
            Dim strForeDecision As String = String.Empty
            Dim strCurrentDecision As String
            For i As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1

                ' A value in column 13 or 14 that contains "@" is reported with its 1-based row
                ' number (i + 1) and the column's header text, and the cell is colored as an
                ' error.
                If String.IsNullOrEmpty(regulationFpSpread_Sheet.Cells(i, 13).Value) = False Then
                    If funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 13).Value).Contains("@") Then

                        '該当行が赤色にならない為、個別にメッセージを追加している
                        '10桁目に規制番号を書式表示しています。
                        Common.CommonUtils.P_SubSetMsg("AE00201", strFormName, (i + 1).ToString, regulationFpSpread_Sheet.ColumnHeader.Cells(0, 13).Text, dtError)
                        Common.CommonUtils.P_SubSetErrorColor(regulationFpSpread_Sheet, i, 13, False)
                    End If
                End If

                If String.IsNullOrEmpty(regulationFpSpread_Sheet.Cells(i, 14).Value) = False Then
                    If funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 14).Value).Contains("@") Then

                        '該当行が赤色にならない為、個別にメッセージを追加している
                        '11桁目に閾値を書式表示しています。
                        Common.CommonUtils.P_SubSetMsg("AE00202", strFormName, (i + 1).ToString, regulationFpSpread_Sheet.ColumnHeader.Cells(0, 14).Text, dtError)
                        Common.CommonUtils.P_SubSetErrorColor(regulationFpSpread_Sheet, i, 14, False)
                    End If
                End If

                ' Column 15 is checked only on the first row of each run of equal NewClass2
                ' values. For NewClass2 A, A, B, rows 0 and 2 are checked and row 1 is not;
                ' because strForeDecision starts empty, row 0 is always checked unless its
                ' NewClass2 is empty.
                strCurrentDecision = CStr(DetailDataSet.RegulationDataTable.Rows(i)("NewClass2"))
                If Not strCurrentDecision.Equals(strForeDecision) Then

                    If String.IsNullOrEmpty(regulationFpSpread_Sheet.Cells(i, 15).Value) = False Then
                        If funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 15).Value).Contains("@") Then
                            Common.CommonUtils.P_SubSetMsg("AE00208", strFormName, (i + 1).ToString, regulationFpSpread_Sheet.ColumnHeader.Cells(0, 15).Text, dtError)
                            Common.CommonUtils.P_SubSetErrorColor(regulationFpSpread_Sheet, i, 15, False)
                        End If
                    End If

                End If

                strForeDecision = strCurrentDecision


                ' Column 9 is passed to P_FunCheckNum only when P_FuncNullChk returns True for it;
                ' a False result from P_FunCheckNum adds AE00070 and colors the cell.
                If Common.CommonUtils.P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 9).Value)) = True Then

                    If Common.CommonUtils.P_FunCheckNum(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 9).Value)) = False Then
                        '　AE00070 桁数が不正です。
                        Common.CommonUtils.P_SubSetMsg("AE00070", strFormName, (i + 1).ToString, regulationFpSpread_Sheet.ColumnHeader.Cells(0, 9).Text, dtError)
                        Common.CommonUtils.P_SubSetErrorColor(regulationFpSpread_Sheet, i, 9, False)

                    End If
                End If

            Next

            ' Any collected error blocks the save completely: nothing is written, strErrorFlag
            ' becomes "1", and the new error list is shown without blocking.
            If dtError.Rows.Count > 0 Then
                strErrorFlag = "1"

                'エラーチェック結果一覧の初期化
                aContentsError = New A_ContentsError
                'エラーチェック内容を更新する。
                aContentsError.subSetErrorDt(dtError)
                'エラーチェック結果一覧の表示
                aContentsError.Show()
                Exit Sub
            Else

                ' An empty decision time means the record is not finalized, so it is written
                ' without a prompt; in both branches the write happens only when funcGetInputState
                ' returns True.
                If String.IsNullOrEmpty(txt_DecisionTime.Text) = True Then

                    If funcGetInputState() Then
                        bln = Common.CommonXMLFileNORREZA.funcblnSetRegulationInfo(_strXMLpath, DetailDataSet.RegulationDataTable, strMsg)
                    End If

                    If bln = True Then
                        strInputStatus = cstrINPUT_STATUS_SAVE
                    Else
                        Common.CommonUtils.P_FuncMsgDisp(strMsg)
                    End If

                Else

                    'AW10023	既に確定済みです。再度、情報を入力すると、確定が解除されます。よろしいですか？  復帰処理 
                    'P_FuncMsgDisp()の戻り値は0又は1となる
                    If Common.CommonUtils.P_FuncMsgDisp("AW10023", 1) = 1 Then
                    Else
                        Exit Sub
                    End If

                    ' Only the decision time is cleared here; unlike the release path of the
                    ' decision button, blnFinalizeFlg and the button text are left unchanged.
                    txt_DecisionTime.Text = String.Empty

                    '一時保存

                    '画面項目の変更値を在庫ファイルに書き込む。
                    If funcGetInputState() Then
                        bln = Common.CommonXMLFileNORREZA.funcblnSetRegulationInfo(_strXMLpath, DetailDataSet.RegulationDataTable, strMsg)
                    End If

                    If bln Then
                        strInputStatus = cstrINPUT_STATUS_SAVE
                    Else
                        'ファイル出力に失敗した場合、

                        'エラーメッセージを表示する。
                        Common.CommonUtils.P_FuncMsgDisp(strMsg)
                    End If
                End If
            End If

            '選択した製品の任意半導体情報の入力内容を読み込んで表示します。
            subSetGanYuHanTei()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally

            Common.CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' Clear all: after confirmation it rebuilds the grid from the latest master data, writes the
    ''' XML with Nothing in place of the table, empties strInputStatus and the decision time,
    ''' recalculates the content judgement and shows AI00007.
    ''' </summary>
    Private Sub subBtnAllClearClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AllClear.Click
        Common.CommonLog.Loggers.Out().Info("subBtnAllClearClick(System.Object, System.EventArgs) start")

        Try
            '全コントロールを使用不能にします。
            Common.CommonUtils.P_SubDisable(Me)


            'AW10044	すべてのデータをクリアします。よろしいですか？
            '　@interruptFlg=Trueのため、P_FuncMsgDisp()の戻り値は0又は1となる
            If Common.CommonUtils.P_FuncMsgDisp("AW10044", 1) = 1 Then
            Else
                Exit Sub
            End If

            'グリッド内容クリア
            subClearDataGrid(False)

            ' Unlike the update and release paths, no work file is laid over the result.
            Common.CommonUtils.P_IECSubStanceListCurVersion = Common.CommonUtils.P_IECSubStanceListMaxVersion
            Common.CommonUtils.P_MIECRelationCurVersion = Common.CommonUtils.P_MIECRelationMaxVersion

            '入力地域内容取得
            Call subDtbGetAreaInfo()

            '２　IEC物質データ取得
            subGetMaterialList()

            '２　地域別IEC物質設定
            subGetAreaSubstance()

            '地域別規制対象提示
            subGetAreaReguration()

            '規制対象一覧に表示する
            subInitRegulation()

            Dim bln As Boolean = False
            Dim strMsg As String = String.Empty
            ' Nothing is passed as the table, so unlike the other saves this write does not use
            ' DetailDataSet.RegulationDataTable.
            bln = Common.CommonXMLFileNORREZA.funcblnSetRegulationInfo(_strXMLpath, Nothing, strMsg)
            If bln Then
                strInputStatus = String.Empty
            Else
                Common.CommonUtils.P_FuncMsgDisp(strMsg)
            End If

            txt_DecisionTime.Clear()

            '含有判定　再設定
            subSetGanYuHanTei()

            ' AI00007 is shown even after a failed write has already displayed its own message.
            Common.CommonUtils.P_FuncMsgDisp("AI00007")

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            '全コントロールを使用可能にします。
            Common.CommonUtils.P_SubEnable(Me)

            Common.CommonLog.Loggers.Out().Info("subBtnAllClearClick(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' Refresh: returns with AI00013 if both version pairs are already current. Otherwise it
    ''' confirms AW00025, sets both current versions to their maximums, rebuilds the grid, lays the
    ''' saved work file over it and recalculates the content judgement.
    ''' </summary>
    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        Try
            Common.CommonLog.Loggers.Out().Info("btn_Update_Click(System.Object, System.EventArgs) start")

            '全コントロールを使用不能にします。
            Common.CommonUtils.P_SubDisable(Me)

            ' A refresh is skipped only when both the substance-list and relation versions are current.
            If Common.CommonUtils.P_IECSubStanceListCurVersion = Common.CommonUtils.P_IECSubStanceListMaxVersion _
                AndAlso Common.CommonUtils.P_MIECRelationCurVersion = Common.CommonUtils.P_MIECRelationMaxVersion Then
                'AI00013 システムで管理している最新データをお使いのため、最新化する必要はありません。 ()
                Call Common.CommonUtils.P_FuncMsgDisp("AI00013")
                Exit Sub
            End If

            'AW00025		 「システムで管理している最新データを取得します。在庫報告一覧、出荷報告一覧の内容はすべてクリアされます。」	最新化処理の確認
            If Common.CommonUtils.P_FuncMsgDisp("AW00025", 1) <> 1 Then
                Exit Sub
            End If
            ' The versions are set before the rebuild, so if a later step throws, the next click
            ' finds them equal and reports AI00013 instead of rebuilding again.
            Common.CommonUtils.P_IECSubStanceListCurVersion = Common.CommonUtils.P_IECSubStanceListMaxVersion
            Common.CommonUtils.P_MIECRelationCurVersion = Common.CommonUtils.P_MIECRelationMaxVersion

            'グリッド内容クリア
            subClearDataGrid(False)

            '入力地域内容取得
            Call subDtbGetAreaInfo()

            '２　IEC物質データ取得
            subGetMaterialList()

            '２　地域別IEC物質設定
            subGetAreaSubstance()

            '地域別規制対象提示
            subGetAreaReguration()

            '規制対象一覧に表示する
            subInitRegulation()

            ' The same placeholder rule as the release path decides whether the work file is
            ' applied.
            If Not String.IsNullOrWhiteSpace(_strXMLpath) Then
                Dim dtWorkTable As New Common.CommonDataSet.RegulationDataTableDataTable
                Dim strMsg As String = String.Empty
                Common.CommonXMLFileNORREZA.funcblnGetRegulationInfo(_strXMLpath, dtWorkTable, strMsg)
                If dtWorkTable.Rows.Count <> 1 OrElse Not String.IsNullOrEmpty(dtWorkTable(0).IEC報告ID) Then
                    subInitRegulationFromWorkFile(dtWorkTable)
                End If
            End If

            '含有判定　再設定
            subSetGanYuHanTei()

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            '全コントロールを使用可能にします。
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out().Info("btn_Update_Click(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 成分規制対象換算ボタン
    ''' </summary>
    Private Sub subBtnIngredienRegulationConversionClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_IngredienRegulationConversion.Click
        ' The preconditions are checked in order: product weight and unit present (else AE10033),
        ' ingredient status neither empty nor "3" (else AE00080), and status not finalized (else
        ' AE10027). Then it confirms AW10046, requires the log file to be unlocked, sets the
        ' current versions, reloads the area info and rebuilds the grid through
        ' subInitRegulatiojnDataGrid.
        Common.CommonLog.Loggers.Out().Info("subBtnIngredienRegulationConversionClick(System.Object, System.EventArgs) start")
        Try
            '全コントロールを使用不能にします。
            Common.CommonUtils.P_SubDisable(Me)

            If String.IsNullOrEmpty(_strProductWeight) _
                OrElse String.IsNullOrEmpty(_strWeightUnit) Then
                'AE10033 基本情報が入力されていません。	"基本情報入力後実行してください。" 成分規制換算処理の確認
                Common.CommonUtils.P_FuncMsgDisp("AE10033")
                Exit Sub
            End If

            ' An ingredient status of "3" is rejected exactly like a missing status.
            If String.IsNullOrEmpty(_streIngredientInfoStatus) _
                OrElse "3".Equals(_streIngredientInfoStatus) Then
                'AE00080 組成情報が入力されていません。 	"組成情報入力後実行してください。" 	成分規制換算処理の確認
                Common.CommonUtils.P_FuncMsgDisp("AE00080")
                Exit Sub
            End If

            If Not cstrINPUT_STATUS_SURE.Equals(strInputStatus) Then
                'AW10046	現在の入力内容を元に規制対象を計算します。よろしいですか？	成分規制換算処理の確認
                If Common.CommonUtils.P_FuncMsgDisp("AW10046", 1) = 1 Then
                Else
                    Exit Sub
                End If
                'LOGファイルの有無を判断する
                If Common.CommonFileIo.isFileLocked(strLogFilePath) Then
                    'ログファイルが開けない場合、　AE00263 LOGファイルが開けません。ログファイルを閉じてから再度、登録処理を実施してください。
                    Common.CommonUtils.P_FuncMsgDisp("AE00263")
                    Exit Sub
                End If
                ' After this step a later Update click finds the versions current and reports
                ' AI00013.
                Common.CommonUtils.P_IECSubStanceListCurVersion = Common.CommonUtils.P_IECSubStanceListMaxVersion
                Common.CommonUtils.P_MIECRelationCurVersion = Common.CommonUtils.P_MIECRelationMaxVersion
                subDtbGetAreaInfo()

                subInitRegulatiojnDataGrid()

                ' If the column 8 "N" filter is on, the rebuilt rows are all made visible and the
                ' header value is reset to False, so the next header double-click turns the filter
                ' on again.
                If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value) Then
                    For intCount As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                        regulationFpSpread_Sheet.Rows(intCount).Visible = True
                    Next
                    regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value = False
                End If
            Else
                'AE10027	ステータスが"確定"の場合、成分規制対象を取得することができません。	"解除してください"
                Common.CommonUtils.P_FuncMsgDisp("AE10027")
                Exit Sub
            End If

        Catch ex As Exception
            Common.CommonLog.Loggers.Out().Error(ex.ToString)
            '例外情報退避
            Common.CommonUtils.errorContent = ex
            'AE00198 システムエラーが発生しました。  システム管理者にご連絡ください。
            Call Common.CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            '全コントロールを使用可能にします。
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out().Info("subBtnIngredienRegulationConversionClick(System.Object, System.EventArgs) end")
        End Try
    End Sub

End Class
