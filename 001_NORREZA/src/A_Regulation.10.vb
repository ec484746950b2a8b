' Turns regulation query rows into a string-keyed working table (gridListDataTable), then rebuilds
' the regulation sheet from it through the typed RegulationDataTable. subInitGridListDataTable
' must define the working columns first. subConvertMuOrNoSubtance appends one row per source
' record. subSetPageList converts every row into a RegulationDataTable row, assigns group and Y/N
' sort keys, and writes the sheet in that sorted order. subSetUseCode later edits one sheet row
' and its matching data row through the same sort, so both stay aligned by index.
' funcDtbSetDisplayString loads the display strings from SQLite that subGetUseCode turns into
' use-code choices.
Imports Common
Imports FarPoint.Win.Spread

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

#Region "定数"
    'DB列名
    Private Const P_STR_NS_REPORT_ID As String = "NS_REPORT_ID"
    ''' <summary>
    ''' These names build both the select list and the join conditions in funcDtbSetDisplayString,
    ''' while subGetUseCode reads the same result columns by literal name, so a rename has to be
    ''' made in both places.
    ''' </summary>
    Private Const P_STR_REGULATION_ID As String = "REGULATION_ID"
    Private Const P_STR_USE_ID As String = "USE_ID"
    Private Const P_STR_DISPLAY_STRING As String = "DISPLAY_STRING"
    Private Const P_STR_REGULATION_ABB As String = "REGULATION_ABB"
    Private Const P_STR_AREA_ID As String = "AREA_ID"
#End Region

#Region "フィールド"


#End Region


#Region "メソッド"


#Region "一覧の設定をする"
    ''' <summary>
    ''' 一覧の設定をする
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="strContentJudge"></param>
    ''' <remarks></remarks>
    Public Sub subConvertMuOrNoSubtance(ByVal row As DataRow, ByVal strContentJudge As String)
        Try
            ' Only the columns set below are filled. MaxContent, the content column, PartName,
            ' MaterialUse, UseCode, RegulationID and UseID stay DBNull, which
            ' funcStrConverToString later reads as an empty string.
            Dim convertRow As DataRow = gridListDataTable.NewRow()
            convertRow("AreaId") = funcStrConverToString(row(C_AREA_ID))
            convertRow("SchemeId") = funcStrConverToString(row("NS_REPORT_ID"))
            convertRow("IECReportId") = funcStrConverToString(row("REPORT_ID"))
            convertRow("CasNo") = funcStrConverToString(row("CHEMICAL_CD"))
            convertRow("SubstanceGroup") = funcStrConverToString(row("G_OR_C_NAME"))
            convertRow("LawsRegulations") = funcStrConverToString(row("REGULATION_NAME"))
            convertRow("Type") = funcStrConverToString(row("REGULATION_TYPE"))
            convertRow("Denmominator") = funcStrConverToString(row("DENOMINATOR"))
            convertRow("ReportingTreshold") = funcStrConverToString(row("REPORTING_TRESHOLD_NAME"))
            convertRow("ConverType") = funcStrConverToString(row("CONVERT_TYPE"))
            ' The content judge comes from the caller, not from the source row. subSetPageList
            ' later compares it with "Y", "N", cstrENTRY_Y and the empty string.
            convertRow(cstrCONTENTJUDGE) = strContentJudge
            convertRow("ReportUseCode") = funcStrConverToString(row("REPORT_APP"))
            convertRow("REPORT_APP_E") = funcStrConverToString(row("REPORT_APP_E"))

            convertRow("ReportingTresholdValue") = funcStrConverToString(row("REPORTING_TRESHOLD"))
            gridListDataTable.Rows.Add(convertRow)
            ' Accepting after each add leaves every row Unchanged, so the working table never
            ' holds pending Added rows.
            gridListDataTable.AcceptChanges()
        Catch ex As Exception
            Throw ex
        Finally

        End Try
    End Sub

#End Region

