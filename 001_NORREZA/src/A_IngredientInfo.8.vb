Imports Common
Imports Common.FarPointUtil
Imports FarPoint.Win.Spread
Imports FarPoint.CalcEngine
Imports FarPoint.Win.Spread.CellType
Imports System.Drawing.Printing
Imports FarPoint.Win.Spread.Model


Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "メンバー定数"

    '1 */ START ROHS選択不具合者対応
    '1 */ END ROHS選択不具合者対応

    '印刷ヘッダー設定

    '閉じるフラグ

#End Region

#Region "ポップアップ用の項目設定"
    ''' <summary>用途コード選択画面表示IAJ用</summary>
    Public Sub subSetInapplicabilityFromIAJ(ByVal pIntPageKbn As Integer, ByVal pstrInapplicability As String,
                                            ByVal pstrUseID As String)

        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("subSetInapplicabilityFromIAJ(String) start")

        ' Every read and write in this method goes to the row at the sheet's ActiveRowIndex. The
        ' sheet's active row must therefore still be the row the selection dialog was opened for.
        ' If the active row has moved, the values land on a different row.
        Try
            '不適用にnullチェック
            If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(24)) Then
                ' Columns are handled in pairs: 24 decides whether 25 is cleared, 28 decides 29,
                ' and 26 decides 27. All three checks run before the page-specific write, so any
                ' page value can be cleared. The chosen page's value is then written over its own
                ' column.
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(25) = String.Empty
            End If

            If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(28)) Then
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(29) = String.Empty
            End If

            If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(26)) Then
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(27) = String.Empty
            End If

            '不適用
            If pIntPageKbn = 0 Then
                ' Page 0 writes column 25, the column funcblnShowPopUp reads for C_PFOS before it
                ' opens the use-code dialog on page 0. A page number outside 0 to 2 writes neither
                ' value, so only the clearing above takes effect.
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(25) =
                    pstrInapplicability
            ElseIf pIntPageKbn = 1 Then
                ' Page 1 goes with column 29, which funcblnShowPopUp reads for both C_DBT and
                ' C_DOT.
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(29) =
                    pstrInapplicability
            ElseIf pIntPageKbn = 2 Then
                ' Page 2 goes with column 27, which funcblnShowPopUp reads for C_UBCV.
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(27) =
                    pstrInapplicability
            End If

            '用途コード
            If pIntPageKbn = 0 Then
                ' The use ID column name is built by appending C_COL_USE_ID to a regulation type
                ' prefix. Page 0 uses type 05, page 1 uses type 07 and page 2 uses type 06, so the
                ' page order does not follow the type numbers.
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(
                    CommonUtils.P_strRegulation_Type_05 & C_COL_USE_ID) = pstrUseID
            ElseIf pIntPageKbn = 1 Then
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(
                    CommonUtils.P_strRegulation_Type_07 & C_COL_USE_ID) = pstrUseID
            ElseIf pIntPageKbn = 2 Then
                DetailDataSet.IngredientInfoDataTable.Rows(Me.IngredientSpread_Sheet.ActiveRowIndex).Item(
                    CommonUtils.P_strRegulation_Type_06 & C_COL_USE_ID) = pstrUseID
            End If

        Catch ex As Exception
            ' The exception is passed back to the caller, and the Finally block still writes the
            ' end log before control leaves the method.
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("subSetInapplicabilityFromIAJ(String) end")
        End Try
    End Sub

    ''' <summary>
    ''' KeyPress handler that adds no rule of its own. It only passes the event arguments to
    ''' CommonUtils.P_SubCheckNum, unlike the two handlers below, which also test for '@'.
    ''' </summary>
    Private Sub subDataGridViewCheckNum(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            CommonUtils.P_SubCheckNum(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>半角英数記号入力チェック</summary>
    Private Sub subDataGridViewCheckEngNum(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' '@' is marked handled before the shared half-width check is called.
            If e.KeyChar = "@" Then
                e.Handled = True
            End If
            ' The shared check is called for every key, including an '@' that has already been
            ' marked handled above.
            CommonUtils.P_SubCheckEngNum(e)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Blocks only '@'; every other key passes through.
    ''' </summary>
    Private Sub subDataGridViewCheckAt(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            If e.KeyChar = "@" Then
                e.Handled = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary><p>セル同期処理（結合している場合にデータを上にも反映する）</p></summary>
    ''' <param name="intRow"><p>現在行</p></param>
    ''' <param name="intCol"><p>現在列</p></param>
    ''' <remarks></remarks>
    Private Sub subCellSync(ByVal intRow As Integer, ByVal intCol As Integer)
        ' The value at row intRow, column intCol is copied only into the rows that follow it,
        ' never into rows above. The group number used for the comparison depends on which column
        ' set holds intCol. A column found in none of the sets causes no change.
        Try
            ' DR is used only to read the merge flags. The values themselves are read and written
            ' through untyped Rows(...).Item access, using the same row index.
            Dim DR = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), Common.CommonDataSet.IngredientInfoDataTableRow)

            ' Column sets are tested in this order: class, parts, quality material, then column
            ' 41. A column listed in more than one array is synced only at the first level that
            ' holds it.
            If intColClass.Contains(intCol) Then
                ' A row flagged MARGED at this level copies nothing down; only an unflagged row
                ' pushes its value to the rows below.
                If DR.MargeFlg1 = C_MARGED_FLG Then
                    Return
                End If
                ' Copying runs down only while the next row has the same group number, and stops
                ' at the first row that differs. Only the contiguous block below the edited row is
                ' updated. The loop bound comes from the sheet's RowCount, so the sheet and the
                ' table must hold the same number of rows.
                For BelowRangeRowIdx As Integer = intRow + 1 To Me.IngredientSpread_Sheet.RowCount - 1
                    '同じ素材分類番号であれば反映
                    If (DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(C_COL_CLASSNO).ToString) =
                    (DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(C_COL_CLASSNO).ToString) Then
                        ' Comparing with ToString makes two DBNull numbers equal, because both
                        ' become an empty string. For example, if rows 3, 4 and 5 share class
                        ' number "1" and row 6 has "2", editing row 3 copies into rows 4 and 5 and
                        ' stops at row 6. An edit on the last row copies nothing, because the loop
                        ' range is empty.
                        DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(intCol) =
                            DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(intCol)
                    Else
                        ' The loop leaves at the first mismatch. Later rows with the same class
                        ' number, separated from this run by another group, keep their old values.
                        Exit For
                    End If
                Next
            ElseIf intColParts.Contains(intCol) Then
                ' The parts level checks MargeFlg2, and only C_COL_PARTSNO decides where the copy
                ' stops. The class number column plays no part in this branch.
                If DR.MargeFlg2 = C_MARGED_FLG Then
                    Return
                End If
                For BelowRangeRowIdx As Integer = intRow + 1 To Me.IngredientSpread_Sheet.RowCount - 1
                    '同じ素材分類番号・部品番号であれば反映
                    If (DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(C_COL_PARTSNO).ToString) =
                    (DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(C_COL_PARTSNO).ToString) Then
                        DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(intCol) =
                            DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(intCol)
                    Else
                        Exit For
                    End If
                Next
            ElseIf intColQualityMaterial.Contains(intCol) Then
                ' The quality material level checks MargeFlg3, and only C_COL_QUALINO decides
                ' where the copy stops.
                If DR.MargeFlg3 = C_MARGED_FLG Then
                    Return
                End If
                For BelowRangeRowIdx As Integer = intRow + 1 To Me.IngredientSpread_Sheet.RowCount - 1
                    If (DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(C_COL_QUALINO).ToString) =
                    (DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(C_COL_QUALINO).ToString) Then
                        '同じ素材分類番号・部品番号・材質名であれば反映
                        DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(intCol) =
                            DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(intCol)
                    Else
                        Exit For
                    End If
                Next
            ElseIf C_COL_MATERIALID_INT.Equals(intCol) Then
                ' The material ID column uses the same flag (MargeFlg3) and stop column
                ' (C_COL_QUALINO) as the quality level. It is tested last, so it reaches this
                ' branch only when none of the three arrays holds it. Only that one column is
                ' copied.
                If DR.MargeFlg3 = C_MARGED_FLG Then
                    Return
                End If
                For BelowRangeRowIdx As Integer = intRow + 1 To Me.IngredientSpread_Sheet.RowCount - 1
                    If (DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(C_COL_QUALINO).ToString) =
                    (DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(C_COL_QUALINO).ToString) Then
                        '同じ素材分類番号・部品番号・材質名であれば反映
                        DetailDataSet.IngredientInfoDataTable.Rows(BelowRangeRowIdx).Item(
                        C_COL_MATERIALID_INT) = DetailDataSet.IngredientInfoDataTable.Rows(intRow).Item(C_COL_MATERIALID_INT)
                    Else
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            ' The error is passed back unchanged to the caller, which is responsible for handling
            ' it.
            Throw ex
        End Try
    End Sub

#End Region

#Region "選択画面"
    ''' <summary>
    ''' pIntKbn chooses the dialog: 0 opens the use-code selection, 1 opens ELV inapplicability and
    ''' 2 opens RoHS inapplicability. Any other value opens nothing. Each dialog gets values from
    ''' the active sheet row and gets Me.blnFinalizeFlg as its enable flag.
    ''' </summary>
    Public Function funcblnShowPopUp(ByVal pIntKbn As Integer, ByVal pStrCondition As String) As Boolean
        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcblnShowPopUp(Integer,String) start")

        Try
            ' The result starts True, so a call that opens no dialog still reports True. This
            ' covers an unmatched pIntKbn and a condition that matches none of the constants.
            Dim blnResult As Boolean = True
            '用途コード選択
            If (pIntKbn = 0) Then
                ' With pIntKbn 0, a Nothing pStrCondition raises NullReferenceException here,
                ' because Equals is called on it. The exception is then rethrown by the Catch
                ' below.
                If pStrCondition.Equals(C_PFOS) Then
                    Dim strUseCode As String = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(25)
                    ' funcblnShowUseCode returns True on every path that does not throw. Because
                    ' of that, blnResult stays True whichever page opens.
                    blnResult = funcblnShowUseCode(0, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If

                If (pStrCondition.Equals(C_DBT) OrElse pStrCondition.Equals(C_DOT)) Then
                    ' Column 29 is read for either C_DBT or C_DOT, and both open page 1. The
                    ' condition string itself is passed to the dialog as its category, so the
                    ' dialog can still tell the two apart.
                    Dim strUseCode As String = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(29)
                    blnResult = funcblnShowUseCode(1, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If
                If pStrCondition.Equals(C_UBCV) Then
                    Dim strUseCode As String = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(27)
                    ' Page 2 with column 27 completes the same three pairings that
                    ' subSetInapplicabilityFromIAJ uses when it writes values back.
                    blnResult = funcblnShowUseCode(2, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If

            ElseIf (pIntKbn = 1) Then
                '不適用選択（ELV）
                blnResult =
                    funcblnShowElvInapplicability(Me.P_strVer,
                                           DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV).ToString(),
                                           DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVKIKAN),
                                           DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVSELECT), pStrCondition, Me.blnFinalizeFlg)

            ElseIf (pIntKbn = 2) Then
                '不適用選択（ROSH）
                '1 */ START ROHS選択不具合者対応
                blnResult =
                    funcblnShowRosh(Me.P_strVer,
                                           DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS).ToString(),
                                           DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKIKAN),
                                               DetailDataSet.IngredientInfoDataTable.Rows(
                                                   Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKATEI),
                                               DetailDataSet.IngredientInfoDataTable.Rows(
                                               Me.IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSSELECT), pStrCondition, Me.blnFinalizeFlg)
                '1 */ END ROHS選択不具合者対応
            End If
            ' For pIntKbn 1 and 2 the value comes from funcblnShowElvInapplicability or
            ' funcblnShowRosh, and both of those return True unless they throw.
            Return blnResult
        Catch ex As Exception
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("funcblnShowPopUp(Integer,String) end")
        End Try
    End Function
    ''' <summary>
    ''' This overload only ever opens the use-code dialog, and only when pIntKbn is 0. A pIntKbn
    ''' other than 0, or a popupflg outside 0 to 2, opens nothing and returns True.
    ''' </summary>
    Public Function funcblnShowPopUp(ByVal pIntKbn As Integer, ByVal pStrCondition As String, ByVal popupflg As Integer) As Boolean
        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcblnShowPopUp(Integer,String,Integer) start")

        Try
            Dim blnResult As Boolean = True
            '用途コード選択
            If (pIntKbn = 0) Then

                ' Here popupflg, not the condition name, picks the page and column; pStrCondition
                ' is only passed on as the category.
                If popupflg = 0 Then
                    Dim strUseCode As String
                    ' Page 0 reads column 25, the same column the first overload uses for C_PFOS.
                    strUseCode = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(25)
                    blnResult = funcblnShowUseCode(0, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If

                If popupflg = 1 Then
                    Dim strUseCode As String
                    strUseCode = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(29)
                    ' Page 1 reads column 29, as the first overload does for C_DBT and C_DOT.
                    blnResult = funcblnShowUseCode(1, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If
                If popupflg = 2 Then
                    Dim strUseCode As String
                    strUseCode = DetailDataSet.IngredientInfoDataTable.Rows(
                    Me.IngredientSpread_Sheet.ActiveRowIndex).Item(27)
                    ' Page 2 reads column 27, as the first overload does for C_UBCV.
                    blnResult = funcblnShowUseCode(2, strUseCode, pStrCondition, Me.blnFinalizeFlg)
                End If
            End If
            Return blnResult
        Catch ex As Exception
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("funcblnShowPopUp(Integer,String,Integer) end")
        End Try
    End Function

    ''' <summary>不適用選択画面表示</summary>
    ''' <returns></returns>
    Public Function funcblnShowElvInapplicability(ByVal pstrVer As String, ByVal pstrELVInapplicability As String,
                                           ByVal pintELVKikan As Integer, ByVal pintELVSelect As Integer, ByVal pStrCondition As String, Optional ByVal pBlnEnable As Boolean = False) As Boolean

        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcblnShowElvInapplicability(String,String,Integer,Integer) start")

        ' The dialog is built from the caller's values and shown modally. This method reads
        ' nothing back from it; Using disposes it as soon as ShowDialog returns. pBlnEnable
        ' defaults to False when the caller leaves it out.
        Try
            Using frm As A_ElvInapplicability =
                    New A_ElvInapplicability(pstrVer, pstrELVInapplicability, pintELVKikan, pintELVSelect, pStrCondition, pBlnEnable)
                ' Owner is set before ShowDialog, so this form owns the dialog for as long as it
                ' is open.
                frm.Owner = Me
                frm.ShowDialog()
            End Using

            ' Returns True once the dialog closes, whatever the user chose, so the caller cannot
            ' tell cancel from confirm by this value.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("funcblnShowElvInapplicability(String,String,Integer,Integer) end")
        End Try
    End Function

    ''' <summary>不適用選択画面表示</summary>
    ''' <returns></returns>
    Public Function funcblnShowRosh(ByVal pstrVer As String, ByVal pstrRoHsInapplicability As String,
                                           ByVal pintRoHSKikan As Integer, ByVal pintRoHSAllTkl As Integer, ByVal pintRoHSSelect As Integer, ByVal pStrCondition As String, Optional ByVal pBlnEnable As Boolean = False) As Boolean

        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcblnShowRosh(String,String,Integer,Integer,Integer) start")

        ' Same pattern as the ELV dialog, with one more integer, pintRoHSAllTkl. funcblnShowPopUp
        ' fills that integer from C_COL_ROHSKATEI.
        Try
            Using frm As A_RoHsInapplicability =
                    New A_RoHsInapplicability(pstrVer, pstrRoHsInapplicability, pintRoHSKikan, pintRoHSAllTkl, pintRoHSSelect, pStrCondition, pBlnEnable)
                frm.Owner = Me
                frm.ShowDialog()
            End Using

            ' Returns True on every path that does not throw, the same as
            ' funcblnShowElvInapplicability.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("funcblnShowRosh(String,String,Integer,Integer,Integer) end")
        End Try
    End Function

    ''' <summary>用途コード選択画面表示</summary>
    ''' <returns></returns>
    Public Function funcblnShowUseCode(ByVal pIntKbn As Integer, ByVal pStrCode As String, ByVal pStrCategory As String, Optional ByVal pBlnEnable As Boolean = False) As Boolean

        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcblnShowUseCode(Integer,String,String) start")

        Try
            ' pIntKbn is the page number (0, 1 or 2) used by funcblnShowPopUp. It is passed to the
            ' dialog together with the current code and the condition as category.
            Using frm As A_UseCodeSelect = New A_UseCodeSelect(pIntKbn, pStrCode, pStrCategory, pBlnEnable)
                frm.Owner = Me
                frm.ShowDialog()
            End Using

            ' Returns True on every path that does not throw, whatever was chosen in the dialog.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            '処理終了ログを出力
            CommonLog.Loggers.Out.Info("funcblnShowUseCode(Integer,String,String) end")
        End Try
    End Function
#End Region

    ''' <summary>新規物質群情報データテーブルの行を作る</summary>
    ''' <returns>新規物質群情報データテーブルの行</returns>
    Private Function funcdrNewDetailRow() As Common.CommonDataSet.IngredientInfoDataTableRow

        '処理開始ログを出力
        CommonLog.Loggers.Out.Info("funcdrNewDetailRow() start")

        Try
            ' NewIngredientInfoDataTableRow gives a row with the table's schema. The row stays
            ' detached, and its RowState is Detached until it is added to Rows.
            Dim drNewDetailRow As Common.CommonDataSet.IngredientInfoDataTableRow
            ' The new row is not added to the table; the caller has to add it.
            drNewDetailRow = Me.DetailDataSet.IngredientInfoDataTable.NewIngredientInfoDataTableRow()

            ' Typed-row getters throw on DBNull, so every string column is given an empty value up
            ' front.
            drNewDetailRow.階層名称 = String.Empty
            drNewDetailRow.階層員数 = String.Empty
            drNewDetailRow.部品名称 = String.Empty
            drNewDetailRow.部品員数 = String.Empty
            drNewDetailRow.材質用途 = String.Empty
            drNewDetailRow.材質分類ID = String.Empty
            drNewDetailRow.材質分類記号 = String.Empty
            drNewDetailRow.材質名称 = String.Empty
            drNewDetailRow.材質質量 = String.Empty
            drNewDetailRow.材質単位 = String.Empty
            drNewDetailRow.材質公的規格 = String.Empty
            drNewDetailRow.材質コメント = String.Empty
            drNewDetailRow.物質群 = String.Empty
            drNewDetailRow.CAS番号 = String.Empty
            drNewDetailRow.含有率 = String.Empty
            drNewDetailRow.物質コメント = String.Empty

            ' The one Boolean column set here starts False rather than empty.
            drNewDetailRow.任意報告物質該当 = False
            drNewDetailRow.LR01 = String.Empty
            drNewDetailRow.LR02 = String.Empty
            drNewDetailRow.LR03 = String.Empty
            drNewDetailRow.LR04 = String.Empty
            drNewDetailRow.LR05 = String.Empty
            drNewDetailRow.LR06 = String.Empty
            drNewDetailRow.LR07 = String.Empty
            drNewDetailRow.IC01 = String.Empty
            drNewDetailRow.IC02 = String.Empty
            drNewDetailRow.RoHS_Inapplicability = String.Empty
            drNewDetailRow.ELV_Inapplicability = String.Empty

            '行新規フラグにtrue
            drNewDetailRow.NewFlg = C_ALLNULL
            ' The row is returned with NewFlg set to C_ALLNULL and every listed column filled, so
            ' its typed getters can be read without a DBNull error.
            Return drNewDetailRow
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcdrNewDetailRow() end")
        End Try
    End Function

#Region "印刷処理"
    ''' <summary>印刷ヘッダーデータセット</summary>
    ''' <returns>Datatable:印刷ヘッダー</returns>
    ''' <remarks></remarks>
    Private Function funcdtbPrintHeader() As DataTable

        ' Builds a one-row table named C_IAB01HEADER for the print header. The row holds four
        ' header text boxes, the product weight, the total material mass and the mass rate.
        CommonLog.Loggers.Out.Info("funcdtbPrintHeader() start")

        Try

            ' Columns added by name alone get the default String data type, so every value
            ' assigned below is stored as text.
            Dim dtbHeader As New DataTable

            'テーブル名（帳票内部名称）指定
            dtbHeader.TableName = C_IAB01HEADER

            'カラム設定
            dtbHeader.Columns.Add(C_PRODUCT_NO)
            dtbHeader.Columns.Add(C_PRODUCT_NAME)
            dtbHeader.Columns.Add(C_DECISION_TIME)
            dtbHeader.Columns.Add(C_AREA)
            ' C_MASS receives P_decWeight as given. It is not passed through convertDecimalNumber,
            ' unlike the total and the rate.
            dtbHeader.Columns.Add(C_MASS)
            ' funGetMass is called here and again for the rate, both times on mdtbMassTotail, so
            ' the total and the rate come from the same data.
            dtbHeader.Columns.Add(C_MASS_TOTAIL)
            dtbHeader.Columns.Add(C_MASS_RATE)

            ' An empty array adds one row with every column DBNull, so Rows(0) exists for the
            ' assignments below.
            dtbHeader.Rows.Add({})

            '値設定

            '品番
            dtbHeader.Rows(0)(C_PRODUCT_NO) = CType(Me.txt_ProductNo, TextBox).Text
            '製品名称
            dtbHeader.Rows(0)(C_PRODUCT_NAME) = CType(Me.txt_ProductName, TextBox).Text
            '確定時刻
            dtbHeader.Rows(0)(C_DECISION_TIME) = CType(Me.txt_DecisionTime, TextBox).Text
            '対象エリア
            dtbHeader.Rows(0)(C_AREA) = CType(Me.txt_ObjectEria, TextBox).Text
            '製品質量
            dtbHeader.Rows(0)(C_MASS) = Me.P_decWeight
            '材料質量総計
            dtbHeader.Rows(0)(C_MASS_TOTAIL) = CommonUtils.convertDecimalNumber(funGetMass(mdtbMassTotail), 1)

            ''製品質量に対する材料総計比
            If Not String.IsNullOrEmpty(Me.P_decWeight) AndAlso CType(Me.P_decWeight, Decimal) <> 0 Then
                ' Rate in percent, for example a material total of 250 against a product weight of
                ' 1000 gives 250 / 1000 * 100 = 25. P_decWeight is a String: a weight of 0 leaves the
                ' rate empty, and a non-numeric value fails the Decimal cast.
                Dim decTemp As Decimal = funGetMass(mdtbMassTotail) / CType(Me.P_decWeight, Decimal) * 100
                ' "0.####" keeps at most four decimals before convertDecimalNumber formats the
                ' value, so 25.123456 becomes "25.1235".
                dtbHeader.Rows(0)(C_MASS_RATE) = CommonUtils.convertDecimalNumber(decTemp.ToString("0.####"), 1)
            Else
                ' With AndAlso, the Decimal cast runs only when P_decWeight is non-empty. An empty
                ' or missing weight therefore gives an empty rate instead of a cast error.
                dtbHeader.Rows(0)(C_MASS_RATE) = String.Empty
            End If

            ' The table is returned with exactly one row.
            Return dtbHeader

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcdtbPrintHeader() end")
        End Try
    End Function
    ''' <summary>部品名称、部品員数のセル内容を編集する</summary>
    ''' <param name="dtbMeisai">部品名称、部品員数の印刷物質群情報</param>
    ''' <remarks></remarks>
    Private Sub subDtbEditdtbMeisai(ByRef dtbMeisai As DataTable)

        ' Walks the print detail rows in order and fills in descriptive values at three levels:
        ' class number, parts number and quality number. The first row of each run is remembered,
        ' and its values are written into following rows with the same number. Rows of one group
        ' must be adjacent for this to work. ByRef is not needed for the edits, because the rows
        ' are changed in place.
        CommonLog.Loggers.Out.Info("subDtbEditdtbMeisai(DataTable) start")

        Try

            ' The remembered numbers start empty, so a first row whose class, parts or quality
            ' number is empty counts as a continuation and gets empty values written over it.
            Dim strClast As String = String.Empty '取得した前行の素材分類番号
            ' Each of these three keys is compared with the current row and then replaced by it at
            ' the end of each pass.
            Dim strPartsNo As String = String.Empty '取得した前行の部品番号
            Dim strQuality As String = String.Empty '取得した前行の材質名

            ' The cached texts are refreshed only on a row where a new number starts. DBNull is
            ' stored as an empty string, so copied rows never receive DBNull.
            Dim strSosozaiBunrui As String = String.Empty '取得した前行の素材分類
            Dim strInsu As String = String.Empty '取得した前行の員数
            Dim strBuhinMei As String = String.Empty '取得した前行の部品名称
            Dim strBuhinInsu As String = String.Empty '取得した前行の部品員数

            Dim strYoto As String = String.Empty '取得した前行の用途
            Dim strBunruiToken As String = String.Empty '取得した前行の分類記号
            Dim strJitsuryo As String = String.Empty '取得した前行の実量
            Dim strTanni As String = String.Empty '取得した前行の単位
            Dim strJiskKikaku As String = String.Empty '取得した前行の公的規格
            Dim strTempComment As String = String.Empty '取得した前行のコメント

            '空文字の場合は、前行の値をセットする
            '空文字ではない場合、現在の行から取得した値を前行の値として保持する
            For i As Integer = 0 To dtbMeisai.Rows.Count - 1

                '素材分類番号が前行と違っているか
                If Not strClast.Equals(CType(dtbMeisai.Rows(i).Item(C_COL_CLASSNO), String)) Then
                    'データセットから値を取得
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("階層名称")) Then
                        strSosozaiBunrui = CStr(dtbMeisai.Rows(i).Item("階層名称"))
                    Else
                        strSosozaiBunrui = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("階層員数")) Then
                        strInsu = CStr(dtbMeisai.Rows(i).Item("階層員数"))
                    Else
                        strInsu = String.Empty
                    End If
                Else
                    ' Example: class numbers "1", "1", "2". Row 0 caches its own 階層名称, row 1 has
                    ' it overwritten with row 0's value, and row 2 starts a new cache.
                    dtbMeisai.Rows(i).Item("階層名称") = strSosozaiBunrui
                    ' Only copied rows pass through convertDecimalNumber; the row where a group
                    ' starts keeps its stored 階層員数 unchanged.
                    dtbMeisai.Rows(i).Item("階層員数") = CommonUtils.convertDecimalNumber(strInsu, 1)
                End If

                '部品番号が前行と違っているか
                If Not strPartsNo.Equals(CType(dtbMeisai.Rows(i).Item(C_COL_PARTSNO), String)) Then
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("部品名称")) Then
                        strBuhinMei = CStr(dtbMeisai.Rows(i).Item("部品名称"))
                    Else
                        strBuhinMei = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("部品員数")) Then
                        strBuhinInsu = CStr(dtbMeisai.Rows(i).Item("部品員数"))
                    Else
                        strBuhinInsu = String.Empty
                    End If
                Else
                    ' The parts level copies its two cached values as they are, with no number
                    ' formatting.
                    dtbMeisai.Rows(i).Item("部品名称") = strBuhinMei
                    dtbMeisai.Rows(i).Item("部品員数") = strBuhinInsu
                End If

                '材質名が前行と違っているか
                If Not strQuality.Equals(CType(dtbMeisai.Rows(i).Item(C_COL_QUALINO), String)) Then
                    ' The quality level caches six material columns from the first row of each
                    ' run.
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質用途")) Then
                        strYoto = CStr(dtbMeisai.Rows(i).Item("材質用途"))
                    Else
                        strYoto = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質分類記号")) Then
                        strBunruiToken = CStr(dtbMeisai.Rows(i).Item("材質分類記号"))
                    Else
                        strBunruiToken = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質質量")) Then
                        strJitsuryo = CStr(dtbMeisai.Rows(i).Item("材質質量"))
                    Else
                        strJitsuryo = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質単位")) Then
                        strTanni = CStr(dtbMeisai.Rows(i).Item("材質単位"))
                    Else
                        strTanni = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質公的規格")) Then
                        strJiskKikaku = CStr(dtbMeisai.Rows(i).Item("材質公的規格"))
                    Else
                        strJiskKikaku = String.Empty
                    End If
                    If Not IsDBNull(dtbMeisai.Rows(i).Item("材質コメント")) Then
                        strTempComment = CStr(dtbMeisai.Rows(i).Item("材質コメント"))
                    Else
                        strTempComment = String.Empty
                    End If
                Else
                    ' Continuation rows lose whatever material values they held and take the
                    ' cached ones, even when those cached values are empty.
                    dtbMeisai.Rows(i).Item("材質用途") = strYoto
                    dtbMeisai.Rows(i).Item("材質分類記号") = strBunruiToken
                    ' As with 階層員数, only copied rows have 材質質量 reformatted.
                    dtbMeisai.Rows(i).Item("材質質量") = CommonUtils.convertDecimalNumber(strJitsuryo, 1)
                    dtbMeisai.Rows(i).Item("材質単位") = strTanni
                    dtbMeisai.Rows(i).Item("材質公的規格") = strJiskKikaku
                    dtbMeisai.Rows(i).Item("材質コメント") = strTempComment
                End If

                ' The numbers are read after both branches, so each row is compared with the row
                ' just above it.
                strClast = CStr(dtbMeisai.Rows(i).Item(C_COL_CLASSNO))
                ' The parts and quality numbers are refreshed for every row, together with the
                ' class number. Each level is therefore judged only against the row directly above
                ' it.
                strPartsNo = CStr(dtbMeisai.Rows(i).Item(C_COL_PARTSNO))
                strQuality = CStr(dtbMeisai.Rows(i).Item(C_COL_QUALINO))

                ' ConvertFlg is cleared on every row and set only when the LR06 use code equals
                ' CommonUtils.SVHCLR06.
                dtbMeisai.Rows(i).Item("ConvertFlg") = String.Empty

                ' String.Equals(Object) is True only when the cell holds a String with the same
                ' value. A DBNull or non-string cell leaves ConvertFlg empty.
                If CommonUtils.SVHCLR06.Equals(dtbMeisai.Rows(i).Item("LR06用途コード")) Then
                    dtbMeisai.Rows(i).Item("ConvertFlg") = CommonUtils.strConvertFlg
                End If

            Next

        Catch ex As Exception
            ' The error is rethrown, and the Finally block still logs the end.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subDtbEditdtbMeisai(DataTable) end")
        End Try
    End Sub
#End Region

End Class
