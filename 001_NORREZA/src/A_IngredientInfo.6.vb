' Validates every ingredient row on this form and collects the problems into a caller-supplied
' error table. It walks each grid row alongside the data-table row at the same index and runs
' column checks, some of them grouped behind three merge flags. Each failure adds a message
' through P_SubSetMsg and usually colours the offending cell. Lookup tables are loaded once
' through a SQLite connection that is opened for the call and closed in Finally. If no blocking
' content error was found, the summed composition weight is then compared with the product weight.
Imports Common.CommonUtils
Imports Common.CommonLog
Imports Common.CommonDataSet
Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "エラーチェック"

    ''' <summary>
    ''' エラーチェック
    ''' </summary>
    ''' <param name="pdtError">エラー一覧格納データテーブル</param>
    ''' <returns>True:ｴﾗｰ無し False:エラー有</returns>
    ''' <remarks>エラーチェックを行う</remarks>
    Private Function funcblnErrorCheck(ByRef pdtError As DataTable) As Boolean
        ' Returns False whenever pdtError has any rows when the checks end. Because the table is
        ' passed ByRef and never cleared here, rows it already held on entry also make the result
        ' False.
        Loggers.Out().Info("funcblnErrorCheck(DataTable) start")
        ' Only some failures clear this flag: a missing, non-numeric or out-of-range content or
        ' concentration value, and a missing unit. All other checks add messages but still let the
        ' total-weight comparison at the end run.
        Dim blnErrorCheck As Boolean = True
        Dim strTempText As String = String.Empty
        Dim strMsg As String = String.Empty
        '計算用
        Dim decTotalWeight As Decimal = 0
        ' Holds the product weight converted to Decimal. It is the divisor in the percentage
        ' calculation that decides between the over-weight error and the under-weight warning.
        Dim decConectWeight As Decimal = 0
        Dim drIngredientInfo As IngredientInfoDataTableRow
        Dim drRegulationList() As DataRow
        Dim strName As String = String.Empty
        Dim strDetailKbn As String = String.Empty
        Dim blnIsValidChemicalCodeCheck As Boolean = False
        ' Declared outside Try so the Finally block can close the connection, whether the checks
        ' finish or throw.
        Dim dbControl As Common.SQLiteDBHelper = Nothing
        Dim blnReturn As Boolean
        Dim strij As String = String.Empty
        Try
            dbControl = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & P_strDbName)

            ' The connection must be open before the lazy lookup loads below, and before the
            ' material/class table is loaded inside the loop.
            dbControl.subOpenDB()

            '20181030 add start
            '使う画面IDリスト の取得SQL
            If mdtbUseList.Rows.Count <= 0 Then
                ' Each lookup table is queried only while it has no rows. Because it is a form
                ' field, one load serves every later validation run, but a query that returns
                ' nothing is repeated on each call.
                dbControl.subExecuteDataTable(C_USELIST_SQL, Nothing, mdtbUseList)
            End If
            '有効化学物質リストの取得SQL
            If mdtbChem05List.Rows.Count <= 0 Then
                ' This list is matched by chemical code further down, in the check on column 25.
                dbControl.subExecuteDataTable(C_CHEMLIST_LR05_SQL, Nothing, mdtbChem05List)
            End If
            '使用制限リストの取得
            If mdtbChem07List.Rows.Count <= 0 Then
                ' This list is matched by chemical code further down, in the check on column 29.
                dbControl.subExecuteDataTable(C_CHEMLIST_LR07_SQL, Nothing, mdtbChem07List)
            End If
            '20181030 add end

            Dim lngrow As Int32
            ' Grid row n is paired with data-table row n, so the sheet must never have more rows
            ' than IngredientInfoDataTable, in the same order. Otherwise the row lookup below
            ' fails or reads the wrong record.
            For lngrow = 0 To Me.IngredientSpread_Sheet.RowCount - 1
                ' The data row supplies flags and hidden values, such as the material class ID and
                ' the usage display condition, that the grid cells do not carry.
                drIngredientInfo = DetailDataSet.IngredientInfoDataTable.Rows(lngrow)
                '読込データから追加されたデータが１行もない場合、中止
                If C_ALLNULL.Equals(drIngredientInfo.NewFlg) Then
                    ' A row whose NewFlg equals C_ALLNULL skips every check, including the columns
                    ' outside the merge-flag groups.
                    Continue For
                End If
                ' Columns 0 and 1 are validated only when MargeFlg1 is not C_MARGED_FLG. Columns
                ' 2-3 and 4-10 are gated the same way by MargeFlg2 and MargeFlg3.
                If Not drIngredientInfo.MargeFlg1 = C_MARGED_FLG Then
                    strTempText = String.Empty
                    ' Column 0 is optional, so only a value that is present is checked, against
                    ' the limit argument 128.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 0).Value
                    If P_FuncNullChk(strTempText) Then
                        '「化審法番号1」でトランス仕様違反の文字が入力された場合
                        If Not P_FuncTrussNumChk(strTempText, 128) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            ' Messages name the column header from header row 1, followed by the
                            ' group header from row 0 in brackets. The row number shown to the
                            ' user is one-based.
                            strMsg = funcstrGetHeaderCellText(1, 0) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00151", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 0, False)
                        End If
                    End If

                    strTempText = String.Empty
                    ' An empty cell leaves strTempText empty, and the presence check that follows
                    ' then skips every content check for this column.
                    If Not String.IsNullOrEmpty(Me.IngredientSpread_Sheet.Cells(lngrow, 1).Value) Then
                        ' A numeric value is passed through CDec and "0.####" before the checks.
                        ' Trailing zeros are dropped and it is rounded to four decimals, so
                        ' "12.50000" becomes "12.5" and "1.23456" becomes "1.2346". The
                        ' digit-count check therefore sees the rounded text.
                        If IsNumeric(Me.IngredientSpread_Sheet.Cells(lngrow, 1).Value) Then
                            strTempText = Common.CommonUtils.convertDecimalNumber(CDec(Me.IngredientSpread_Sheet.Cells(lngrow, 1).Value).ToString("0.####"), 1)
                        Else
                            ' Non-numeric text is kept as entered, so P_FunCheckNum below reports
                            ' it as a number-format error instead of it being dropped.
                            strTempText = CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 1).Value)
                        End If
                    End If
                    '「化審法含有量」が入力されている場合のみ
                    If P_FuncNullChk(strTempText) Then
                        '「化審法含有量」が数字でない場合
                        If Not P_FunCheckNum(strTempText) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            ' The number-format check comes first, so the Decimal conversion in
                            ' the range check only ever sees text that P_FunCheckNum accepted.
                            strMsg = funcstrGetHeaderCellText(1, 1) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00053", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 1, False)
                            blnErrorCheck = False
                        Else
                            '「化審法含有量」が 0以下　または　整数8桁小数点4桁を超える場合
                            If Convert.ToDecimal(strTempText) <= 0 OrElse Not P_FuncNumCntChk(strTempText, 8, 4) Then
                                'エラーメッセージ表示
                                strMsg = String.Empty
                                ' The range failure covers values of zero or less, and values with
                                ' more than 8 integer or 4 decimal digits. For example, "0" fails,
                                ' "123456789" fails on its 9 integer digits, and "12345678.1234"
                                ' passes.
                                strMsg = funcstrGetHeaderCellText(1, 1) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                                P_SubSetMsg("AE00054", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                                'エラーの場合セル色設定
                                P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 1, False)
                                blnErrorCheck = False
                            End If
                        End If
                    End If

                    '化審法番号と化審法含有量の関連チェック
                    Dim strweightnonumber As String = Me.IngredientSpread_Sheet.Cells(lngrow, 0).Value
                    ' The pairing check reads the raw cell values, not the normalised text above.
                    ' A cell holding only a number that rounds away is still treated as filled
                    ' here.
                    Dim strweight As String = Me.IngredientSpread_Sheet.Cells(lngrow, 1).Value
                    ' A content value with no number flags column 0 with AE00234. A number with no
                    ' content flags column 1 with AE00235 in the next block. Neither case clears
                    ' blnErrorCheck.
                    If Not P_FuncNullChk(strweightnonumber) Then
                        If P_FuncNullChk(strweight) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 0) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00234", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 0, False)
                        End If
                    End If
                    ' This is the mirror of the previous check: column 0 is filled but column 1 is
                    ' empty.
                    If Not P_FuncNullChk(strweight) Then
                        If P_FuncNullChk(strweightnonumber) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 1) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 0) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00235", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 1, False)
                        End If
                    End If

                End If
                'マージフラグ２によるチェック
                If Not drIngredientInfo.MargeFlg2 = C_MARGED_FLG Then
                    strTempText = String.Empty
                    ' Unlike column 0, column 2 is mandatory whenever MargeFlg2 allows checking. A
                    ' missing value gets AE00048, and the character check runs only when a value
                    ' exists.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 2).Value
                    '「化審法番号2」が未入力の場合
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 2) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00048", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 2, False)
                        '「化審法番号2」でトランス仕様違反の文字が入力された場合
                    ElseIf Not P_FuncTrussNumChk(strTempText, 128) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 2) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00152", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 2, False)
                    End If

                    ' Column 3 gets the same CDec and "0.####" normalisation as column 1 before
                    ' its checks.
                    strTempText = String.Empty
                    If Not String.IsNullOrEmpty(Me.IngredientSpread_Sheet.Cells(lngrow, 3).Value) Then
                        If IsNumeric(Me.IngredientSpread_Sheet.Cells(lngrow, 3).Value) Then
                            strTempText = Common.CommonUtils.convertDecimalNumber(CDec(Me.IngredientSpread_Sheet.Cells(lngrow, 3).Value).ToString("0.####"), 1)
                        Else
                            strTempText = CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 3).Value)
                        End If
                    End If
                    '「化審法含有量2」が未入力の場合、エラー
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        ' Unlike column 1, an empty column 3 is a blocking error and clears
                        ' blnErrorCheck.
                        strMsg = funcstrGetHeaderCellText(1, 3) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00049", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 3, False)
                        blnErrorCheck = False
                    ElseIf P_FuncNullChk(strTempText) Then
                        '「化審法含有量2」が数字でない場合
                        If Not P_FunCheckNum(strTempText) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            ' This branch is reached whenever column 3 has a value. It then
                            ' applies the same number-format check and then the range check (over
                            ' 0, at most 8 integer and 4 decimal digits) as column 1.
                            strMsg = funcstrGetHeaderCellText(1, 3) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00055", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 3, False)
                            blnErrorCheck = False
                        Else
                            '「化審法含有量」が 0以下　または　整数8桁小数点4桁を超える場合
                            If Convert.ToDecimal(strTempText) <= 0 OrElse Not P_FuncNumCntChk(strTempText, 8, 4) Then
                                'エラーメッセージ表示
                                strMsg = String.Empty
                                strMsg = funcstrGetHeaderCellText(1, 3) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 2) & P_FuncRightBrackets()
                                P_SubSetMsg("AE00056", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                                'エラーの場合セル色設定
                                P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 3, False)
                                blnErrorCheck = False
                            End If
                        End If
                    End If
                End If
                'マージフラグ３によるチェック
                If Not drIngredientInfo.MargeFlg3 = C_MARGED_FLG Then
                    ' Column 4 only has to be present. The material/class match below uses the
                    ' hidden class ID from the data row, not this text.
                    strTempText = String.Empty
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 4).Value
                    '「材質名」が未入力の場合、エラー
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 4) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE10021", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 4, True)
                    End If

                    ' The class pairing is checked only when the name cell has a value and the
                    ' data row has a 材質分類ID.
                    If P_FuncNullChk(strTempText) Then
                        strName = String.Empty
                        ' 材質分類ID comes from the data row, so a name typed into the grid without a
                        ' matching hidden ID skips the pairing check.
                        strName = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(lngrow), Common.CommonDataSet.IngredientInfoDataTableRow).材質分類ID
                        If P_FuncNullChk(strName) Then
                            strDetailKbn = String.Empty
                            ' Column 5 supplies the second key of the pair, matched against
                            ' NS_CLASS_ID.
                            strDetailKbn = Me.IngredientSpread_Sheet.Cells(lngrow, 5).Value
                            ' The material/class table is loaded lazily like the other lookups,
                            ' but only once some row reaches this point.
                            If mdtbConMat.Rows.Count <= 0 Then
                                dbControl.subExecuteDataTable(C_CONMAT_SQL, Nothing, mdtbConMat)
                            End If

                            ' Single quotes are doubled because DataTable.Select uses quoted
                            ' string literals. A name such as O'Neil would otherwise end the
                            ' literal early and make the filter expression invalid.
                            drRegulationList = mdtbConMat.Select("NS_MATERIAL_ID ='" & Replace(strName, "'", "''") & "' AND NS_CLASS_ID ='" & Replace(strDetailKbn, "'", "''") & "'")
                            ' When the pair has no match, the same AE00245 code is raised twice,
                            ' once for column 4 and once for column 5, so both cells are coloured.
                            If drRegulationList.Length <= 0 Then
                                strMsg = String.Empty
                                strMsg = funcstrGetHeaderCellText(1, 4) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                                P_SubSetMsg("AE00245", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                                'エラーの場合セル色設定
                                P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 4, True)
                                strMsg = String.Empty
                                strMsg = funcstrGetHeaderCellText(1, 5) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                                P_SubSetMsg("AE00245", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                                'エラーの場合セル色設定
                                P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 5, True)
                            End If
                        End If
                    End If

                    strTempText = String.Empty
                    ' Column 7 is mandatory in the MargeFlg3 group. Missing, non-numeric and
                    ' out-of-range values all clear blnErrorCheck.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 7).Value
                    '「含有濃度」が未入力の場合、エラー
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00050", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 7, False)
                        ' The ElseIf chain stops at the first failure, so a non-numeric value
                        ' never reaches CDec.
                        blnErrorCheck = False
                    ElseIf Not P_FunCheckNum(strTempText) Then
                        '「含有濃度」が数字でない場合
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00057", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 7, False)
                        blnErrorCheck = False
                    Else
                        ' The general limit is more than 0, with at most 5 integer digits and 4
                        ' decimal places. For example, "100000" fails on its 6 integer digits, and
                        ' "12.34567" fails on its 5 decimal places.
                        If CDec(strTempText) <= 0 OrElse Not P_FuncNumCntChk(strTempText, 5, 4) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00058", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 7, False)
                            blnErrorCheck = False
                        End If
                        ' The unit is read from the cell's displayed Text, so C_UG is compared
                        ' with what the grid shows rather than the stored value.
                        strij = Me.IngredientSpread_Sheet.Cells(lngrow, 8).Text
                        '桁数チェック
                        '数値の小数点第一位まで含めた桁数に問題があってはならない。
                        'ug/Lの場合、整数部5桁、小数点以下3桁
                        If Not P_FuncNumCntChk(strTempText, 5, 3) AndAlso C_UG.Equals(strij) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            ' When the unit equals C_UG the decimal limit tightens to 3. For
                            ' example, "12.3456" passes the 5/4 check above but gets AE00251 here.
                            ' This extra check does not clear blnErrorCheck and can be added on
                            ' top of AE00058.
                            strMsg = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00251", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 7, False)
                        End If
                    End If

                    '単位　未入力はエラー
                    strTempText = String.Empty
                    ' An empty displayed unit is a blocking error and clears blnErrorCheck.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 8).Text
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 8) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 8, False)
                        blnErrorCheck = False
                    End If

                    strTempText = String.Empty
                    ' Column 9 is optional. A value that is present gets the character check with
                    ' limit 128, and a separate test for "@". Both messages can be added for the
                    ' same cell.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 9).Value
                    '「カフェイン」がトランス対応以外の場合、エラー
                    If P_FuncNullChk(strTempText) Then
                        If Not P_FuncTrussNumChk(strTempText, 128) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 9) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00153", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 9, False)
                        End If
                        ' "@" is rejected even when the character check above passes, so that
                        ' check does not cover it.
                        If strTempText.Contains("@") Then
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 9) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00199", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 9, False)
                        End If
                    End If

                    strTempText = String.Empty
                    ' Column 10 follows the same pattern as column 9, but with the larger limit
                    ' argument 1024 and its own message codes.
                    strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 10).Value
                    '「原産国」がトランス対応以外の場合、エラー
                    If P_FuncNullChk(strTempText) Then
                        ' The limit argument is 1024 here, compared with 128 for column 9.
                        If Not P_FuncTrussNumChk(strTempText, 1024) Then
                            'エラーメッセージ表示
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 10) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00154", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 10, False)
                        End If
                        If strTempText.Contains("@") Then
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(1, 10) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()
                            P_SubSetMsg("AE00200", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 10, False)
                        End If
                    End If
                End If

                strTempText = String.Empty
                ' Columns 11 to 33 are checked for every non-skipped row, whatever the merge flags
                ' say.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 11).Value
                '入力可能なMサイズにより入力必須をチェック
                If P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 12).Value) OrElse
                    P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 13).Value) OrElse
                    P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 14).Value) OrElse
                    (P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 15).Value) AndAlso UCase(CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 15).Value)) = "TRUE") Then
                    '「Mサイズ」が未入力の場合、エラー
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        ' Column 11 becomes required when any of columns 12, 13 or 14 holds a
                        ' value, or when column 15 reads "TRUE" in any letter case. For example,
                        ' "true" triggers the check, while an empty column 15 on its own does not.
                        strMsg = funcstrGetHeaderCellText(1, 11) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE10022", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 11, False)
                    End If
                End If

                ' A value in column 11 gets two independent checks, the character check with limit
                ' 2048 and P_FuncCheckAllHalfforSubstance, so one cell can receive two messages.
                If P_FuncNullChk(strTempText) Then
                    'トランス仕様外の場合
                    If Not P_FuncTrussNumChk(strTempText, 2048) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 11) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00155", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 11, False)
                    End If
                    ' This half-width test is the substance-specific variant, not the
                    ' P_FuncCheckAllHalf used for column 12.
                    If Not P_FuncCheckAllHalfforSubstance(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 11) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00252", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 11, False)
                    End If
                End If

                strTempText = String.Empty
                ' If column 12 has a value, it gets the limit-128 check and the half-width check.
                ' If it is empty, any value in columns 16 to 33 raises AE00256 on column 12,
                ' because those columns all depend on this code.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 12).Value
                If P_FuncNullChk(strTempText) Then
                    'トランス仕様者外必須チェック
                    If Not P_FuncTrussNumChk(strTempText, 128) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 12) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00156", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 12, False)
                    End If

                    '20180921 add start
                    If Not P_FuncCheckAllHalf(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 12) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00197", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 12, False)
                    End If
                    '20180921 add end

                Else

                    '20180601 add start 有効化学物質エラーメッセージ出力のため、制御を変更
                    'm専用
                    If P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 16).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 17).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 18).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 19).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 20).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 21).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 22).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 23).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 24).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 25).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 26).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 27).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 28).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 29).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 30).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 31).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 32).Value) OrElse
                                        P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 33).Value) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        ' A single AE00256 is added no matter how many of columns 16-33 are
                        ' filled.
                        strMsg = funcstrGetHeaderCellText(1, 12) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00256", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 12, False)

                    End If

                    '20180601 add end
                End If

                strTempText = String.Empty
                ' A present value must be numeric, above 0, and have at most 3 integer and 4
                ' decimal digits. For example, "1000" fails and "999.9999" passes. These failures
                ' do not clear blnErrorCheck.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 13).Value
                '重量が0以下、または整数部3桁・小数点以下4桁を超える場合
                If P_FuncNullChk(strTempText) Then
                    If Not P_FunCheckNum(strTempText) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 13) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00059", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 13, False)
                    ElseIf CDec(strTempText) <= 0 OrElse Not P_FuncNumCntChk(strTempText, 3, 4) Then
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 13) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00060", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 13, False)
                    End If
                Else
                    ' An empty column 13 is an error only when column 12, 11 or 14 has a value, or
                    ' column 15 reads "TRUE". This mirrors the rule used for column 11.
                    If P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 12).Value) OrElse
                    P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 11).Value) OrElse
                    P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 14).Value) OrElse
                    (P_FuncNullChk(Me.IngredientSpread_Sheet.Cells(lngrow, 15).Value) AndAlso UCase(CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 15).Value)) = "TRUE") Then

                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 13) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00240", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 13, False)
                    End If
                End If

                strTempText = String.Empty
                ' Column 14 follows the same pattern as columns 9 and 10: the character check with
                ' limit 1024 plus a separate "@" rejection.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 14).Value
                '「Mサイズメーカー」は、トランス仕様以外の場合エラー
                If P_FuncNullChk(strTempText) Then
                    If Not P_FuncTrussNumChk(strTempText, 1024) Then
                        'エラーメッセージ表示
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 14) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00157", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 14, False)
                    End If
                    ' This can be added even when the check above also failed, giving the cell two
                    ' messages.
                    If strTempText.Contains("@") Then
                        strMsg = String.Empty
                        strMsg = funcstrGetHeaderCellText(1, 14) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 11) & P_FuncRightBrackets()
                        P_SubSetMsg("AE00208", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 14, False)
                    End If
                End If

                strTempText = String.Empty
                ' Column 15 is compared as text in upper case, so "True", "TRUE" and "true" all
                ' count as set.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 15).Value
                ' The column 15 rules apply only when funcblnCheckSubstanceIsNull reports False
                ' for this row. Otherwise the column is left unchecked.
                If Not funcblnCheckSubstanceIsNull(lngrow) Then
                    ' With a zero count from funcintREGULATIONCount, column 15 must read TRUE, and
                    ' an empty or other value gets AE10025. With a non-zero count, it must not
                    ' read TRUE, and TRUE gets AE10026.
                    If funcintREGULATIONCount(lngrow) = 0 Then
                        'エラーメッセージ表示
                        If Not P_FuncNullChk(strTempText) OrElse UCase(strTempText) <> "TRUE" Then
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(2, 15) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 15) & P_FuncRightBrackets()
                            P_SubSetMsg("AE10025", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 15, False)
                        End If
                    Else
                        ' This message uses header row 2 for the column name, unlike most checks,
                        ' which use row 1.
                        If P_FuncNullChk(strTempText) AndAlso UCase(strTempText) = "TRUE" Then
                            strMsg = String.Empty
                            strMsg = funcstrGetHeaderCellText(2, 15) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 15) & P_FuncRightBrackets()
                            P_SubSetMsg("AE10026", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 15, False)
                        End If
                    End If
                End If

                '使用制限チェック（LR05）
                strTempText = String.Empty
                'LR05 20181026 add start
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 21).Value
                ' When column 20 is exactly the string "1", column 21 must be filled. An empty
                ' cell gets AE10024, and a filled cell goes to funcIsUseInValidTermCode, whose
                ' True result adds warning AW10051 without colouring the cell.
                If CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 20).Value) = "1" Then
                    strMsg = String.Empty
                    ' The message joins the header-row-1 text of column 20 and the header-row-2
                    ' text of column 21, with the column 16 group header in brackets. All usage
                    ' checks below build their messages this way.
                    strMsg = funcstrGetHeaderCellText(1, 20) & " " & funcstrGetHeaderCellText(2, 21) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 16) & P_FuncRightBrackets()
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        P_SubSetMsg("AE10024", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 21, True)
                    Else
                        'チェック処理
                        blnIsValidChemicalCodeCheck = funcIsUseInValidTermCode(lngrow, 21)
                        ' Only a True result adds the warning. It is added to the same pdtError,
                        ' so it also makes the function return False.
                        If blnIsValidChemicalCodeCheck = True Then
                            ''エラーメッセージ表示
                            P_SubSetMsg("AW10051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        End If
                    End If
                End If

                strTempText = String.Empty
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 23).Value
                ' Same rule as columns 20/21, applied to the pair 22/23 with code AE10023 for a
                ' missing column 23.
                If CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 22).Value) = "1" Then
                    strMsg = String.Empty
                    strMsg = funcstrGetHeaderCellText(1, 22) & " " & funcstrGetHeaderCellText(2, 23) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 16) & P_FuncRightBrackets()
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        P_SubSetMsg("AE10023", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 23, True)
                    Else
                        blnIsValidChemicalCodeCheck = funcIsUseInValidTermCode(lngrow, 23)
                        If blnIsValidChemicalCodeCheck = True Then
                            ''エラーメッセージ表示
                            P_SubSetMsg("AW10051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        End If
                    End If
                End If
                '20181026 add end

                '使用制限チェック（LR02）
                strTempText = String.Empty
                ' In this pair the text column is optional. It becomes required only when the
                ' row's chemical code appears in the first lazily loaded chemical list.
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 25).Value
                ' When column 24 is "1", a filled column 25 goes to the term-code check. An empty
                ' column 25 triggers a lookup of column 12's code.
                If CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 24).Value) = "1" Then
                    strMsg = String.Empty
                    strMsg = funcstrGetHeaderCellText(1, 24) & " " & funcstrGetHeaderCellText(2, 25) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 16) & P_FuncRightBrackets()
                    ' The branch order is the reverse of the 20/21 pair: the filled case comes
                    ' first.
                    If P_FuncNullChk(strTempText) Then
                        'チェック処理
                        blnIsValidChemicalCodeCheck = funcIsUseInValidTermCode(lngrow, 25)
                        If blnIsValidChemicalCodeCheck = True Then
                            ''エラーメッセージ表示
                            P_SubSetMsg("AW10051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        End If
                    Else
                        '入力された値に基づき、再検索
                        drRegulationList = mdtbChem05List.Select("CHEMICAL_CD ='" & Replace(CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 12).Value), "'", "''") & "'")
                        ' Any match means this chemical needs column 25 filled, so AE10035 is
                        ' raised on column 25. A code that is not in the list leaves the empty
                        ' cell accepted.
                        If drRegulationList.Count > 0 Then
                            'エラーメッセージ表示
                            P_SubSetMsg("AE10035", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 25, True)
                        End If
                    End If
                End If

                strTempText = String.Empty
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 27).Value
                ' This pair is not switched by a "1" in column 26. It runs whenever the data row's
                ' 用途画面表示条件_06 is not null or empty, and then requires column 27 (AE10034).
                If Not String.IsNullOrEmpty(drIngredientInfo.用途画面表示条件_06) Then
                    strMsg = String.Empty
                    strMsg = funcstrGetHeaderCellText(1, 26) & " " & funcstrGetHeaderCellText(2, 27) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 16) & P_FuncRightBrackets()
                    If Not P_FuncNullChk(strTempText) Then
                        'エラーメッセージ表示
                        P_SubSetMsg("AE10034", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        'エラーの場合セル色設定
                        P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 27, True)
                    Else
                        'チェック処理
                        blnIsValidChemicalCodeCheck = funcIsUseInValidTermCode(lngrow, 27)
                        If blnIsValidChemicalCodeCheck = True Then
                            ''エラーメッセージ表示
                            P_SubSetMsg("AW10051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        End If
                    End If
                End If

                strTempText = String.Empty
                strTempText = Me.IngredientSpread_Sheet.Cells(lngrow, 29).Value
                ' Same pattern as the 24/25 pair, but the empty-cell lookup goes to the second
                ' chemical list, and a match raises AE10036 on column 29.
                If CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 28).Value) = "1" Then
                    strMsg = String.Empty
                    strMsg = funcstrGetHeaderCellText(1, 28) & " " & funcstrGetHeaderCellText(2, 29) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 16) & P_FuncRightBrackets()
                    If P_FuncNullChk(strTempText) Then
                        'チェック処理
                        blnIsValidChemicalCodeCheck = funcIsUseInValidTermCode(lngrow, 29)
                        If blnIsValidChemicalCodeCheck = True Then
                            ''エラーメッセージ表示
                            P_SubSetMsg("AW10051", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                        End If
                    Else
                        '入力された値に基づき、再検索
                        drRegulationList = mdtbChem07List.Select("CHEMICAL_CD ='" & Replace(CStr(Me.IngredientSpread_Sheet.Cells(lngrow, 12).Value), "'", "''") & "'")
                        ' Column 12's code is quote-escaped the same way as in the column 25
                        ' lookup. Any matching row makes the empty column 29 an error.
                        If drRegulationList.Count > 0 Then
                            'エラーメッセージ表示
                            P_SubSetMsg("AE10036", strFormName, (lngrow + 1).ToString(), strMsg, pdtError)
                            'エラーの場合セル色設定
                            P_SubSetErrorColor(Me.IngredientSpread_Sheet, lngrow, 29, True)
                        End If
                    End If
                End If

            Next lngrow

            ' The weight comparison is skipped when any blocking content, concentration or unit
            ' error was found, because the total would be computed from invalid figures.
            If blnErrorCheck Then
                '組成物の合計重量計算
                decTotalWeight = funGetMass(funcdtbPrintMassTotail(DetailDataSet.IngredientInfoDataTable.Copy))
                '連結仮で使用されるために記憶

                'add 2018/06/25 start
                If P_blnCompounding = True Then
                    ' In compounding mode the product weight comes from P_decWeight and the unit
                    ' is forced to "g". This replaces whatever the form held before the
                    ' comparison.
                    Me._decWeight = Me.P_decWeight
                    Me._strWeightUnit = "g"
                End If

                ' All weight-comparison messages point at the concentration header (column 7) in
                ' the ingredient group, and use "-" instead of a row number.
                strMsg = funcstrGetHeaderCellText(1, 7) & P_FuncLeftBrackets() & funcstrGetHeaderCellText(0, 4) & P_FuncRightBrackets()

                ' A missing weight or unit cannot be compared. It is reported against
                ' strBasicInfoName rather than this form's name.
                If String.IsNullOrEmpty(Me._decWeight) OrElse String.IsNullOrEmpty(Me._strWeightUnit) Then
                    P_SubSetMsg("AE00244", strBasicInfoName, "-", funcstrGetHeaderCellText(1, 7), pdtError)
                Else
                    '製品の重量と組成が示す重さの差がチェックの（±10%）以内におさまっているか？
                    Dim decDifference As Decimal
                    ' The ratio is the composition total as a percentage of the product weight.
                    decConectWeight = CDec(Me._decWeight)
                    ' A zero product weight gives a 0% ratio instead of a division by zero. That
                    ' ratio then falls into the below-90 branch and adds AW00031.
                    If decConectWeight = 0 Then
                        decDifference = 0
                    Else
                        ' For example, a total of 105 against a product weight of 100 gives 105,
                        ' which is a warning. A total of 120 gives 120, which is error AE00243. A
                        ' total of 80 gives 80, which is warning AW00031. Ratios from 90 to 100
                        ' inclusive add nothing.
                        decDifference = (decTotalWeight / decConectWeight) * 100
                    End If


                    ' The bands are: above 110 is an error, above 100 up to and including 110 is a
                    ' warning, below 90 is a warning. Exactly 110 is a warning, and exactly 90 or
                    ' 100 adds nothing.
                    If decDifference > 110 Then
                        P_SubSetMsg("AE00243", strFormName, "-", strMsg, pdtError)
                    ElseIf decDifference > 100 AndAlso decDifference <= 110 Then
                        P_SubSetMsg("AW00030", strFormName, "-", strMsg, pdtError)
                    ElseIf decDifference < 90 Then
                        P_SubSetMsg("AW00031", strFormName, "-", strMsg, pdtError)
                    End If
                End If
                'add 2018/06/26 end
            End If

            ' The result depends only on whether pdtError has rows, not on blnErrorCheck. So
            ' warnings and non-blocking messages also give False.
            If pdtError.Rows.Count > 0 Then
                blnReturn = False
            Else
                blnReturn = True
            End If
            Return blnReturn

        Catch ex As Exception
            ' Any exception is passed to the caller, and the Finally block below still closes the
            ' connection.
            Throw ex
        Finally
            ' The null test covers the case where the helper's constructor threw before dbControl
            ' was assigned.
            If dbControl IsNot Nothing Then
                dbControl.subCloseDB()
            End If
            ' If an exception was thrown, blnReturn still holds its default False, so the
            ' end-of-call log reads False.
            Loggers.Out().Info("funcblnErrorCheck(DataTable) end RETURN=" & blnReturn)
        End Try

    End Function

#End Region

End Class