#Region "OKかどうかチェックする"

    ''' <summary>
    ''' OKかどうかチェックする
    ''' </summary>
    ''' <param name="decVal"></param>
    ''' <param name="strUnit"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcFixValidContainValue(ByVal decVal As Decimal, Optional ByVal strUnit As String = "") As Decimal
        ' A unit argument selects the smaller cap of 99999.9999, unless it is empty. Without a
        ' unit the cap is 9999999.9999. The floor 0.0001 is the smallest value four decimals can
        ' show.
        Dim totalMinVal As Decimal = 0.0001D
        Dim totalMaxVal As Decimal = 99999.9999D
        If String.IsNullOrEmpty(strUnit) Then
            totalMaxVal = 9999999.9999D
        End If

        Dim totlalVal As Decimal = decVal
        ' A positive value above the cap becomes 0, which each caller in this class shows as
        ' blank. The shared flag P_blnConvMaxFlg is raised and is never reset by this method.
        If decVal > 0 AndAlso decVal > totalMaxVal Then
            totlalVal = 0
            Common.CommonUtils.P_blnConvMaxFlg = True
        End If

        ' A positive value under the floor is raised to it, e.g. 0.00004 becomes 0.0001, so a tiny
        ' amount is not shown as zero.
        If decVal > 0 AndAlso decVal < totalMinVal Then
            totlalVal = totalMinVal
        End If

        If totlalVal <> 0 Then
            ' The round trip through the custom format rounds to at most four decimals, e.g.
            ' 12.345678 gives 12.3457. Extra integer digits are still printed, so 1234567.5
            ' survives. Zero skips this step, and a negative value is only rounded.
            totlalVal = CType(totlalVal.ToString("#####.####"), Decimal)
        End If
        Return totlalVal
    End Function

#End Region

#Region "一覧をバインドする"
    ''' <summary>
    ''' 一覧をバインドする
    ''' </summary>
    ''' <param name="blnInitFlag">一覧を初期状態に戻すフラグ</param>
    ''' <remarks></remarks>
    Private Sub subSetPageList(Optional ByVal blnInitFlag As Boolean = False)
        CommonLog.Loggers.Out.Info("subSetPageList(Boolean) start")

        Try
            ' Setting RowCount to 0 empties the sheet first. An empty gridListDataTable therefore
            ' leaves a blank sheet and skips everything below, including the merge step.
            regulationFpSpread_Sheet.RowCount = 0
            If gridListDataTable.Rows.Count > 0 Then
                Dim strValue As String = String.Empty
                For j As Integer = 0 To gridListDataTable.Rows.Count - 1
                    ' Each working row becomes a new typed row appended to RegulationDataTable.
                    ' This method never clears that table, so rows kept by subClearDataGrid(True)
                    ' stay in front of the new ones.
                    Dim shapRow As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable.NewRegulationDataTableRow

                    shapRow.BeginEdit()
                    shapRow.No = j + 1
                    shapRow.規制エリアID = funcStrConverToString(gridListDataTable.Rows(j)("AreaId"))
                    shapRow.規制新スキーム報告ID = funcStrConverToString(gridListDataTable.Rows(j)("SchemeId"))
                    shapRow.IEC報告ID = funcStrConverToString(gridListDataTable.Rows(j)("IECReportId"))
                    shapRow.規制情報 = funcStrConverToString(gridListDataTable.Rows(j)("LawsRegulations"))
                    shapRow.規制CAS番号 = funcStrConverToString(gridListDataTable.Rows(j)("CasNo"))
                    shapRow.規制物質 = funcStrConverToString(gridListDataTable.Rows(j)("SubstanceGroup"))
                    Dim strType As String = funcStrConverToString(gridListDataTable.Rows(j)("Type"))
                    ' Only cstrREGULATION_TYPE_VALUE_99, "2" and "1" get a display name. Any other
                    ' type leaves 物質種別 unset.
                    If cstrREGULATION_TYPE_VALUE_99.Equals(strType) Then
                        shapRow.物質種別 = strRegulationName99
                    ElseIf "2".Equals(strType) Then
                        shapRow.物質種別 = strRegulationName2
                    ElseIf "1".Equals(strType) Then
                        shapRow.物質種別 = strRegulationName1
                    End If



                    shapRow.規制含有判定 = funcStrConverToString(gridListDataTable.Rows(j)(cstrCONTENTJUDGE))
                    Dim strCas As String = shapRow.規制CAS番号
                    ' The conversion flag is set per CAS number, not per row. All working rows
                    ' sharing this CAS are searched, with quotes doubled for the filter syntax.
                    ' One "Y" or cstrENTRY_Y judge among them gives every row of that CAS strYu,
                    ' e.g. rows judged N, Y and empty all get strYu.
                    Dim rowArr As DataRow() = gridListDataTable.Select("CasNo = '" & Replace(strCas, "'", "''") & "'")
                    Dim blnEntryYFlag As Boolean = False
                    For i As Integer = 0 To rowArr.Count - 1
                        If "Y".Equals(funcStrConverToString(rowArr(i)(cstrCONTENTJUDGE))) OrElse cstrENTRY_Y.Equals(funcStrConverToString(rowArr(i)(cstrCONTENTJUDGE))) Then
                            blnEntryYFlag = True
                            Exit For
                        End If
                    Next
                    If blnEntryYFlag Then
                        strValue = strYu
                    Else
                        strValue = strMu
                    End If
                    ' The sheet later casts this string to Boolean with CType, so strYu and strMu
                    ' must be text that conversion accepts.
                    shapRow.変換有無 = strValue
                    ' The stored content is in grams, as the fallback unit "g" shows. Over 1000 it
                    ' is divided by 1000 and shown in cstrUnit_KG (2500 gives 2.5). Between 0 and
                    ' 1 it is multiplied by 1000 and shown in cstrUnit_MG (0.25 gives 250).
                    ' Exactly 1000 and exactly 1 stay in grams.
                    Dim contentValue As Decimal = funcDecConverToDecimal(gridListDataTable.Rows(j)(cstrCONTENT))
                    If contentValue > 1000 Then
                        If funcFixValidContainValue((contentValue / 1000), cstrUnit_KG) = 0 Then
                            shapRow.規制含有量 = ""
                            shapRow.単位 = ""
                        Else
                            shapRow.規制含有量 = Decimal.Parse(CStr(funcFixValidContainValue((contentValue / 1000), cstrUnit_KG))).ToString(cstrDEC_FORMAT)
                            shapRow.単位 = cstrUnit_KG
                        End If
                    ElseIf contentValue < 1 AndAlso contentValue > 0 Then
                        If funcFixValidContainValue((contentValue * 1000), cstrUnit_MG) = 0 Then
                            shapRow.規制含有量 = ""
                            shapRow.単位 = ""
                        Else
                            shapRow.規制含有量 = Decimal.Parse(CStr(funcFixValidContainValue((contentValue * 1000), cstrUnit_MG))).ToString(cstrDEC_FORMAT)
                            shapRow.単位 = cstrUnit_MG
                        End If
                    ElseIf Not String.IsNullOrEmpty(funcStrConverToString(gridListDataTable.Rows(j)(cstrCONTENT))) Then
                        If funcFixValidContainValue(contentValue) = 0 Then
                            shapRow.規制含有量 = ""
                            shapRow.単位 = ""
                        Else
                            ' Here funcFixValidContainValue is used only for the range check. The
                            ' value shown is the unrounded contentValue, formatted directly with
                            ' cstrDEC_FORMAT.
                            shapRow.規制含有量 = Decimal.Parse(CStr(contentValue)).ToString(cstrDEC_FORMAT)
                            shapRow.単位 = "g"
                        End If
                    End If
                    shapRow.報告用途 = funcStrConverToString(gridListDataTable.Rows(j)("ReportUseCode"))
                    shapRow.報告用途_英 = funcStrConverToString(gridListDataTable.Rows(j)("REPORT_APP_E"))
                    shapRow.閾値 = funcStrConverToString(gridListDataTable.Rows(j)("ReportingTresholdValue"))
                    shapRow.規制使用用途 = funcStrConverToString(gridListDataTable.Rows(j)("MaterialUse"))
                    shapRow.規制使用部位 = funcStrConverToString(gridListDataTable.Rows(j)("PartName"))
                    shapRow.規制用途コード = funcStrConverToString(gridListDataTable.Rows(j)("UseCode"))
                    ' MaxContent is multiplied by 10000 and checked against the larger, unit-less
                    ' cap, e.g. 0.5 becomes 5000. Non-numeric text makes Decimal.Parse throw. An
                    ' empty value leaves 規制含有率 null.
                    If Not String.IsNullOrEmpty(funcStrConverToString(gridListDataTable.Rows(j)("MaxContent"))) Then
                        If funcFixValidContainValue(Decimal.Parse(funcStrConverToString(gridListDataTable.Rows(j)("MaxContent"))) * 10000) = 0 Then
                            shapRow.規制含有率 = ""
                        Else
                            shapRow.規制含有率 = funcFixValidContainValue(Decimal.Parse(funcStrConverToString(gridListDataTable.Rows(j)("MaxContent"))) * 10000).ToString(cstrDEC_FORMAT)
                        End If
                    End If

                    shapRow.閾値分母 = funcStrConverToString(gridListDataTable.Rows(j)("ReportingTreshold"))
                    shapRow.規制種別ID = funcStrConverToString(gridListDataTable.Rows(j)("RegulationID"))
                    shapRow.用途コードID = funcStrConverToString(gridListDataTable.Rows(j)("UseID"))

                    shapRow.EndEdit()
                    DetailDataSet.RegulationDataTable.AddRegulationDataTableRow(shapRow)
                    DetailDataSet.RegulationDataTable.AcceptChanges()

                Next
                ' Sort keys are assigned only when blnInitFlag is False. In init mode this method
                ' does not set 並び順 or YN_SORT_FLG before sorting.
                If blnInitFlag = False Then
                    Dim strCheck As String = String.Empty
                    Dim intI As Integer = 0
                    For i As Integer = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                        Dim row As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable(i)
                        Dim ireg As String = row.IEC報告ID
                        ' 並び順 numbers runs of equal IEC報告ID in table order, comparing only with
                        ' the previous row: IDs A, A, B, A give 1, 1, 2, 3. strCheck starts empty,
                        ' so a first row with an empty ID gets 0.
                        If strCheck.Equals(ireg) Then
                            row.並び順 = intI
                        Else
                            intI = intI + 1
                            row.並び順 = intI
                        End If
                        Dim strContentJudgeTemp As String = row.規制含有判定
                        ' YN_SORT_FLG orders judges within a group: empty 1, cstrENTRY_Y 2, "Y" 3,
                        ' "N" 4. Any other judge leaves the flag unset.
                        If String.Empty.Equals(strContentJudgeTemp) Then
                            row.YN_SORT_FLG = 1
                        ElseIf cstrENTRY_Y.Equals(strContentJudgeTemp) Then
                            row.YN_SORT_FLG = 2
                        ElseIf "Y".Equals(strContentJudgeTemp) Then
                            row.YN_SORT_FLG = 3
                        ElseIf "N".Equals(strContentJudgeTemp) Then
                            row.YN_SORT_FLG = 4
                        End If
                        strCheck = ireg
                    Next
                End If
                For i As Integer = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                    Dim intRowCount As Integer = i
                    ' Sheet row i shows the i-th row of the table sorted by 並び順 then YN_SORT_FLG,
                    ' not the i-th table row. subSetUseCode looks rows up with the same Select, so
                    ' the indexes match.
                    Dim row As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable.Select(String.Empty, "並び順 asc, YN_SORT_FLG asc")(i)

                    regulationFpSpread_Sheet.Rows.Add(intRowCount, 1)
                    regulationFpSpread_Sheet.Cells(intRowCount, 3).Value = row.IEC報告ID
                    regulationFpSpread_Sheet.Cells(intRowCount, 16).Value = row.規制新スキーム報告ID
                    regulationFpSpread_Sheet.Cells(intRowCount, 4).Value = row.規制情報
                    regulationFpSpread_Sheet.Cells(intRowCount, 0).Value = row.規制CAS番号
                    regulationFpSpread_Sheet.Cells(intRowCount, 1).Value = row.規制物質
                    regulationFpSpread_Sheet.Cells(intRowCount, 5).Value = row.物質種別
                    regulationFpSpread_Sheet.Cells(intRowCount, 6).Value = row.報告用途
                    If Not row.Is単位Null Then
                        regulationFpSpread_Sheet.Cells(intRowCount, 11).Value = row.単位
                    End If
                    regulationFpSpread_Sheet.Cells(intRowCount, 7).Value = row.閾値分母
                    regulationFpSpread_Sheet.Cells(intRowCount, 17).Value = row.閾値

                    ' Column 2 defaults to unchecked. In init mode only the identifying and
                    ' reporting columns are filled, and the judge, content, rate, use code and
                    ' usage columns stay empty.
                    regulationFpSpread_Sheet.Cells(intRowCount, 2).Value = False
                    If blnInitFlag = False Then


                        If Not row.Is変換有無Null Then
                            regulationFpSpread_Sheet.Cells(intRowCount, 2).Value = CType(row.変換有無, Boolean)
                        End If

                        regulationFpSpread_Sheet.Cells(intRowCount, 6).Value = row.報告用途

                        If cstrENTRY_Y.Equals(row.規制含有判定) Then

                            ' The cell type is switched before the value is written, so the
                            ' cstrENTRY_Y value lands in a comboCellTypeENTRYYN cell.
                            regulationFpSpread_Sheet.Cells(intRowCount, 8).CellType = comboCellTypeENTRYYN

                            regulationFpSpread_Sheet.Cells(intRowCount, 8).Value = row.規制含有判定
                        Else
                            regulationFpSpread_Sheet.Cells(intRowCount, 8).Value = row.規制含有判定
                        End If
                        regulationFpSpread_Sheet.Cells(intRowCount, 13).Value = row.規制使用用途
                        regulationFpSpread_Sheet.Cells(intRowCount, 14).Value = row.規制使用部位
                        regulationFpSpread_Sheet.Cells(intRowCount, 12).Value = row.規制用途コード

                        If Not row.Is規制含有量Null Then
                            regulationFpSpread_Sheet.Cells(intRowCount, 10).Value = row.規制含有量
                        End If
                        If Not row.Is規制含有率Null Then
                            regulationFpSpread_Sheet.Cells(intRowCount, 9).Value = row.規制含有率
                        End If
                    End If
                    ' Column 12 is reset to black and left-aligned before the required check, so
                    ' only rows that still need a use code end up red and centred.
                    regulationFpSpread_Sheet.Cells(intRowCount, 12).ForeColor = Color.Black
                    regulationFpSpread_Sheet.Cells(intRowCount, 12).HorizontalAlignment = CellHorizontalAlignment.Left

                    ' The required marker appears when all four conditions hold: the judge is not
                    ' "N", no use code is set, the input status is not cstrINPUT_STATUS_SURE, and
                    ' funcGetInputFlg returns non-empty text for the row's area and scheme. The
                    ' marker is sheet text only, and the data row keeps its empty use code.
                    If Not "N".Equals(row.規制含有判定) AndAlso String.IsNullOrEmpty(row.規制用途コード) AndAlso Not strInputStatus.Equals(cstrINPUT_STATUS_SURE) AndAlso Not String.IsNullOrEmpty(funcGetInputFlg(row.規制エリアID, row.規制新スキーム報告ID)) Then
                        regulationFpSpread_Sheet.Cells(intRowCount, 12).Value = mstrRequiredMsg
                        regulationFpSpread_Sheet.Cells(intRowCount, 12).ForeColor = Color.Red
                        regulationFpSpread_Sheet.Cells(intRowCount, 12).HorizontalAlignment = CellHorizontalAlignment.Center
                    End If

                    subListControlByJudgeYN(intRowCount)

                Next
                ' The merge runs once, after every row is on the sheet.
                subSetRegulationMergeCell()

            End If
        Catch ex As Exception
            Throw ex
        Finally

            CommonLog.Loggers.Out.Info("subSetPageList(Boolean) end")
        End Try
    End Sub

