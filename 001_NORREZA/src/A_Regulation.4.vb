' Keeps the regulation grid regulationFpSpread_Sheet and DetailDataSet.RegulationDataTable in
' step, and relies on sheet row i matching table row i. Edits, header clicks and combo choices are
' written to both, and a change on one row is copied to the following rows that share its group
' key (column 0, column 3 or 規制新スキーム報告ID). Choosing N collapses a group to its first row: the
' other rows are removed from the table and the sheet, and then cells are merged again. MouseDown,
' CellClick and MouseUp share intClickRowIndex, intClickColIndex and blnClickFlg to lock a clicked
' header cell and unlock it later.
Imports Common

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

    '入力項目列配列

#Region "A_Regulationスプレッドシートの項目名"
#End Region

    ''' <summary>
    ''' 成分(計算）スプレッド変更処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>データ追加処理を行う</remarks>
    Private Sub regulationFpSpread_Change(sender As Object, e As FarPoint.Win.Spread.ChangeEventArgs) Handles regulationFpSpread.Change
        ' Only columns listed in intColInput are handled, and each branch writes the edited cell
        ' into the RegulationDataTable row with the same index. As in the other handlers with a
        ' catch block, a failure is logged, stored in CommonUtils.errorContent and shown as
        ' message AE00198.
        Try
            '入力値（2行目）の場合
            If intColInput.Contains(e.Column) Then

                '変換有無
                If 2 = e.Column Then

                    '変換有無をデータセットに反映
                    DetailDataSet.RegulationDataTable(e.Row).変換有無 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    ' Column 0 is the grouping key here. The new 変換有無 is copied to each following
                    ' row while column 0 stays equal, and the loop stops at the first row with a
                    ' different key. Rows above e.Row are never touched. Example: rows 4 to 6
                    ' share key K and row 7 has L, so editing row 4 updates rows 5 and 6 only.
                    Dim ResultKeyValue As String = CStr(regulationFpSpread_Sheet.Cells(e.Row, 0).Value)
                    Dim RowCnt As Integer
                    'スプレッドシートに入力行から合計行までループ
                    For RowCnt = e.Row + 1 To regulationFpSpread_Sheet.RowCount - 1
                        If ResultKeyValue.Equals(CStr(regulationFpSpread_Sheet.Cells(RowCnt, 0).Value)) = False Then
                            Exit For
                        End If

                        '変換有無をスプレッドに反映
                        regulationFpSpread_Sheet.Cells(RowCnt, 2).Value = CBool(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)

                        '変換有無をデータセットに反映
                        DetailDataSet.RegulationDataTable(RowCnt).変換有無 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    Next

                    '規制含有判定
                ElseIf 8 = e.Column Then

                    '規制含有率
                ElseIf 9 = e.Column Then

                    ' Column 9 is the only input passed through funcStrConverToString before it is
                    ' stored. Columns 10, 11, 13 and 14 are stored with CStr.
                    DetailDataSet.RegulationDataTable(e.Row).規制含有率 = funcStrConverToString(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)

                    '規制含有量
                ElseIf 10 = e.Column Then

                    DetailDataSet.RegulationDataTable(e.Row).規制含有量 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)

                    '単位
                ElseIf 11 = e.Column Then
                    DetailDataSet.RegulationDataTable(e.Row).単位 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    '規制使用用途
                ElseIf 13 = e.Column Then
                    DetailDataSet.RegulationDataTable(e.Row).規制使用用途 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    '規制使用部位
                ElseIf 14 = e.Column Then
                    DetailDataSet.RegulationDataTable(e.Row).規制使用部位 = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)

                    '規制コメント
                ElseIf 15 = e.Column Then
                    DetailDataSet.RegulationDataTable(e.Row).規制コメント = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    ' The comment is copied down the same way as 変換有無, but the group key is column
                    ' 3 (the report ID column) instead of column 0. Each following row with the
                    ' same column 3 value gets the comment in the sheet and in the table, and the
                    ' loop stops at the first different value.
                    Dim ResultKeyValue As String = CStr(regulationFpSpread_Sheet.Cells(e.Row, 3).Value)
                    Dim RowCnt As Integer
                    '入力行からスプレッドシートの最後行までコメントを同じ報告IEC番号に設定
                    For RowCnt = e.Row + 1 To regulationFpSpread_Sheet.RowCount - 1
                        If ResultKeyValue.Equals(CStr(regulationFpSpread_Sheet.Cells(RowCnt, 3).Value)) = False Then
                            Exit For
                        End If
                        'スプレッドシートにコメントを設定
                        regulationFpSpread_Sheet.Cells(RowCnt, 15).Value = regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value
                        'データセットにコメントを設定
                        DetailDataSet.RegulationDataTable(RowCnt).規制コメント = CStr(regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value)
                    Next

                End If
            End If
        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 計算又は基原スプレッドシート　FormClosingイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub subFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The confirmation is asked only when the back flag is not set. A reply of 2 cancels the
        ' close, and any other reply lets the owner form run its closing step and then ends the
        ' process.
        Try
            '戻るボタンをクリックされていない場合
            If blnBack = False Then
                Dim intRet As Integer = CommonUtils.P_FuncMsgDisp("AW10019", 1, "")
                If intRet.Equals(2) Then
                    '閉じるをキャンセルして、処理をやめる
                    e.Cancel = True
                    Exit Sub
                End If
                '【A_BasicInfo】の処理をする
                CType(Me.Owner, A_BasicInfo).subBasicClosing()
                'プロセスを強制終了する
                Dim intProcessID As Integer = System.Diagnostics.Process.GetCurrentProcess.Id
                ' The whole process is killed here, so the application ends rather than only this
                ' form closing. This happens after the A_BasicInfo owner has run subBasicClosing.
                ' If Owner is not an A_BasicInfo, the cast above throws and the catch block
                ' reports it instead.
                System.Diagnostics.Process.GetProcessById(intProcessID).Kill()

                'フォームの閉じるをキャンセルしない
                e.Cancel = False
            End If
        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Excel出力処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub subEXCELOutPutToolStripMenuItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Excel.Click
        ' The export builds a two-table DataSet from RegulationDataTable, a header table followed
        ' by a row table named cstrTABLE_NAME, and passes it to IAC01Print.subExcelOutput.
        CommonLog.Loggers.Out.Info("subEXCELOutPutToolStripMenuItemClick(Object,EventArgs) start")
        Try
            'データセットを変数に渡す
            subSetDataFromForm()
            regulationFpSpread.EditMode = False
            Dim ds As New DataSet

            'ヘッダ情報を設定
            Dim dtb As DataTable = fundtbPrintHeader()

            '出力用データの設定
            Dim PrintDtb As New System.Data.DataTable

            '出力用FarPoint.Win.Spread.FpSpreadのテーブル項目定義
            PrintDtb.TableName = cstrTABLE_NAME
            ' The 15 output columns are created here under constant names, and the loop below
            ' fills them by the same names. A column added here but not set in the loop remains
            ' DBNull in every output row.
            PrintDtb.Columns.Add(New DataColumn(cstrCAS_NO))
            PrintDtb.Columns.Add(New DataColumn(cstrSUBSTANCE_GROUP))
            PrintDtb.Columns.Add(New DataColumn(cstrREGULATIONID))
            PrintDtb.Columns.Add(New DataColumn(cstrLAWS_REGULATIONS))
            PrintDtb.Columns.Add(New DataColumn(cstrREPORT_USE))
            PrintDtb.Columns.Add(New DataColumn(cstrCLASSIFICATION))
            PrintDtb.Columns.Add(New DataColumn(cstrTHRESHOLD_DENOMINATOR))
            PrintDtb.Columns.Add(New DataColumn(cstrCONTENTJUDGE))
            PrintDtb.Columns.Add(New DataColumn(cstrMAX_CONTENT))
            PrintDtb.Columns.Add(New DataColumn(cstrCONTENT))
            PrintDtb.Columns.Add(New DataColumn(cstrCONTENT_UNIT))
            PrintDtb.Columns.Add(New DataColumn(cstrUSE_CODE))
            PrintDtb.Columns.Add(New DataColumn(cstrUSE))
            PrintDtb.Columns.Add(New DataColumn(cstrUSE_PART))
            PrintDtb.Columns.Add(New DataColumn(cstrCOMMENT))

            ' One output row is made per RegulationDataTable row, in table order. AcceptChanges
            ' after each Add only marks the rows unchanged and does not alter their values.
            For introwCnt As Integer = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                Dim Regulationrow As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable(introwCnt)
                Dim PrintRow As DataRow = PrintDtb.NewRow

                'データテーブルのデータをExcel出力用データテーブル変数へ設定
                PrintRow.Item(cstrCAS_NO) = Regulationrow.規制CAS番号
                PrintRow.Item(cstrSUBSTANCE_GROUP) = Regulationrow.規制物質
                PrintRow.Item(cstrREGULATIONID) = Regulationrow.IEC報告ID
                PrintRow.Item(cstrLAWS_REGULATIONS) = Regulationrow.規制情報
                PrintRow.Item(cstrREPORT_USE) = Regulationrow.報告用途
                PrintRow.Item(cstrCLASSIFICATION) = Regulationrow.物質種別
                PrintRow.Item(cstrTHRESHOLD_DENOMINATOR) = Regulationrow.閾値分母
                PrintRow.Item(cstrCONTENTJUDGE) = Regulationrow.規制含有判定
                ' 規制含有率 and 規制含有量 are read only when they are not null, because reading a null
                ' column through a typed DataRow property throws. When skipped, those output cells
                ' stay DBNull.
                If Not Regulationrow.Is規制含有率Null Then
                    PrintRow.Item(cstrMAX_CONTENT) = Regulationrow.規制含有率
                End If
                If Not Regulationrow.Is規制含有量Null Then
                    PrintRow.Item(cstrCONTENT) = Regulationrow.規制含有量
                End If
                PrintRow.Item(cstrCONTENT_UNIT) = Regulationrow.単位
                PrintRow.Item(cstrUSE) = Regulationrow.規制使用用途
                PrintRow.Item(cstrUSE_PART) = Regulationrow.規制使用部位
                ' Column 12 can display mstrRequiredMsg as a required-entry marker. When the
                ' stored use code is that marker text and P_FuncNullChk returns True for it, an
                ' empty string is exported instead, so the marker never reaches the Excel output.
                Dim GirisouseiyouCode As String = Regulationrow.規制用途コード
                If CommonUtils.P_FuncNullChk(GirisouseiyouCode) AndAlso mstrRequiredMsg.Equals(GirisouseiyouCode) = True Then
                    GirisouseiyouCode = String.Empty
                End If
                PrintRow.Item(cstrUSE_CODE) = GirisouseiyouCode

                PrintRow.Item(cstrCOMMENT) = Regulationrow.規制コメント

                PrintDtb.Rows.Add(PrintRow)
                PrintDtb.AcceptChanges()
            Next introwCnt

            '両用途を設定する
            ds.Tables.Add(dtb)
            ' The header table is added before the data table, so the DataSet holds them in that
            ' order.
            ds.Tables.Add(PrintDtb)

            Dim NowTime As String = String.Empty
            ' NowTime and ReferenceNo must be set on IAC01Print before subExcelOutput is called.
            ' ReferenceNo comes from the product number text through P_StrProductAfterNm.
            NowTime = Now.ToString(C_FORMART_DATE_SS)
            IAC01Print.NowTime = NowTime
            IAC01Print.ReferenceNo = CommonUtils.P_StrProductAfterNm(txt_ProductNo.Text)
            IAC01Print.subExcelOutput(ds)

        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subEXCELOutPutToolStripMenuItemClick(Object,EventArgs) end")
        End Try
    End Sub
    ''' <summary>
    ''' スプレッドセルをクリックする時、IMEモードを設定
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_EnterCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles regulationFpSpread.EnterCell
        Try
            CommonLog.Loggers.Out.Info("subCustomHeaderDataGridViewCellEnter(Object,KeyPressEventArgs) start")
            '入力項目ごとにより、グリッドのIMEモードを設定する
            Select Case e.Column
                ' Only columns 13 to 15 (use, part, comment) get Hiragana input. Columns 9 and 10
                ' and every other column get IME Off, so this first case has the same effect as
                ' Case Else.
                Case 9, 10
                    regulationFpSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
                Case 13, 14, 15
                    regulationFpSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Hiragana
                Case Else
                    regulationFpSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
            End Select
        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subCustomHeaderDataGridViewCellEnter(Object,KeyPressEventArgs) end")
        End Try
    End Sub
    ''' <summary>
    ''' スプレッドシートラジオボタン選択時、Rowのスタイルを再定義する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Rowのスタイルを再定義する</remarks>
    Private Sub regulationFpSpreadCellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles regulationFpSpread.CellClick
        CommonLog.Loggers.Out.Info("regulationFpSpreadCellClick(System.Object, System.EventArgs) start")

        ' Header clicks do three things: row 1 of columns 2 and 8 toggles row filters, row 2 of
        ' column 2 clears every 変換有無, and row 2 of column 8 (when not finalized) bulk-sets the
        ' judgment to N and collapses groups. A body click on column 8 swaps in a Y/N combo.
        Try
            'スプレッドに行が一つもない場合、抜ける
            If regulationFpSpread_Sheet.RowCount = 0 Then Exit Sub

            'データセットに変更を反映
            subSetDataFromForm()

            If e.ColumnHeader Then
                If e.Row = 1 AndAlso (e.Column = 2 Or e.Column = 8) Then
                    Dim blnChecked1 As Boolean = False
                    Dim blnChecked2 As Boolean = False

                    ' The clicked filter is toggled and the other filter keeps its current header
                    ' value. Example: header (1,2) is False and header (1,8) is True; clicking
                    ' column 2 gives blnChecked1 True and blnChecked2 True, so both filters apply.
                    If e.Column = 2 Then
                        If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value) = False Then
                            blnChecked1 = True
                        End If
                        If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value) = True Then
                            blnChecked2 = True
                        End If
                    Else
                        If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value) = True Then
                            blnChecked1 = True
                        End If
                        If CBool(regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value) = False Then
                            blnChecked2 = True
                        End If
                    End If

                    For intRowCnt As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1

                        Dim blnVisibleRow1 As Boolean = True
                        Dim blnVisibleRow2 As Boolean = True
                        ' Filter 1 hides rows whose 変換有無 is empty or converts to False. Filter 2
                        ' hides rows whose column 8 text is N.
                        If blnChecked1 AndAlso (String.IsNullOrEmpty(DetailDataSet.RegulationDataTable(intRowCnt).変換有無) OrElse CBool(DetailDataSet.RegulationDataTable(intRowCnt).変換有無) = False) Then
                            blnVisibleRow1 = False
                        End If
                        If blnChecked2 AndAlso "N".Equals(regulationFpSpread_Sheet.Cells(intRowCnt, 8).Text) Then
                            blnVisibleRow2 = False
                        End If

                        ' Not blnVisibleRow2 = False evaluates as Not (blnVisibleRow2 = False), so
                        ' a row is shown only when neither filter hides it.
                        If blnVisibleRow1 AndAlso Not blnVisibleRow2 = False Then
                            regulationFpSpread_Sheet.Rows(intRowCnt).Visible = True
                        Else
                            regulationFpSpread_Sheet.Rows(intRowCnt).Visible = False
                        End If
                    Next

                    ' The new filter state is written back to the clicked header cell, so the next
                    ' click toggles from it.
                    If e.Column = 2 Then
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 2).Value = blnChecked1
                    End If
                    If e.Column = 8 Then
                        regulationFpSpread.ActiveSheet.ColumnHeader.Cells(1, 8).Value = blnChecked2
                    End If

                End If

                ' Row 2 of column 2 resets conversion for every row: the sheet cells become False
                ' and the table stores "0".
                If e.Column = 2 And e.Row = 2 Then
                    For intRowCnt As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                        regulationFpSpread_Sheet.Cells(intRowCnt, 2).Value = False
                        DetailDataSet.RegulationDataTable(intRowCnt).変換有無 = "0"
                    Next
                End If

                ' Bulk N is skipped once blnFinalizeFlg is set. MouseDown also does not lock this
                ' header cell in that state.
                If e.Column = 8 And e.Row = 2 And Not blnFinalizeFlg Then
                    '含有Y選択フラグ
                    Dim blnYSelect As Boolean = False

                    '含有Y選択行
                    Dim blnYSelectRow As Integer = 0

                    '含有Y選択行チェック処理

                    For intRowCnt As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                        '含有判定がYの場合
                        If "Y".Equals(regulationFpSpread_Sheet.Cells(intRowCnt, 8).Text) Then
                            ' The scan only records whether any row shows Y. blnYSelectRow then
                            ' holds the Integer reply to message AW10021.
                            blnYSelect = True
                        End If

                    Next intRowCnt

                    If blnYSelect = True Then
                        ' A reply of 7 sets every row to N, and a reply of 6 sets N only on rows
                        ' not already showing Y. Any other reply changes no judgment, but the loop
                        ' still syncs the table, clears markers and collects duplicate rows.
                        blnYSelectRow = CommonUtils.P_FuncMsgDisp("AW10021", 3, "")
                        Dim lisRemove As New List(Of Integer)
                        Dim ReportIECID As String = String.Empty
                        '含有判定をN選択行にN、コメント列に入力値を設定する
                        For intRowCnt2 As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1

                            '「YＤＢ全てにNで更新しますか？」　はいときの処理
                            If blnYSelectRow = 7 Then
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Value = "N"
                            ElseIf blnYSelectRow = 6 Then

                                '「YＤＢ全てにNで更新しますか？」　いくえはい時の処理
                                If "Y".Equals(funcStrConverToString(regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Text)) = False Then
                                    regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Value = "N"
                                End If
                            End If
                            'データセットに含有率を反映する
                            DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定 = regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Text

                            '「YＤＢ全てにNで更新しますか？」　はいときの処理
                            If "N".Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定) = True AndAlso mstrRequiredMsg.Equals(regulationFpSpread_Sheet.Cells(intRowCnt2, 12).Text) = True Then
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).Value = String.Empty
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).ForeColor = Color.Black
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            End If
                            '判定結果によりコントロールの使用可能・不可を制御する
                            Call subListControlByJudgeYN(intRowCnt2)
                            '行削除
                            '同じIEC報告ID行
                            If "N".Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定) = True AndAlso ReportIECID.Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制新スキーム報告ID.ToString) Then
                                lisRemove.Add(intRowCnt2)
                            End If
                            ReportIECID = DetailDataSet.RegulationDataTable(intRowCnt2).規制新スキーム報告ID.ToString
                        Next intRowCnt2

                        ' Rows are removed from the last index down, so a removal never shifts an
                        ' index still waiting to be removed. Each row is removed from the table
                        ' and the sheet together to keep them aligned.
                        For intRowCnt3 As Integer = regulationFpSpread_Sheet.RowCount - 1 To 0 Step -1
                            If lisRemove.Contains(intRowCnt3) Then
                                DetailDataSet.RegulationDataTable.Rows.RemoveAt(intRowCnt3)
                                'スプレッドからも削除
                                regulationFpSpread_Sheet.RemoveRows(intRowCnt3, 1)
                            End If
                        Next intRowCnt3

                        'セル結合を行う
                        subSetRegulationMergeCell()
                        '20140309 TFS No.146 基原成分スプレッドでまとめて非選択がうまくいってない　追加
                        '選択した行のロックを解除する
                        regulationFpSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        ' The header cell locked by MouseDown is unlocked here and blnClickFlg is
                        ' set True, so MouseUp does not unlock it again.
                        blnClickFlg = True
                        '20140309 TFS No.146 基原成分スプレッドでまとめて非選択がうまくいってない　追加　ここまで
                        '同じIEC報告ID以外
                    Else
                        Dim lisRemove As New List(Of Integer)
                        Dim ReportIECID As String = String.Empty
                        '含有判定をN選択行にN、コメント列に入力値を設定する
                        For intRowCnt2 As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                            ' When no row shows Y, no question is asked. Every row with a
                            ' non-empty column 3 value gets N, and then the same sync, marker
                            ' clearing, duplicate collection and bottom-up removal run as in the Y
                            ' case.
                            If String.IsNullOrEmpty(funcStrConverToString(regulationFpSpread_Sheet.Cells(intRowCnt2, 3).Value)) = False Then
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Value = "N"
                            End If

                            'データセットに含有率を反映する
                            DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定 = regulationFpSpread_Sheet.Cells(intRowCnt2, 8).Text

                            If "N".Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定) = True AndAlso mstrRequiredMsg.Equals(regulationFpSpread_Sheet.Cells(intRowCnt2, 12).Text) = True Then
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).Value = String.Empty
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).ForeColor = Color.Black
                                regulationFpSpread_Sheet.Cells(intRowCnt2, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                            End If
                            '判定結果によりコントロールの使用可能・不可を制御する
                            Call subListControlByJudgeYN(intRowCnt2)
                            '行削除
                            '同じIEC報告ID行
                            If "N".Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制含有判定) = True AndAlso ReportIECID.Equals(DetailDataSet.RegulationDataTable(intRowCnt2).規制新スキーム報告ID.ToString) Then
                                lisRemove.Add(intRowCnt2)
                            End If
                            ReportIECID = DetailDataSet.RegulationDataTable(intRowCnt2).規制新スキーム報告ID.ToString
                        Next intRowCnt2

                        For intRowCnt3 As Integer = regulationFpSpread_Sheet.RowCount - 1 To 0 Step -1
                            If lisRemove.Contains(intRowCnt3) Then
                                DetailDataSet.RegulationDataTable.Rows.RemoveAt(intRowCnt3)
                                'スプレッドからも削除
                                regulationFpSpread_Sheet.RemoveRows(intRowCnt3, 1)
                            End If
                        Next intRowCnt3

                        'セル結合を行う
                        subSetRegulationMergeCell()
                    End If

                    ' The header path ends here. Exit Sub inside Try still runs the Finally block,
                    ' so the end log is written.
                    Exit Sub
                End If

            Else
                '行選択の時
                '規制含有判定列でComboboxに変更する
                If e.Column = 8 AndAlso Me.cstrENTRY_Y.Equals(regulationFpSpread_Sheet.Cells(e.Row, 8).Text) Then
                    ' A body click on column 8 whose text is cstrENTRY_Y switches that cell to
                    ' comboCellTypeYN. ComboCloseUp restores comboCellTypeENTRYYN if an N choice
                    ' is then cancelled.
                    regulationFpSpread_Sheet.Cells(e.Row, 8).CellType = Me.comboCellTypeYN
                End If
            End If
        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("regulationFpSpreadCellClick(System.Object, System.EventArgs) end")
        End Try

    End Sub
    ''' <summary>
    ''' スプレッドComboCloseUp処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_ComboCloseUp(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles regulationFpSpread.ComboCloseUp
        ' The sheet row index is used directly as the table row index, so the two must stay
        ' aligned.
        Dim RegulationRow As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable(e.Row)

        '規制含有判定列 Combo
        If e.Column = 8 Then

            Dim oldValue As String = RegulationRow.規制含有判定
            Dim newValue As String = regulationFpSpread_Sheet.Cells(e.Row, e.Column).Value.ToString
            Dim IECID As String = CStr(regulationFpSpread_Sheet.Cells(e.Row, 3).Value)
            ' RowCnt counts the table rows with the same IEC報告ID as column 3 of this row. Single
            ' quotes are doubled so the ID forms a valid literal in the Select filter. Later steps
            ' assume these rows are contiguous and start at e.Row.
            Dim RowCnt As Integer = DetailDataSet.RegulationDataTable.Select("IEC報告ID='" & Replace(IECID, "'", "''") & "'").Count
            '規制含有判定列でスプレッドを変更した場合かつNを選択し、確認でキャンセルした時
            If "N".Equals(newValue) = True AndAlso funcGetInputStateForJudgeYN(e.Row, RowCnt) = True AndAlso CommonUtils.P_FuncMsgDisp("AW00020", 1, "") <> 1 Then

                ' This point is reached when N was chosen, funcGetInputStateForJudgeYN returned
                ' True and message AW00020 did not return 1. The old value is restored, along with
                ' its combo type when it was cstrENTRY_Y, and nothing else changes.
                If cstrENTRY_Y.Equals(oldValue) Then
                    regulationFpSpread_Sheet.Cells(e.Row, 8).CellType = Me.comboCellTypeENTRYYN
                End If
                regulationFpSpread_Sheet.Cells(e.Row, 8).Value = oldValue
                Exit Sub
            End If

            If "N".Equals(newValue) Then
                '規制含有判定がNに設定する場合、必須チェックをクリアする
                If mstrRequiredMsg.Equals(regulationFpSpread_Sheet.Cells(e.Row, 12).Text) Then
                    regulationFpSpread_Sheet.Cells(e.Row, 12).Value = String.Empty
                    regulationFpSpread_Sheet.Cells(e.Row, 12).ForeColor = Color.Black
                    regulationFpSpread_Sheet.Cells(e.Row, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
                End If
            ElseIf String.IsNullOrEmpty(RegulationRow.規制用途コード) AndAlso Not String.IsNullOrEmpty(funcGetInputFlg(RegulationRow.規制エリアID, RegulationRow.規制新スキーム報告ID)) Then
                '規制含有判定がN以外に設定する場合、規制用途コードが空且つ規制使用用途と規制使用部位のいずれかが入っている場合、必須チェックを表示する
                regulationFpSpread_Sheet.Cells(e.Row, 12).Value = mstrRequiredMsg
                ' For a non-N choice with an empty 規制用途コード and a non-empty funcGetInputFlg result,
                ' column 12 shows the required marker in red, centered. This is the marker the
                ' Excel export blanks out.
                regulationFpSpread_Sheet.Cells(e.Row, 12).ForeColor = Color.Red
                regulationFpSpread_Sheet.Cells(e.Row, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            End If

            '判定結果によりコントロールの使用可能・不可を制御する
            Call subListControlByJudgeYN(e.Row)

            'combo処理で行削除する
            If RowCnt > 1 Then
                ' Choosing N collapses the group to this row. Example: with e.Row 5 and RowCnt 3,
                ' sheet rows 6 and 7 are removed along with the matching table rows.
                If "N".Equals(newValue) Then
                    regulationFpSpread_Sheet.RemoveRows(e.Row + 1, RowCnt - 1)
                    For intRowCnt As Integer = e.Row + 1 To e.Row + RowCnt - 1
                        ' AcceptChanges before each Delete commits the previous deletion, so that
                        ' row leaves the collection and the next group row moves up to index e.Row
                        ' + 1. The AcceptChanges after the loop commits the last deletion.
                        DetailDataSet.RegulationDataTable.AcceptChanges()
                        DetailDataSet.RegulationDataTable(e.Row + 1).Delete()
                    Next intRowCnt
                    DetailDataSet.RegulationDataTable.AcceptChanges()
                    'セルを結合する
                    subSetRegulationMergeCell()
                Else
                    '規制含有判定が他の値に設定された場合
                    For intRowCnt As Integer = e.Row + 1 To e.Row + RowCnt - 1
                        ' Any value other than N is copied to the rest of the group. The
                        ' required-marker check uses the clicked row's 規制用途コード and flags, so every
                        ' group row gets the same decision.
                        regulationFpSpread_Sheet.Cells(intRowCnt, e.Column).Value = newValue
                        DetailDataSet.RegulationDataTable(intRowCnt).規制含有判定 = newValue

                        '規制含有判定がN以外に設定する場合、規制用途コードが空且つ規制使用用途と規制使用部位のいずれかが入っている場合、必須チェックを表示する
                        If String.IsNullOrEmpty(RegulationRow.規制用途コード) AndAlso Not String.IsNullOrEmpty(funcGetInputFlg(RegulationRow.規制エリアID, RegulationRow.規制新スキーム報告ID)) Then
                            regulationFpSpread_Sheet.Cells(intRowCnt, 12).Value = mstrRequiredMsg
                            regulationFpSpread_Sheet.Cells(intRowCnt, 12).ForeColor = Color.Red
                            regulationFpSpread_Sheet.Cells(intRowCnt, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
                        End If

                        '判定結果によりコントロールの使用可能・不可を制御する
                        Call subListControlByJudgeYN(intRowCnt)
                    Next intRowCnt
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' スプレッドSubEditorOpeningイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_SubEditorOpening(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles regulationFpSpread.SubEditorOpening
        CommonLog.Loggers.Out.Info("regulationFpSpread_SubEditorOpening(System.Object, System.EventArgs) start")
        ' Every sub-editor opening in this grid is cancelled, so none can be shown.
        Try
            'セルをクリックする時、編集モードを禁止する
            e.Cancel = True

        Catch ex As Exception
            '例外が発生した時
            CommonLog.Loggers.Out.Error(ex.ToString)
            '例外内容を保存
            CommonUtils.errorContent = ex
            '致命的エラーメッセージを出力
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("regulationFpSpread_SubEditorOpening(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 規制情報スプレッドキー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles regulationFpSpread.KeyDown

        'Delキーの場合
        If e.KeyCode = Keys.Delete Then
            ' Delete clears only cells in unlocked columns. The key is then marked handled, so the
            ' grid does no default processing for it.
            Dim cellRangeCount As Integer = regulationFpSpread_Sheet.SelectionCount
            'スプレッド選択があれば
            If cellRangeCount > 0 Then
                For cellRangeIndex As Integer = 0 To regulationFpSpread_Sheet.SelectionCount - 1
                    '選択範囲を取得
                    Dim cellRange As FarPoint.Win.Spread.Model.CellRange = regulationFpSpread_Sheet.GetSelections()(cellRangeIndex)
                    ' A selection is skipped when its first column is locked. If any later column
                    ' in it is locked, the Exit For below leaves the whole selection loop, so the
                    ' remaining selections are not cleared either.
                    If Not regulationFpSpread_Sheet.Columns(cellRange.Column).Locked Then
                        Dim isExistLock As Boolean = False
                        '選択した列範囲に行っているロックがあるかを判断
                        For columnIndex As Integer = cellRange.Column To cellRange.Column + cellRange.ColumnCount - 1
                            If (regulationFpSpread_Sheet.Columns(columnIndex).Locked) Then
                                isExistLock = True
                                Exit For
                            End If
                        Next

                        If (isExistLock) Then
                            Exit For
                        End If

                        'セルをクリア
                        For rowIndex As Integer = cellRange.Row To cellRange.Row + cellRange.RowCount - 1
                            For columnIndex As Integer = cellRange.Column To cellRange.Column + cellRange.ColumnCount - 1
                                ' Each cell's merged span, if it has one, is cleared in full.
                                ' Deleting one cell of a merged block therefore empties the whole
                                ' block, including parts outside the selection.
                                Dim spanCell As FarPoint.Win.Spread.Model.CellRange = regulationFpSpread_Sheet.GetSpanCell(rowIndex, columnIndex)
                                If spanCell IsNot Nothing Then
                                    regulationFpSpread_Sheet.ClearRange(spanCell.Row, spanCell.Column, spanCell.RowCount, spanCell.ColumnCount, True)
                                End If
                            Next
                        Next

                        regulationFpSpread_Sheet.ClearRange(cellRange.Row, cellRange.Column, cellRange.RowCount, cellRange.ColumnCount, True)
                    End If
                Next cellRangeIndex
            Else
                'セルをクリア
                If Not regulationFpSpread_Sheet.Columns(regulationFpSpread_Sheet.ActiveColumnIndex).Locked Then
                    ' With no selection, only the active cell is cleared, and only when its column
                    ' is unlocked.
                    regulationFpSpread_Sheet.ClearRange(regulationFpSpread_Sheet.ActiveRowIndex, regulationFpSpread_Sheet.ActiveColumnIndex, 1, 1, True)
                End If
            End If

            e.Handled = True

        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            'スプレッド検索
            Dim searchForm As New A_SpreadSearch(regulationFpSpread, "")
            searchForm.ShowDialog()
            searchForm.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' 規制情報スプレッドマウス処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_MouseDown(sender As Object, e As MouseEventArgs) Handles regulationFpSpread.MouseDown

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Dim ht As FarPoint.Win.Spread.HitTestInformation = regulationFpSpread.HitTest(e.X, e.Y)

            ' Left-clicks on the header cells that act as buttons record their position and lock
            ' that header cell. These are column 2 rows 1 and 2, column 8 row 1, and (unless
            ' blnFinalizeFlg is set) column 8 row 2 and column 9 rows 1 and 2.
            If ht IsNot Nothing AndAlso ht.HeaderInfo IsNot Nothing Then
                'ColumnHeaderであれば
                If ht.Type = FarPoint.Win.Spread.HitTestType.ColumnHeader Then
                    '含有率、含有量チェックボックス押下処理
                    If (ht.HeaderInfo.Column = 2 AndAlso ht.HeaderInfo.Row = 1) Or (ht.HeaderInfo.Column = 2 AndAlso ht.HeaderInfo.Row = 2) Or _
                        (ht.HeaderInfo.Column = 8 AndAlso ht.HeaderInfo.Row = 1) Or (ht.HeaderInfo.Column = 8 AndAlso ht.HeaderInfo.Row = 2 AndAlso Not blnFinalizeFlg) Or (ht.HeaderInfo.Column = 9 AndAlso ht.HeaderInfo.Row = 1 AndAlso Not blnFinalizeFlg) Or (ht.HeaderInfo.Column = 9 AndAlso ht.HeaderInfo.Row = 2 AndAlso Not blnFinalizeFlg) Then
                        '20140309 TFS No.146 基原成分スプレッドでまとめて非選択がうまくいってない　追加
                        '基原成分の場合
                        intClickRowIndex = ht.HeaderInfo.Row
                        ' intClickRowIndex, intClickColIndex and blnClickFlg are shared with
                        ' CellClick and MouseUp. blnClickFlg False means the recorded cell is
                        ' still locked.
                        intClickColIndex = ht.HeaderInfo.Column
                        '選択した時にロックする
                        regulationFpSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = True
                        blnClickFlg = False
                        '20140309 TFS No.146 基原成分スプレッドでまとめて非選択がうまくいってない　追加　ここまで
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 規制情報スプレッドシートマウスアップ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub regulationFpSpread_MouseUp(sender As Object, e As MouseEventArgs) Handles regulationFpSpread.MouseUp
        ' The recorded header cell is unlocked only if nothing has done so since MouseDown.
        ' Setting blnClickFlg True makes later mouse-ups do nothing until the next locking
        ' MouseDown.
        If blnClickFlg = False Then
            regulationFpSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
            blnClickFlg = True
        End If
    End Sub
End Class
