' Helper routines for the ingredient-info form keep the spread sheet and the typed
' IngredientInfoDataTable in step. When a material is picked, a master row's regulation types and
' display conditions are copied into a detail row after it has been cleared. The ELV and RoHS
' exemption setters write the chosen symbol, period, category and use code into the sheet's active
' row. A lookup against mdtbUseList tests a regulation's use code against the current effective
' and term dates. Other helpers find error rows, reset cell colours and read the highest class,
' parts and quality numbers. Several routines index the table with a sheet row index, so sheet
' rows and table rows must stay in the same order.
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Text


Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "定数"
    'データグリッドビューBackColor用定数

    'データグリッドビュー列名定数

    '用途コード

    '日付操作
#End Region

#Region "メンバー変数"

#End Region

#Region "関数"
    ''' <summary>
    ''' 適用有効期間チェック
    ''' </summary>
    Private Function funcIsUseInValidTermCode(ByVal intSpdRow As Integer, ByVal intSpdCol As Integer) As Boolean
        ' The result starts True and becomes False only when a use-list row that is valid now
        ' matches the cell's code, so a missing data row or an empty cell keeps it True.
        Dim isCodeOK As Boolean = True
        '簡略化した規制種別
        Dim strRegulationType As String = String.Empty
        '簡略化した列名
        Dim strSpdCol As String = String.Empty
        '用途コード
        Dim strCurrentCellText As String = String.Empty
        '行データ
        Dim drCurrent As DataRow = Nothing
        Try
            ' Only the sheet columns 21, 23, 25, 27 and 29 are mapped, and each picks a regulation
            ' type and the data column that holds its use code. ELV and RoHS have their own
            ' use-code columns, while types 05 to 07 build the column name by putting the
            ' regulation type in front of C_COL_USE_ID.
            Select Case intSpdCol
                Case 21
                    strRegulationType = Common.CommonUtils.P_strRegulation_Type_03
                    strSpdCol = C_COL_USE_ID_ELV
                Case 23
                    strRegulationType = Common.CommonUtils.P_strRegulation_Type_04
                    strSpdCol = C_COL_USE_ID_ROHS
                Case 25
                    strRegulationType = Common.CommonUtils.P_strRegulation_Type_05
                    strSpdCol = strRegulationType + C_COL_USE_ID
                Case 27
                    strRegulationType = Common.CommonUtils.P_strRegulation_Type_06
                    strSpdCol = strRegulationType + C_COL_USE_ID
                Case 29
                    strRegulationType = Common.CommonUtils.P_strRegulation_Type_07
                    strSpdCol = strRegulationType + C_COL_USE_ID
            End Select
            ' The typed table is indexed by the sheet row index, so this relies on sheet rows and
            ' table rows being in the same order.
            drCurrent = DetailDataSet.IngredientInfoDataTable(intSpdRow)
            If Not IsNothing(drCurrent) Then
                ' The code is read from the data row, not the sheet cell; ToString turns a DBNull
                ' into an empty string, which then skips the lookup below.
                strCurrentCellText = drCurrent.Item(strSpdCol).ToString()
            End If
            ' Both values must be non-empty before the query runs; a blank cell skips it and keeps
            ' the True result.
            If Not String.IsNullOrEmpty(strRegulationType) AndAlso
               Not String.IsNullOrEmpty(strCurrentCellText) Then

                Dim stbSelect As New StringBuilder()
                Dim drArray() As DataRow
                stbSelect.Append("     REGULATION_ID = '" & strRegulationType & "'")
                ' Single quotes in the cell text are doubled so the DataTable filter expression
                ' stays well-formed; for example O'1 becomes O''1.
                stbSelect.Append(" AND USE_ID = '" & strCurrentCellText.Replace("'", "''") & "'")
                '有効期間取得
                stbSelect.Append(" AND EFFECTIVE_DATE < '" & Now.ToString(C_FORMAT_DATE) & "'")
                ' Both date bounds are strict and are compared with today formatted by
                ' C_FORMAT_DATE, so a row whose effective or term date equals today's value does
                ' not match.
                stbSelect.Append(" AND TERM_DATE > '" & Now.ToString(C_FORMAT_DATE) & "'")
                drArray = mdtbUseList.Select(stbSelect.ToString)
                ' One matching row is enough to mark the code as inside a valid term and return
                ' False.
                If drArray.Length > 0 Then
                    isCodeOK = False
                End If
            End If
            Return isCodeOK
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Function

    ''' <summary>
    ''' グリッドアイテム内容エラーを見つける関数
    ''' [引数]
    ''' dtErrorMsg -- エラーDataTable
    ''' [戻り値]
    ''' True
    ''' </summary>
    Private Function funcHasError(ByVal dtError As DataTable) As Boolean
        Common.CommonLog.Loggers.Out.Info("funcHasError(String) start")
        Dim blnFlag As Boolean

        ' The error table is scanned row by row, and an empty table returns False. The scan stops
        ' at the first row whose column at index 5 has "E" as its second character; for example, a
        ' value "xE01" ends the scan with True. Each value is cast to String, so a DBNull or a
        ' one-character value raises an exception instead of being skipped.
        For Each dr As DataRow In dtError.Rows
            Dim strCheckString As String = CType(dr.Item(5), String)
            If strCheckString.Substring(1, 1) = "E" Then
                blnFlag = True
                ' This early return skips the end log line, which is written only when no error
                ' row is found.
                Return blnFlag
            End If
        Next
        Common.CommonLog.Loggers.Out.Info("funcHasError(String) end")
        Return False
    End Function
    ''' <summary>
    ''' 画面の列タイトル
    ''' </summary>
    Private Function funcstrGetHeaderCellText(ByVal pintRowIndex As Integer, ByVal pintColIndex As Integer) As String
        Dim strText As String = String.Empty
        Try
            ' pintRowIndex selects a row of the column header, not a data row of the sheet.
            strText = Me.IngredientSpread_Sheet.ColumnHeader.Cells(pintRowIndex, pintColIndex).Text
            Return strText
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Function

    ''' <summary>
    ''' DataGridViewの制御関数
    ''' </summary>
    Private Sub subRestoreDataGridView()
        Common.CommonLog.Loggers.Out.Info("subRestoreDataGridView() start")
        ' Copying each column's BackColor onto every cell of that column removes any colour set on
        ' a single cell earlier, which returns the whole sheet to its column defaults; the work
        ' grows with rows times columns.
        Try
            ' シート全行
            For intRow As Integer = 0 To Me.IngredientSpread_Sheet.RowCount - 1
                ' 列マイナス１までループ
                For intcol As Integer = 0 To Me.IngredientSpread_Sheet.ColumnCount - 1
                    ' 色設定
                    Me.IngredientSpread_Sheet.Cells(intRow, intcol).BackColor = IngredientSpread_Sheet.Columns(intcol).BackColor
                Next
            Next
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subRestoreDataGridView(pintIndex) end")
        End Try

    End Sub

    ''' <summary>
    ''' RowMerge用関数
    ''' </summary>
    Public Sub subSetMargeNumber()
        Common.CommonLog.Loggers.Out.Info("subSetMargeNumber() start")
        Try
            '分類書類
            If IsDBNull(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_CLASS, String.Empty)) Then
                ' Example: with no rows the class counter is 0, and if the aggregate yields 7 the
                ' counter holds 7; the parts and quality counters follow the same rule.
                Me.intNewClassNo = 0
            Else
                Me.intNewClassNo = CInt(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_CLASS, String.Empty))
            End If
            '部品書類
            If IsDBNull(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_PARTS, String.Empty)) Then
                Me.intNewPartsNo = 0
            Else
                Me.intNewPartsNo = CInt(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_PARTS, String.Empty))
            End If
            '品質書類
            If IsDBNull(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_QUALI, String.Empty)) Then
                Me.intNewQualiNo = 0
            Else
                Me.intNewQualiNo = CInt(DetailDataSet.IngredientInfoDataTable.Compute(C_COMPUTE_MAX_QUALI, String.Empty))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetMargeNumber() end")
        End Try
    End Sub

    ''' <summary>
    ''' 物質情報のデータをクリア
    ''' </summary>
    ''' <param name="pintRow">行位置</param>
    Private Sub subClearSubstance(ByVal pintRow As Integer, ByVal pblnInput As Boolean, ByVal pblnInapplicability As Boolean)
        Try
            ' The row is fetched by position and cast to the typed row; an index outside the table
            ' raises an exception, which is rethrown to the caller.
            Dim dr As Common.CommonDataSet.IngredientInfoDataTableRow = CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(pintRow),
                                                                              Common.CommonDataSet.IngredientInfoDataTableRow)
            ' pblnInput controls only the substance-group column, and CAS番号 is never cleared here.
            If pblnInput Then
                dr.物質群 = String.Empty
            End If
            ' The regulation-type columns LR01 to LR07, IC01 and IC02 are always blanked, whatever
            ' the flags.
            dr.LR01 = String.Empty
            dr.LR02 = String.Empty
            dr.LR03 = String.Empty
            dr.LR04 = String.Empty
            dr.LR05 = String.Empty
            dr.LR06 = String.Empty
            dr.LR07 = String.Empty
            dr.IC01 = String.Empty
            dr.IC02 = String.Empty

            ' Exemption symbols and the three numeric selections are reset only when
            ' pblnInapplicability is True; with False, the existing exemption choices remain after
            ' the clear.
            If pblnInapplicability Then
                dr.LR01_Inapplicability = String.Empty
                dr.LR02_Inapplicability = String.Empty
                dr.ELV_Inapplicability = String.Empty
                dr.RoHS_Inapplicability = String.Empty
                dr.LR05_Inapplicability = String.Empty
                dr.LR06_Inapplicability = String.Empty
                dr.LR07_Inapplicability = String.Empty
                dr.IC01_Inapplicability = String.Empty
                dr.IC02_Inapplicability = String.Empty
                dr.RoHS全カテゴリー = 0
                dr.RoHS選択条件区分 = 0
                dr.ELV選択条件区分 = 0
            End If
            ' All 22 display-condition columns are blanked whatever the flags, so no condition
            ' from the previous substance remains.
            dr.用途画面表示条件_01 = String.Empty
            dr.用途画面表示条件_02 = String.Empty
            dr.用途画面表示条件_03 = String.Empty
            dr.用途画面表示条件_04 = String.Empty
            dr.用途画面表示条件_05 = String.Empty
            dr.用途画面表示条件_06 = String.Empty
            dr.用途画面表示条件_07 = String.Empty
            dr.用途画面表示条件_08 = String.Empty
            dr.用途画面表示条件_09 = String.Empty
            dr.用途画面表示条件_10 = String.Empty
            dr.用途画面表示条件_11 = String.Empty
            dr.用途画面表示条件_12 = String.Empty
            dr.用途画面表示条件_13 = String.Empty
            dr.用途画面表示条件_14 = String.Empty
            dr.用途画面表示条件_15 = String.Empty
            dr.用途画面表示条件_16 = String.Empty
            dr.用途画面表示条件_17 = String.Empty
            dr.用途画面表示条件_18 = String.Empty
            dr.用途画面表示条件_19 = String.Empty
            dr.用途画面表示条件_20 = String.Empty
            dr.用途画面表示条件_21 = String.Empty
            dr.用途画面表示条件_22 = String.Empty

        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 規制情報物質表示列
    ''' </summary>
    Private Sub subSetSubstance(ByRef pdrResult As Common.CommonDataSet.IngredientInfoDataTableRow,
                                ByVal pdrMaster As Common.CommonDataSet.MaterialDataTableRow,
                                Optional ByVal beforeResult As Common.CommonDataSet.IngredientInfoDataTableRow = Nothing, Optional ByVal blnSubUpdateflg As Boolean = False)

        Try
            ' The master's English substance name, CAS number and regulation types 01 to 09 are
            ' copied into the row, with types 08 and 09 going to IC01 and IC02.
            pdrResult.物質群 = pdrMaster.物質名英
            pdrResult.CAS番号 = pdrMaster.CAS番号
            pdrResult.LR01 = pdrMaster.規制種別_01
            pdrResult.LR02 = pdrMaster.規制種別_02
            pdrResult.LR03 = pdrMaster.規制種別_03
            pdrResult.LR04 = pdrMaster.規制種別_04
            pdrResult.LR05 = pdrMaster.規制種別_05
            pdrResult.LR06 = pdrMaster.規制種別_06
            pdrResult.LR07 = pdrMaster.規制種別_07
            ' 2016.05.19 消防有無を反映
            pdrResult.IC01 = pdrMaster.規制種別_08
            ' 2016.02.19 ＲｏＨｓ反映
            pdrResult.IC02 = pdrMaster.規制種別_09
            ' An empty regulation type always clears its matching exemption symbol.
            If String.IsNullOrEmpty(pdrResult.LR01) Then
                pdrResult.LR01_Inapplicability = String.Empty
            End If
            If String.IsNullOrEmpty(pdrResult.LR02) Then
                pdrResult.LR02_Inapplicability = String.Empty
            End If
            ' LR03 pairs with the ELV exemption and LR04 with the RoHS exemption, the same pairing
            ' of types 03 and 04 with the ELV and RoHS use-code columns in
            ' funcIsUseInValidTermCode. Clearing either one also zeroes its related numeric
            ' columns.
            If String.IsNullOrEmpty(pdrResult.LR03) Then
                pdrResult.ELV_Inapplicability = String.Empty
                pdrResult(C_COL_ELVKIKAN) = 0
                pdrResult(C_COL_ELVSELECT) = 0
            ElseIf (blnSubUpdateflg AndAlso beforeResult IsNot Nothing) AndAlso
                    (beforeResult.用途画面表示条件_03 <> pdrMaster.用途画面表示条件_03) Then
                ' On an update with an earlier row, a regulation that is still present is also
                ' reset when the earlier row's display condition differs from the master's. These
                ' checks run before the display conditions are copied at the end, and they read
                ' beforeResult, not pdrResult.
                pdrResult.ELV_Inapplicability = String.Empty
                pdrResult(C_COL_ELVKIKAN) = 0
                pdrResult(C_COL_ELVSELECT) = 0
            End If
            If String.IsNullOrEmpty(pdrResult.LR04) Then
                pdrResult.RoHS_Inapplicability = String.Empty
                pdrResult(C_COL_ROHSKIKAN) = 0
                pdrResult(C_COL_ROHSKATEI) = 0
                pdrResult(C_COL_ROHSSELECT) = 0
            ElseIf (blnSubUpdateflg AndAlso beforeResult IsNot Nothing) AndAlso
                    (beforeResult.用途画面表示条件_04 <> pdrMaster.用途画面表示条件_04) Then
                pdrResult.RoHS_Inapplicability = String.Empty
                pdrResult(C_COL_ROHSKIKAN) = 0
                pdrResult(C_COL_ROHSKATEI) = 0
                pdrResult(C_COL_ROHSSELECT) = 0
            End If
            ' The LR05, IC01 and IC02 exemptions depend only on their type being empty, so a
            ' changed display condition leaves them alone, unlike ELV, RoHS, LR06 and LR07.
            If String.IsNullOrEmpty(pdrResult.LR05) Then
                pdrResult.LR05_Inapplicability = String.Empty
            End If
            If String.IsNullOrEmpty(pdrResult.LR06) Then
                pdrResult.LR06_Inapplicability = String.Empty
            ElseIf (blnSubUpdateflg AndAlso beforeResult IsNot Nothing) AndAlso
                    (beforeResult.用途画面表示条件_06 <> pdrMaster.用途画面表示条件_06) Then
                pdrResult.LR06_Inapplicability = String.Empty
            End If
            If String.IsNullOrEmpty(pdrResult.LR07) Then
                pdrResult.LR07_Inapplicability = String.Empty
            ElseIf (blnSubUpdateflg AndAlso beforeResult IsNot Nothing) AndAlso
                    (beforeResult.用途画面表示条件_07 <> pdrMaster.用途画面表示条件_07) Then
                pdrResult.LR07_Inapplicability = String.Empty
            End If
            If String.IsNullOrEmpty(pdrResult.IC01) Then
                pdrResult.IC01_Inapplicability = String.Empty
            End If
            If String.IsNullOrEmpty(pdrResult.IC02) Then
                pdrResult.IC02_Inapplicability = String.Empty
            End If
            ' The display conditions are copied last, after every exemption decision above has
            ' been made.
            pdrResult.用途画面表示条件_01 = pdrMaster.用途画面表示条件_01
            pdrResult.用途画面表示条件_02 = pdrMaster.用途画面表示条件_02
            pdrResult.用途画面表示条件_03 = pdrMaster.用途画面表示条件_03
            pdrResult.用途画面表示条件_04 = pdrMaster.用途画面表示条件_04
            pdrResult.用途画面表示条件_05 = pdrMaster.用途画面表示条件_05
            pdrResult.用途画面表示条件_06 = pdrMaster.用途画面表示条件_06
            pdrResult.用途画面表示条件_07 = pdrMaster.用途画面表示条件_07
            pdrResult.用途画面表示条件_08 = pdrMaster.用途画面表示条件_08
            pdrResult.用途画面表示条件_09 = pdrMaster.用途画面表示条件_09
            pdrResult.用途画面表示条件_10 = pdrMaster.用途画面表示条件_10
            pdrResult.用途画面表示条件_11 = pdrMaster.用途画面表示条件_11
            pdrResult.用途画面表示条件_12 = pdrMaster.用途画面表示条件_12
            pdrResult.用途画面表示条件_13 = pdrMaster.用途画面表示条件_13
            pdrResult.用途画面表示条件_14 = pdrMaster.用途画面表示条件_14
            pdrResult.用途画面表示条件_15 = pdrMaster.用途画面表示条件_15
            pdrResult.用途画面表示条件_16 = pdrMaster.用途画面表示条件_16
            pdrResult.用途画面表示条件_17 = pdrMaster.用途画面表示条件_17
            pdrResult.用途画面表示条件_18 = pdrMaster.用途画面表示条件_18
            pdrResult.用途画面表示条件_19 = pdrMaster.用途画面表示条件_19
            pdrResult.用途画面表示条件_20 = pdrMaster.用途画面表示条件_20
            pdrResult.用途画面表示条件_21 = pdrMaster.用途画面表示条件_21
            pdrResult.用途画面表示条件_22 = pdrMaster.用途画面表示条件_22
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' 規制情報物質表示列
    ''' </summary>
    ''' <param name="pintRow">行位置</param>
    ''' <param name="pdrRow">材質名行パラメータ</param>
    Public Sub subSetSubstanceFromIMG(ByVal pintRow As Integer, ByVal pdrRow As Common.CommonDataSet.MaterialDataTableRow)

        Common.CommonLog.Loggers.Out.Info("subSetSubstanceFromIMG(Integer,MaterialDataTableRow) start")
        Try
            ' The row is first cleared with its exemptions reset but its substance group kept,
            ' then filled from the master row. No earlier row is passed, so the display-condition
            ' comparisons inside subSetSubstance never apply here.
            Call subClearSubstance(pintRow, False, True)
            Call subSetSubstance(CType(Me.DetailDataSet.IngredientInfoDataTable.Rows(pintRow), Common.CommonDataSet.IngredientInfoDataTableRow), pdrRow)
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetSubstanceFromIMG(Integer,MaterialDataTableRow) end")
        End Try
    End Sub

    ''' <summary>
    ''' 品質材質情報データ設定処理
    ''' </summary>
    ''' <param name="pstrMaterialUse">材質分類＿用途</param>
    ''' <param name="pstrMaterialClassLetter">材質分類名</param>
    ''' <param name="pstrMaterialName">材質名</param>
    ''' <param name="pstrMaterialUnit">単位</param>
    ''' <param name="pstrMaterialID">材質分類ID</param>
    Public Sub subSetQualityMaterialFromIAE(ByVal pstrMaterialUse As String, ByVal pstrMaterialClassLetter As String, ByVal pstrMaterialName As String, ByVal pstrMaterialUnit As String, ByVal pstrMaterialID As String)
        Common.CommonLog.Loggers.Out.Info("subSetQualityMaterialFromIAE(String,String,String,String,String) start")
        Try
            ' The active sheet row also serves as the table row index, so the method works on
            ' whichever row has focus when it is called.
            Dim intRowIndex As Integer = IngredientSpread_Sheet.ActiveRowIndex
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(4) = String.Empty
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(5) = String.Empty
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(6) = String.Empty
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(4) = pstrMaterialUse
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(5) = pstrMaterialClassLetter
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(6) = pstrMaterialName
            ' The unit in column 8 is filled only when it is null or empty, so a unit already on
            ' the row is kept; for example, an existing "g" stays even if pstrMaterialUnit is
            ' "kg".
            If IsDBNull(DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(8)) OrElse String.IsNullOrEmpty(CStr(DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(8))) Then
                Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(8) = pstrMaterialUnit
            End If
            Me.DetailDataSet.IngredientInfoDataTable.Rows(intRowIndex).Item(C_COL_MATERIALID) = pstrMaterialID
            ' Each column written above is pushed through subCellSync, including column 8 even
            ' when its value was kept. The material ID is synced through the constant
            ' C_COL_MATERIALID_INT rather than the column name used when it was written.
            Call subCellSync(intRowIndex, 4)
            Call subCellSync(intRowIndex, 5)
            Call subCellSync(intRowIndex, 6)
            Call subCellSync(intRowIndex, 8)
            Call subCellSync(intRowIndex, C_COL_MATERIALID_INT)

        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetQualityMaterialFromIAE(String,String,String,String,String) end")
        End Try
    End Sub

    ''' <summary>
    ''' ELV適用除外設定処理
    ''' </summary>
    ''' <param name="pstrInapplicability">ELV適用除外IP</param>
    ''' <param name="pdrData">ELV適用除外期間データ</param>
    Public Sub subSetELVInapplicabilityFromIAH(ByVal pstrInapplicability As String, Optional ByVal pdrData As Common.CommonDataSet.ApplicationListDataTableRow = Nothing,
                                               Optional ByVal pintKikan As Integer = 0, Optional ByVal pintSelect As Integer = 0)
        Common.CommonLog.Loggers.Out.Info("subSetELVInapplicabilityFromIAH(String,ApplicationListDataTableRow,Integer,Integer) start")
        Try
            ' A blank or whitespace-only symbol means the choice comes from pdrData, which must
            ' then be supplied. Its display symbol is written to column 21, the column that
            ' funcIsUseInValidTermCode maps to the ELV use code.
            If String.IsNullOrWhiteSpace(pstrInapplicability) Then
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(21) = pdrData.表示記号
                ' An empty display symbol zeroes the period and the selection; otherwise the
                ' caller's pintKikan and pintSelect are stored. Both paths copy pdrData's use
                ' code, or an empty string when that code is null.
                If String.IsNullOrEmpty(pdrData.表示記号) Then
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVKIKAN) = 0
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVSELECT) = 0
                    If pdrData.Is用途コードNull() = False Then
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = pdrData.用途コード
                    Else
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = String.Empty
                    End If
                Else
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVKIKAN) = pintKikan
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVSELECT) = pintSelect
                    If pdrData.Is用途コードNull() = False Then
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = pdrData.用途コード
                    Else
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = String.Empty
                    End If
                End If
            Else
                ' An explicit symbol is written as it is, together with the caller's numbers, and
                ' pdrData is not read. Only C_NO_EXEMPTION and C_BELOW_THRESHOLD then set the ELV
                ' use code to their fixed codes; any other symbol leaves the current use code
                ' unchanged.
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(21) = pstrInapplicability
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVKIKAN) = pintKikan
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ELVSELECT) = pintSelect
                'ELV用途コードの初期化
                If C_NO_EXEMPTION.Equals(pstrInapplicability) Then
                    '適用除外なし
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = C_USE_ID_NO_EXEMPTION
                ElseIf C_BELOW_THRESHOLD.Equals(pstrInapplicability) Then
                    'しきい値以下
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ELV) = C_USE_ID_BELOW_THRESHOLD
                End If
            End If


        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetELVInapplicabilityFromIAH(String,ApplicationListDataTableRow,Integer,Integer) end")
        End Try
    End Sub

    ''' <summary>
    '''  RoHs適用除外設定処理
    ''' </summary>
    ''' <param name="pstrRoHsInapplicability">RoHs適用除外IP</param>
    ''' <param name="pdrData">RoHs適用除外期間データ</param>
    Public Sub subSeteRoHsInapplicabilityFromIAF(ByVal pstrRoHsInapplicability As String, Optional ByVal pdrData As Common.CommonDataSet.ApplicationListDataTableRow = Nothing,
                                                 Optional ByVal pintRoHSKikan As Integer = 0, Optional ByVal pintAllKkl As Integer = 0,
                                                 Optional ByVal pintSelect As Integer = 0)
        Common.CommonLog.Loggers.Out.Info("subSeteRoHsInapplicabilityFromIAF(String,ApplicationListDataTableRow,Integer,Integer,Integer) start")
        Try
            ' This follows the ELV setter but for the RoHS exemption in column 23, with a third
            ' number, pintAllKkl, for the category column. With a blank symbol, pdrData must be
            ' supplied.
            If String.IsNullOrWhiteSpace(pstrRoHsInapplicability) Then
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(23) = pdrData.表示記号
                ' Example: a pdrData whose 表示記号 is empty zeroes the period, category and selection
                ' even if pintRoHSKikan is 2, while a non-empty symbol stores the three arguments
                ' unchanged.
                If String.IsNullOrEmpty(pdrData.表示記号) Then
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKIKAN) = 0
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKATEI) = 0
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSSELECT) = 0
                    If pdrData.Is用途コードNull() = False Then
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = pdrData.用途コード
                    Else
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = String.Empty
                    End If
                Else
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKIKAN) = pintRoHSKikan
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKATEI) = pintAllKkl
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSSELECT) = pintSelect
                    If pdrData.Is用途コードNull() = False Then
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = pdrData.用途コード
                    Else
                        Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = String.Empty
                    End If
                End If
            Else
                ' For an explicit symbol the three numbers are stored directly, and the RoHS use
                ' code changes only for C_NO_EXEMPTION or C_BELOW_THRESHOLD; any other symbol
                ' keeps the current use code.
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(23) = pstrRoHsInapplicability
                'RoHS適用除外期間
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKIKAN) = pintRoHSKikan
                'RoHSカテゴリー
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSKATEI) = pintAllKkl
                'ＲｏＨｓ選択条件区分
                Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_ROHSSELECT) = pintSelect


                'ROHS用途コードの初期化
                If C_NO_EXEMPTION.Equals(pstrRoHsInapplicability) Then
                    '適用除外なし
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = C_USE_ID_NO_EXEMPTION
                ElseIf C_BELOW_THRESHOLD.Equals(pstrRoHsInapplicability) Then
                    'しきい値以下
                    Me.DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex).Item(C_COL_USE_ID_ROHS) = C_USE_ID_BELOW_THRESHOLD
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSeteRoHsInapplicabilityFromIAF(String,ApplicationListDataTableRow,Integer,Integer,Integer) end")
        End Try
    End Sub

#End Region

End Class