#End Region

#Region "一覧と内部データをクリアする"
    ''' <summary>
    ''' 一覧と内部データをクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subClearDataGrid(Optional ByVal blnFalg As Boolean = False)
        CommonLog.Loggers.Out.Info("subClearDataGrid(Boolean) start")
        Try
            gridListDataTable.Clear()
            ' Header row 1 cells over columns 2 and 9 go back to False, and btn_CompAlldisp is
            ' checked again.
            regulationFpSpread_Sheet.ColumnHeader.Cells(1, 2).Value = False
            regulationFpSpread_Sheet.ColumnHeader.Cells(1, 9).Value = False
            btn_CompAlldisp.Checked = True

            ' With blnFalg True the typed RegulationDataTable keeps its rows. Because
            ' subSetPageList only appends, the next rebuild lists those old rows too and numbers
            ' them together with the new ones.
            If blnFalg = False Then
                DetailDataSet.RegulationDataTable.Clear()
            End If
            If regulationFpSpread_Sheet.Rows.Count > 0 Then
                regulationFpSpread_Sheet.RemoveRows(0, regulationFpSpread_Sheet.RowCount)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subClearDataGrid(Boolean) end")
        End Try
    End Sub

#End Region

#Region "用途コード取得"
    ''' <summary>
    ''' 用途コード取得
    ''' </summary>
    ''' <param name="tmpDataTable">用途コードの説明</param>
    ''' <param name="row">対象の行</param>
    ''' <remarks></remarks>
    Public Sub subGetUseCode(ByVal tmpDataTable As DataTable, ByVal row As CommonDataSet.IngredientInfoDataTableRow, ByVal strNsReportId As String)
        Try
            ' Every display-string row is visited, so a regulation ID found on several rows is
            ' processed once per row. The duplicate check below keeps the output unique.
            For i As Integer = 0 To dtbDisplayString.Rows.Count - 1
                '規制ID
                Dim strRegulationId As String = CType(dtbDisplayString.Rows(i)(C_REGULATION_ID), String)
                Dim strUseId As String = String.Empty
                '規制1～9のみ
                If Common.CommonUtils.P_strRegulation_Type_01.Equals(strRegulationId) Then
                    strUseId = row.LR01用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_02.Equals(strRegulationId) Then
                    strUseId = row.LR02用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_03.Equals(strRegulationId) Then
                    strUseId = row.EVL用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_04.Equals(strRegulationId) Then
                    strUseId = row.RoHS用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_05.Equals(strRegulationId) Then
                    strUseId = row.LR05用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_06.Equals(strRegulationId) Then
                    strUseId = row.LR06用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_07.Equals(strRegulationId) Then
                    strUseId = row.LR07用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_08.Equals(strRegulationId) Then
                    strUseId = row.IC01用途コード
                ElseIf Common.CommonUtils.P_strRegulation_Type_09.Equals(strRegulationId) Then
                    strUseId = row.IC02用途コード
                End If
                If String.IsNullOrEmpty(strUseId) Then
                    Continue For
                End If
                ' A matching row must share the regulation ID, the ingredient's use ID and the
                ' given report ID. Single quotes are doubled so they are read as text in the
                ' filter.
                Dim useDisArr As DataRow() = dtbDisplayString.Select("REGULATION_ID ='" & Replace(strRegulationId, "'", "''") & "' AND USE_ID = '" & Replace(strUseId, "'", "''") & "' AND NS_REPORT_ID = '" & Replace(strNsReportId, "'", "''") & "'")
                For index As Integer = 0 To useDisArr.Count - 1
                    Dim strUseCode As String = String.Empty
                    ' The choice text is abbreviation, hyphen, display string, e.g. "AB" and
                    ' "Lead" give "AB-Lead". tmpDataTable must already have useCode, useID and
                    ' RegulationID columns. Text already present is not added again, so the first
                    ' use ID and regulation stored for it win.
                    strUseCode = CStr(useDisArr(index).Item("REGULATION_ABB")) & "-" & CStr(useDisArr(index).Item("DISPLAY_STRING"))
                    If tmpDataTable.Select("useCode='" & Replace(strUseCode, "'", "''") & "'").Length = 0 Then
                        Dim useRow As DataRow = tmpDataTable.NewRow()
                        useRow("useCode") = strUseCode
                        useRow("useID") = strUseId
                        useRow("RegulationID") = strRegulationId
                        tmpDataTable.Rows.Add(useRow)
                        tmpDataTable.AcceptChanges()
                    End If

                Next

            Next
        Catch ex As Exception
            Throw ex
        Finally
        End Try
    End Sub

