' Maintains the regulation-substance grid of the form. It adds a row copied from the selected row,
' deletes a row after confirmation, filters keystrokes, and validates every row into an error
' table. Rows of DetailDataSet.RegulationDataTable and rows of regulationFpSpread_Sheet are paired
' by index, so adding and deleting always change both at the same position. subErrorCheck depends
' on that pairing: it reads cell values by column number and the DataTable row with the same
' index. It first calls subClearDataGridView so colours from an earlier run are reset before new
' error colours are applied. funcHasError then tells whether the collected messages include any
' error-type entry.
Option Strict On
Option Explicit On
Imports System.Data.SQLite
Imports Common
Imports Common.CommonUtils
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Imports GrapeCity.Win.PluginInputMan
Partial Public Class A_Regulation
    Inherits Form

#Region "Member"

    '外部データアクセス用クラス

    'DB操作用変数

    '日付フォーマット指定

    'カラム名称

#End Region

#Region "FpSpread用コンボボックス定義"
#End Region

#Region "ボタン制御"

    ''' <summary>
    ''' 行の追加ボタン
    ''' </summary>
    Private Sub btn_Put_Click(sender As Object, e As EventArgs) Handles btn_Put.Click
        'ログ出力開始
        CommonLog.Loggers.Out.Info("btn_Put_Click(System.Object, System.EventArgs) start")
        ' Buttons are disabled for the whole operation; the Finally block re-enables them on every
        ' exit, including the early Return for a row judged "N" and any caught exception.
        Try
            'ボタンを無効にする
            P_SubDisable(Me)

            Dim dtbReguration As CommonDataSet.RegulationDataTableDataTable '規制物質情報
            dtbReguration = DetailDataSet.RegulationDataTable

            ' Only the first selection range is used, and the new row goes under its last row.
            ' Example: a range starting at row 3 with RowCount 2 gives selectedMaxRow 4, so the
            ' copy is inserted at index 5.
            Dim regulationSelectionCell() As CellRange = regulationFpSpread_Sheet.GetSelections()
            If regulationSelectionCell.Length > 0 Then
                Dim selectedMaxRow As Integer = regulationSelectionCell(0).Row + regulationSelectionCell(0).RowCount - 1
                Dim clickRegulationRow As CommonDataSet.RegulationDataTableRow
                ' The sheet row index is used directly as the DataTable index, which relies on
                ' both holding the same rows in the same order.
                clickRegulationRow = CType(dtbReguration.Rows(selectedMaxRow), CommonDataSet.RegulationDataTableRow)

                '含有判定がNの行の場合、追加は行わない
                If "N".Equals(clickRegulationRow.規制含有判定.ToString()) Then
                    ' Returning here still runs the Finally block, so buttons come back and the
                    ' end log is written, but the merge-cell refresh below is skipped.
                    Return
                End If

                Dim newRegulationDataRow As CommonDataSet.RegulationDataTableRow
                'Insert用DataTable生成
                newRegulationDataRow = dtbReguration.NewRegulationDataTableRow()
                newRegulationDataRow.BeginEdit()

                ' An empty or null conversion flag becomes CType(False, String), which is the text
                ' "False", so the later CType back to Boolean for the checkbox cell succeeds.
                If Not clickRegulationRow.Is変換有無Null() AndAlso Not String.IsNullOrEmpty(clickRegulationRow.変換有無) Then
                    newRegulationDataRow.変換有無 = clickRegulationRow.変換有無
                Else
                    newRegulationDataRow.変換有無 = CType(False, String)
                End If

                ' The area ID, IEC report ID, judgement, threshold and both class values are
                ' copied without a null check; the nullable text fields below fall back to
                ' String.Empty instead.
                newRegulationDataRow.規制エリアID = clickRegulationRow.規制エリアID
                ' Null fields are turned into empty strings so the new row never carries DBNull
                ' into the cell writes and string comparisons that follow.
                If Not clickRegulationRow.Is規制新スキーム報告IDNull() Then
                    newRegulationDataRow.規制新スキーム報告ID = clickRegulationRow.規制新スキーム報告ID
                Else
                    newRegulationDataRow.規制新スキーム報告ID = String.Empty
                End If
                newRegulationDataRow.IEC報告ID = clickRegulationRow.IEC報告ID
                If Not clickRegulationRow.Is規制情報Null() Then
                    newRegulationDataRow.規制情報 = clickRegulationRow.規制情報
                Else
                    newRegulationDataRow.規制情報 = String.Empty
                End If
                If Not clickRegulationRow.Is規制CAS番号Null() Then
                    newRegulationDataRow.規制CAS番号 = clickRegulationRow.規制CAS番号
                Else
                    newRegulationDataRow.規制CAS番号 = String.Empty
                End If
                If Not clickRegulationRow.Is規制物質Null() Then
                    newRegulationDataRow.規制物質 = clickRegulationRow.規制物質
                Else
                    newRegulationDataRow.規制物質 = String.Empty
                End If
                If Not clickRegulationRow.Is物質種別Null() Then
                    newRegulationDataRow.物質種別 = clickRegulationRow.物質種別
                Else
                    newRegulationDataRow.物質種別 = String.Empty
                End If
                If Not clickRegulationRow.Is報告用途Null() Then
                    newRegulationDataRow.報告用途 = clickRegulationRow.報告用途
                Else
                    newRegulationDataRow.報告用途 = String.Empty
                End If
                If Not clickRegulationRow.Is報告用途_英Null() Then
                    newRegulationDataRow.報告用途_英 = clickRegulationRow.報告用途_英
                Else
                    newRegulationDataRow.報告用途_英 = String.Empty
                End If

                If Not clickRegulationRow.Is使用用途分類Null() Then
                    newRegulationDataRow.使用用途分類 = clickRegulationRow.使用用途分類
                Else
                    newRegulationDataRow.使用用途分類 = String.Empty
                End If

                If Not clickRegulationRow.Is閾値分母Null() Then
                    newRegulationDataRow.閾値分母 = clickRegulationRow.閾値分母
                Else
                    newRegulationDataRow.閾値分母 = String.Empty
                End If
                If Not clickRegulationRow.Is規制コメントNull() Then
                    newRegulationDataRow.規制コメント = clickRegulationRow.規制コメント
                Else
                    newRegulationDataRow.規制コメント = String.Empty
                End If
                newRegulationDataRow.規制含有判定 = clickRegulationRow.規制含有判定
                newRegulationDataRow.閾値 = clickRegulationRow.閾値

                ' Regulation type IDs and use codes are deliberately not copied: the new row
                ' starts with no use condition, which subErrorCheck then treats as not yet chosen.
                newRegulationDataRow.規制種別ID = String.Empty
                newRegulationDataRow.規制用途コード = String.Empty
                newRegulationDataRow.NewClass1 = clickRegulationRow.NewClass1
                newRegulationDataRow.NewClass2 = clickRegulationRow.NewClass2

                ' Visible is set so the row is included by whatever code filters on this column.
                newRegulationDataRow.Visible = True
                newRegulationDataRow.EndEdit()

                'Insert
                Dim intInsertRowIndex As Integer = selectedMaxRow + 1
                ' The row is inserted at the same index the sheet row receives next, keeping the
                ' index pairing with the grid.
                dtbReguration.Rows.InsertAt(newRegulationDataRow, intInsertRowIndex)
                ' ※これを通しておかないとRowStateが正常に変わらないので保存されない
                dtbReguration.AcceptChanges()

                ' The sheet row is added and its cells filled by column number: 0 CAS, 1
                ' substance, 2 conversion checkbox, 3 IEC ID, 4 information, 5 type, 6 use, 7
                ' denominator, 8 judgement, 11 unit, 12 use condition, 15 comment, and hidden 16
                ' and 17.
                Me.regulationFpSpread_Sheet.AddRows(intInsertRowIndex, 1)
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 2).Value = CType(newRegulationDataRow.変換有無, Boolean)
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 3).Value = newRegulationDataRow.IEC報告ID
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 16).Value = newRegulationDataRow.規制新スキーム報告ID '非表示
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 4).Value = newRegulationDataRow.規制情報
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 0).Value = newRegulationDataRow.規制CAS番号
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 1).Value = newRegulationDataRow.規制物質
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 5).Value = newRegulationDataRow.物質種別
                ' The unit is not copied from the source row above, so the unit cell is only
                ' written when the new row already holds a non-null value.
                If Not newRegulationDataRow.Is単位Null() Then
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 11).Value = newRegulationDataRow.単位
                End If
                If Not newRegulationDataRow.Is報告用途Null() Then
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 6).Value = newRegulationDataRow.報告用途
                End If
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 7).Value = newRegulationDataRow.閾値分母
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 17).Value = newRegulationDataRow.閾値 '非表示

                ' The use-condition cell is reset to black and left-aligned first; if
                ' funcGetInputFlg reports input for this area and report ID, the cell instead
                ' shows mstrRequiredMsg in red, centred. subErrorCheck recognises that exact text
                ' as a required entry still unfilled.
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 12).ForeColor = Color.Black
                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 12).HorizontalAlignment = CellHorizontalAlignment.Left
                If Not String.IsNullOrEmpty(funcGetInputFlg(newRegulationDataRow.規制エリアID, newRegulationDataRow.規制新スキーム報告ID)) Then
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 12).Value = mstrRequiredMsg
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 12).ForeColor = Color.Red
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 12).HorizontalAlignment = CellHorizontalAlignment.Center
                End If

                regulationFpSpread_Sheet.Cells(intInsertRowIndex, 15).Value = newRegulationDataRow.規制コメント
                ' When the judgement equals cstrENTRY_Y, the Y/N combo cell type is set before the
                ' value so the value appears as a combo choice; otherwise only the value is
                ' written.
                If cstrENTRY_Y.Equals(newRegulationDataRow.規制含有判定) Then
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 8).CellType = comboCellTypeENTRYYN
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 8).Value = newRegulationDataRow.規制含有判定
                Else
                    regulationFpSpread_Sheet.Cells(intInsertRowIndex, 8).Value = newRegulationDataRow.規制含有判定
                End If
                ' This reapplies the row's control state from its judgement, so the new row
                ' behaves like rows loaded normally.
                subListControlByJudgeYN(intInsertRowIndex)
            End If
            ' The merge-cell refresh runs whether or not anything was selected, so grouped cells
            ' are rebuilt around the inserted row.
            dtbReguration = Nothing
            '規制物
            Call subSetRegulationMergeCell()
        Catch ex As Exception
            ' Errors are logged, stored in CommonUtils.errorContent and shown as AE00198; they are
            ' not rethrown, so the click ends normally.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            'ボタンを有効にする
            P_SubEnable(Me)
            'ログ出力終了
            CommonLog.Loggers.Out.Info("btn_Put_Click(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 行の削除ボタン
    ''' </summary>
    Private Sub btn_Del_Click(sender As Object, e As EventArgs) Handles btn_Del.Click
        'ログ出力開始
        CommonLog.Loggers.Out.Info("btn_Del_Click(System.Object, System.EventArgs) start")
        Try
            'ボタンを無効にする
            P_SubDisable(Me)

            ' The target row is the last row of the first selection range, calculated the same way
            ' as for adding.
            Dim regulationSelectionCell() As CellRange = regulationFpSpread_Sheet.GetSelections()
            If regulationSelectionCell.Length > 0 Then
                '選択された行num
                Dim selectedNum As Integer = regulationSelectionCell(0).Row + regulationSelectionCell(0).RowCount - 1
                'IEC
                Dim checkControlIEC As String = CType(regulationFpSpread_Sheet.Cells(selectedNum, 3).Value, String)
                'IEC_RowCount
                Dim IECRowCount As DataRow() = DetailDataSet.RegulationDataTable.Select("IEC報告ID='" & checkControlIEC & "'")
                ' Rows sharing the selected row's IEC report ID (cell 3) are counted; when only
                ' one exists, AE00236 is shown and nothing is deleted, so each IEC report keeps at
                ' least one row.
                If IECRowCount.Count() = 1 Then
                    P_FuncMsgDisp("AE00236", 0, "")
                    '選択を解除
                    Me.regulationFpSpread_Sheet.ColumnHeader.Cells(Me.intClickRowIndex, Me.intClickColIndex).Locked = False
                    '焦点解放
                    Me.blnClickFlg = True
                Else
                    ' Any answer other than OK to the AW10041 confirmation cancels. Like every
                    ' exit path here, it unlocks the clicked header cell and sets blnClickFlg.
                    If P_FuncMsgDisp("AW10041", 1, "") <> DialogResult.OK Then
                        '選択を解除
                        Me.regulationFpSpread_Sheet.ColumnHeader.Cells(Me.intClickRowIndex, Me.intClickColIndex).Locked = False
                        '焦点解放
                        Me.blnClickFlg = True
                        Return
                    End If

                    ' The row is removed from the DataTable and the sheet at the same index to
                    ' keep them paired. Rows.RemoveAt drops the row from the collection rather
                    ' than marking it Deleted.
                    DetailDataSet.RegulationDataTable.Rows.RemoveAt(selectedNum)
                    regulationFpSpread_Sheet.RemoveRows(selectedNum, 1)

                    '規制物
                    Call subSetRegulationMergeCell()
                    '選択を解除
                    Me.regulationFpSpread_Sheet.ColumnHeader.Cells(Me.intClickRowIndex, Me.intClickColIndex).Locked = False
                    '焦点解放
                    Me.blnClickFlg = True
                End If
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            'ボタンを有効にする
            P_SubEnable(Me)
            'ログ出力終了
            CommonLog.Loggers.Out.Info("btn_Del_Click(System.Object, System.EventArgs) end")
        End Try

    End Sub

