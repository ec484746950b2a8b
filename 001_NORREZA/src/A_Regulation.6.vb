' Builds and syncs the regulation grid on the A_Regulation form, which is a FarPoint Spread sheet
' whose column positions come from the RegulationCols enum. subInitRegulation copies area rows
' into gridListDataTable for the paged list, and subSpreadDisplay sets up the sheet's column cell
' types, locks, key bindings and fonts. subInitRegulationFromWorkFile rebuilds
' DetailDataSet.RegulationDataTable from a work-file table, writes one sheet row per table row,
' and then merges cells. subSetDataFromForm reads the edited cells back into the same table by row
' index. That round trip only works while sheet row n and table row n describe the same record, so
' nothing may reorder or insert sheet rows between loading and saving.
Imports GrapeCity.Win.Spread.InputMan.CellType
Imports FarPoint.Win.Spread.CellType
Imports Common
Imports System.Windows.Forms

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

#Region "定数"
    '一覧の列番号（subInitRegulatiojnDataGrid の列番号と同じ）
    Private Enum RegulationCols As Integer
        ''' <summary>
        ''' Sheet column indexes. IECReportCol and EachIngredientCol both map to 3, and
        ''' RegulationInfoCol and ReportingTresholdCol both map to 4, so a write through one name
        ''' lands in the same cell a lock or cell type set through the other name applies to.
        ''' </summary>
        CasNoCol = 0
        SubstanceCol = 1
        ConvertCol = 2
        IECReportCol = 3
        EachIngredientCol = 3
        RegulationInfoCol = 4
        ReportingTresholdCol = 4
        SubstanceTypeCol = 5
        ReportApplicationCol = 6
        ReportingDenominatorCol = 7
        ContainsCol = 8
        ContainsRatioCol = 9
        ContainsAmountCol = 10
        AmountUnitCol = 11
        RegulationUsageCol = 12
        RegulationUseCodeCol = 13
        UsedPartCol = 14
        CommentCol = 15
        NewSchemeChemicalControlID = 16
        ThresholdValueCol = 17
    End Enum
#End Region

#Region "変数"
#End Region

#Region "変数"

    '一覧表示情報（テーブル専用）
#End Region
#Region "規制情報画面データ作成"

    Public Sub subInitRegulation()
        CommonLog.Loggers.Out.Info("subInitRegulation() start")

        ' The clone assigned below only copies the schema of areaSubstanceDataTable; the loop in
        ' this method fills gridListDataTable, not this table.
        Dim drCopy As DataTable = New DataTable

        Try
            'ワークファイルデータを一覧用テーブルに戻す
            drCopy = areaSubstanceDataTable.Clone

            Dim drArea As DataRow
            Dim drGridInit As DataRow

            ' Produces one grid-list row per area row. Every value goes through
            ' funcStrConverToString, so the grid table receives converted strings instead of the
            ' raw column objects.
            For i As Integer = 0 To areaInfoDataTable.Rows.Count - 1

                drArea = areaInfoDataTable.Rows(i)
                drGridInit = gridListDataTable.NewRow()

                ' Source columns are read by name (and by C_AREA_ID). If a column is missing from
                ' areaInfoDataTable, the indexer throws and the Catch rethrows it, leaving the
                ' rows already added in gridListDataTable.
                drGridInit("AreaId") = funcStrConverToString(drArea.Item(C_AREA_ID))
                'スキーム報告ID
                drGridInit("SchemeId") = funcStrConverToString(drArea.Item("NS_REPORT_ID"))
                'IEC報告ID
                drGridInit("IECReportId") = funcStrConverToString(drArea.Item("REPORT_ID"))
                'Cas No
                drGridInit("CasNo") = funcStrConverToString(drArea.Item("CHEMICAL_CD"))
                'Substance Group
                drGridInit("SubstanceGroup") = funcStrConverToString(drArea.Item("G_OR_C_NAME"))
                'Laws & Regulations
                drGridInit("LawsRegulations") = funcStrConverToString(drArea.Item("REGULATION_NAME"))
                'Type
                drGridInit("Type") = funcStrConverToString(drArea.Item("REGULATION_TYPE"))
                'Denmominator
                drGridInit("Denmominator") = funcStrConverToString(drArea.Item("DENOMINATOR"))
                'Reporting Treshold
                drGridInit("ReportingTreshold") = funcStrConverToString(drArea.Item("REPORTING_TRESHOLD_NAME"))
                'Conver Type
                drGridInit("ConverType") = funcStrConverToString(drArea.Item("CONVERT_TYPE"))
                'Report Use Code
                drGridInit("ReportUseCode") = funcStrConverToString(drArea.Item("REPORT_APP"))
                'Report Use Code(E)
                drGridInit("REPORT_APP_E") = funcStrConverToString(drArea.Item("REPORT_APP_E"))
                'Reporting Treshold Value
                drGridInit("ReportingTresholdValue") = funcStrConverToString(drArea.Item("REPORTING_TRESHOLD"))


                ' New rows are appended to whatever gridListDataTable already holds; nothing
                ' clears it first, so calling this method twice duplicates the list.
                gridListDataTable.Rows.Add(drGridInit)

                ' Committing after each Add leaves every row in the Unchanged state, so later code
                ' that looks at RowState or GetChanges does not treat the initial load as edits.
                gridListDataTable.AcceptChanges()
            Next
            ' Builds the paged list only after all area rows are in gridListDataTable.
            subSetPageList(True)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subInitRegulation() end")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Sets the sheet's presentation (locks, cell types, keys, fonts) and then, unless
    ''' blnFinalizeFlg is True, runs subListControlByJudgeYN on each row. With an empty
    ''' RegulationDataTable it returns before any of this, so the cell types and key bindings stay
    ''' unset.
    ''' </summary>
    Public Sub subSpreadDisplay(Optional blnFinalizeFlg As Boolean = False)
        CommonLog.Loggers.Out.Info("subSpreadDisplay() start")
        Try
            '規制情報のデータが存在しない場合、終了
            If DetailDataSet.RegulationDataTable.Rows.Count = 0 Then
                Return
            End If


            ' Read-only columns are Locked and shaded with the same RGB(216,216,216) gray.
            ' setLockColor runs later, after these locks are in place.
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.CasNoCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.CasNoCol).BackColor = Color.FromArgb(216, 216, 216)
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceCol).BackColor = Color.FromArgb(216, 216, 216)
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceTypeCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceTypeCol).BackColor = Color.FromArgb(216, 216, 216)
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingDenominatorCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingDenominatorCol).BackColor = Color.FromArgb(216, 216, 216)
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingTresholdCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingTresholdCol).BackColor = Color.FromArgb(216, 216, 216)
            '2021/02/22 新規メニュー「新規」No.20
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.EachIngredientCol).Locked = True
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.EachIngredientCol).BackColor = Color.FromArgb(216, 216, 216)
            ' Header row 1 of the Contains and Contains(%) columns is reset to False each time
            ' this runs.
            Me.regulationFpSpread_Sheet.ColumnHeader.Cells(1, RegulationCols.ContainsCol).Value = False
            Me.regulationFpSpread_Sheet.ColumnHeader.Cells(1, RegulationCols.ContainsRatioCol).Value = False
            ' Columns 0 through 2 (CAS No, Substance, Convert) stay visible while the sheet
            ' scrolls sideways.
            Me.regulationFpSpread_Sheet.FrozenColumnCount = 3

            'ｽﾌﾟﾚｯﾄﾞのｽｸﾛｰﾙﾊﾞｰの表示
            regulationFpSpread.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both


            'Contains Y/N
            Me.comboCellTypeYN.Items = New String() {"", "Y", "N"}
            ' Items and ItemData are identical, so the value stored in a cell equals the text
            ' shown. The Contains column gets this Y/N combo as a whole column.
            Me.comboCellTypeYN.ItemData = New String() {"", "Y", "N"}
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ContainsCol).CellType = Me.comboCellTypeYN

            'Contains Y/N
            Me.comboCellTypeENTRYYN.Items = New String() {"", Me.cstrENTRY_Y, "Y", "N"}
            ' This combo, which adds the cstrENTRY_Y choice, is not given to any column here.
            ' subInitRegulationFromWorkFile assigns it to single cells whose stored judgement
            ' equals cstrENTRY_Y, so that the value can be shown as a list entry.
            Me.comboCellTypeENTRYYN.ItemData = New String() {"", Me.cstrENTRY_Y, "Y", "N"}


            'Mg/g/Kg
            Dim comboCellTypeMgGKg As New ComboBoxCellType
            ' The unit list offers empty, cstrUnit_MG, "g" and cstrUnit_KG, and the chosen text is
            ' what subSetDataFromForm later saves into 単位.
            comboCellTypeMgGKg.Items = New String() {"", Me.cstrUnit_MG, "g", Me.cstrUnit_KG}
            comboCellTypeMgGKg.ItemData = New String() {"", Me.cstrUnit_MG, "g", Me.cstrUnit_KG}
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.AmountUnitCol).CellType = comboCellTypeMgGKg


            Dim textBoxCellType As GcTextBoxCellType


            ' One GcTextBoxCellType instance is shared by every text column below, so a later
            ' change to its properties affects all of those columns together.
            textBoxCellType = New GcTextBoxCellType

            'EllipsisModeの設定(設定後は"..."で末尾が表示される)
            textBoxCellType.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            'EllipsisStringの設定
            textBoxCellType.EllipsisString = "…"
            'WrapModeの設定
            textBoxCellType.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.WordWrap
            'Multilineの設定
            textBoxCellType.Multiline = True

            '文字表示文がセルより大きい場合の対応
            '列ごとにTextBoxCellType設定
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.CasNoCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.SubstanceTypeCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportApplicationCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingDenominatorCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ReportingTresholdCol).CellType = textBoxCellType
            '2021/02/24 新規メニュー「新規」No.31
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.EachIngredientCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.RegulationUseCodeCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.UsedPartCol).CellType = textBoxCellType
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.CommentCol).CellType = textBoxCellType


            'Contains(%)
            Dim numContainsPer As New FarPoint.Win.Spread.CellType.NumberCellType
            ' Contains(%) accepts 0 to 9999999999 with up to 4 decimals. FixedPoint False means
            ' trailing zeros are not padded out to 4 places.
            numContainsPer.MaximumValue = 9999999999
            numContainsPer.MinimumValue = 0
            numContainsPer.DecimalPlaces = 4
            numContainsPer.FixedPoint = False
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ContainsRatioCol).CellType = numContainsPer

            Dim numContainsAmount As New FarPoint.Win.Spread.CellType.NumberCellType
            ' Contains amount has a much tighter ceiling than the ratio: 0 to 99999.9999, also
            ' with 4 decimals.
            numContainsAmount.MaximumValue = 99999.9999
            numContainsAmount.MinimumValue = 0
            numContainsAmount.DecimalPlaces = 4
            numContainsAmount.FixedPoint = False
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ContainsAmountCol).CellType = numContainsAmount

            ' The Convert column is a checkbox. subInitRegulationFromWorkFile fills it with CBool
            ' of 変換有無, and subSetDataFromForm saves it back as CStr of the cell value.
            Me.regulationFpSpread_Sheet.Columns(RegulationCols.ConvertCol).CellType = Me.ChkBoxCellType


            'マルチライン
            Me.regulationFpSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Fixed

            '[Ctrl + V]とマウスの右クリックの［Paste］コマンドを同じ動きにする
            Dim im As FarPoint.Win.Spread.InputMap =
                Me.regulationFpSpread.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
            ' Ctrl+V (values only), Ctrl+X (data only), F2 (edit even on locked cells) and Enter
            ' (move down) are bound here for the WhenAncestorOfFocused map. The same four keys are
            ' bound again below for WhenFocused, so they behave the same whether the sheet itself
            ' or a child editor has focus.
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control),
                 FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            '[Ctrl + X]で値のみ切り取れる（貼付先は値・書式設定適用）
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.X, Keys.Control),
                 FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            'シート保護でロック中のセルでもF2で編集モードにする
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None),
                FarPoint.Win.Spread.SpreadActions.StartEditing)
            'Enterで下にセル移動する
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None),
                FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
            '[Ctrl + V]とマウスの右クリックの［Paste］コマンドを同じ動きにする
            im = Me.regulationFpSpread.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
            ' Rebinding the same four keystrokes in the WhenFocused map. Removing either block
            ' leaves those keys with the spread's default actions in that focus mode.
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control),
                 FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            '[Ctrl + X]で値のみ切り取れる（貼付先は値・書式設定適用）
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.X, Keys.Control),
                 FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            'Enterで下にセル移動する
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None),
                FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
            'シート保護でロック中のセルでもF2で編集モードにする
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None),
                FarPoint.Win.Spread.SpreadActions.StartEditing)


            'ｽﾌﾟﾚ表示時の枠を設定
            'フォント設定
            Dim fontCol As New Font("メイリオ", CommonUtils.P_sinFont)

            'フォント設定
            For i As Integer = 0 To Me.regulationFpSpread_Sheet.RowCount - 1
                ' Sets the font on every cell one by one, so the cost grows with rows × columns.
                ' Only rows that exist at this point get the font; rows added afterwards do not.
                For j As Integer = 0 To Me.regulationFpSpread_Sheet.ColumnCount - 1
                    Me.regulationFpSpread_Sheet.Cells(i, j).Font = fontCol
                Next
            Next


            'スプレッドのロック色を設定
            setLockColor()

            '画面のフォント設定
            CommonUtils.P_SubSetControlFont(Me)

            '規制含有判定（要入力）があるデータはフォーカスあてる
            If blnFinalizeFlg = False Then
                ' Runs the Y/N judgement handling on each row only when the sheet is not being
                ' displayed in finalize mode.
                For rowno As Integer = 0 To Me.regulationFpSpread_Sheet.RowCount - 1
                    subListControlByJudgeYN(rowno)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSpreadDisplay() end")
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds RegulationDataTable so each regulation row is replaced by the work-file rows
    ''' sharing its 規制新スキーム報告ID, or kept as is when none match. It then renumbers No from 1, fills
    ''' the sheet row-for-row in table order, and merges cells at the end. Example: with two table
    ''' rows where the first ID matches 3 work-file rows and the second matches none, the result has
    ''' 4 rows numbered 1, 2, 3 and 4.
    ''' </summary>
    Public Sub subInitRegulationFromWorkFile(workFileDatatable As CommonDataSet.RegulationDataTableDataTable)
        CommonLog.Loggers.Out.Info("subInitRegulationFromWorkFile(RegulationDataTableDataTable) start")
        Dim regulationWorkDataTable As CommonDataSet.RegulationDataTableDataTable
        regulationWorkDataTable = New CommonDataSet.RegulationDataTableDataTable
        Dim workRecord As DataRow()

        Dim datarow As CommonDataSet.RegulationDataTableRow
        Try
            For i As Integer = 0 To Me.DetailDataSet.RegulationDataTable.Rows.Count - 1
                ' Single quotes in the ID are doubled so the value stays inside the quoted literal
                ' of the DataTable.Select filter expression.
                workRecord = workFileDatatable.Select("規制新スキーム報告ID ='" & Replace(DetailDataSet.RegulationDataTable(i).規制新スキーム報告ID, "'", "''") & "'")
                If Not IsNothing(workRecord) AndAlso workRecord.Length > 0 Then
                    'ワークファイルに存在するデータは規制情報画面の新規データは追加行無し
                    '※例　画面・エリア（1つめ）ワークファイル（データ3件）
                    '　　　　　1つめのスキームデータのデータ　⇒　新規追加行なし
                    '　　　　 ２つめのスキームデータのデータ　⇒　新規１行追加
                    For j As Integer = 0 To workRecord.Length - 1
                        ' The work-file row is edited in place, so the master fields copied below
                        ' are also written into workFileDatatable before ImportRow copies the row
                        ' into the new table.
                        datarow = workRecord(j)
                        ' No is the running row count of the rebuilt table plus one, which gives a
                        ' 1-based sequence across all imported rows.
                        datarow.No = CInt(CStr(regulationWorkDataTable.Rows.Count + 1))
                        datarow.規制CAS番号 = DetailDataSet.RegulationDataTable(i).規制CAS番号
                        datarow.規制情報 = DetailDataSet.RegulationDataTable(i).規制情報
                        datarow.規制物質 = DetailDataSet.RegulationDataTable(i).規制物質
                        datarow.物質種別 = DetailDataSet.RegulationDataTable(i).物質種別
                        datarow.閾値分母 = DetailDataSet.RegulationDataTable(i).閾値分母
                        datarow.閾値 = DetailDataSet.RegulationDataTable(i).閾値
                        datarow.規制エリアID = DetailDataSet.RegulationDataTable(i).規制エリアID
                        datarow.報告用途 = DetailDataSet.RegulationDataTable(i).報告用途
                        datarow.報告用途_英 = DetailDataSet.RegulationDataTable(i).報告用途_英
                        ' Fields like 単位, 規制含有判定 and the comment keep the work-file values, while
                        ' CAS number, names, threshold, area and usage are overwritten from the
                        ' current regulation row.
                        regulationWorkDataTable.ImportRow(datarow)
                    Next
                Else
                    '存在しないデータは新規データ行追加
                    workRecord = DetailDataSet.RegulationDataTable.Select("規制新スキーム報告ID ='" & Replace(DetailDataSet.RegulationDataTable(i).規制新スキーム報告ID, "'", "''") & "'")
                    ' Selects by the same ID inside RegulationDataTable and takes the first hit.
                    ' When IDs are unique this is row i itself, so the assignments below rewrite
                    ' it with its own values before importing.
                    datarow = workRecord(0)
                    datarow.No = CInt(CStr(regulationWorkDataTable.Rows.Count + 1))
                    datarow.規制CAS番号 = DetailDataSet.RegulationDataTable(i).規制CAS番号
                    datarow.規制情報 = DetailDataSet.RegulationDataTable(i).規制情報
                    datarow.規制物質 = DetailDataSet.RegulationDataTable(i).規制物質
                    datarow.物質種別 = DetailDataSet.RegulationDataTable(i).物質種別
                    datarow.閾値分母 = DetailDataSet.RegulationDataTable(i).閾値分母
                    datarow.閾値 = DetailDataSet.RegulationDataTable(i).閾値
                    datarow.規制エリアID = DetailDataSet.RegulationDataTable(i).規制エリアID
                    datarow.報告用途 = DetailDataSet.RegulationDataTable(i).報告用途
                    datarow.報告用途_英 = DetailDataSet.RegulationDataTable(i).報告用途_英
                    regulationWorkDataTable.ImportRow(datarow)
                End If
            Next

            ' The table is emptied and refilled from the rebuilt copy, so any later index into
            ' RegulationDataTable refers to the new order and numbering.
            Me.DetailDataSet.RegulationDataTable.Clear()
            Me.DetailDataSet.RegulationDataTable.Merge(regulationWorkDataTable)
            'データグリッドをクリア
            subClearDataGrid(True)
            ' Despite the Boolean-style name, this holds the string written into 変換有無 (strYu or
            ' strMu).
            Dim blnFormFlag As String = String.Empty
            '一覧をフォームにセットします
            For rowno As Integer = 0 To Me.DetailDataSet.RegulationDataTable.Rows.Count - 1
                ' Sheet row rowno is added for table row rowno, which keeps the two in index step
                ' that subSetDataFromForm relies on.
                Dim regulationRowData As CommonDataSet.RegulationDataTableRow = Me.DetailDataSet.RegulationDataTable(rowno)
                Me.regulationFpSpread_Sheet.Rows.Add(rowno, 1)

                ' IECReportCol is written and then RegulationInfoCol; these share indexes with
                ' EachIngredientCol and ReportingTresholdCol, so those columns show these same
                ' values.
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.IECReportCol).Value = regulationRowData.IEC報告ID
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.NewSchemeChemicalControlID).Value = regulationRowData.規制新スキーム報告ID
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationInfoCol).Value = regulationRowData.規制情報
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.CasNoCol).Value = regulationRowData.規制CAS番号
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.SubstanceCol).Value = regulationRowData.規制物質
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.SubstanceTypeCol).Value = regulationRowData.物質種別
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ThresholdValueCol).Value = regulationRowData.閾値
                ' Optional columns are copied only when they hold data, so a DBNull field leaves
                ' the new cell empty instead of raising an error from the typed-row getter.
                If Not regulationRowData.Is単位Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.AmountUnitCol).Value = regulationRowData.単位
                End If
                If Not regulationRowData.Is閾値分母Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ReportingDenominatorCol).Value = regulationRowData.閾値分母
                End If
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ReportApplicationCol).Value = regulationRowData.報告用途

                If Not regulationRowData.Is規制含有判定Null Then
                    ' A row whose judgement equals cstrENTRY_Y gets the four-item combo on that
                    ' cell alone, because the column-wide Y/N combo has no entry for that value.
                    If cstrENTRY_Y.Equals(regulationRowData.規制含有判定) Then
                        Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ContainsCol).CellType = Me.comboCellTypeENTRYYN
                        Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ContainsCol).Value = regulationRowData.規制含有判定

                    Else
                        Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ContainsCol).Value = regulationRowData.規制含有判定

                    End If

                    '2022/01/05 変換有無=無を表示
                    Dim sCasCode As String = regulationRowData.規制CAS番号
                    ' 変換有無 is decided per CAS number, not per row. If any row with the same CAS
                    ' number has judgement "Y" or cstrENTRY_Y, this row gets strYu; otherwise it
                    ' gets strMu. It is only recomputed for rows whose own judgement is not null.
                    Dim chkRow As CommonDataSet.RegulationDataTableRow() = CType(DetailDataSet.RegulationDataTable.Select("規制CAS番号 = '" & Replace(sCasCode, "'", "''") & "'"), CommonDataSet.RegulationDataTableRow())

                    Dim flg As Boolean = False

                    ' The loop stops at the first match. Rows with judgement "N", empty or null
                    ' count as not containing.
                    For k As Integer = 0 To chkRow.Count - 1
                        If "Y".Equals(chkRow(k).規制含有判定) OrElse cstrENTRY_Y.Equals(chkRow(k).規制含有判定) Then
                            flg = True
                            Exit For
                        End If
                    Next
                    ' Example: for a CAS number with two rows judged "N" and "Y", both rows get
                    ' strYu; if both are "N", both get strMu.
                    If flg Then
                        blnFormFlag = strYu
                    Else
                        blnFormFlag = strMu
                    End If
                    '60b97ffc-7019 Add E
                    regulationRowData.変換有無 = blnFormFlag
                End If

                '2022/01/05 変換有無=無だけ表示
                If Not regulationRowData.Is変換有無Null AndAlso Not String.IsNullOrEmpty(regulationRowData.変換有無) Then
                    ' CBool turns the stored text into the checkbox state, so strYu, strMu and any
                    ' saved 変換有無 must be text CBool accepts, such as "True", "False" or a number;
                    ' any other non-empty text throws.
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ConvertCol).Value = CBool(regulationRowData.変換有無)
                End If

                If Not regulationRowData.Is規制使用用途Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUseCodeCol).Value = regulationRowData.規制使用用途
                End If

                If Not regulationRowData.Is規制使用部位Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.UsedPartCol).Value = regulationRowData.規制使用部位
                End If

                If Not regulationRowData.Is規制用途コードNull Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).Value = regulationRowData.規制用途コード
                End If

                ' Color and alignment are reset to black and left on every row first, so the red,
                ' centered required marker below shows only when its condition holds.
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).ForeColor = Color.Black
                Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left

                '規制含有判定!="N" AND 規制用途が入っていない AND 入力状況 !="確定" AND ファイルがある（Isがある）なら、自動で要入力と入れる
                If Not "N".Equals(regulationRowData.規制含有判定) AndAlso _
                    String.IsNullOrEmpty(regulationRowData.規制用途コード) AndAlso Not strInputStatus.Equals(cstrINPUT_STATUS_SURE) AndAlso _
                        Not String.IsNullOrEmpty(funcGetInputFlg(regulationRowData.規制エリアID, _
                                                regulationRowData.規制新スキーム報告ID)) Then

                    ' The required marker replaces the usage cell when all of these hold: the
                    ' judgement is not "N" (a null judgement also passes), the usage code is
                    ' empty, the input status is not cstrINPUT_STATUS_SURE, and funcGetInputFlg
                    ' returns text for this area and scheme ID.
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).Value = mstrRequiredMsg
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).ForeColor = Color.Red
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.RegulationUsageCol).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center

                End If

                If Not regulationRowData.Is規制含有量Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ContainsAmountCol).Value = regulationRowData.規制含有量
                End If
                If Not regulationRowData.Is規制含有率Null Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.ContainsRatioCol).Value = regulationRowData.規制含有率
                End If
                If Not regulationRowData.Is規制コメントNull Then
                    Me.regulationFpSpread_Sheet.Cells(rowno, RegulationCols.CommentCol).Value = regulationRowData.規制コメント
                End If


                '----20101208 Add Start----
                If Me.DetailDataSet.RegulationDataTable.Item(rowno).Is規制種別IDNull Then
                    ' Null type and usage-code IDs become empty strings on the table row, so later
                    ' code reading these typed properties does not hit the DBNull exception.
                    Me.DetailDataSet.RegulationDataTable.Item(rowno).規制種別ID = String.Empty
                End If

                If Me.DetailDataSet.RegulationDataTable.Item(rowno).Is用途コードIDNull Then
                    Me.DetailDataSet.RegulationDataTable.Item(rowno).用途コードID = String.Empty
                End If
                '----20101208 Add End----

                subListControlByJudgeYN(rowno)

            Next

            ' Cells are merged only after every row is written, because the merge works over the
            ' finished sheet.
            subSetRegulationMergeCell()
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subInitRegulationFromWorkFile(RegulationDataTableDataTable) end")
        End Try
    End Sub

    ''' <summary>
    ''' 規制情報をセット
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetDataFromForm()
        ' Copies the editable sheet cells back into RegulationDataTable, matching sheet row n to
        ' table row n. The sheet must not have more rows than the table and must keep the load
        ' order.
        CommonLog.Loggers.Out.Info("subSetDataFromForm() start")

        Dim row As Integer
        Dim col As Integer
        Dim spCell As FarPoint.Win.Spread.Model.CellRange
        Try


            '一覧をフォームにセットします
            For row = 0 To Me.regulationFpSpread_Sheet.RowCount - 1

                ' For each row, the body runs once per column, and every pass rewrites the same
                ' fields from that row's cells.
                For col = 0 To Me.regulationFpSpread_Sheet.ColumnCount - 1

                    '変換有無
                    spCell = Me.regulationFpSpread_Sheet.GetSpanCell(row, RegulationCols.ConvertCol)
                    ' For a cell inside a merged span, the value is read from the span's anchor
                    ' row. Every row in the block therefore saves the anchor's value, not the
                    ' hidden value under the merge.
                    If spCell IsNot Nothing Then
                        DetailDataSet.RegulationDataTable.Item(row).変換有無 =
                           CStr(Me.regulationFpSpread_Sheet.Cells(spCell.Row, RegulationCols.ConvertCol).Value)
                    Else
                        DetailDataSet.RegulationDataTable.Item(row).変換有無 =
                           CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.ConvertCol).Value)
                    End If
                    '規制含有判定
                    DetailDataSet.RegulationDataTable.Item(row).規制含有判定 =
                       Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.ContainsCol).Text
                    '規制含有率
                    DetailDataSet.RegulationDataTable.Item(row).規制含有率 =
                        funcStrConverToString(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.ContainsRatioCol).Value)
                    '規制含有量
                    DetailDataSet.RegulationDataTable.Item(row).規制含有量 =
                       CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.ContainsAmountCol).Value)
                    '単位
                    DetailDataSet.RegulationDataTable.Item(row).単位 =
                       CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.AmountUnitCol).Value)
                    '規制使用用途
                    DetailDataSet.RegulationDataTable.Item(row).規制使用用途 =
                       CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.RegulationUseCodeCol).Value)
                    '規制使用部位
                    DetailDataSet.RegulationDataTable.Item(row).規制使用部位 =
                       CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.UsedPartCol).Value)

                    'コメント
                    spCell = Me.regulationFpSpread_Sheet.GetSpanCell(row, RegulationCols.CommentCol)
                    ' Comments use the same span lookup as the Convert column, so a merged comment
                    ' is copied to every row it covers.
                    If spCell IsNot Nothing Then
                        DetailDataSet.RegulationDataTable.Item(row).規制コメント =
                           CStr(Me.regulationFpSpread_Sheet.Cells(spCell.Row, RegulationCols.CommentCol).Value)
                    Else
                        DetailDataSet.RegulationDataTable.Item(row).規制コメント =
                           CStr(Me.regulationFpSpread_Sheet.Cells(row, RegulationCols.CommentCol).Value)
                    End If

                Next

                '----20101208 Add Start----
                If Me.DetailDataSet.RegulationDataTable.Item(row).Is規制種別IDNull Then
                    ' Null IDs are normalized to empty strings again on save, in the same way the
                    ' loader does, so rows saved here never hold DBNull in these two fields.
                    Me.DetailDataSet.RegulationDataTable.Item(row).規制種別ID = String.Empty
                End If

                If Me.DetailDataSet.RegulationDataTable.Item(row).Is用途コードIDNull Then
                    Me.DetailDataSet.RegulationDataTable.Item(row).用途コードID = String.Empty
                End If
                '----20101208 Add End----

            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetDataFromForm() end")
        End Try
    End Sub

End Class