#End Region

#Region "用途コード設定"
    ''' <summary>
    ''' 用途コード設定
    ''' </summary>
    ''' <param name="strUseCode">セットする用途コード</param>
    ''' <remarks></remarks>
    Public Sub subSetUseCode(ByVal strUseCode As String, ByVal strRegulationID As String, ByVal strUseID As String)
        ' Writes the chosen use code to the last row of the first selected range. The sheet row at
        ' that index and the RegulationDataTable row shown there (in the sheet's sort order) are
        ' both updated. At least one selection must exist, or r(0) throws.
        CommonLog.Loggers.Out.Info("subSetUseCode(String) start")
        Try
            Dim r() As FarPoint.Win.Spread.Model.CellRange = regulationFpSpread_Sheet.GetSelections()
            ' With one selection covering rows 4 to 6, Row is 4 and RowCount is 3, so index 6 is
            ' used.
            Dim intRecordIndex As Integer = r(0).Row + r(0).RowCount - 1

            ' This uses the same sort as subSetPageList, so the index addresses the data row shown
            ' on that sheet row.
            Dim row As CommonDataSet.RegulationDataTableRow = DetailDataSet.RegulationDataTable.Select(String.Empty, "並び順 asc, YN_SORT_FLG asc")(intRecordIndex)

            regulationFpSpread_Sheet.Cells(intRecordIndex, 12).Value = strUseCode
            ' A non-empty code removes any red marker and also restores the column's back colour.
            If Not String.IsNullOrEmpty(strUseCode) Then
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).ForeColor = Color.Black
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).HorizontalAlignment = CellHorizontalAlignment.Left
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).BackColor = regulationFpSpread_Sheet.Columns(12).BackColor
            ElseIf Not "N".Equals(row.規制含有判定) AndAlso Not String.IsNullOrEmpty(funcGetInputFlg(row.規制エリアID, row.規制新スキーム報告ID)) Then
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).Value = mstrRequiredMsg
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).ForeColor = Color.Red
                regulationFpSpread_Sheet.Cells(intRecordIndex, 12).HorizontalAlignment = CellHorizontalAlignment.Center
            End If
            ' The data row is updated in every case, so clearing a code stores an empty string
            ' even while the sheet shows the marker.
            row.規制用途コード = strUseCode
            row.規制種別ID = strRegulationID
            row.用途コードID = strUseID
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetUseCode(String) end")
        End Try
    End Sub

#End Region

#Region "初期化内部データ"
    ''' <summary>
    ''' 初期化内部データ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subInitGridListDataTable()
        CommonLog.Loggers.Out.Info("subInitGridListDataTable() start")
        Try
            ' Defines the 21 working columns, all String by default, that subConvertMuOrNoSubtance
            ' and subSetPageList read by name. It must run once before them, because adding an
            ' existing column name again makes Columns.Add throw.
            gridListDataTable.Columns.Add(New DataColumn("AreaId"))
            gridListDataTable.Columns.Add(New DataColumn("SchemeId"))
            gridListDataTable.Columns.Add(New DataColumn("IECReportId"))
            gridListDataTable.Columns.Add(New DataColumn("CasNo"))
            gridListDataTable.Columns.Add(New DataColumn("SubstanceGroup"))
            gridListDataTable.Columns.Add(New DataColumn("LawsRegulations"))
            gridListDataTable.Columns.Add(New DataColumn("Type"))
            gridListDataTable.Columns.Add(New DataColumn("Denmominator"))
            gridListDataTable.Columns.Add(New DataColumn("ReportingTreshold"))
            gridListDataTable.Columns.Add(New DataColumn("ConverType"))
            gridListDataTable.Columns.Add(New DataColumn(cstrCONTENTJUDGE))
            gridListDataTable.Columns.Add(New DataColumn("MaxContent"))
            gridListDataTable.Columns.Add(New DataColumn(cstrCONTENT))
            gridListDataTable.Columns.Add(New DataColumn("PartName"))
            gridListDataTable.Columns.Add(New DataColumn("MaterialUse"))
            gridListDataTable.Columns.Add(New DataColumn("UseCode"))
            gridListDataTable.Columns.Add(New DataColumn("ReportUseCode"))
            gridListDataTable.Columns.Add(New DataColumn("REPORT_APP_E"))
            gridListDataTable.Columns.Add(New DataColumn("RegulationID"))
            gridListDataTable.Columns.Add(New DataColumn("UseID"))
            gridListDataTable.Columns.Add(New DataColumn("ReportingTresholdValue"))

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subInitGridListDataTable() end")
        End Try
    End Sub
#End Region

#Region "用途コード、規制種別設定"
    ''' <summary>
    ''' 用途コード、規制種別設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcDtbSetDisplayString() As DataTable
        CommonLog.Loggers.Out.Info("funcDtbSetDisplayString() start")
        Dim sql As String = String.Empty
        Try
            Dim dt As New DataTable
            ' A new helper on the file at P_strDataPath plus P_strDbName is stored in the sqlite
            ' field, replacing any earlier instance.
            sqlite = New Common.SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            Dim params() As System.Data.SQLite.SQLiteParameter = {}

            ' The use list is joined to its regulation for the abbreviation, and to the
            ' area-regulation table on both regulation and use ID, keeping areas listed in
            ' strAreaIds. That value sits inside a single pair of quotes, so several areas must
            ' already be joined with "','". The empty params array binds nothing.
            sql = "SELECT M_AR." & P_STR_NS_REPORT_ID & " , M_AR." & P_STR_REGULATION_ID & ", M_UL." & P_STR_USE_ID & ", M_UL." & P_STR_DISPLAY_STRING & ", M_R." & P_STR_REGULATION_ABB & " FROM M_USE_LIST M_UL INNER JOIN M_REGULATION M_R ON " _
                  & " M_UL." & P_STR_REGULATION_ID & " = M_R." & P_STR_REGULATION_ID & " INNER JOIN M_ARIA_REGURATION M_AR ON " _
                  & " M_UL." & P_STR_REGULATION_ID & " = M_AR." & P_STR_REGULATION_ID & " AND " _
                  & " M_UL." & P_STR_USE_ID & " = M_AR." & P_STR_USE_ID & " AND M_AR." & P_STR_AREA_ID & " IN ('" & strAreaIds & "') "
            sqlite.subExecuteDataTable(sql, params, dt)
            sqlite.subCloseDB()
            ' Each row carries report ID, regulation ID, use ID, display string and abbreviation,
            ' which subGetUseCode filters and joins.
            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcDtbSetDisplayString() end")
        End Try
    End Function


#End Region

#Region "オブジェクトを文字列に変換する"


    ''' <summary>
    ''' オブジェクトを文字列に変換する
    ''' </summary>
    ''' <param name="obj">オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcStrConverToString(ByVal obj As Object) As String
        Dim str As String = String.Empty
        Try
            ' DBNull becomes an empty string. Any other value goes through CType, so numbers
            ' become their text and Nothing stays Nothing, which the String.IsNullOrEmpty checks
            ' in callers treat as empty.
            If Not IsDBNull(obj) Then
                str = CType(obj, String)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return str
    End Function


#End Region

#Region "オブジェクトを小数点に変換する"

    ''' <summary>
    ''' オブジェクトを小数点に変換する
    ''' </summary>
    ''' <param name="obj">オブジェクト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcDecConverToDecimal(ByVal obj As Object) As Decimal
        Dim dec As Decimal = CType(0, Decimal)
        Try
            ' DBNull and empty text give 0, so blank content reads as 0 in subSetPageList. Other
            ' values convert with CType, which throws for text that is not a number.
            If Not IsDBNull(obj) AndAlso Not String.IsNullOrEmpty(CType(obj, String)) Then
                dec = CType(obj, Decimal)
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return dec
    End Function


#End Region

#End Region


End Class
