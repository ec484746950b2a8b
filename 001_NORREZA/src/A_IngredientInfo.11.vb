' Helper routines for the ingredient form that drive its spreadsheet grid and some state shared
' through CommonUtils. subSetWidth gives each column its cell type, value range and width.
' subSetPageEnable switches the form between read-only and editable, then setLockColor repaints
' the columns from their Locked state. subSetKaiSou turns runs of equal NewClassNo, NewPartsNo and
' NewQualiNo values in the detail table into vertical cell spans; mergeCellOfLevel can rewrite
' NewClassNo first and then calls subPaintNo and subSetKaiSou in that order. Sheet rows and
' DetailDataSet.IngredientInfoDataTable rows are addressed by the same index, so the two must stay
' aligned, while funGetMass totals material masses and subSetDataReset passes merged-group values
' down one row.
Imports Common
Imports Common.CommonConst
Imports Common.CommonDataSet
Imports Common.CommonMessage

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports GrapeCity.Win.Spread.InputMan.CellType
Imports FarPoint.Win

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

    '選択セルの表示色（メソッド内でローカル宣言すると不具合発生）

#Region "Functionメソッド"

    '/*------------------------------------------------------------------------------*/
    ' * subsetPageEnable :ページ使用不可設定・解除
    ' * 
    ' * @param blnFlg
    ' */
    '/*------------------------------------------------------------------------------*/
    Private Sub subSetPageEnable(ByVal blnFlg As Boolean)
        ' Passing True puts the form into read-only mode and False into edit mode, and each branch
        ' ends in setLockColor so the grey background follows the new column locks.
        CommonLog.Loggers.Out().Info("subSetPageEnable(Boolean) start")
        Try
            Dim i As Integer

            If blnFlg Then
                '非活性
                For i = 0 To Me.Controls.Count - 1
                    ' Only direct children of the form are tested, so a button inside a panel is
                    ' not reached here, but disabling a GroupBox also disables the controls it
                    ' holds.
                    If TypeOf (Me.Controls(i)) Is System.Windows.Forms.Button _
                       Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.CheckBox _
                       Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.RadioButton _
                       Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.GroupBox Then

                        Me.Controls(i).Enabled = False
                    End If
                Next

                'スプレッドシート上の編集を不可に
                '全てロックする
                For i = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    ' Locking every column makes the whole sheet read-only.
                    Me.IngredientSpread_Sheet.Columns(i).Locked = True
                Next
                'システムで入力する列は異なる
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 0).Locked = True
                ' Header row index 2 has cells in columns 0, 2, 4, 5, 11 and 12 that carry their
                ' own Locked setting; they are locked here and unlocked again in the edit branch.
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 2).Locked = True
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 4).Locked = True
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 5).Locked = True
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 11).Locked = True
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 12).Locked = True
            Else
                '活性
                For i = 0 To Me.Controls.Count - 1
                    If TypeOf (Me.Controls(i)) Is System.Windows.Forms.Button _
                        Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.CheckBox _
                        Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.RadioButton _
                        Or TypeOf (Me.Controls(i)) Is System.Windows.Forms.GroupBox Then

                        Me.Controls(i).Enabled = True
                    End If

                Next

                'スプレッドシート上の編集を可能に
                '全てロックを解除する
                For i = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    ' Everything is unlocked first and the next loop locks the system-filled
                    ' columns again, so the final state depends only on the column index.
                    Me.IngredientSpread_Sheet.Columns(i).Locked = False
                Next
                'システムで入力する列をロック
                For i = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    ' The i = -1 test never holds, so the locked set is exactly columns 4, 5, 6
                    ' and every column from 16 upward; with the columns 0 to 33 set up in
                    ' subSetWidth, that is 4 to 6 and 16 to 33.
                    If i = -1 _
                    OrElse i = 4 _
                    OrElse i = 5 OrElse i = 6 _
                    OrElse i >= 16 Then
                        Me.IngredientSpread_Sheet.Columns(i).Locked = True
                    Else
                        Me.IngredientSpread_Sheet.Columns(i).Locked = False
                    End If
                Next

                'システムで入力する列は異なる
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 0).Locked = False
                ' The same header cells that the read-only branch locked are opened again for edit
                ' mode.
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 2).Locked = False
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 4).Locked = False
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 5).Locked = False
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 11).Locked = False
                Me.IngredientSpread_Sheet.ColumnHeader.Cells(2, 12).Locked = False
            End If
            'ロックされたセルの背景色を変更
            Call setLockColor()
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetPageEnable(Boolean) end")
        End Try
    End Sub

    '/*------------------------------------------------------------------------------*/
    ' * subSetKaiSou :階層部のセル結合
    ' *
    ' */
    '/*------------------------------------------------------------------------------*/
    Private Sub subSetKaiSou()
        ' Columns 0 and 1 span by NewClassNo, 2 and 3 by NewPartsNo, and 4 to 10 by NewQualiNo. A
        ' run of only one row gets no span; its MargeFlg1, MargeFlg2 or MargeFlg3 is set to the
        ' empty string instead.
        CommonLog.Loggers.Out().Info("subSetKaiSou() start")
        Try
            Dim dtlRow As CommonDataSet.IngredientInfoDataTableRow
            Dim dtlRowOld As CommonDataSet.IngredientInfoDataTableRow
            Dim ClassNo As Integer
            Dim PartsNo As Integer
            Dim QualiNo As Integer
            Dim ClassNoCount As Integer
            Dim PartsNoCount As Integer
            Dim QualiNoCount As Integer
            Dim intCount As Integer
            Dim i, j As Integer

            ' データ件数
            intCount = Me.DetailDataSet.IngredientInfoDataTable.Rows.Count

            ' A single row has nothing to merge, and with zero rows the outer loop below does not
            ' run at all.
            If intCount = 1 Then
                Return
            Else
                '一覧の最下行の1つ上の行までループ
                ' データの有無判定
                For i = 0 To intCount - 2
                    dtlRowOld = CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(i), CommonDataSet.IngredientInfoDataTableRow)

                    ClassNo = dtlRowOld.NewClassNo
                    PartsNo = dtlRowOld.NewPartsNo
                    QualiNo = dtlRowOld.NewQualiNo

                    ClassNoCount = 1
                    PartsNoCount = 1
                    QualiNoCount = 1

                    ' j runs one past the last row so the trailing runs are closed too. At j =
                    ' intCount, a detached row with all three numbers set to -1 ends every run
                    ' unless a real row also holds -1.
                    For j = i + 1 To intCount
                        If j < intCount Then
                            dtlRow = CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(j), CommonDataSet.IngredientInfoDataTableRow)
                        Else
                            ' The row from NewIngredientInfoDataTableRow is never added to the
                            ' table, so it only acts as an end marker.
                            dtlRow = Me.DetailDataSet.IngredientInfoDataTable.NewIngredientInfoDataTableRow
                            dtlRow.NewClassNo = -1
                            dtlRow.NewPartsNo = -1
                            dtlRow.NewQualiNo = -1
                        End If

                        If dtlRow.NewClassNo = ClassNo Then
                            ClassNoCount += 1
                        Else
                            'スプレッドシート用
                            If ClassNoCount = 1 Then
                                dtlRowOld.MargeFlg1 = ""
                            Else
                                ' The class span starts at row i. For example, NewClassNo 1 in
                                ' rows 0 to 2 and 2 in row 3 gives ClassNoCount 3 at j = 3, so
                                ' rows 0 to 2 are spanned in columns 0 and 1.
                                Me.IngredientSpread_Sheet.Cells(i, 0).RowSpan = ClassNoCount
                                Me.IngredientSpread_Sheet.Cells(i, 1).RowSpan = ClassNoCount
                            End If
                        End If

                        ' A part or quality run is closed only when its own number changes, so a
                        ' run still open when the class changes is not spanned in this pass.
                        If dtlRow.NewPartsNo = PartsNo Then
                            PartsNoCount += 1
                        Else
                            'スプレッドシート用
                            If PartsNoCount = 1 Then
                                ' When the number changes at row j, the run ended at row j - 1 and
                                ' began at j - PartsNoCount. For example, parts 5, 5, 7 in rows 0
                                ' to 2 give PartsNoCount 2 at j = 2, so rows 0 and 1 span columns
                                ' 2 and 3; a run of one only clears the flag on row j - 1.
                                CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(j - 1), CommonDataSet.IngredientInfoDataTableRow).MargeFlg2 = ""
                            Else
                                Me.IngredientSpread_Sheet.Cells(j - PartsNoCount, 2).RowSpan = PartsNoCount
                                Me.IngredientSpread_Sheet.Cells(j - PartsNoCount, 3).RowSpan = PartsNoCount
                            End If

                            ' The new row becomes the first row of the next part run, counted as
                            ' 1.
                            PartsNo = dtlRow.NewPartsNo
                            PartsNoCount = 1
                        End If

                        ' PartsNoCount is at least 1 at this point, so the quality check runs on
                        ' every step.
                        If PartsNoCount > 0 Then
                            If dtlRow.NewQualiNo = QualiNo Then
                                QualiNoCount += 1
                            Else
                                'スプレッドシート用
                                If QualiNoCount = 1 Then
                                    CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(j - 1), CommonDataSet.IngredientInfoDataTableRow).MargeFlg3 = ""
                                Else
                                    ' Spans begin at j - QualiNoCount in the same way as the part
                                    ' spans, covering columns 4 to 10 so all material fields of
                                    ' one quality group appear as one block.
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 4).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 5).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 6).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 7).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 8).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 9).RowSpan = QualiNoCount
                                    Me.IngredientSpread_Sheet.Cells(j - QualiNoCount, 10).RowSpan = QualiNoCount

                                End If

                                QualiNo = dtlRow.NewQualiNo
                                QualiNoCount = 1
                            End If
                        End If

                        '最後にグループが消えた時
                        If dtlRow.NewClassNo <> ClassNo Then
                            ' The loop stops at the first row of a different class, after that row
                            ' has already closed any part and quality runs whose numbers it
                            ' changes.
                            Exit For
                        End If

                    Next
                    ' Adding ClassNoCount - 1 here, plus the For step of 1, moves i to the first
                    ' row after the class; in the example above, i goes from 0 to 3.
                    i = i + ClassNoCount - 1

                Next

            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetKaiSou() end")
        End Try
    End Sub

    '/*------------------------------------------------------------------------------*/
    ' * funGetMass :合計重量取得
    ' * 
    ' * @param dtbDetailTotail
    ' * @return
    ' */
    '/*------------------------------------------------------------------------------*/
    Public Function funGetMass(ByVal dtbDetailTotail As DataTable) As Decimal
        ' The total is in the unit "g". Values under C_MG are divided by 1000, values under C_KG
        ' are multiplied by 1000, values under C_UG are divided by 1000000, and "g" values are
        ' added as they are. For example, 500 under C_MG plus 2 under C_KG gives 0.5 + 2000 =
        ' 2000.5.
        CommonLog.Loggers.Out().Info("funGetMass(DataTable) start")
        Try
            Dim decTotalWeight As Decimal = 0
            For row As Integer = 0 To dtbDetailTotail.Rows.Count - 1
                ' Rows whose C_MASS_MARGE value equals C_MARGED_FLG are skipped, so a merged row
                ' does not add its copied mass again. Rows with a null unit, or a unit matching
                ' none of the four strings, add nothing.
                If Not C_MARGED_FLG.Equals(dtbDetailTotail.Rows(row).Item(C_MASS_MARGE)) _
                        And Not IsDBNull(dtbDetailTotail.Rows(row).Item(C_MASS_UNIT)) Then
                    Dim strUnit As String = CStr(dtbDetailTotail.Rows(row).Item(C_MASS_UNIT))
                    If C_MG.Equals(strUnit) Then
                        ' CDec fails on a null or non-numeric mass, and that error is rethrown to
                        ' the caller.
                        decTotalWeight = Decimal.Add(decTotalWeight, CDec(dtbDetailTotail.Rows(row).Item(C_MASS_MATERIAL)) / 1000)
                    ElseIf C_KG.Equals(strUnit) Then
                        decTotalWeight = Decimal.Add(decTotalWeight, CDec(dtbDetailTotail.Rows(row).Item(C_MASS_MATERIAL)) * 1000)
                    ElseIf "g".Equals(strUnit) Then
                        decTotalWeight = Decimal.Add(decTotalWeight, CDec(dtbDetailTotail.Rows(row).Item(C_MASS_MATERIAL)))
                    ElseIf C_UG.Equals(strUnit) Then
                        decTotalWeight = Decimal.Add(decTotalWeight, CDec(dtbDetailTotail.Rows(row).Item(C_MASS_MATERIAL)) / 1000000)
                    End If
                End If
            Next
            Return decTotalWeight
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("funGetMass(DataTable) end")
        End Try
    End Function

    '/*------------------------------------------------------------------------------*/
    ' * 自画面で保持するサイズを更新する
    ' * 
    ' */
    '/*------------------------------------------------------------------------------*/
    Public Sub setFromSize()
        ' Stores the window state in shared CommonUtils fields where other code can read it.
        CommonLog.Loggers.Out().Info("setFromSize() start")
        Try
            'フォームサイズを引き継ぐための値をセット
            ' 最大化の場合
            If Me.WindowState = FormWindowState.Maximized Then
                ' When the form is maximized, only the flag is set, and the previously stored
                ' height and width are kept.
                CommonUtils.P_boolFlg = True
            Else
                CommonUtils.P_boolFlg = False
                CommonUtils.P_intHeigth = Me.Height
                CommonUtils.P_intWidth = Me.Width
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setFromSize() end")
        End Try
    End Sub

    '/*------------------------------------------------------------------------------*/
    ' * setLockColor :スプレッドのロックされたセルの背景色の設定
    ' * 
    ' */
    '/*------------------------------------------------------------------------------*/
    Public Sub setLockColor()
        ' Colors follow only the Locked flag of each column: locked columns get grey (216, 216,
        ' 216) and all others white. This overwrites any earlier per-cell background color.
        CommonLog.Loggers.Out().Info("setLockColor() start")
        Try
            Dim row As Integer
            Dim column As Integer
            ' Column colors are set inside the row loop, so a sheet with no rows recolors neither
            ' its cells nor its columns.
            For row = 0 To Me.IngredientSpread_Sheet.RowCount - 1
                For column = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    If Me.IngredientSpread_Sheet.Columns(column).Locked = True Then     'ロックされている場合
                        Me.IngredientSpread_Sheet.Cells(row, column).BackColor = Color.FromArgb(216, 216, 216)
                        Me.IngredientSpread_Sheet.Columns(column).BackColor = Color.FromArgb(216, 216, 216)
                    Else    'ロックされていない場合
                        Me.IngredientSpread_Sheet.Cells(row, column).BackColor = Color.White
                        Me.IngredientSpread_Sheet.Columns(column).BackColor = Color.White
                    End If
                Next

            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("setLockColor() end")
        End Try
    End Sub
