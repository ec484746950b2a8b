' Event handlers for the ingredient grid form. They confirm and carry out shutdown on close and
' set the keyboard input mode per column. They resize the grid font and turn header-button clicks
' into inserted rows in DetailDataSet.IngredientInfoDataTable or into modal selection dialogs.
' They also toggle the select column, block sub-editors, clear cells on Delete and open a search
' dialog on Ctrl+F. Every header action is gated by blnFinalizeFlg and draws new numbers from the
' shared intNewClassNo, intNewPartsNo and intNewQualiNo counters. After each insertion, subPaintNo
' runs before subSetKaiSou.
Imports Common

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

    ''閉じる
    Private Sub subFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' 開始ログを出力
        CommonLog.Loggers.Out.Info("subFormClosing(Object,FormClosingEventArgs) start")

        Try
            ' When blnBack is True the close goes ahead with no prompt; otherwise closing this
            ' form is treated as quitting the whole program.
            If Not blnBack Then
                ' Mode 1 asks the user a question; a result of 2 cancels the close and leaves the
                ' form open.
                If CommonUtils.P_FuncMsgDisp("AW10019", 1, "").Equals(2) Then
                    e.Cancel = True
                    Return
                End If
                ' Owner must be an A_BasicInfo; any other owner makes CType throw, the general
                ' handler below catches it, and e.Cancel stays at its default so the form still
                ' closes.
                CType(Me.Owner, A_BasicInfo).subBasicClosing()
                ' Looks the current process up by its own id and kills it, so the whole
                ' application ends here, not just this form.
                Dim intPID As Integer = Process.GetCurrentProcess().Id
                Dim p As Process = Process.GetProcessById(intPID)
                p.Kill()
                e.Cancel = False
            End If
        Catch oome As OutOfMemoryException
            ' Out-of-memory is caught before the general handler so it can show its own message
            ' code; errorContent keeps the exception for the message routine in both cases.
            CommonLog.Loggers.Out.Error(oome.ToString)
            CommonUtils.errorContent = oome
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            ' 終了ログを出力
            CommonLog.Loggers.Out.Info("subFormClosing(Object,FormClosingEventArgs) end")
        End Try
    End Sub

    ''セルクリック
    Private Sub IngredientSpread_EnterCell(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles IngredientSpread.EnterCell
        Try
            ' Only columns 0, 2, 9, 10 and 14 switch to Hiragana input; the listed numeric-style
            ' columns and every other column fall to Off. For example, entering column 9 gives
            ' Hiragana, while column 4 reaches Case Else and gets Off.
            Select Case e.Column
                Case 1, 3, 7, 11, 12, 13, 15
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = System.Windows.Forms.ImeMode.Off
                Case 0, 2, 9, 10, 14
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = System.Windows.Forms.ImeMode.Hiragana
                Case Else
                    IngredientSpread_Sheet.Cells(e.Row, e.Column).ImeMode = System.Windows.Forms.ImeMode.Off
            End Select
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            '予期せぬエラーが発生しました。
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 文字を大きくするボタンのクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnFontBiggerClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' ログの開始
            CommonLog.Loggers.Out.Info("subBtnFontBiggerClick(Object,EventArgs) start")
            ' Caps the size at 20: at P_sinFont = 20 the test 21 <= 20 fails and nothing changes.
            ' The size lives on CommonUtils rather than on this form.
            If CommonUtils.P_sinFont + 1 <= 20 Then
                CommonUtils.P_sinFont = CommonUtils.P_sinFont + 1
                ' One Font object is built and assigned to every cell, so the work grows with rows
                ' × columns.
                Dim NFont As New Font("メイリオ", CommonUtils.P_sinFont)
                For intRow = 0 To IngredientSpread_Sheet.RowCount - 1
                    For intCol = 0 To IngredientSpread_Sheet.ColumnCount - 1
                        IngredientSpread_Sheet.Cells(intRow, intCol).Font = NFont
                    Next
                Next
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            '予期せぬエラーが発生しました。
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subBtnFontBiggerClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 文字を小さくするボタンのクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnFontSmallerClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' 処理開始ログ出力
            CommonLog.Loggers.Out.Info("subBtnFontSmallerClick(Object,EventArgs) start")
            ' Only steps down while the result stays above 0, so at a size of 1 the click does
            ' nothing.
            If CommonUtils.P_sinFont - 1 > 0 Then
                CommonUtils.P_sinFont = CommonUtils.P_sinFont - 1
                Dim NFont As New Font("メイリオ", CommonUtils.P_sinFont)
                For intRow = 0 To IngredientSpread_Sheet.RowCount - 1
                    For intCol = 0 To IngredientSpread_Sheet.ColumnCount - 1
                        IngredientSpread_Sheet.Cells(intRow, intCol).Font = NFont
                    Next
                Next
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            '予期せぬエラーが発生しました。
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            ' 処理終了ログ出力
            CommonLog.Loggers.Out.Info("subBtnFontSmallerClick(Object,EventArgs) end")
        End Try
    End Sub

    ''セル押下時処理
    Private Sub IngredientSpread_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles IngredientSpread.CellClick
        Try
            '変更なしの場合、行追加を無効にする
            If Me.IngredientSpread_Sheet.RowCount = 0 Then
                ' Every header button below indexes table rows by ActiveRowIndex, so an empty
                ' sheet must stop here.
                Exit Sub
            End If

            ' Only column-header clicks act. Header row 2 holds the add and select buttons, header
            ' row 1 column 15 is the select-all toggle, and each action is skipped once
            ' blnFinalizeFlg is True.
            If e.ColumnHeader Then
                ''階層追加ボタン
                If e.Column = 0 And e.Row = 2 And Not blnFinalizeFlg Then
                    ' A local alias to the same table object, so adding rows through it changes
                    ' DetailDataSet directly.
                    Dim newIngredientInfoDataTable As CommonDataSet.IngredientInfoDataTableDataTable = DetailDataSet.IngredientInfoDataTable
                    Dim dr As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()
                    ' A new hierarchy also opens a new part and a new material group, so all three
                    ' counters advance.
                    intNewClassNo = intNewClassNo + 1
                    dr.NewClassNo = intNewClassNo
                    intNewPartsNo = intNewPartsNo + 1
                    dr.NewPartsNo = intNewPartsNo
                    intNewQualiNo = intNewQualiNo + 1
                    dr.NewQualiNo = intNewQualiNo

                    ' If the cursor is on the last row there is no block to skip, so the row is
                    ' appended.
                    If Me.IngredientSpread_Sheet.ActiveRowIndex = IngredientSpread_Sheet.RowCount - 1 Then
                        newIngredientInfoDataTable.Rows.Add(dr)
                        Call Me.subPaintNo()
                        Call Me.subSetKaiSou()
                        Exit Sub
                    End If

                    Dim drB As CommonDataSet.IngredientInfoDataTableRow
                    Dim drA As CommonDataSet.IngredientInfoDataTableRow
                    ' Walks down from the row below the cursor and compares each row with the one
                    ' above it. The first change of NewClassNo marks the end of the current
                    ' hierarchy block, and the new row goes there. For example, with NewClassNo
                    ' 1,1,2 and the cursor on row 0, i=1 matches and i=2 differs, so the row is
                    ' inserted at 2. The loop bound comes from the sheet while rows come from the
                    ' table, so sheet rows and table rows must line up one to one.
                    For i As Integer = (Me.IngredientSpread_Sheet.ActiveRowIndex + 1) To IngredientSpread_Sheet.RowCount - 1
                        drB = newIngredientInfoDataTable.Rows(i - 1)
                        drA = newIngredientInfoDataTable.Rows(i)
                        If drA.NewClassNo <> drB.NewClassNo Then
                            newIngredientInfoDataTable.Rows.InsertAt(dr, i)
                            Exit For
                        End If

                        ' The last row was reached without a change, so the block runs to the end
                        ' and the row is appended.
                        If i = Me.IngredientSpread_Sheet.RowCount - 1 Then
                            newIngredientInfoDataTable.Rows.Add(dr)
                            Exit For
                        End If
                    Next

                    ' Renumbering must run before subSetKaiSou, which follows every insertion in
                    ' this handler.
                    Call Me.subPaintNo()
                    Call Me.subSetKaiSou()

                    ' Clears only the local alias; the table itself is untouched.
                    newIngredientInfoDataTable = Nothing
                End If

                ''部品追加ボタン
                If e.Column = 2 And e.Row = 2 And Not blnFinalizeFlg Then
                    Dim newIngredientInfoDataTable As CommonDataSet.IngredientInfoDataTableDataTable = DetailDataSet.IngredientInfoDataTable
                    ' The cursor row is the template: the new part stays in its hierarchy and
                    ' copies its name and count.
                    Dim drRowSource As CommonDataSet.IngredientInfoDataTableRow = newIngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex)
                    Dim dr As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()
                    ' If the source has no NewClassNo, the new row's NewClassNo is also left null.
                    If Not drRowSource.IsNewClassNoNull Then
                        dr.NewClassNo = drRowSource.NewClassNo
                    End If
                    '新で設定する表示順取得
                    intNewPartsNo = intNewPartsNo + 1
                    dr.NewPartsNo = intNewPartsNo
                    intNewQualiNo = intNewQualiNo + 1
                    dr.NewQualiNo = intNewQualiNo

                    dr.階層名称 = drRowSource.階層名称
                    dr.階層員数 = drRowSource.階層員数
                    ' Marks the copied hierarchy level. The material add below sets MargeFlg1 and
                    ' MargeFlg2, and the substance add sets all three flags, one for each level it
                    ' copies.
                    dr.MargeFlg1 = C_MARGED_FLG

                    If Me.IngredientSpread_Sheet.ActiveRowIndex = IngredientSpread_Sheet.RowCount - 1 Then
                        '終端の場合
                        newIngredientInfoDataTable.Rows.Add(dr)
                    Else
                        '途中の場合
                        Dim drB As CommonDataSet.IngredientInfoDataTableRow
                        Dim drA As CommonDataSet.IngredientInfoDataTableRow
                        For i As Integer = (Me.IngredientSpread_Sheet.ActiveRowIndex + 1) To IngredientSpread_Sheet.RowCount - 1
                            drB = newIngredientInfoDataTable.Rows(i - 1)
                            drA = newIngredientInfoDataTable.Rows(i)
                            ' Same block scan as for a hierarchy, but on NewPartsNo, so the new
                            ' part lands after the last row of the cursor's part. For example,
                            ' NewPartsNo 4,4,5 with the cursor on row 0 inserts at 2.
                            If drA.NewPartsNo <> drB.NewPartsNo Then
                                newIngredientInfoDataTable.Rows.InsertAt(dr, i)
                                Exit For
                            End If

                            If i = Me.IngredientSpread_Sheet.RowCount - 1 Then
                                newIngredientInfoDataTable.Rows.Add(dr)
                                Exit For
                            End If
                        Next
                    End If

                    Call Me.subPaintNo()
                    Call Me.subSetKaiSou()

                    newIngredientInfoDataTable = Nothing
                End If

                ''材質追加ボタン
                If e.Column = 5 And e.Row = 2 And Not blnFinalizeFlg Then
                    Dim newIngredientInfoDataTable As CommonDataSet.IngredientInfoDataTableDataTable = DetailDataSet.IngredientInfoDataTable
                    Dim drRowSource As CommonDataSet.IngredientInfoDataTableRow = newIngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex)
                    Dim dr As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()
                    ' The new material inherits both the hierarchy and the part numbers and gets
                    ' only a fresh NewQualiNo.
                    If Not drRowSource.IsNewClassNoNull Then
                        dr.NewClassNo = drRowSource.NewClassNo
                    End If
                    If Not drRowSource.IsNewPartsNoNull Then
                        dr.NewPartsNo = drRowSource.NewPartsNo
                    End If
                    dr.階層名称 = drRowSource.階層名称
                    dr.階層員数 = drRowSource.階層員数
                    dr.部品名称 = drRowSource.部品名称
                    dr.部品員数 = drRowSource.部品員数
                    dr.MargeFlg1 = C_MARGED_FLG
                    dr.MargeFlg2 = C_MARGED_FLG
                    '新で設定する表示順取得
                    intNewQualiNo = intNewQualiNo + 1
                    dr.NewQualiNo = intNewQualiNo


                    If Me.IngredientSpread_Sheet.ActiveRowIndex = IngredientSpread_Sheet.RowCount - 1 Then
                        '終端の場合
                        newIngredientInfoDataTable.Rows.Add(dr)
                        Call Me.subPaintNo()
                        Call Me.subSetKaiSou()
                        Exit Sub
                    End If

                    Dim drB As CommonDataSet.IngredientInfoDataTableRow
                    Dim drA As CommonDataSet.IngredientInfoDataTableRow
                    For i As Integer = (Me.IngredientSpread_Sheet.ActiveRowIndex + 1) To IngredientSpread_Sheet.RowCount - 1
                        drB = newIngredientInfoDataTable.Rows(i - 1)
                        drA = newIngredientInfoDataTable.Rows(i)
                        ' The scan ends at the first change of NewQualiNo, placing the new
                        ' material after every substance row of the current material.
                        If drA.NewQualiNo <> drB.NewQualiNo Then
                            newIngredientInfoDataTable.Rows.InsertAt(dr, i)
                            Exit For
                        End If

                        If i = Me.IngredientSpread_Sheet.RowCount - 1 Then
                            newIngredientInfoDataTable.Rows.Add(dr)
                            Exit For
                        End If
                    Next

                    Call Me.subPaintNo()
                    Call Me.subSetKaiSou()

                    newIngredientInfoDataTable = Nothing
                End If

                ''材質選択ボタン
                If e.Column = 4 AndAlso e.Row = 2 AndAlso Not blnFinalizeFlg Then
                    Dim intActiveColumn As Integer = Me.IngredientSpread_Sheet.ActiveColumnIndex
                    Dim intActiveRow As Integer = Me.IngredientSpread_Sheet.ActiveRowIndex
                    Dim drTarget As CommonDataSet.IngredientInfoDataTableRow = DetailDataSet.IngredientInfoDataTable.Rows(intActiveRow)
                    ' Selection is allowed only while the active cell is in column 4, 5 or 6 and
                    ' the row does not carry MargeFlg3; otherwise an error is shown.
                    If Not (intActiveColumn = 4 Or _
                            intActiveColumn = 5 Or _
                            intActiveColumn = 6) OrElse _
                            drTarget.MargeFlg3 = C_MARGED_FLG Then
                        'エラーメッセージを表示
                        CommonUtils.P_FuncMsgDisp("AE00062", 0, "")
                        ' Both outcomes unlock the header cell recorded in
                        ' intClickRowIndex/intClickColIndex and set blnClickFlg, so the button
                        ' works again on the next click.
                        Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        blnClickFlg = True
                    Else
                        ' Column 4's text gives the pattern: the part before the first '.', used
                        ' only when the dot is not the first character. For example, "12.3" gives
                        ' "12", while "12", ".5" or an empty cell gives an empty pattern.
                        Dim offsetValue As String = DetailDataSet.IngredientInfoDataTable.Rows(intActiveRow)(4).ToString()
                        Dim Ptn As String = String.Empty
                        If offsetValue.Length > 0 AndAlso offsetValue.IndexOf("."c) > 0 Then
                            Ptn = offsetValue.Substring(0, offsetValue.IndexOf("."c))
                        End If

                        Dim Keyword As String = DetailDataSet.IngredientInfoDataTable.Rows(intActiveRow)(5).ToString()
                        Dim newQualityMaterialSelect As A_QualityMaterialSelect
                        ' Column 5's text is passed as the keyword. The dialog is modal and owned
                        ' by this form.
                        newQualityMaterialSelect = New A_QualityMaterialSelect(Ptn, Keyword)
                        newQualityMaterialSelect.Owner = Me
                        newQualityMaterialSelect.ShowDialog()
                        Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        blnClickFlg = True
                    End If
                End If
                ''物質編集の追加
                If e.Column = 12 AndAlso e.Row = 2 AndAlso Not blnFinalizeFlg Then
                    ' Adds another substance under the same material: every hierarchy, part and
                    ' material field and all three numbers are copied, and all three flags are
                    ' set.
                    Dim newIngredientInfoDataTable As CommonDataSet.IngredientInfoDataTableDataTable = DetailDataSet.IngredientInfoDataTable
                    Dim drRowSource As CommonDataSet.IngredientInfoDataTableRow = newIngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex)

                    '新規行を作成する
                    Dim dr As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()

                    dr.階層名称 = drRowSource.階層名称
                    dr.階層員数 = drRowSource.階層員数
                    dr.部品名称 = drRowSource.部品名称
                    dr.部品員数 = drRowSource.部品員数
                    dr.材質用途 = drRowSource.材質用途
                    dr.材質分類ID = drRowSource.材質分類ID
                    dr.材質分類記号 = drRowSource.材質分類記号
                    dr.材質名称 = drRowSource.材質名称
                    dr.材質質量 = drRowSource.材質質量
                    dr.材質単位 = drRowSource.材質単位
                    dr.材質公的規格 = drRowSource.材質公的規格
                    dr.材質コメント = drRowSource.材質コメント
                    dr.MargeFlg1 = C_MARGED_FLG
                    dr.MargeFlg2 = C_MARGED_FLG
                    dr.MargeFlg3 = C_MARGED_FLG
                    If Not drRowSource.IsNewClassNoNull Then
                        dr.NewClassNo = drRowSource.NewClassNo
                    End If
                    If Not drRowSource.IsNewPartsNoNull Then
                        dr.NewPartsNo = drRowSource.NewPartsNo
                    End If
                    If Not drRowSource.IsNewQualiNoNull Then
                        dr.NewQualiNo = drRowSource.NewQualiNo
                    End If
                    If Me.IngredientSpread_Sheet.ActiveRowIndex = IngredientSpread_Sheet.RowCount - 1 Then
                        '終端の場合
                        newIngredientInfoDataTable.Rows.Add(dr)
                        Call Me.subPaintNo()
                        Call Me.subSetKaiSou()
                    Else
                        '途中の場合
                        newIngredientInfoDataTable.Rows.InsertAt(dr, Me.IngredientSpread_Sheet.ActiveRowIndex + 1)
                        Call Me.subPaintNo()
                        Call Me.subSetKaiSou()
                    End If
                End If

                ''物質選択ボタン
                If e.Column = 11 AndAlso e.Row = 2 AndAlso Not blnFinalizeFlg Then
                    ' The substance dialog opens only when the active cell is in column 11 or 12.
                    If Not (Me.IngredientSpread_Sheet.ActiveColumnIndex = 12 OrElse Me.IngredientSpread_Sheet.ActiveColumnIndex = 11) Then
                        CommonUtils.P_FuncMsgDisp("AE00063", 0, "")
                        Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        blnClickFlg = True
                    Else
                        Dim dr As CommonDataSet.IngredientInfoDataTableRow = DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex)
                        ' Passes _strVer, the active row index, the row's CAS number and its
                        ' ELV/RoHS/LR fields to the dialog.
                        Dim newA_SubstanceGSelect As A_SubstanceGSelect = New A_SubstanceGSelect(_strVer, _
                                                                                                 dr.CAS番号, _
                                                                                                 Me.IngredientSpread_Sheet.ActiveRowIndex, _
                                                                                                 dr.ELV_Inapplicability, _
                                                                                                 dr.RoHS_Inapplicability, _
                                                                                                 dr.LR05_Inapplicability, _
                                                                                                 dr.LR07_Inapplicability, _
                                                                                                 dr.ELV適用除外期間, _
                                                                                                 dr.RoHS適用除外期間, _
                                                                                                 dr.RoHS全カテゴリー, _
                                                                                                 dr.ELV選択条件区分, _
                                                                                                 dr.RoHS選択条件区分)
                        newA_SubstanceGSelect.Owner = Me
                        newA_SubstanceGSelect.ShowDialog()
                        Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
                        blnClickFlg = True
                    End If
                End If

                ''選択列
                If e.Column = 15 AndAlso e.Row = 1 AndAlso Not blnFinalizeFlg Then
                    ''全て初期化
                    subSetAllNullFlg(-1)

                    Dim obj As Object = CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.ColumnHeader.Cells(1, 15).Value

                    Dim blnSelectAll As Boolean = False
                    ' In VB, CStr(Nothing) is "", so an unset header counts as not selected. A
                    ' non-Boolean text value makes CBool throw, and the handler below catches it.
                    If Not String.IsNullOrEmpty(CStr(obj)) AndAlso CBool(obj) Then
                        blnSelectAll = True
                    End If
                    ''選択列ヘッダークリック処理
                    If blnSelectAll Then
                        ''選択列ヘッダークリックでTrueの場合
                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).SuspendLayout()
                        ''データがTrueの行を変更します。
                        For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                            ' CBool of an empty cell value is False, so unset rows are left alone.
                            If CBool(CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.Cells(i, 15).Value) Then
                                CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.Cells(i, 15).Value = False
                            End If
                        Next
                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ResumeLayout(True)

                        ''選択列ヘッダ元に戻します。
                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.ColumnHeader.Cells(1, 15).Value = False

                        ' AcceptChanges marks every row of the table unchanged, including rows
                        ' added earlier and not yet saved.
                        Call Me.DetailDataSet.IngredientInfoDataTable.AcceptChanges()
                    Else
                        ''選択列ヘッダークリックでFalseの場合
                        ''ワーニングメセージ表示
                        If CommonUtils.P_FuncMsgDisp("AW00018", 1, "") = 2 Then
                            Exit Sub
                        End If

                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).SuspendLayout()
                        ''基材以外Trueにします。
                        For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                            ' Select-all is not every row: rows where funcblnCheckSubstanceIsNull
                            ' is true, rows already checked, and rows whose funcintREGULATIONCount
                            ' is above 0 are all left unchecked.
                            If funcblnCheckSubstanceIsNull(i) Then
                                Continue For
                            End If
                            If CBool(CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.Cells(i, 15).Value) Then
                                Continue For
                            End If
                            If funcintREGULATIONCount(i) <= 0 Then
                                CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.Cells(i, 15).Value = True
                            End If
                        Next
                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ResumeLayout(True)

                        ''選択列ヘッダー操作
                        CType(Me.IngredientSpread, FarPoint.Win.Spread.FpSpread).ActiveSheet.ColumnHeader.Cells(1, 15).Value = True
                        Call Me.DetailDataSet.IngredientInfoDataTable.AcceptChanges()
                    End If
                End If
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            '予期せぬエラーが発生しました。
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' セル入力モード開始時のイベント(SubEditorOpeningイベント)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_SubEditorOpening(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SubEditorOpeningEventArgs) Handles IngredientSpread.SubEditorOpening

        ' 処理開始ログを出力
        Common.CommonLog.Loggers.Out.Info("IngredientSpread_SubEditorOpening(System.Object, System.EventArgs) start")

        Try
            ' Cancels every sub-editor request, so no cell in the grid ever opens a popup editor.
            e.Cancel = True
        Catch ex As Exception
            'ログを出力
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            '予期せぬエラーが発生しました。
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            ' 処理終了ログを出力
            Common.CommonLog.Loggers.Out.Info("IngredientSpread_SubEditorOpening(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' キー押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles IngredientSpread.KeyDown
        ''Delキーの場合
        If e.KeyCode = Keys.Delete Then
            ''選択行数を取得
            Dim intSelectionCount As Integer = IngredientSpread_Sheet.SelectionCount
            ' With ranges selected, a range whose first column is locked is skipped. If any column
            ' inside a range is locked or equals intArbitrarySubstance, the loop stops and later
            ' ranges are not cleared either.
            If intSelectionCount > 0 Then
                For i As Integer = 0 To IngredientSpread_Sheet.SelectionCount - 1
                    Dim crTemp As FarPoint.Win.Spread.Model.CellRange = IngredientSpread_Sheet.GetSelections()(i)
                    ''ロックでない場合消除可能
                    If Not IngredientSpread_Sheet.Columns(crTemp.Column).Locked Then
                        ''列判断フラグ
                        Dim blnColJudgeFlg As Boolean = False
                        For index As Integer = crTemp.Column To crTemp.Column + crTemp.ColumnCount - 1
                            If IngredientSpread_Sheet.Columns(index).Locked OrElse index = intArbitrarySubstance Then
                                blnColJudgeFlg = True
                                Exit For
                            End If
                        Next
                        ''列判断フラグTrueの場合
                        If blnColJudgeFlg Then
                            Exit For
                        Else
                            ' The final True clears only the data, leaving cell formatting in
                            ' place.
                            IngredientSpread_Sheet.ClearRange(crTemp.Row, crTemp.Column, crTemp.RowCount, crTemp.ColumnCount, True)
                        End If

                    End If
                Next
            Else
                ''ロックでない場合消除可能
                If Not (IngredientSpread_Sheet.Columns(IngredientSpread_Sheet.ActiveColumnIndex).Locked OrElse IngredientSpread_Sheet.ActiveColumnIndex = intArbitrarySubstance) Then
                    IngredientSpread_Sheet.ClearRange(IngredientSpread_Sheet.ActiveRowIndex, IngredientSpread_Sheet.ActiveColumnIndex, 1, 1, True)
                End If
            End If
            ' Marks the key handled so the grid's own Delete handling does not also run.
            e.Handled = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.F Then
            ' Ctrl+F opens a modal search dialog over the grid. This branch leaves e.Handled
            ' unset.
            Dim newspreadsearch As A_SpreadSearch = New A_SpreadSearch(IngredientSpread, "")
            newspreadsearch.ShowDialog()
        End If
    End Sub

End Class
