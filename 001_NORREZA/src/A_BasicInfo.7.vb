' Event handlers of the basic-information form that drive the FarPoint sheet BasicSpread_Sheet and
' the area checkboxes, plus two reset routines. Two checkboxes show or hide the column groups 5–14
' and 15–20. Six area checkboxes copy one row's value from dtbAreaDB into dtbAreaChk. Delete and
' Ctrl+V on the sheet ask AW00015 before touching a filled cell in column 6 or 7 of a row whose
' column 23 or 24 holds "1", and header cell (2,0) works as a select-all toggle for column 0.
' MouseDown and MouseUp share intClickRowIndex, intClickColIndex and blnClickFlg to lock that
' header cell between press and release. Many handlers share one catch pattern: log the exception,
' store it in CommonUtils.errorContent and show AE00198.
Imports FarPoint.Win.Spread
Imports Common

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    '''詳細表示選択１チェックボックスチェック
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>詳細表示選択１チェックボックスチェック</remarks>
    Private Sub subChkDetailsDispSelect1CheckedChanged(sender As Object, e As EventArgs) Handles chk_DetailsDispSelect1.CheckedChanged

        'ログ出力
        CommonLog.Loggers.Out.Info("subChkDetailsDispSelect1CheckedChanged(Object, EventArgs) start")
        ' P_SubDisable(Me) here is paired with P_SubEnable(Me) in Finally, so whatever the first
        ' call changes on the form is undone even when a column index throws and the catch shows
        ' AE00198.
        Try

            '画面制御
            CommonUtils.P_SubDisable(Me)

            ' Checked shows the ten columns 5 through 14, and unchecked hides the same ten.
            ' Columns 15–20 belong to the second checkbox, so the two ranges never overlap. For
            ' example, unchecking hides 5..14 and leaves 15..20 as they were. A sheet with fewer
            ' than 15 columns throws on the first missing index and lands in the catch.
            If chk_DetailsDispSelect1.Checked Then
                BasicSpread_Sheet.Columns(5).Visible = True
                BasicSpread_Sheet.Columns(6).Visible = True
                BasicSpread_Sheet.Columns(7).Visible = True
                BasicSpread_Sheet.Columns(8).Visible = True
                BasicSpread_Sheet.Columns(9).Visible = True
                BasicSpread_Sheet.Columns(10).Visible = True
                BasicSpread_Sheet.Columns(11).Visible = True
                BasicSpread_Sheet.Columns(12).Visible = True
                BasicSpread_Sheet.Columns(13).Visible = True
                BasicSpread_Sheet.Columns(14).Visible = True
            Else
                BasicSpread_Sheet.Columns(5).Visible = False
                BasicSpread_Sheet.Columns(6).Visible = False
                BasicSpread_Sheet.Columns(7).Visible = False
                BasicSpread_Sheet.Columns(8).Visible = False
                BasicSpread_Sheet.Columns(9).Visible = False
                BasicSpread_Sheet.Columns(10).Visible = False
                BasicSpread_Sheet.Columns(11).Visible = False
                BasicSpread_Sheet.Columns(12).Visible = False
                BasicSpread_Sheet.Columns(13).Visible = False
                BasicSpread_Sheet.Columns(14).Visible = False
            End If

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.[Error](ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            '画面制御
            CommonUtils.P_SubEnable(Me)

            'ログ出力
            CommonLog.Loggers.Out.Info("subChkDetailsDispSelect1CheckedChanged(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''詳細表示選択２チェックボックスチェック
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>詳細表示選択２チェックボックスチェック</remarks>
    Private Sub subChkDetailsDispSelect2CheckedChanged(sender As Object, e As EventArgs) Handles chk_DetailsDispSelect2.CheckedChanged

        'ログ出力
        CommonLog.Loggers.Out.Info("subChkDetailsDispSelect2CheckedChanged(Object, EventArgs) start")
        ' Same disable/enable pairing as the first detail handler, so the form is restored even
        ' when a column access fails.
        Try

            '画面制御
            CommonUtils.P_SubDisable(Me)

            ' Checked shows the six columns 15 through 20, and unchecked hides them. Columns 21,
            ' 23 and 24, which other handlers read, are never changed here, so their visibility
            ' comes only from elsewhere.
            If chk_DetailsDispSelect2.Checked Then
                BasicSpread_Sheet.Columns(15).Visible = True
                BasicSpread_Sheet.Columns(16).Visible = True
                BasicSpread_Sheet.Columns(17).Visible = True
                BasicSpread_Sheet.Columns(18).Visible = True
                BasicSpread_Sheet.Columns(19).Visible = True
                BasicSpread_Sheet.Columns(20).Visible = True
            Else
                BasicSpread_Sheet.Columns(15).Visible = False
                BasicSpread_Sheet.Columns(16).Visible = False
                BasicSpread_Sheet.Columns(17).Visible = False
                BasicSpread_Sheet.Columns(18).Visible = False
                BasicSpread_Sheet.Columns(19).Visible = False
                BasicSpread_Sheet.Columns(20).Visible = False
            End If

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.[Error](ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            '画面制御
            CommonUtils.P_SubEnable(Me)

            'ログ出力
            CommonLog.Loggers.Out.Info("subChkDetailsDispSelect2CheckedChanged(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P１)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P１)</remarks>
    Private Sub subChkPEria1CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_1.CheckedChanged
        ' Each area checkbox Pn is tied to row n-1 of both dtbAreaChk and dtbAreaDB, and only
        ' column 0 is used. Checking copies the DB value into the check table, and unchecking
        ' blanks that slot with String.Empty. Both tables must hold at least six rows, or the P6
        ' handler throws and shows AE00198. Unlike the detail handlers, the start log runs inside
        ' Try and the form is not disabled.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria1CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_1.Checked Then

                '配列に設定
                dtbAreaChk.Rows(0).Item(0) = dtbAreaDB.Rows(0).Item(0)
                ' subInputStatus runs only after the slot has been filled and only on checking.
                ' Unchecking blanks the slot without calling it.
                subInputStatus(chk_P_Eria_1)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(0).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria1CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P2)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P2)</remarks>
    Private Sub subChkPEria2CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_2.CheckedChanged
        ' P2 uses row index 1 of both tables, with the same fill-then-subInputStatus order on
        ' checking and a blank slot on unchecking.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria2CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_2.Checked Then

                '配列に設定
                dtbAreaChk.Rows(1).Item(0) = dtbAreaDB.Rows(1).Item(0)
                subInputStatus(chk_P_Eria_2)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(1).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria2CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P3)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P3)</remarks>
    Private Sub subChkPEria3CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_3.CheckedChanged
        ' P3 uses row index 2 of both tables.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria3CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_3.Checked Then

                '配列に設定
                dtbAreaChk.Rows(2).Item(0) = dtbAreaDB.Rows(2).Item(0)
                subInputStatus(chk_P_Eria_3)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(2).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.[Error](ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria3CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P4)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P4)</remarks>
    Private Sub subChkPEria4CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_4.CheckedChanged
        ' P4 uses row index 3 of both tables.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria4CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_4.Checked Then

                '配列に設定
                dtbAreaChk.Rows(3).Item(0) = dtbAreaDB.Rows(3).Item(0)
                subInputStatus(chk_P_Eria_4)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(3).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria4CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P5)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P5)</remarks>
    Private Sub subChkPEria5CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_5.CheckedChanged
        ' P5 uses row index 4 of both tables.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria5CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_5.Checked Then

                '配列に設定
                dtbAreaChk.Rows(4).Item(0) = dtbAreaDB.Rows(4).Item(0)
                subInputStatus(chk_P_Eria_5)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(4).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria5CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''エリアチェックボックスクリック(P6)
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>エリアチェックボックスクリック(P6)</remarks>
    Private Sub subChkPEria6CheckedChanged(sender As Object, e As EventArgs) Handles chk_P_Eria_6.CheckedChanged
        ' P6 uses row index 5, the highest index the area handlers touch, so both tables need at
        ' least six rows.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria6CheckedChanged(Object,KeyPressEventArgs) start")

            'ボタン選択時
            If chk_P_Eria_6.Checked Then

                '配列に設定
                dtbAreaChk.Rows(5).Item(0) = dtbAreaDB.Rows(5).Item(0)
                subInputStatus(chk_P_Eria_6)

            Else
                '未選択時のためNULLをセット
                dtbAreaChk.Rows(5).Item(0) = String.Empty
            End If

        Catch ex As Exception

            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subChkPEria6CheckedChanged(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''メモバークリック
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>メモバークリック</remarks>
    Private Sub MemBarClick(sender As Object, e As EventArgs) Handles Mem_Bar.Click

        ' Setting EditMode to False ends any cell edit in progress on the sheet, so a click on the
        ' memo bar leaves the sheet in cell-selection mode.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("Mem_Bar_Click(Object,KeyPressEventArgs) start")

            'スプレッドをセル選択モードへ
            BasicSpread.EditMode = False

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("Mem_Bar_Click(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''DataGridViewエラー
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>DataGridViewエラー</remarks>
    Private Sub subCustomHeaderDataGridViewDataError(sender As Object, e As DataGridViewDataErrorEventArgs)

        ' No Handles clause is attached, so this runs only if it is wired up with AddHandler. It
        ' does nothing but log, and the event's ThrowException is left at its default, so a
        ' reported data error goes no further than the log lines.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("subCustomHeaderDataGridViewDataError(Object,KeyPressEventArgs) start")

            'EditMode以外には適用なしであるため処理なし

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("subCustomHeaderDataGridViewDataError(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''スプレッドのセルがアクティブになるとき ImeMode を設定する
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレッドのセルがアクティブになるとき ImeMode を設定する</remarks>
    Private Sub BasicSpread_EnterCell(ByVal sender As Object, ByVal e As EnterCellEventArgs) Handles BasicSpread.EnterCell
        ' The IME mode is set on the single cell being entered, and it stays on that cell after
        ' focus moves. For example, entering row 3, column 8 sets Hiragana on cell (3,8) only.
        Try
            'ログ出力
            CommonLog.Loggers.Out.Info("BasicSpread_EnterCell(Object,KeyPressEventArgs) start")

            'Switch分でセルの列位置によってimeModeを判断し処理を行う
            Select Case e.Column
                ' These listed columns get the same Off result as Case Else. Only the next case
                ' decides which columns differ.
                Case 2, 4, 6, 7, 9, 12, 13, 14
                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off

                ' Columns 1, 3, 5, 8 and 10 are the only columns switched to Hiragana input.
                Case 1, 3, 5, 8, 10
                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Hiragana

                ' Any column not listed, such as 0, 11 or 15 and above, also gets Off.
                Case Else
                    BasicSpread_Sheet.Cells(e.Row, e.Column).ImeMode = ImeMode.Off
            End Select

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("BasicSpread_EnterCell(Object,KeyPressEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    '''スプレットコンボボックスにフォーカスが移ったときのイベント
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレットコンボボックスにフォーカスが移ったときの処理</remarks>
    Private Sub BasicSpread_SubEditorOpening(ByVal sender As Object, ByVal e As SubEditorOpeningEventArgs) Handles BasicSpread.SubEditorOpening
        'ログ出力
        CommonLog.Loggers.Out.Info("BasicSpread_SubEditorOpening(System.Object, System.EventArgs) start")

        ' The log call sits outside Try, unlike most handlers here.
        Try
            ' Cancel is set with no condition, so no cell's sub-editor ever opens on this sheet.
            e.Cancel = True

        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("BasicSpread_SubEditorOpening(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''KeyDown変更時のイベント
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>KeyDownの時の処理</remarks>
    Private Sub BasicSpread_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles BasicSpread.KeyDown

        '削除キー押下
        If e.KeyCode = Keys.Delete Then

            '選択項目がある場合
            Dim intSelectionCount As Integer = BasicSpread_Sheet.SelectionCount
            ' Each selected range is handled in turn. A range whose first column is locked is
            ' skipped, and the loop moves to the next range. A range that contains any locked
            ' column further right ends the whole loop through the Exit For below, so later ranges
            ' are left untouched and earlier ranges stay cleared. This handler has no Try, so an
            ' exception here reaches the caller.
            If intSelectionCount > 0 Then
                '選択分ループ
                For j As Integer = 0 To BasicSpread_Sheet.SelectionCount - 1

                    '選択範囲取得
                    Dim sel As FarPoint.Win.Spread.Model.CellRange = _
                        BasicSpread_Sheet.GetSelections()(j)

                    '開始列が編集不可の場合は処理なし
                    If BasicSpread_Sheet.Columns(sel.Column).Locked = False Then

                        'ロックされているセルが含まれる場合は処理なし
                        Dim blnLookFlg As Boolean = False
                        ' The scan covers every column of the range. For example, a range starting
                        ' at column 5 with ColumnCount 3 checks columns 5, 6 and 7.
                        For col As Integer = sel.Column To (sel.Column + sel.ColumnCount - 1)
                            If BasicSpread_Sheet.Columns(col).Locked = True Then
                                blnLookFlg = True
                                Exit For
                            End If
                        Next col

                        '処理終了
                        If blnLookFlg Then
                            ' This Exit For sits in the selection loop, not the column scan, so it
                            ' stops every remaining range.
                            Exit For
                        End If


                        ' blnKeepFlg decides the whole range: one OK on AW00015 keeps every cell
                        ' in it. Only filled cells in columns 6 and 7 are examined, and every
                        ' other cell goes straight to Continue For.
                        Dim blnKeepFlg As Boolean = False
                        ' Example: a range over rows 2–4 and columns 6–7, all filled, with only
                        ' row 3 flagged. That prompts at (3,6), and if the user declines, prompts
                        ' again at (3,7). Declining both clears the range.
                        For row As Integer = sel.Row To (sel.Row + sel.RowCount - 1)
                            For col As Integer = sel.Column To (sel.Column + sel.ColumnCount - 1)
                                '変更前の内容を保持（登録するか確認するため）
                                If col = 6 AndAlso Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(row, col).Value) Then

                                ElseIf col = 7 AndAlso Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(row, col).Value) Then

                                Else
                                    ' Empty cells in columns 6 and 7, and all other columns, never
                                    ' prompt. They are cleared with the rest unless another cell
                                    ' keeps the range.
                                    Continue For
                                End If

                                ' Cell values are Object and are converted to String on
                                ' assignment. An empty cell gives Nothing, and "1".Equals(Nothing)
                                ' is False, so an empty flag never prompts.
                                Dim sForNewName As String = BasicSpread_Sheet.Cells(row, 23).Value
                                Dim sForNewKana As String = BasicSpread_Sheet.Cells(row, 24).Value
                                If "1".Equals(sForNewName) OrElse "1".Equals(sForNewKana) Then
                                    'メッセージ表示（数字一覧取込ビューを引き継ぐか)
                                    Dim rtn As Integer = CommonUtils.P_FuncMsgDisp("AW00015")

                                    ' A declined prompt does not stop the scan. Later qualifying
                                    ' cells of the same range can still prompt and still keep it.
                                    If rtn = DialogResult.OK Then
                                        '変更前の内容を保持する
                                        blnKeepFlg = True
                                        ' This exits only the column loop. The row loop leaves
                                        ' through the blnKeepFlg test after Next.
                                        Exit For
                                    Else
                                        '何もしない
                                    End If
                                End If

                            Next
                            ' Propagates the keep decision out of the row loop so that no further
                            ' prompts appear for this range.
                            If blnKeepFlg Then Exit For
                        Next

                        ' The final True makes ClearRange data-only, so values are removed while
                        ' cell formatting and types stay.
                        If Not blnKeepFlg Then BasicSpread_Sheet.ClearRange(sel.Row, sel.Column, sel.RowCount, sel.ColumnCount, True)
                    End If


                Next

            Else
                ' The same data-only clear is applied to the single active cell of an unlocked column.
                ' As for a range, a filled cell in column 6 or 7 of a row flagged "1" in column 23 or
                ' 24 first asks AW00015, and OK keeps the content.
                Dim intRow As Integer = BasicSpread_Sheet.ActiveRowIndex
                ' The active cell is used only when nothing is selected. Only its own column's
                ' lock is tested.
                Dim intCol As Integer = BasicSpread_Sheet.ActiveColumnIndex
                If Not BasicSpread_Sheet.Columns(intCol).Locked Then
                    Dim blnKeepFlg As Boolean = False
                    ' CStr is applied to the flag cells here, while the range path assigns them
                    ' straight to String. An empty flag gives a non-"1" result either way.
                    If (intCol = 6 OrElse intCol = 7) AndAlso Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(intRow, intCol).Value) Then
                        If "1".Equals(CStr(BasicSpread_Sheet.Cells(intRow, 23).Value)) OrElse "1".Equals(CStr(BasicSpread_Sheet.Cells(intRow, 24).Value)) Then
                            'メッセージ表示（数字一覧取込ビューを引き継ぐか)
                            blnKeepFlg = (CommonUtils.P_FuncMsgDisp("AW00015") = DialogResult.OK)
                        End If
                    End If
                    ' A one-by-one data-only clear of the active cell, the same call shape as the
                    ' range clear.
                    If Not blnKeepFlg Then BasicSpread_Sheet.ClearRange(intRow, intCol, 1, 1, True)
                End If
            End If

            ' The Delete branch marks the key as handled, so the sheet does not repeat the
            ' clear. The Ctrl+V branch marks it only when the old content is kept; otherwise, and
            ' after Ctrl+F, the sheet's own key handling still runs.
            e.Handled = True

        ElseIf e.Control AndAlso e.KeyCode = Keys.V Then

            ' Only the first selection range is used: its top-left cell anchors the pasted block,
            ' and further ranges are ignored. This branch only inspects cells and never writes any
            ' itself.
            Dim intSelectionCount As Integer = BasicSpread_Sheet.SelectionCount
            If intSelectionCount > 0 Then
                '選択範囲取得
                Dim sel As FarPoint.Win.Spread.Model.CellRange = _
                    BasicSpread_Sheet.GetSelections()(0)

                Dim iRow As Integer = sel.Row
                Dim iCol As Integer = sel.Column

                'クリップボード内の文字列を取得
                Dim sClipText As String = My.Computer.Clipboard.GetText()
                ' An empty or whitespace-only clipboard returns without setting Handled, leaving
                ' the keystroke to the sheet.
                If String.IsNullOrWhiteSpace(sClipText) Then Return

                '置換文字の設定
                sClipText = sClipText.Replace(Environment.NewLine, ControlChars.Cr)

                'tab,enterに置換
                Dim Rows() As String = sClipText.Split(ControlChars.Cr)
                ' CRLF is first turned into CR, and the text is then split on CR. A trailing line
                ' break leaves an empty last element, which is dropped. For example,
                ' "A\tB\r\nC\tD\r\n" gives three parts and maxRow 2, while "A" gives maxRow 1.
                ' Bare LF breaks are not split.
                Dim maxRow As Integer = If(Rows(Rows.Length - 1).Length = 0, Rows.Length - 1, Rows.Length)

                ' Each clipboard line maps to one sheet row starting at iRow. Each tab-separated
                ' field j maps to column iCol + j.
                For i As Integer = 0 To maxRow - 1
                    Dim Cols() As String = Rows(i).Split(ControlChars.Tab)
                    ' Example: a 2-row, 3-field paste anchored at (4,5) checks (4,6), (4,7), (5,6)
                    ' and (5,7). The first field lands in column 5, which is never checked.
                    For j As Integer = 0 To Cols.Length - 1

                        ' Column 6 compares the pasted field with the cell's Value converted by
                        ' CStr. Only a field that differs from the current content can prompt.
                        If iCol + j = 6 Then
                            If Not Cols(j).Equals(CStr(BasicSpread_Sheet.Cells(iRow, 6).Value)) Then
                                '既存の名称と異なる場合
                                Dim sForNewName As String = BasicSpread_Sheet.Cells(iRow, 23).Value
                                Dim sForNewKana As String = BasicSpread_Sheet.Cells(iRow, 24).Value
                                If "1".Equals(sForNewName) OrElse "1".Equals(sForNewKana) Then
                                    'メッセージ表示（数字一覧取込ビューを引き継ぐか)
                                    Dim rtn As Integer = CommonUtils.P_FuncMsgDisp("AW00015")

                                    ' OK marks the key as handled and leaves at once, so the whole
                                    ' paste is dropped, including fields already checked.
                                    ' Declining continues checking.
                                    If rtn = DialogResult.OK Then
                                        '変更前の内容を保持する
                                        e.Handled = True
                                        Exit Sub
                                    Else
                                        '何もしない
                                    End If
                                End If
                            End If
                        End If

                        ' Column 7 compares against the cell's displayed Text rather than its
                        ' Value.
                        If iCol + j = 7 Then
                            If Not Cols(j).Equals(BasicSpread_Sheet.Cells(iRow, 7).Text) Then
                                '既存手動検索名と異なる場合
                                Dim sForNewKana As String = BasicSpread_Sheet.Cells(iRow, 23).Value
                                ' The two locals read columns 23 and 24 in the opposite order from
                                ' the column 6 check. Both are tested with OrElse, so the outcome
                                ' is the same.
                                Dim sForNewName As String = BasicSpread_Sheet.Cells(iRow, 24).Value
                                If "1".Equals(sForNewKana) OrElse "1".Equals(sForNewName) Then
                                    'メッセージ表示（数字一覧取込ビューを引き継ぐか)
                                    Dim rtn As Integer = CommonUtils.P_FuncMsgDisp("AW00015")

                                    If rtn = DialogResult.OK Then
                                        '変更前の内容を保持する
                                        e.Handled = True
                                        Exit Sub
                                    Else
                                        '何もしない
                                    End If
                                End If
                            End If
                        End If

                    Next
                    ' Only the row advances per clipboard line. The anchor column iCol stays fixed
                    ' for every line.
                    iRow = iRow + 1
                Next
            End If
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then

            'スプレッド検索ビューに情報を引き渡す
            Dim frm As A_SpreadSearch = New A_SpreadSearch(BasicSpread, "")
            ' The search dialog gets the sheet control and an empty string and runs modally. It is
            ' disposed explicitly because a form shown with ShowDialog is not disposed on close.
            frm.ShowDialog()
            frm.Dispose()

        End If

    End Sub

    ''' <summary>
    '''スプレットセル選択時
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>セル選択を行った時の処理</remarks>
    Private Sub CustomSpread_CellClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles BasicSpread.CellClick

        'ログ出力
        CommonLog.Loggers.Out.Info("CustomSpread_CellClick(System.Object, System.EventArgs) start")
        Try
            ' Only a click on column-header cell (2,0) acts, and that cell holds the select-all
            ' state.
            If e.ColumnHeader AndAlso e.Column = 0 And e.Row = 2 Then
                ' When the header is already True, every row's column 0 is set False along with
                ' the header.
                If CBool(BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value) Then
                    For index As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        BasicSpread_Sheet.Cells(index, 0).Value = False
                    Next
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
                Else
                    ' When checking all, only rows with a value in column 4 or column 2 are set
                    ' True. Other rows keep their current column 0 value rather than being reset.
                    ' For example, with 5 rows where only rows 0 and 3 have data, only those two
                    ' change.
                    For index As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(index, 4).Value) OrElse Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(index, 2).Value) Then
                            BasicSpread_Sheet.Cells(index, 0).Value = True
                        End If
                    Next
                    ' The header becomes True even if no row qualified, so the next click takes
                    ' the clear-all branch.
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = True
                End If
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("CustomSpread_CellClick(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''スプレットセルダブルクリック処理
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレットセルダブルクリックの時の処理</remarks>
    Private Sub BasicSpread_CellDoubleClick(ByVal sender As Object, ByVal e As CellClickEventArgs) Handles BasicSpread.CellDoubleClick

        'ログ出力
        CommonLog.Loggers.Out.Info("BasicSpread_CellDoubleClick(System.Object, System.EventArgs) start")
        Try
            ' This repeats the CellClick toggle exactly, so the two handlers must be changed
            ' together to keep one behaviour.
            If e.ColumnHeader AndAlso e.Column = 0 And e.Row = 2 Then
                If CBool(BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value) Then
                    For index As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        BasicSpread_Sheet.Cells(index, 0).Value = False
                    Next
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
                Else
                    For index As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                        If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(index, 4).Value) OrElse Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(index, 2).Value) Then
                            BasicSpread_Sheet.Cells(index, 0).Value = True
                        End If
                    Next
                    BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = True
                End If
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            'ログ出力
            CommonLog.Loggers.Out.Info("BasicSpread_CellDoubleClick(System.Object, System.EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    '''スプレットマウスダウン時にセルにロックをかけない
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレットマウスダウン時にセルにロックをかけない</remarks>
    Private Sub BasicSpread_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles BasicSpread.MouseDown
        ' Only the left button counts. The hit must be the column header at row 2, column 0, the
        ' same cell the click handlers toggle.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim hit As HitTestInformation = Me.BasicSpread.HitTest(e.X, e.Y)
            If IsNothing(hit) = False AndAlso IsNothing(hit.HeaderInfo) = False AndAlso hit.Type = HitTestType.ColumnHeader AndAlso hit.HeaderInfo.Column = 0 AndAlso hit.HeaderInfo.Row = 2 Then
                intClickRowIndex = hit.HeaderInfo.Row
                intClickColIndex = hit.HeaderInfo.Column
                ' The cell stays locked from button press until MouseUp releases it.
                BasicSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = True
                ' blnClickFlg False records that a lock is pending, and MouseUp acts only in that
                ' state.
                blnClickFlg = False
            End If
        End If

    End Sub

    ''' <summary>
    '''スプレットマウスダウン時にセルのロックを解除
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレットマウスダウン時にセルのロックを解除</remarks>
    Private Sub BasicSpread_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles BasicSpread.MouseUp

        ' Unlocks the cell recorded by MouseDown and sets the flag back to True, so a later
        ' MouseUp elsewhere does nothing.
        If Not blnClickFlg Then
            BasicSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
            blnClickFlg = True
        End If

    End Sub

    ''' <summary>
    '''スプレットが変えられたとき変えられる前の内容を保持
    ''' </summary>
    ''' <param name="sender">イベントハンドラ</param>
    ''' <param name="e">イベント</param>
    ''' <remarks>スプレットが変えられたとき変えられる前の内容を保持</remarks>
    Private Sub BasicSpread_Change(ByVal sender As Object, ByVal e As ChangeEventArgs) Handles BasicSpread.Change

        ' This handler has no Finally and no start or end log, unlike the others.
        Try
            ' Only edits to columns 6 and 7 are examined, and the flags are read from columns 23
            ' and 24 of the edited row.
            If e.Column = 6 OrElse e.Column = 7 Then
                Dim intRow As Integer = e.Row
                Dim sForNewName As String = BasicSpread_Sheet.Cells(intRow, 23).Value
                Dim sForNewKana As String = BasicSpread_Sheet.Cells(intRow, 24).Value
                If "1".Equals(sForNewName) OrElse "1".Equals(sForNewKana) Then
                    'メッセージ表示（数字一覧取込ビューを引き継ぐか)
                    Dim rtn As Integer = CommonUtils.P_FuncMsgDisp("AW00015")

                    ' Neither answer to AW00015 leads to any further work in this method, and the
                    ' cell is not written here.
                    If rtn = DialogResult.OK Then
                        '何もしない
                    Else
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            'ログ出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            'エラー内容格納
            CommonUtils.errorContent = ex

            'エラーメッセージ表示（AE00198: システムエラーが発生しました。）
            CommonUtils.P_FuncMsgDisp("AE00198")

        End Try
    End Sub

    ''' <summary>
    '''入力項目初期化
    ''' </summary>
    ''' <remarks>入力項目の内容を初期化し、
    ''' データ取得基本となる項目にデフォルト表示する</remarks>
    Private Sub subClear()

        'ログ出力
        CommonLog.Loggers.Out.Info("subClear() start")

        '公司情報項目クリア
        subPClear()
        ' The client-info flag is reset between the P and C clears.
        chk_ClientInfoInputted.Checked = False

        '会計情報項目クリア
        subCClear()

        '詳細表示選択状態
        chk_DetailsDispSelect1.Checked = True
        ' Setting the detail checkboxes raises their CheckedChanged handlers only when a value
        ' actually changes. A box that was False shows its columns again, while a box already True
        ' fires no event and leaves its columns as they are.
        chk_DetailsDispSelect2.Checked = True

        '滑動バーのクリア
        BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False

        'チェックボックスの色をデフォルトに戻す
        subClearColor()
        subPClearColor()
        subCClearColor()
        'ログ出力
        CommonLog.Loggers.Out.Info("subClear() end")

    End Sub

    ''' <summary>
    '''データグリッドビュー選択項目クリア
    ''' </summary>
    ''' <param name="intInitialRowCount"></param>
    ''' <remarks>「クリア」ボタンを押下した後に、
    ''' 選択中の内容をクリアする</remarks>
    Private Sub subDataGridView(intInitialRowCount As Integer)
        'ログ出力
        CommonLog.Loggers.Out.Info("subDataGridView(Integer) start")

        ' Every non-empty column 21 value is passed to comFileIo.SubRemoveFile before the rows are
        ' cleared, because Rows.Clear discards those values.
        For index As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            If (Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(index, 21).Value)) Then
                comFileIo.SubRemoveFile(BasicSpread_Sheet.Cells(index, 21).Value)

            End If

        Next

        ' The enable/disable order here is the reverse of the detail handlers. The method ends
        ' with P_SubDisable(Me), so its caller is left responsible for enabling the form again.
        CommonUtils.P_SubEnable(Me)
        ' All rows are removed and then rebuilt by subAddBasicSpreadRow with intInitialRowCount
        ' rows.
        BasicSpread_Sheet.Rows.Clear()
        '行追加
        subAddBasicSpreadRow(intInitialRowCount)

        CommonUtils.P_SubDisable(Me)

        ' Resetting header cell (2,0) to False means the next header click takes the check-all
        ' branch for the new rows.
        BasicSpread_Sheet.ColumnHeader.Cells(2, 0).Value = False
        'ログ出力
        CommonLog.Loggers.Out.Info("subDataGridView(Integer) end")

    End Sub

End Class