#End Region

    Public Sub subSetWidth()
        CommonLog.Loggers.Out().Info("subSetWidth() start")
        Try
            'スプレッドセルの設定
            '単位
            Dim cmboCellType As ComboBoxCellType
            cmboCellType = New ComboBoxCellType
            ' The unit combo lists the same four unit strings that funGetMass recognizes, and its
            ' ItemData equals the shown text, so a picked unit matches those comparisons.
            cmboCellType.Items = New String() {C_UG, C_MG, "g", C_KG}
            cmboCellType.ItemData = New String() {C_UG, C_MG, "g", C_KG}
            Me.IngredientSpread_Sheet.Columns.Get(8).CellType = cmboCellType
            Me.IngredientSpread_Sheet.Columns.Get(8).HorizontalAlignment = CellHorizontalAlignment.Center

            ' One GcTextBoxCellType instance is assigned to many columns, so changing it affects
            ' all of them. It wraps text over several lines and cuts overflow with an ellipsis at
            ' the end.
            Dim gctxtBoxCellType As New GcTextBoxCellType()
            gctxtBoxCellType.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            gctxtBoxCellType.EllipsisString = "…"
            gctxtBoxCellType.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.WordWrap
            gctxtBoxCellType.Multiline = True
            Me.IngredientSpread_Sheet.Columns.Get(0).CellType = gctxtBoxCellType
            ' Columns 0, 2, 9, 10 and 14 open in hiragana IME mode for typed text.
            Me.IngredientSpread_Sheet.Columns.Get(0).ImeMode = ImeMode.Hiragana
            Me.IngredientSpread_Sheet.Columns.Get(2).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(2).ImeMode = ImeMode.Hiragana
            Me.IngredientSpread_Sheet.Columns.Get(4).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(5).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(6).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(9).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(9).ImeMode = ImeMode.Hiragana
            Me.IngredientSpread_Sheet.Columns.Get(10).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(10).ImeMode = ImeMode.Hiragana
            Me.IngredientSpread_Sheet.Columns.Get(14).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(14).ImeMode = ImeMode.Hiragana
            Me.IngredientSpread_Sheet.Columns.Get(16).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(16).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(17).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(17).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(18).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(18).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(19).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(19).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(20).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(20).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(21).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(21).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(22).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(22).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(23).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(23).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(24).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(24).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(25).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(25).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(26).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(26).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(27).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(27).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(28).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(28).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(29).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(29).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(30).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(30).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(31).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(31).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(32).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(32).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(33).CellType = gctxtBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(33).HorizontalAlignment = CellHorizontalAlignment.Center

            Dim txtCellType As New GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType
            txtCellType.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            txtCellType.EllipsisString = "…"
            ' Columns 11 and 12 get their own text type, which adds a FormatString limiting the
            ' characters that can be typed.
            txtCellType.FormatString = "Aa9#@"
            txtCellType.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.WordWrap
            Me.IngredientSpread_Sheet.Columns.Get(12).CellType = txtCellType
            Me.IngredientSpread_Sheet.Columns.Get(11).CellType = txtCellType

            Dim numType As NumberCellType
            numType = New NumberCellType
            ' Columns 1 and 3 accept values from 0 to 99999999.9999 with up to four decimals.
            numType.MaximumValue = 99999999.9999
            numType.MinimumValue = 0.0
            numType.DecimalPlaces = 4
            numType.FixedPoint = False
            Me.IngredientSpread_Sheet.Columns.Get(1).CellType = numType
            Me.IngredientSpread_Sheet.Columns.Get(3).CellType = numType

            Dim numMassType As NumberCellType
            numMassType = New NumberCellType
            ' The mass column 7 has a smaller upper limit of 99999.9999, again with four decimals.
            numMassType.MaximumValue = 99999.9999
            numMassType.MinimumValue = 0.0
            numMassType.DecimalPlaces = 4
            numMassType.FixedPoint = False
            Me.IngredientSpread_Sheet.Columns.Get(7).CellType = numMassType

            Dim numPercentType As NumberCellType
            numPercentType = New NumberCellType
            ' Column 13 is limited to 0 to 100 with four decimals.
            numPercentType.MaximumValue = 100.0
            numPercentType.MinimumValue = 0.0
            numPercentType.DecimalPlaces = 4
            numPercentType.FixedPoint = False
            Me.IngredientSpread_Sheet.Columns.Get(13).CellType = numPercentType

            '選択列
            Me.IngredientSpread_Sheet.Columns.Get(15).CellType = ChkBoxCellType
            Me.IngredientSpread_Sheet.Columns.Get(15).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.IngredientSpread_Sheet.Columns.Get(15).VerticalAlignment = CellVerticalAlignment.Center

            'セル幅設定
            Me.IngredientSpread_Sheet.Columns.Get(0).Width = 100
            Me.IngredientSpread_Sheet.Columns.Get(1).Width = 110
            Me.IngredientSpread_Sheet.Columns.Get(2).Width = 100
            Me.IngredientSpread_Sheet.Columns.Get(3).Width = 110
            Me.IngredientSpread_Sheet.Columns.Get(4).Width = 100
            Me.IngredientSpread_Sheet.Columns.Get(5).Width = 200
            Me.IngredientSpread_Sheet.Columns.Get(6).Width = 100
            Me.IngredientSpread_Sheet.Columns.Get(7).Width = 85
            Me.IngredientSpread_Sheet.Columns.Get(8).Width = 80
            Me.IngredientSpread_Sheet.Columns.Get(9).Width = 180
            Me.IngredientSpread_Sheet.Columns.Get(10).Width = 120
            Me.IngredientSpread_Sheet.Columns.Get(11).Width = 130
            Me.IngredientSpread_Sheet.Columns.Get(12).Width = 130
            Me.IngredientSpread_Sheet.Columns.Get(13).Width = 160
            Me.IngredientSpread_Sheet.Columns.Get(14).Width = 120
            Me.IngredientSpread_Sheet.Columns.Get(15).Width = 160
            Me.IngredientSpread_Sheet.Columns.Get(16).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(17).Width = 110
            Me.IngredientSpread_Sheet.Columns.Get(18).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(19).Width = 110
            Me.IngredientSpread_Sheet.Columns.Get(20).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(21).Width = 200
            Me.IngredientSpread_Sheet.Columns.Get(22).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(23).Width = 200
            Me.IngredientSpread_Sheet.Columns.Get(24).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(25).Width = 170
            Me.IngredientSpread_Sheet.Columns.Get(26).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(27).Width = 170
            Me.IngredientSpread_Sheet.Columns.Get(28).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(29).Width = 170
            Me.IngredientSpread_Sheet.Columns.Get(30).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(31).Width = 110
            Me.IngredientSpread_Sheet.Columns.Get(32).Width = 105
            Me.IngredientSpread_Sheet.Columns.Get(33).Width = 110
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetWidth() end")
        End Try
    End Sub
    Public Sub subDispMsgDialog()
        ' The dialog is skipped when blnFinalizeFlg is set, or when the shared P_boolNoDispMsgFlg
        ' is already True. After the dialog closes, funcGetStatus sets that flag, so once it
        ' returns True, later calls show nothing.
        CommonLog.Loggers.Out().Info("subDispMsgDialog() start")
        Try
            If Not blnFinalizeFlg Then
                If Not CommonUtils.P_boolNoDispMsgFlg Then
                    aMessageInfo = New A_MessageInfo
                    ' Setting Owner keeps the modal dialog tied to this form.
                    aMessageInfo.Owner = Me
                    aMessageInfo.ShowDialog()
                    aMessageInfo.Focus()
                    CommonUtils.P_boolNoDispMsgFlg = aMessageInfo.funcGetStatus()
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subDispMsgDialog() end")
        End Try
    End Sub

    Sub mergeCellOfLevel()
        ' Handles sheets without hierarchy entries. If no compared row pair holds 階層名称 or 階層員数,
        ' the rows up to the last filled 部品名称 get the NewClassNo of row 0, and the spans are
        ' rebuilt.
        CommonLog.Loggers.Out().Info("mergeCellOfLevel() start")
        Try
            Dim paintPaertsNoGb As Boolean = True
            Dim partsPos As Integer = 0
            Dim dtlRow As CommonDataSet.IngredientInfoDataTableRow
            Dim dtlRowOld As CommonDataSet.IngredientInfoDataTableRow
            Dim i, j As Integer
            With Me.DetailDataSet.IngredientInfoDataTable
                ' The loop is bounded by the sheet's RowCount but reads the data table, so both
                ' must have the same number of rows; row 0 is read only as the previous row.
                For i = 1 To IngredientSpread_Sheet.RowCount - 1
                    dtlRowOld = CType(.Rows(i - 1), CommonDataSet.IngredientInfoDataTableRow)
                    dtlRow = CType(.Rows(i), CommonDataSet.IngredientInfoDataTableRow)

                    ' When the previous row has empty hierarchy fields and the current row is
                    ' flagged as a merged continuation, those empty values are copied down,
                    ' clearing any hierarchy text on the current row before the test below.
                    If String.IsNullOrEmpty(dtlRowOld.階層名称) AndAlso String.IsNullOrEmpty(dtlRowOld.階層員数) _
                        AndAlso C_MARGED_FLG.Equals(dtlRow.MargeFlg1) Then
                        dtlRow.階層名称 = dtlRowOld.階層名称
                        dtlRow.階層員数 = dtlRowOld.階層員数
                    End If

                    ' Hierarchy text in any compared pair turns off the later renumbering for the
                    ' whole sheet.
                    If (Not String.IsNullOrEmpty(dtlRowOld.階層名称) _
                        Or Not String.IsNullOrEmpty(dtlRowOld.階層員数) _
                        Or Not String.IsNullOrEmpty(dtlRow.階層名称) _
                        Or Not String.IsNullOrEmpty(dtlRow.階層員数)) Then
                        paintPaertsNoGb = False
                    End If

                    ' partsPos ends as the last index from 1 upward whose 部品名称 is filled. Row 0 is
                    ' never tested, so a name only in row 0 leaves partsPos at 0 and nothing is
                    ' renumbered.
                    If Not String.IsNullOrEmpty(dtlRow.部品名称) Then
                        partsPos = i
                    End If

                Next

                If paintPaertsNoGb AndAlso partsPos > 0 Then
                    '階層情報がない時
                    For j = 1 To partsPos
                        dtlRowOld = CType(.Rows(j - 1), CommonDataSet.IngredientInfoDataTableRow)
                        dtlRow = CType(.Rows(j), CommonDataSet.IngredientInfoDataTableRow)
                        dtlRow.NewClassNo = dtlRowOld.NewClassNo
                    Next

                    ' subPaintNo runs before subSetKaiSou, and the renumbering above must come
                    ' first because subSetKaiSou builds its spans from NewClassNo.
                    Call subPaintNo()
                    Call subSetKaiSou()

                End If

            End With
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("mergeCellOfLevel() end")
        End Try
    End Sub

    '/*------------------------------------------------------------------------------*/
    ' * subSetDataReset : 結合行のデータ再設定
    ' * <p>次行が結合されている場合、現在行の値を次行へ設定する<p>
    ' * @param rowIndex    Spreadパネル上の現在の行位置
    ' */
    '/*------------------------------------------------------------------------------*/
    Private Sub subSetDataReset(ByVal rowIndex As Integer)
        CommonLog.Loggers.Out().Info("subSetDataReset() start")
        Try
            Dim dtlRow As CommonDataSet.IngredientInfoDataTableRow
            Dim dtlRowOld As CommonDataSet.IngredientInfoDataTableRow

            ' Only a row with a following row is handled; for the last row, nothing changes.
            If rowIndex < (DetailDataSet.IngredientInfoDataTable.Rows.Count - 1) Then   '最終行 

                With DetailDataSet.IngredientInfoDataTable
                    dtlRowOld = CType(.Rows(rowIndex), CommonDataSet.IngredientInfoDataTableRow)
                    dtlRow = CType(.Rows(rowIndex + 1), CommonDataSet.IngredientInfoDataTableRow)
                    '階層用
                    If C_MARGED_FLG.Equals(dtlRow.MargeFlg1) Then

                        dtlRow.MargeFlg1 = dtlRowOld.MargeFlg1
                        dtlRow.階層名称 = dtlRowOld.階層名称
                        dtlRow.階層員数 = dtlRowOld.階層員数

                    End If

                    '部品名称用
                    If C_MARGED_FLG.Equals(dtlRow.MargeFlg2) Then

                        ' The part level copies the flag together with 部品名称 and 部品員数 from the
                        ' current row.
                        dtlRow.MargeFlg2 = dtlRowOld.MargeFlg2
                        dtlRow.部品名称 = dtlRowOld.部品名称
                        dtlRow.部品員数 = dtlRowOld.部品員数
                    End If

                    '材質用
                    If C_MARGED_FLG.Equals(dtlRow.MargeFlg3) Then

                        ' The material level copies the flag and eight fields, including 材質質量 and
                        ' 材質単位, so the next row carries a complete material entry.
                        dtlRow.MargeFlg3 = dtlRowOld.MargeFlg3
                        dtlRow.材質用途 = dtlRowOld.材質用途
                        dtlRow.材質分類ID = dtlRowOld.材質分類ID
                        dtlRow.材質分類記号 = dtlRowOld.材質分類記号

                        dtlRow.材質名称 = dtlRowOld.材質名称
                        dtlRow.材質質量 = dtlRowOld.材質質量
                        dtlRow.材質単位 = dtlRowOld.材質単位
                        dtlRow.材質公的規格 = dtlRowOld.材質公的規格
                        dtlRow.材質コメント = dtlRowOld.材質コメント


                    End If

                End With

            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out().Info("subSetDataReset() end")
        End Try
    End Sub

End Class