#End Region

#Region "数値判定"

    ''' <summary>
    '''数値判定
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    Private Sub subDataGridViewCheckNum(sender As Object, e As KeyPressEventArgs)
        ' Fits the KeyPress handler signature; P_SubCheckNum receives the event args so it can
        ' mark rejected keys as handled.
        Try
            '数値のみ入力可（マイナスは不可）
            Call P_SubCheckNum(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    '''外字禁止：「@」
    ''' </summary>
    ''' <param name="sender">イベントを発生させたオブジェクト</param>
    ''' <param name="e">イベントデータを格納しているオブジェクト</param>
    Private Sub subCustomHeaderKeyPressAt(sender As Object, e As KeyPressEventArgs)
        Try
            ' Setting Handled suppresses the '@' keystroke, which matches the '@' rejections
            ' subErrorCheck applies to columns 13, 14 and 15.
            If e.KeyChar = "@"c Then
                e.Handled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "チェック処理"
    ''' <summary>
    ''' チェック処理
    ''' </summary>
    ''' <param name="errorDataTable">エラーデータテーブル</param>
    Public Sub subErrorCheck(ByRef errorDataTable As DataTable)
        '入力チェック処理
        'ログ出力開始
        CommonLog.Loggers.Out.Info("subErrorCheck(DataTable) start")

        ' These working values are reused across all rows and use pairs; strREGULATIONID still
        ' holds the last pair's value after the inner loop, and the reg6 test relies on that.
        Dim strAREAID As String = String.Empty                      'エリアID
        Dim strREGULATIONID As String = String.Empty                'REGULATIONID
        Dim strUSEID As String = String.Empty                       '用途コードID
        Dim strNS As String = String.Empty                          'ALL？

        Dim bolErrorFlg As Boolean = False '使用条件エラーフラグ

        Dim bolReg6Flag As Boolean = False 'Regulationがreg6のフラグ
        Try
            ' A table with exactly one row and an empty CAS number is treated as an empty grid.
            ' The method returns without clearing colours or adding messages.
            If DetailDataSet.RegulationDataTable.Rows.Count = 1 AndAlso _
               String.IsNullOrEmpty(DetailDataSet.RegulationDataTable(0).規制CAS番号) Then
                Return
            End If
            '画面上の入力チェックを実行する
            subClearDataGridView()
            ' The regulation and use-list masters are loaded from SQLite only while they are
            ' empty, so later calls reuse the cached rows. mdtbAreaReguration is queried below but
            ' is not filled here, so it must already hold its rows.
            sqlite = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            '接続する
            sqlite.subOpenDB()
            If mdtbReguration.Rows.Count <= 0 Then
                'Regulation
                sqlite.subExecuteDataTable(C_REGULATION_SQL, Nothing, mdtbReguration)
            End If
            If mdtbUseList.Rows.Count <= 0 Then
                'UseList
                sqlite.subExecuteDataTable(C_USELIST_SQL, Nothing, mdtbUseList)
            End If
            '接続を閉じる
            sqlite.subCloseDB()

            If regulationFpSpread_Sheet.RowCount > 0 Then
                '前の行の規制情報の内容を保持する
                Dim preregurationGroup As String = String.Empty
                ' Each sheet row i is checked against DetailDataSet row i. Every message receives
                ' i + 1 as a one-based row number, and the offending cell is coloured through
                ' P_SubSetErrorColor.
                For i As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                    Dim currentRegulationRow As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable(i)
                    '規制含有判定
                    Dim ContentJudgeFlg As String = funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 8).Text)
                    '規制グループ
                    Dim regulationGroup As String = currentRegulationRow.NewClass2

                    '規制エリアを登録する場合、必須入力項目の入力チェックを行う
                    '規制含有判定
                    If Not P_FuncNullChk(ContentJudgeFlg) Then
                        ' An empty judgement gives AE00065. A judgement still equal to cstrENTRY_Y
                        ' gives AE00212, so that value must be replaced before the row passes.
                        P_SubSetMsg("AE00065", strFormName, (i + 1).ToString, comLanguage.funcstrTranslatestr(Me.Name, "lbl_PContentJudge_Msg", ""), errorDataTable)
                        CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 8, False)
                    ElseIf cstrENTRY_Y.Equals(ContentJudgeFlg) Then
                        P_SubSetMsg("AE00212", strFormName, (i + 1).ToString, comLanguage.funcstrTranslatestr(Me.Name, "lbl_PContentJudge_Msg", ""), errorDataTable)
                        CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 8, False)
                    End If

                    '通常以外は終了
                    If Not P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 9).Value)) Then
                        ' An empty column 9 is an error only when the judgement is "Y"; for other
                        ' judgements it may be left blank.
                        If "Y".Equals(ContentJudgeFlg) Then
                            P_SubSetMsg("AE00067", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 9).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 9, False)
                        End If
                    Else
                        '数値チェック
                        '桁数が異なる場合
                        '数字ではない場合
                        If Not P_FunCheckNum(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 9).Value)) Then
                            ' A filled column 9 must be numeric (AE00070), greater than zero and
                            ' within the digit limits passed as 7 and 4 (AE00071), and at least
                            ' the threshold times 10000.
                            P_SubSetMsg("AE00070", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 9).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 9, False)
                        ElseIf funcDecConverToDecimal(regulationFpSpread_Sheet.Cells(i, 9).Value) <= 0 OrElse Not P_FuncNumCntChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 9).Value), 7, 4) Then
                            P_SubSetMsg("AE00071", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 9).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 9, False)
                        Else
                            '「閾値分母」は「閾値」（user list）の100％を下回る値がエラーとする)
                            Dim decThreshold As Decimal = funcDecConverToDecimal(Me.regulationFpSpread_Sheet.Cells(i, 17).Value) '閾値(%)

                            Dim decParameter As Decimal = funcDecConverToDecimal(Me.regulationFpSpread_Sheet.Cells(i, 9).Value)
                            ' Example: a hidden threshold of 0.1 in column 17 gives a minimum of
                            ' 1000, so 999 raises AE00257 and 1000 passes.
                            If decParameter < decThreshold * 10000 Then
                                P_SubSetMsg("AE00257", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 9).Text, errorDataTable)
                                CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 9, False)
                            End If
                        End If
                    End If
                    ' Column 10 and unit column 11 must be filled together. A unit without a value
                    ' gives AE00066 here, and a value without a unit gives AE00079 below.
                    If Not P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 10).Value)) Then
                        If P_FuncNullChk(funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(i, 11).Value)) Then
                            P_SubSetMsg("AE00066", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 10).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 10, False)
                        End If
                    Else
                        '数値チェック
                        '数字ではない場合
                        If Not P_FunCheckNum(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 10).Value)) Then
                            ' A filled column 10 must be numeric (AE00068) and greater than zero
                            ' within the digit limits passed as 5 and 4 (AE00069).
                            P_SubSetMsg("AE00068", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(1, 10).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 10, False)
                        ElseIf funcDecConverToDecimal(regulationFpSpread_Sheet.Cells(i, 10).Value) <= 0 OrElse Not P_FuncNumCntChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 10).Value), 5, 4) Then
                            P_SubSetMsg("AE00069", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(1, 10).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 10, False)
                        End If
                    End If

                    '単位を選択していない場合、単位エラー
                    If Not P_FuncNullChk(funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(i, 11).Value)) Then
                        If P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 10).Value)) Then
                            P_SubSetMsg("AE00079", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(1, 11).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 11, False)
                        End If
                    End If

                    '使用用途条件
                    Dim usecondition As String = funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 12).Value) '使用用途条件

                    '必須項目
                    If Not "N".Equals(ContentJudgeFlg) AndAlso P_FuncNullChk(usecondition) AndAlso mstrRequiredMsg.Equals(usecondition) Then

                        ' This fires only while the cell still shows the exact mstrRequiredMsg
                        ' text set when the row was built, and only when the judgement is not "N";
                        ' a real selected condition never matches.
                        P_SubSetMsg("AE00249", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 12).Text, errorDataTable)
                        CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 12, False)
                    End If

                    ' A real condition is validated pair by pair. The comma lists 用途コードID and
                    ' 規制種別ID are matched by position, so a row holding "U1,U2" and "R1,R2" is
                    ' checked as (U1,R1) and then (U2,R2). bolErrorFlg is cleared once per row, so
                    ' any pair without a match marks the whole row.
                    If P_FuncNullChk(usecondition) AndAlso Not mstrRequiredMsg.Equals(usecondition) Then
                        '使用用途が存在する場合、チェック
                        bolErrorFlg = False

                        '用途コードID
                        Dim strUSEIDArray() As String = currentRegulationRow.用途コードID.Split(","c)
                        '規制種別ID
                        Dim strREGULATIONSHUBETUIDArray() As String = currentRegulationRow.規制種別ID.Split(","c)

                        ' For each pair, an area-regulation entry is first sought for the row's
                        ' own NS report ID from hidden column 16. When none is found, an entry
                        ' marked 'ALL' is sought. Only when both searches fail is the pair
                        ' invalid.
                        For index As Integer = 0 To strUSEIDArray.Length - 1

                            strUSEID = strUSEIDArray(index)
                            strREGULATIONID = strREGULATIONSHUBETUIDArray(index)
                            strAREAID = String.Empty
                            ' The row being checked supplies its own area ID.
                            '対象範囲IDを取得する
                            strAREAID = String.Empty
                            strAREAID = currentRegulationRow.規制エリアID

                            strNS = String.Empty
                            strNS = funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 16).Value)
                            'SQL実行
                            Dim drAreaRegulation() As DataRow = mdtbAreaReguration.Select("AREA_ID ='" & strAREAID & "'" & " AND " & "NS_REPORT_ID ='" & strNS & "'" & " AND " & "REGULATION_ID ='" & strREGULATIONID & "'" & " AND " & "USE_ID ='" & strUSEID & "'")
                            If drAreaRegulation.Length <= 0 Then
                                '個別使用条件入力（任意）が有効情報の場合
                                drAreaRegulation = mdtbAreaReguration.Select("AREA_ID ='" & strAREAID & "'" & " AND NS_REPORT_ID ='ALL' AND " & "REGULATION_ID ='" & strREGULATIONID & "'" & " AND " & "USE_ID ='" & strUSEID & "'")
                                If drAreaRegulation.Length <= 0 Then
                                    'データなしの場合（使用条件無効）
                                    bolErrorFlg = True
                                End If
                            End If

                            ' Only the first matching use-list row is checked. Dates are compared
                            ' as text in C_FORMAT_DATE form, and both bounds are strict, so an
                            ' effective or term date equal to now also gives the AW10052 warning.
                            ' The warning does not colour the cell.
                            Dim drUseList() As DataRow = mdtbUseList.Select("REGULATION_ID ='" & strREGULATIONID & "'" & " AND " & "USE_ID ='" & strUSEID & "'")
                            If drUseList.Length > 0 Then
                                '有効期間外の場合、警告とする
                                If Not (CStr(drUseList(0).Item(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And CStr(drUseList(0).Item(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE)) Then
                                    P_SubSetMsg("AW10052", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 12).Text, errorDataTable)
                                End If
                            End If
                        Next

                        ' One AE00250 per row, however many pairs failed.
                        If bolErrorFlg Then
                            P_SubSetMsg("AE00250", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 12).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 12, False)
                        End If

                        ' Only the last pair's regulation ID is tested. The AW00021 notice after
                        ' the loop is shown once, no matter how many rows set the flag.
                        If strREGULATIONID.Equals(P_strRegulation_Type_06) Then
                            bolReg6Flag = True
                        End If
                    End If

                    '最大256バイト（J）
                    If P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 13).Value)) Then
                        ' Columns 13 and 14 are checked only when filled: a 256-byte limit through
                        ' P_FuncTrussNumChk, then a ban on '@', each with its own message.
                        If Not P_FuncTrussNumChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 13).Value), 256) Then
                            P_SubSetMsg("AE00205", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 13).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 13, False)
                        End If

                        If funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(i, 13).Value).Contains("@") Then
                            P_SubSetMsg("AE00201", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 13).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 13, False)
                        End If
                    End If

                    '最大256バイト(E)
                    If P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 14).Value)) Then
                        If Not P_FuncTrussNumChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 14).Value), 256) Then
                            P_SubSetMsg("AE00206", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 14).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 14, False)
                        End If

                        If funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(i, 14).Value).Contains("@") Then
                            P_SubSetMsg("AE00202", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 14).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 14, False)

                        End If
                    End If

                    '最大1024バイト
                    If Not regulationGroup.Equals(preregurationGroup) AndAlso P_FuncNullChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 15).Value)) Then
                        If Not P_FuncTrussNumChk(funcStrConverToString(regulationFpSpread_Sheet.Cells(i, 15).Value), cintMAX_LENGTH) Then
                            P_SubSetMsg("AE00207", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 15).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 15, False)
                        End If

                        If funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(i, 15).Value).Contains("@") Then
                            P_SubSetMsg("AE00208", strFormName, (i + 1).ToString, Me.regulationFpSpread_Sheet.ColumnHeader.Cells(0, 15).Text, errorDataTable)
                            CommonUtils.P_SubSetErrorColor(Me.regulationFpSpread_Sheet, i, 15, False)

                        End If
                    End If
                    ' Stored after every row so the next row can tell whether it starts a new
                    ' group.
                    preregurationGroup = regulationGroup
                Next

                'レグ6の場合
                If bolReg6Flag Then
                    'AW00021出力
                    P_FuncMsgDisp("AW00021", 0, "")
                End If
            End If

        Catch ex As Exception
            ' Errors are passed back to the caller, which is responsible for reporting them; the
            ' Finally block still writes the end log.
            Throw ex
        Finally
            'ログ出力終了
            CommonLog.Loggers.Out.Info("subErrorCheck(DataTable) end")
        End Try

    End Sub

    ''' <summary>
    ''' エラーチェック
    ''' </summary>
    ''' <param name="dtError">エラーデータテーブル</param>
    Private Function funcHasError(dtError As DataTable) As Boolean
        'ログ出力開始
        CommonLog.Loggers.Out.Info("funcHasError(String) start")
        ' Column 5 of each error row holds the message ID, and its second character gives the
        ' kind. "AE00065" has 'E' and counts as an error; "AW10052" has 'W' and does not. The
        ' function returns on the first error, so the end log line is written only when none is
        ' found.
        For Each er As DataRow In dtError.Rows
            Dim strMsgId As String = CType(er(5), String)
            If strMsgId.Substring(1, 1) = "E" Then
                Return True
            End If
        Next

        'ログ出力終了
        CommonLog.Loggers.Out.Info("funcHasError(String) end")

        Return False
    End Function

    ''' <summary>
    ''' DataGridViewのエラー項目の背景色を初期化する。
    ''' </summary>
    Private Sub subClearDataGridView()
        'ログ出力開始
        CommonLog.Loggers.Out.Info("subClearDataGridView() start")
        Try
            '規制物質
            For RowCnt As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                For ColCnt As Integer = 0 To regulationFpSpread_Sheet.ColumnCount - 1
                    regulationFpSpread_Sheet.Cells(RowCnt, ColCnt).BackColor = regulationFpSpread_Sheet.Columns(ColCnt).BackColor
                Next
                '含有判定
                subListControlByJudgeYN(RowCnt)
            Next
        Catch ex As Exception
            Throw ex
        Finally
            'ログ出力終了
            CommonLog.Loggers.Out.Info("subClearDataGridView() end")
        End Try

    End Sub

#End Region

End Class
