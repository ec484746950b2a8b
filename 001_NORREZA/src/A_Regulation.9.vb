Imports System.Text
Imports Common.CommonDataSet
Imports Common.CommonUtils

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' 用途を含む:Yの場合、用途に該当する明細ごとに法規制判定を行う。
    ''' </summary>
    Public Sub subConvertYu(ByVal row As DataRow)
        ' gridListDataTable, DetailDataSet, MaterialListDataTable, convertExcludedList,
        ' _strProductWeight and strLogFilePath are class-level state that this method shares with
        ' the rest of the form. Its results are the rows it appends to gridListDataTable and the
        ' lines it writes to the conversion log. It also writes count defaults into DetailDataSet
        ' rows in the DENOMINATOR 1 branch, and it may call subConvertMuOrNoSubtance.
        Common.CommonLog.Loggers.Out().Info("subConvertYu() start")
        Try

            ' These are the regulation substances for this scheme and area. With none, a single
            ' grid row judged "N" is added and the method returns.
            Dim dr As DataRow() = areaSubstanceDataTable.Select("NS_REPORT_ID = '" & _
                                                    funcStrConverToString(row("NS_REPORT_ID")) & _
                                                    "' AND AREA_ID='" & _
                                                    funcStrConverToString(row(C_AREA_ID)) & "'")

            ' This early return writes nothing to the conversion log and does not call
            ' subConvertMuOrNoSubtance. The empty outcomes of DENOMINATOR 2 to 4 do call it.
            If (IsNothing(dr) OrElse dr.Length = 0) Then
                'Gridに表示する
                Dim drNew As DataRow = gridListDataTable.NewRow
                ' The thirteen columns copied from the scheme row are the same in every branch of
                ' this method. Only the judge, content, rate, use code, part name and material use
                ' fields differ from branch to branch.
                drNew("AreaId") = funcStrConverToString(row(C_AREA_ID))
                drNew("SchemeId") = funcStrConverToString(row("NS_REPORT_ID"))
                drNew("IECReportId") = funcStrConverToString(row("REPORT_ID"))
                drNew("CasNo") = funcStrConverToString(row("CHEMICAL_CD"))
                drNew("SubstanceGroup") = funcStrConverToString(row("G_OR_C_NAME"))
                drNew("LawsRegulations") = funcStrConverToString(row("REGULATION_NAME"))
                drNew("Type") = funcStrConverToString(row("REGULATION_TYPE"))
                drNew("Denmominator") = funcStrConverToString(row("DENOMINATOR"))
                drNew("ReportingTreshold") = funcStrConverToString(row("REPORTING_TRESHOLD_NAME"))
                drNew("ConverType") = funcStrConverToString(row("CONVERT_TYPE"))
                drNew("ReportUseCode") = funcStrConverToString(row("REPORT_APP"))
                drNew("REPORT_APP_E") = funcStrConverToString(row("REPORT_APP_E"))
                drNew("ReportingTresholdValue") = funcStrConverToString(row("REPORTING_TRESHOLD"))
                ' This row gets no content, rate, use code or part name; only the judge is filled
                ' in.
                drNew(cstrCONTENTJUDGE) = "N"
                ' AcceptChanges after each Add commits every pending row of gridListDataTable, so
                ' the new row is held as unchanged rather than added.
                gridListDataTable.Rows.Add(drNew)
                gridListDataTable.AcceptChanges()
                Exit Sub
            End If

            ' DENOMINATOR picks the base of the rate: 1 is the whole product, 2 and 3 are each
            ' material, 4 is each component. Any other value adds no grid row.
            If "1".Equals(funcStrConverToString(row("DENOMINATOR"))) Then
                ' Exactly one grid row is built for the scheme row in this branch, however many
                ' substances and ingredient rows match it.
                Dim newRow As DataRow = gridListDataTable.NewRow

                ' dblContent holds the converted content rate of the current ingredient row only.
                ' Content is the running gram total over every substance and ingredient row of the
                ' scheme row.
                Dim dblContent As Decimal = 0
                Dim Content As Decimal = 0
                Dim dblContentRate As Decimal = 0
                Dim strContentJudge As String = String.Empty
                Dim strUSERCODE As String = String.Empty
                Dim strPartName As String = String.Empty
                Dim strUSERCODETAB As String = String.Empty
                ' useCodeTable is filled by subGetUseCode. The join loop further down reads its
                ' columns by position 0, 1 and 2, so the order of these three Add calls decides
                ' which column feeds UseCode, UseID and RegulationID.
                Dim useCodeTable As New DataTable

                useCodeTable.Columns.Add(New DataColumn("useCode"))
                Dim strTEMPID = String.Empty

                useCodeTable.Columns.Add(New DataColumn("useID"))
                Dim strRegulationID = String.Empty

                useCodeTable.Columns.Add(New DataColumn("RegulationID"))

                ' intCount counts the substances that found at least one ingredient row. It
                ' controls when the composition header is written and whether a rate is computed
                ' at all.
                Dim intCount As Integer = 0

                newRow("AreaId") = funcStrConverToString(row(C_AREA_ID))
                newRow("SchemeId") = funcStrConverToString(row("NS_REPORT_ID"))
                newRow("IECReportId") = funcStrConverToString(row("REPORT_ID"))
                newRow("CasNo") = funcStrConverToString(row("CHEMICAL_CD"))
                newRow("SubstanceGroup") = funcStrConverToString(row("G_OR_C_NAME"))
                newRow("LawsRegulations") = funcStrConverToString(row("REGULATION_NAME"))
                newRow("Type") = funcStrConverToString(row("REGULATION_TYPE"))
                newRow("Denmominator") = funcStrConverToString(row("DENOMINATOR"))
                newRow("ReportingTreshold") = funcStrConverToString(row("REPORTING_TRESHOLD_NAME"))
                newRow("ConverType") = funcStrConverToString(row("CONVERT_TYPE"))
                newRow("ReportUseCode") = funcStrConverToString(row("REPORT_APP"))
                newRow("REPORT_APP_E") = funcStrConverToString(row("REPORT_APP_E"))
                newRow("ReportingTresholdValue") = funcStrConverToString(row("REPORTING_TRESHOLD"))
                If Not IsNothing(dr) AndAlso dr.Length > 0 Then

                    ' Each scheme substance is matched to ingredient rows by CAS_NO against CAS番号.
                    ' If two substance rows share a CAS_NO, the same ingredient rows are counted
                    ' once for each of them.
                    For i As Integer = 0 To dr.Length - 1
                        ' CONVERT_FLAG is read from the substance row dr(i), not from the scheme
                        ' row, so the exclusion can differ from one substance to the next.
                        Dim strItem As String = funcStrConverToString(dr(i)("CONVERT_FLAG"))
                        Dim drDetail As DataRow()
                        ' When the substance's CONVERT_FLAG equals strConvertFlg, ingredient rows
                        ' whose LR06 use code is SVHCLR06 are left out of the match.
                        If (Common.CommonUtils.strConvertFlg.Equals(strItem)) Then
                            drDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' AND LR06用途コード<>'" + SVHCLR06 + "'")
                        Else
                            drDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' ")
                        End If

                        If (Not IsNothing(drDetail) AndAlso drDetail.Length > 0) Then


                            ' The composition header is written only once per scheme row, before
                            ' the first substance that has matching ingredient rows.
                            If intCount = 0 Then
                                subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Composition of this ID" + vbTab _
                                                + "(Line)" + vbTab + "(Level(name))" + vbTab + "(Level(Quantity))" + vbTab _
                                                + "(Component(name))" + vbTab + "(Component(Quantity))" + vbTab + "(Material(Usage))" + vbTab + "(Material(mass))" + vbTab _
                                                + "(Material(unit))" + vbTab + "(Substance(CAS No.))" + vbTab + "(Substance(%))" + vbTab + "(metal_conversion)", True)
                            End If

                            intCount = intCount + 1
                            Dim decUnit As Decimal = 0

                            ' Every matched ingredient row adds to the total, with no grouping by
                            ' material or component as in DENOMINATOR 2 to 4.
                            For j As Integer = 0 To drDetail.Length - 1
                                ' The cast works because Select on the typed ingredient table
                                ' returns that table's typed row objects.
                                Dim detialRow As IngredientInfoDataTableRow = drDetail(j)
                                ' In this branch the element conversion factor always multiplies
                                ' the content rate, whatever the substance code type.
                                dblContent = funcDecConverToDecimal(detialRow.含有率) * funcDecConverToDecimal(dr(i)("METAL_CONVERSION"))

                                ' These factors convert the material mass to grams. A unit
                                ' matching none of them keeps the factor of the previous
                                ' ingredient row of this substance, or 0 on the first row, which
                                ' makes that row contribute nothing.
                                If cstrUnit_KG.Equals(detialRow.材質単位) Then
                                    decUnit = 1000
                                ElseIf "g".Equals(detialRow.材質単位) Then
                                    decUnit = 1
                                ElseIf cstrUnit_MG.Equals(detialRow.材質単位) Then
                                    decUnit = 0.001
                                ElseIf cstrUnit_UG.Equals(detialRow.材質単位) Then
                                    decUnit = 0.000001
                                End If


                                ' A blank level count is treated as 1 and written back into the
                                ' row. In this branch the row belongs to DetailDataSet, so the "1"
                                ' stays there for later steps and also appears in the log.
                                If IsDBNull(detialRow.階層員数) OrElse String.IsNullOrEmpty(detialRow.階層員数) Then
                                    detialRow.階層員数 = "1"
                                End If

                                ' The component count gets the same default of 1, and in this
                                ' branch it is also written back into DetailDataSet.
                                If IsDBNull(detialRow.部品員数) OrElse String.IsNullOrEmpty(detialRow.部品員数) Then
                                    detialRow.部品員数 = "1"
                                End If
                                ' Grams of substance = level count × component count × material
                                ' mass × unit factor × content% × factor / 100, summed over every
                                ' substance of the scheme row. Example: 2 × 3 × 5 g × 10% × 0.5
                                ' gives 1.5 g.
                                Content = Content + (funcDecConverToDecimal(detialRow.階層員数) * funcDecConverToDecimal(detialRow.部品員数) * funcDecConverToDecimal(detialRow.材質質量) * decUnit * dblContent / 100)

                                ' Use codes gathered by subGetUseCode accumulate across all
                                ' substances of this scheme row.
                                subGetUseCode(useCodeTable, detialRow, newRow("SchemeId"))
                                ' Part names and material uses are joined with "/" for every
                                ' ingredient row, so repeats appear as many times as they occur.
                                If String.IsNullOrEmpty(strPartName) Then
                                    ' The first name starts the list with no leading slash, and
                                    ' each later name is appended after "/". This differs from
                                    ' DENOMINATOR 4, which skips names already present.
                                    strPartName = detialRow.部品名称

                                Else
                                    strPartName = strPartName + "/" + detialRow.部品名称
                                End If

                                ' Material uses are built the same way as part names, one entry
                                ' for each ingredient row.
                                If String.IsNullOrEmpty(strUSERCODETAB) Then
                                    strUSERCODETAB = detialRow.材質用途
                                Else
                                    strUSERCODETAB = strUSERCODETAB + "/" + detialRow.材質用途
                                End If

                                ' RowNo is logged plus one.
                                subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                            + CStr(funcDecConverToDecimal(detialRow.RowNo) + 1) + vbTab + detialRow.階層名称 + vbTab + detialRow.階層員数 + vbTab _
                                            + detialRow.部品名称 + vbTab + detialRow.部品員数 + vbTab + detialRow.材質用途 + vbTab _
                                            + detialRow.材質質量 + vbTab + detialRow.材質単位 + vbTab + detialRow.CAS番号 + vbTab + detialRow.含有率 + vbTab _
                                            + CStr(funcDecConverToDecimal(dr(i)("METAL_CONVERSION"))), True)

                            Next
                        End If
                    Next

                    ' With no matching ingredient row at all, the grid row keeps judge "N" and no
                    ' compliance lines are logged.
                    If (intCount > 0) Then

                        ' The compliance header is written once, after all composition lines of
                        ' the scheme row, and is followed by exactly one compliance line.
                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Compliance of this ID" + vbTab _
                                      + "(Content above threthold)" + vbTab + "(content rete(ppm))" + vbTab + "(Quantity of content(g))" + vbTab + "(Usage code)" + vbTab _
                                      + "(Usage)" + vbTab + "(Portion used)", True)

                        ' The grid content is the gram total including level and component counts.
                        ' The rate below is based on the same total.
                        newRow(cstrCONTENT) = Content

                        ' CDec raises an exception for weight text that is not a number. The Catch
                        ' passes it on before this scheme row reaches the grid.
                        If Not String.IsNullOrEmpty(_strProductWeight) AndAlso CDec(_strProductWeight) > 0 Then
                            ' The rate for DENOMINATOR 1 is a percent of the whole product weight;
                            ' a blank or non-positive weight gives 0. Example: 1.5 g in a 300 g
                            ' product gives 0.5%.
                            dblContentRate = (Content / CDec(_strProductWeight)) * 100
                        Else
                            dblContentRate = 0
                        End If

                        ' MaxContent is stored in percent. The log line below multiplies it by
                        ' 10000 to show ppm.
                        newRow("MaxContent") = dblContentRate

                        ' The three lists are joined in the same row order, so the n-th use code,
                        ' use ID and regulation ID belong together.
                        For i As Integer = 0 To useCodeTable.Rows.Count - 1

                            ' When no use codes were collected, all three joined strings stay
                            ' empty and are written to the grid as empty text.
                            If String.IsNullOrEmpty(strUSERCODE) Then
                                strUSERCODE = useCodeTable.Rows(i)(0).ToString()
                            Else
                                strUSERCODE = strUSERCODE + "," + useCodeTable.Rows(i)(0).ToString()
                            End If

                            If String.IsNullOrEmpty(strTEMPID) Then
                                strTEMPID = useCodeTable.Rows(i)(1).ToString()
                            Else
                                strTEMPID = strTEMPID + "," + useCodeTable.Rows(i)(1).ToString()
                            End If

                            If String.IsNullOrEmpty(strRegulationID) Then
                                strRegulationID = useCodeTable.Rows(i)(2).ToString()
                            Else
                                strRegulationID = strRegulationID + "," + useCodeTable.Rows(i)(2).ToString()
                            End If
                        Next
                        ' UseCode, UseID and RegulationID are comma-joined from useCodeTable.
                        ' PartName and MaterialUse are the slash-joined lists built for each
                        ' ingredient row.
                        newRow("UseCode") = strUSERCODE
                        newRow("PartName") = strPartName
                        newRow("MaterialUse") = strUSERCODETAB
                        newRow("UseID") = strTEMPID
                        newRow("RegulationID") = strRegulationID

                        ' The threshold is compared with a percent value. A rate equal to the
                        ' threshold is judged as reportable, as in the other branches.
                        If dblContentRate < funcDecConverToDecimal(row("REPORTING_TRESHOLD")) Then
                            ' Example: a rate of 0.05 against a threshold of 0.1 gives N. A rate
                            ' of exactly 0.1 gives cstrENTRY_Y.
                            strContentJudge = "N"
                        Else
                            strContentJudge = cstrENTRY_Y
                        End If
                        ' MaxContent is held in percent, so multiplying by 10000 logs it as ppm.
                        ' Example: 0.5% becomes 5000 ppm.
                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                          + strContentJudge + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow("MaxContent")) * 10000) + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow(cstrCONTENT))) + vbTab _
                          + funcStrConverToString(newRow("UseCode")) + vbTab + funcStrConverToString(newRow("MaterialUse")) + vbTab + funcStrConverToString(newRow("PartName")), True)

                    Else
                        ' This is reached when no substance found an ingredient row. The row still
                        ' goes to the grid as N, with content, rate and use fields unset and no
                        ' compliance lines written.
                        strContentJudge = "N"
                    End If
                    ' Unlike DENOMINATOR 2 to 4, this branch adds its row whether the judge is N
                    ' or cstrENTRY_Y.
                    newRow(cstrCONTENTJUDGE) = strContentJudge

                    gridListDataTable.Rows.Add(newRow)
                    gridListDataTable.AcceptChanges()
                Else
                    'dr is noting
                    newRow(cstrCONTENTJUDGE) = "N"
                    gridListDataTable.Rows.Add(newRow)
                    gridListDataTable.AcceptChanges()
                End If


                intCount = 0


            ElseIf "2".Equals(funcStrConverToString(row("DENOMINATOR"))) _
                Or "3".Equals(funcStrConverToString(row("DENOMINATOR"))) Then

                ' Branches 2 and 3 share this code. The only difference is the material master
                ' check, which is applied when DENOMINATOR is 3.
                If Not IsNothing(dr) AndAlso dr.Length > 0 Then
                    Dim intCount As Integer = 0
                    ' Ingredient rows are copied into this local table, so the count defaults
                    ' written further down change only the copies, not DetailDataSet.
                    Dim IngredientInfoDataTable As New IngredientInfoDataTableDataTable
                    ' These extra untyped columns carry values from the matching scheme substance
                    ' onto each copied ingredient row. They must exist before the first ItemArray
                    ' copy because later code reads them by name. ConvertFlg is set below without
                    ' being added here, so it belongs to the typed table itself.
                    IngredientInfoDataTable.Columns.Add("物質コード種別")
                    IngredientInfoDataTable.Columns.Add("元素換算係数")
                    IngredientInfoDataTable.Columns.Add("物質群ID")

                    For i As Integer = 0 To dr.Length - 1
                        Dim strConvertItem As String = funcStrConverToString(dr(i)("CONVERT_FLAG"))
                        Dim drMaterialDetail As DataRow()
                        ' The same SVHCLR06 exclusion applies here as in DENOMINATOR 1, and it is
                        ' decided by each substance's own CONVERT_FLAG.
                        If (Common.CommonUtils.strConvertFlg.Equals(strConvertItem)) Then
                            drMaterialDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' AND LR06用途コード<>'" + SVHCLR06 + "'")
                        Else
                            drMaterialDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' ")
                        End If

                        If (Not IsNothing(drMaterialDetail) AndAlso drMaterialDetail.Length > 0) Then

                            ' Count on the array is the LINQ extension and yields the same number
                            ' as Length.
                            For loop1 As Integer = 0 To drMaterialDetail.Count - 1

                                ' DENOMINATOR 3 keeps a material row only when
                                ' MaterialListDataTable holds its material class with an
                                ' identification containing the regulation's
                                ' CNV_MATERIAL_IDENTIFICATION. LIKE with % on both sides makes any
                                ' substring match count.
                                If "3".Equals(funcStrConverToString(row("DENOMINATOR"))) Then

                                    ''対象物質群データはマスタ存在する材質分類をチェック
                                    Dim sqlCheckMaterial As New Text.StringBuilder
                                    With sqlCheckMaterial
                                        ' The ingredient row's 材質分類ID and 材質分類記号 must equal
                                        ' MATERIAL_ID and CLASS_ID of a master row. The
                                        ' identification column is compared with LIKE, as
                                        ' described above.
                                        .Append("     MATERIAL_ID = '" + drMaterialDetail(loop1).Item("材質分類ID").ToString() + "'")
                                        .Append(" AND CLASS_ID = '" + drMaterialDetail(loop1).Item("材質分類記号").ToString() + "'")
                                        .Append(" AND CNV_MATERIAL_IDENTIFICATION LIKE '%" + funcStrConverToString(dr(i)("CNV_MATERIAL_IDENTIFICATION")) + "%'")
                                    End With
                                    ' MaterialListDataTable is only read here. Its rows decide
                                    ' which ingredient rows enter the local copy.
                                    Dim drMaterialList As DataRow() = MaterialListDataTable.Select(sqlCheckMaterial.ToString())

                                    ' An ingredient row with no master match is left out of the
                                    ' local table, so it adds to neither the material mass nor the
                                    ' content of any group.
                                    If Not IsNothing(drMaterialList) AndAlso drMaterialList.Length > 0 Then
                                        ' The three added columns come after the typed columns, so
                                        ' ItemArray fills only the typed ones. The scheme
                                        ' substance's code type, conversion factor, group ID and
                                        ' convert flag are then set on the copy, so each copy
                                        ' carries the values of the substance that matched it.
                                        IngredientInfoDataTable.Rows.Add(drMaterialDetail(loop1).ItemArray)
                                        IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質コード種別") = dr(i)("CHEMICAL_TYPE")
                                        IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("元素換算係数") = dr(i)("METAL_CONVERSION")
                                        IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質群ID") = dr(i)("CHEMICAL_CD")
                                        IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("ConvertFlg") = dr(i)("CONVERT_FLAG")
                                    End If

                                Else
                                    ' DENOMINATOR 2 copies every matched ingredient row without
                                    ' the material master check.
                                    IngredientInfoDataTable.Rows.Add(drMaterialDetail(loop1).ItemArray)
                                    IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質コード種別") = dr(i)("CHEMICAL_TYPE")
                                    IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("元素換算係数") = dr(i)("METAL_CONVERSION")
                                    IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質群ID") = dr(i)("CHEMICAL_CD")
                                    IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("ConvertFlg") = dr(i)("CONVERT_FLAG")
                                End If

                            Next

                        End If

                    Next
                    ' Rows that carry strConvertFlg together with the SVHCLR06 use code are taken
                    ' out of the local copy before grouping. As a result they add to no material
                    ' total.
                    For Each rowTest As IngredientInfoDataTableRow In IngredientInfoDataTable.Rows()
                        If (Common.CommonUtils.strConvertFlg.Equals(funcStrConverToString(rowTest.ConvertFlg)) AndAlso SVHCLR06.Equals(funcStrConverToString(rowTest.LR06用途コード))) Then
                            IngredientInfoDataTable.Rows.Remove(rowTest)
                        End If
                    Next

                    'grouping mategory id
                    Dim drGroup As DataTable = New DataTable
                    ' drGroup has no rows of its own data. It only records which pairs of
                    ' substance group and material have already produced a group.
                    drGroup.Columns.Add("物質群ID")
                    drGroup.Columns.Add("NewQualiNo")


                    ' Groups are handled in the order in which their first row appears in the
                    ' local copy. That first row, row i, also supplies the part name and material
                    ' use of the group.
                    For i As Integer = 0 To IngredientInfoDataTable.Rows.Count - 1
                        ' 物質群ID holds the CHEMICAL_CD of the substance that matched the row, so
                        ' rows from substances with the same CHEMICAL_CD fall into one group.
                        Dim chemicalCD As String = IngredientInfoDataTable.Rows(i).Item("物質群ID")
                        ' NewQualiNo is the material key. Together with 物質群ID it forms the group
                        ' key.
                        Dim newQualiNo As String = IngredientInfoDataTable.Rows(i).Item("NewQualiNo")

                        ' One grid row per pair of substance group and material. drGroup records
                        ' the pairs already handled, so later ingredient rows of the same pair are
                        ' skipped in this loop.
                        If drGroup.Select(" 物質群ID='" + chemicalCD + "' AND NewQualiNo='" + newQualiNo + "'").Length <= 0 Then
                            Dim newGroupRow As DataRow = drGroup.NewRow()
                            newGroupRow("物質群ID") = chemicalCD
                            newGroupRow("NewQualiNo") = newQualiNo

                            drGroup.Rows.Add(newGroupRow)
                            ' The group's rows are sorted by RowNo ascending, so the composition
                            ' log follows the detail order, and rowDetials(0) is the group row
                            ' with the lowest RowNo.
                            Dim rowDetials As DataRow() = IngredientInfoDataTable.Select(" 物質群ID='" + chemicalCD + "' AND NewQualiNo='" + newQualiNo + "'", "RowNo asc")

                            ' Each material group builds and judges its own grid row, so one
                            ' scheme row can yield several grid rows or none.
                            Dim newRow As DataRow = gridListDataTable.NewRow
                            Dim dblContentUnit As Decimal = 0
                            Dim dblContentIngredient As Decimal = 0
                            ' dblTotalMass is the material mass in grams. It is declared inside
                            ' the group block, so every material starts from 0.
                            Dim dblTotalMass As Decimal = 0
                            Dim dblContentRate As Decimal = 0
                            Dim strContentJudge As String = String.Empty
                            Dim strUSERCODE As String = String.Empty
                            Dim strPartName As String = String.Empty
                            Dim strUSERCODETAB As String = String.Empty
                            Dim useCodeTable As New DataTable

                            useCodeTable.Columns.Add(New DataColumn("useCode"))
                            Dim strTEMPID = String.Empty

                            useCodeTable.Columns.Add(New DataColumn("useID"))
                            Dim strRegulationID = String.Empty

                            useCodeTable.Columns.Add(New DataColumn("RegulationID"))
                            ' The threshold is read once per group and compared with the percent
                            ' rate below.
                            Dim reportTreshold As Decimal = funcDecConverToDecimal(row("REPORTING_TRESHOLD"))


                            newRow("AreaId") = funcStrConverToString(row(C_AREA_ID))
                            newRow("SchemeId") = funcStrConverToString(row("NS_REPORT_ID"))
                            newRow("IECReportId") = funcStrConverToString(row("REPORT_ID"))
                            newRow("CasNo") = funcStrConverToString(row("CHEMICAL_CD"))
                            newRow("SubstanceGroup") = funcStrConverToString(row("G_OR_C_NAME"))
                            newRow("LawsRegulations") = funcStrConverToString(row("REGULATION_NAME"))
                            newRow("Type") = funcStrConverToString(row("REGULATION_TYPE"))
                            newRow("Denmominator") = funcStrConverToString(row("DENOMINATOR"))
                            newRow("ReportingTreshold") = funcStrConverToString(row("REPORTING_TRESHOLD_NAME"))
                            newRow("ConverType") = funcStrConverToString(row("CONVERT_TYPE"))
                            newRow("ReportUseCode") = funcStrConverToString(row("REPORT_APP"))
                            newRow("REPORT_APP_E") = funcStrConverToString(row("REPORT_APP_E"))
                            newRow("ReportingTresholdValue") = funcStrConverToString(row("REPORTING_TRESHOLD"))

                            ' Each material group writes its own composition header, unlike
                            ' DENOMINATOR 1, which writes one per scheme row.
                            subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Composition of this ID" + vbTab _
                                            + "(Line)" + vbTab + "(Level(name))" + vbTab + "(Level(Quantity))" + vbTab _
                                            + "(Component(name))" + vbTab + "(Component(Quantity))" + vbTab + "(Material(Usage))" + vbTab + "(Material(mass))" + vbTab _
                                            + "(Material(unit))" + vbTab + "(Substance(CAS No.))" + vbTab + "(Substance(%))" + vbTab + "(metal_conversion)", True)

                            If Not IsNothing(rowDetials) AndAlso rowDetials.Length > 0 Then
                                If Not IsNothing(rowDetials) Then
                                    ' decUnit starts at 0 for each group and keeps its last value
                                    ' from one row of the group to the next. A first row with an
                                    ' unknown unit therefore adds nothing.
                                    Dim decUnit As Decimal = 0
                                    ' strTempNewQualiNo remembers the previous row's material key
                                    ' so that the material mass is counted once.
                                    Dim strTempNewQualiNo As String = String.Empty
                                    ' dblTotalMassUnit is the numerator of the rate: the grams of
                                    ' substance in one unit of the material.
                                    Dim dblTotalMassUnit As Decimal = 0

                                    For j As Integer = 0 To rowDetials.Length - 1
                                        Dim detialRow As IngredientInfoDataTableRow = rowDetials(j)
                                        ' Only substance code type "G" applies the element
                                        ' conversion factor; any other type uses the content rate
                                        ' as it is.
                                        If Not "G".Equals(funcStrConverToString(rowDetials(j).Item("物質コード種別"))) Then
                                            ' Example: a 含有率 of 2 gives 0.02, the grams of
                                            ' substance per gram of material.
                                            dblContentUnit = funcDecConverToDecimal(detialRow.含有率) / 100
                                        Else
                                            ' Example: under "G", a 含有率 of 4 with a factor of 0.25
                                            ' gives 0.01.
                                            dblContentUnit = funcDecConverToDecimal(detialRow.含有率) * funcDecConverToDecimal(rowDetials(j).Item("元素換算係数")) / 100
                                        End If

                                        ' These are the same unit factors to grams as in
                                        ' DENOMINATOR 1.
                                        If cstrUnit_KG.Equals(detialRow.材質単位) Then
                                            decUnit = 1000
                                        ElseIf "g".Equals(detialRow.材質単位) Then
                                            decUnit = 1
                                        ElseIf cstrUnit_MG.Equals(detialRow.材質単位) Then
                                            decUnit = 0.001
                                        ElseIf cstrUnit_UG.Equals(detialRow.材質単位) Then
                                            decUnit = 0.000001
                                        End If

                                        ' Here the defaults change only the local copy. They feed
                                        ' the quantity of content and the log, but not the rate,
                                        ' which leaves the counts out.
                                        If IsDBNull(detialRow.階層員数) OrElse String.IsNullOrEmpty(detialRow.階層員数) Then
                                            detialRow.階層員数 = "1"
                                        End If

                                        If IsDBNull(detialRow.部品員数) OrElse String.IsNullOrEmpty(detialRow.部品員数) Then
                                            detialRow.部品員数 = "1"
                                        End If

                                        ' Quantity of content for the grid; unlike the rate, it
                                        ' includes the level and component counts.
                                        dblContentIngredient = dblContentIngredient + (funcDecConverToDecimal(detialRow.材質質量) * decUnit * dblContentUnit * funcDecConverToDecimal(detialRow.階層員数) * funcDecConverToDecimal(detialRow.部品員数))

                                        ' Substance mass in one unit of the material, without
                                        ' level or component counts, used as the numerator of the
                                        ' rate.
                                        dblTotalMassUnit = dblTotalMassUnit + (funcDecConverToDecimal(detialRow.材質質量) * decUnit * dblContentUnit)
                                        ' strTempNewQualiNo starts empty, so the first row takes
                                        ' this branch unless its NewQualiNo converts to an empty
                                        ' string.
                                        If Not strTempNewQualiNo.Equals(funcStrConverToString(detialRow.NewQualiNo)) Then
                                            ' Material mass is added when NewQualiNo differs from
                                            ' the previous row. The rows here are filtered to one
                                            ' NewQualiNo, so only the first row adds it and the
                                            ' material is counted once.
                                            dblTotalMass = dblTotalMass + (decUnit * funcDecConverToDecimal(detialRow.材質質量))
                                        ElseIf dblTotalMass = 0 Then
                                            ' This is reached when NewQualiNo is empty. The first
                                            ' row with a nonzero mass sets the material mass, and
                                            ' later rows leave it as it is.
                                            dblTotalMass = (decUnit * funcDecConverToDecimal(detialRow.材質質量))
                                        End If

                                        ' The key is kept for the next row's comparison.
                                        strTempNewQualiNo = funcStrConverToString(detialRow.NewQualiNo)
                                        ' Use codes of every row in the group go into the same
                                        ' useCodeTable, which is cleared once the group is done.
                                        subGetUseCode(useCodeTable, detialRow, newRow("SchemeId"))
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                                    + CStr(funcDecConverToDecimal(detialRow.RowNo) + 1) + vbTab + detialRow.階層名称 + vbTab + detialRow.階層員数 + vbTab _
                                                    + detialRow.部品名称 + vbTab + detialRow.部品員数 + vbTab + detialRow.材質用途 + vbTab _
                                                    + detialRow.材質質量 + vbTab + detialRow.材質単位 + vbTab + detialRow.CAS番号 + vbTab + detialRow.含有率 + vbTab _
                                                    + CStr(funcDecConverToDecimal(rowDetials(j).Item("元素換算係数"))), True)
                                    Next

                                    ' Part name and material use are taken from row i, the row
                                    ' that opened the group, rather than joined over its rows as
                                    ' in DENOMINATOR 1 and 4.
                                    strPartName = IngredientInfoDataTable.Rows(i).Item("部品名称")
                                    strUSERCODETAB = IngredientInfoDataTable.Rows(i).Item("材質用途")

                                    intCount = intCount + 1
                                    ' For each group the log order is: composition header, a line
                                    ' for each row, total header, total line, then compliance
                                    ' header and line.
                                    subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Total of each material" + vbTab _
                  + "(Line)" + vbTab + "(Level(name))" + vbTab + "(Level(Quantity))" + vbTab + "(Component(name))" + vbTab _
                  + "(Component(Quantity))" + vbTab + "(Material(Usage))" + vbTab + "(Material(mass))" + vbTab _
                  + "(Material(unit))" + vbTab + "(Material(%))" + vbTab + "(Quantity of content(g))", True)
                                    If rowDetials.Length > 0 Then
                                        '含有量重量に変更する
                                        newRow(cstrCONTENT) = dblContentIngredient
                                        'get max cont
                                        If dblTotalMass <> 0 Then
                                            ' Rate per material, in percent. Example: a 50 g
                                            ' material with 2% and 1% rows in the same substance
                                            ' group holds 1.0 g + 0.5 g = 1.5 g, so 1.5 / 50 × 100
                                            ' = 3%. A material mass of 0 leaves the rate at 0.
                                            dblContentRate = (dblTotalMassUnit / dblTotalMass) * 100
                                        End If
                                        ' dblContentRate is declared inside the group block, so a
                                        ' material with a mass of 0 records a rate of 0.
                                        newRow("MaxContent") = dblContentRate

                                        ' The three lists are joined in the same row order here as
                                        ' in DENOMINATOR 1, so matching positions belong together.
                                        For j As Integer = 0 To useCodeTable.Rows.Count - 1

                                            If String.IsNullOrEmpty(strUSERCODE) Then
                                                strUSERCODE = useCodeTable.Rows(j)(0).ToString()
                                            Else
                                                strUSERCODE = strUSERCODE + "," + useCodeTable.Rows(j)(0).ToString()
                                            End If

                                            If String.IsNullOrEmpty(strTEMPID) Then
                                                strTEMPID = useCodeTable.Rows(j)(1).ToString()
                                            Else
                                                strTEMPID = strTEMPID + "," + useCodeTable.Rows(j)(1).ToString()
                                            End If

                                            If String.IsNullOrEmpty(strRegulationID) Then
                                                strRegulationID = useCodeTable.Rows(j)(2).ToString()
                                            Else
                                                strRegulationID = strRegulationID + "," + useCodeTable.Rows(j)(2).ToString()
                                            End If

                                        Next
                                        newRow("UseCode") = strUSERCODE
                                        newRow("PartName") = strPartName
                                        newRow("MaterialUse") = strUSERCODETAB
                                        newRow("UseID") = strTEMPID
                                        newRow("RegulationID") = strRegulationID

                                        ' Example: a rate of 3 against a threshold of 0.1 gives
                                        ' cstrENTRY_Y and the row is added to the grid.
                                        If dblContentRate >= reportTreshold Then
                                            strContentJudge = cstrENTRY_Y
                                        Else
                                            strContentJudge = "N"
                                        End If
                                        newRow(cstrCONTENTJUDGE) = strContentJudge
                                        ' Branches 2 to 4 add only rows at or over the threshold;
                                        ' intCount ends as the number of rows added.
                                        If strContentJudge = cstrENTRY_Y Then
                                            gridListDataTable.Rows.Add(newRow)
                                            gridListDataTable.AcceptChanges()
                                        Else
                                            intCount = intCount - 1
                                        End If

                                        ' The total line names the material by the detail row with
                                        ' the lowest RowNo for this NewQualiNo in DetailDataSet,
                                        ' not by one of the ingredient rows used in the sum.
                                        Dim tempRowDetial As IngredientInfoDataTableRow = rowDetials(0)
                                        ' The local rows were copied from DetailDataSet, so at
                                        ' least one row with this NewQualiNo exists there and
                                        ' infoRows(0) can be read.
                                        Dim tempNewQualiNo As String = funcStrConverToString(tempRowDetial.Item("NewQualiNo"))
                                        Dim infoRows() As DataRow = DetailDataSet.IngredientInfoDataTable.Select("NewQualiNo='" + tempNewQualiNo + "'", "RowNo ASC")
                                        Dim infoRow As IngredientInfoDataTableRow = infoRows(0)

                                        ' The total line logs the material's rate in percent and
                                        ' dblTotalMassUnit, the substance grams per unit of
                                        ' material, rather than the quantity of content.
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                                  + CStr(funcDecConverToDecimal(infoRow.RowNo) + 1) + vbTab + infoRow.階層名称 + vbTab + infoRow.階層員数 + vbTab _
                                                  + infoRow.部品名称 + vbTab + infoRow.部品員数 + vbTab + infoRow.材質用途 + vbTab _
                                                  + infoRow.材質質量 + vbTab + infoRow.材質単位 + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow("MaxContent"))) + vbTab + funcDecToStringByRZeroSuppress(dblTotalMassUnit), True)

                                        '法規制判定依存について
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Compliance of this ID" + vbTab _
                                          + "(Content above threthold)" + vbTab + "(content rete(ppm))" + vbTab + "(Quantity of content(g))" + vbTab + "(Usage code)" + vbTab _
                                          + "(Usage)" + vbTab + "(Portion used)", True)
                                        ' The compliance line is written for every group,
                                        ' including groups judged N that were not added to the
                                        ' grid.
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                          + strContentJudge + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow("MaxContent")) * 10000) + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow(cstrCONTENT))) + vbTab _
                                          + funcStrConverToString(newRow("UseCode")) + vbTab + funcStrConverToString(newRow("MaterialUse")) + vbTab + funcStrConverToString(newRow("PartName")), True)

                                    End If

                                End If

                                dblContentUnit = 0
                                dblContentIngredient = 0
                                dblContentRate = 0
                                strContentJudge = String.Empty
                                strUSERCODE = String.Empty
                                strPartName = String.Empty
                                strUSERCODETAB = String.Empty
                                ' Clear removes the collected use codes but keeps the three
                                ' columns.
                                useCodeTable.Clear()
                            End If
                        End If

                    Next

                    ' When no material reached the threshold, the scheme row goes to
                    ' subConvertMuOrNoSubtance with "N".
                    If intCount = 0 Then
                        subConvertMuOrNoSubtance(row, "N")
                    End If

                End If

            ElseIf "4".Equals(funcStrConverToString(row("DENOMINATOR"))) Then
                ' DENOMINATOR 4 rates each substance group against the mass of the whole
                ' component. The component masses are computed first, in a pass over all detail
                ' rows.
                If Not IsNothing(dr) AndAlso dr.Length > 0 Then
                    Dim intCount As Integer = 0
                    ' The local copy has the same three extra columns as in DENOMINATOR 2 and 3,
                    ' filled from the matching substance row.
                    Dim IngredientInfoDataTable As New IngredientInfoDataTableDataTable
                    IngredientInfoDataTable.Columns.Add("物質コード種別")
                    IngredientInfoDataTable.Columns.Add("元素換算係数")
                    IngredientInfoDataTable.Columns.Add("物質群ID")

                    For i As Integer = 0 To dr.Length - 1
                        Dim strConvertItem As String = funcStrConverToString(dr(i)("CONVERT_FLAG"))
                        Dim drMaterialDetail As DataRow()
                        If (Common.CommonUtils.strConvertFlg.Equals(strConvertItem)) Then
                            drMaterialDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' AND LR06用途コード<>'" + SVHCLR06 + "'")
                        Else
                            drMaterialDetail = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" + funcStrConverToString(dr(i)("CAS_NO")) + "' ")
                        End If

                        If (Not IsNothing(drMaterialDetail) AndAlso drMaterialDetail.Length > 0) Then

                            For loop1 As Integer = 0 To drMaterialDetail.Count - 1
                                ' Every matched ingredient row is copied; this branch has no
                                ' material master check.
                                IngredientInfoDataTable.Rows.Add(drMaterialDetail(loop1).ItemArray)
                                IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質コード種別") = dr(i)("CHEMICAL_TYPE")
                                IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("元素換算係数") = dr(i)("METAL_CONVERSION")
                                IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("物質群ID") = dr(i)("CHEMICAL_CD")
                                IngredientInfoDataTable.Rows(IngredientInfoDataTable.Rows.Count - 1).Item("ConvertFlg") = dr(i)("CONVERT_FLAG")
                            Next


                        End If

                    Next

                    'grouping mategory id
                    Dim drGroup As DataTable = New DataTable
                    ' Only 物質群ID and NewPartsNo form the group key. NewQualiNo is stored but plays
                    ' no part in the lookup.
                    drGroup.Columns.Add("物質群ID")
                    drGroup.Columns.Add("NewPartsNo")
                    drGroup.Columns.Add("NewQualiNo")

                    '合計値の一時保持用テーブル
                    Dim drWork As DataTable = New DataTable
                    ' drWork maps each component key to its mass in grams. The pass below fills
                    ' it, and each group reads it later as the base of its rate.
                    drWork.Columns.Add("PartsNo")
                    drWork.Columns.Add(cstrCONTENT)

                    ' dblTotalMass is the running total of the component currently being walked in
                    ' the pre-pass.
                    Dim dblTotalMass As Decimal = 0

                    ' The previous row's component and material keys let the pre-pass detect a
                    ' change of material or of component.
                    Dim strPartsNoPre As String = String.Empty
                    Dim strQualiNoPre As String = String.Empty

                    ' decUnit lives across the whole pre-pass. A unit matching none of the four
                    ' keeps the factor of the previous row, which is 1 at the start.
                    Dim decUnit As Decimal = 1

                    Dim strNewPartsNo As String = String.Empty
                    Dim strNewQualiNo As String = String.Empty

                    ' blnSVHC marks a detail row whose mass must not count toward its component.
                    Dim blnSVHC As Boolean = False
                    Dim decMaterialMassUnit As Decimal = 0
                    ' This walks the whole detail table, not only the rows of this substance,
                    ' because the base for DENOMINATOR 4 is the mass of the entire component.
                    For k As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1

                        ' The mark is reset for each detail row, so one excluded row does not
                        ' carry over to the next.
                        blnSVHC = False
                        '物質『K01』に対して、法規制計算から除外しCASコードが存在する場合、
                        '重量として０セット
                        For j As Integer = 0 To convertExcludedList.Count - 1
                            ' A row is excluded only when its LR06 use code is SVHCLR06 and its
                            ' CAS番号 is in convertExcludedList. A DBNull use code makes
                            ' String.Equals false, so such a row is never excluded.
                            If (SVHCLR06.Equals(DetailDataSet.IngredientInfoDataTable.Rows(k)("LR06用途コード")) AndAlso convertExcludedList(j).Equals(DetailDataSet.IngredientInfoDataTable.Rows(k)("CAS番号"))) Then
                                blnSVHC = True
                                Exit For
                            End If
                        Next

                        ' The component and material keys are read in table order, not sorted,
                        ' which is why the pre-pass depends on the rows of each component being
                        ' adjacent.
                        strNewPartsNo = DetailDataSet.IngredientInfoDataTable.Rows(k).Item("NewPartsNo")
                        strNewQualiNo = DetailDataSet.IngredientInfoDataTable.Rows(k).Item("NewQualiNo")
                        If cstrUnit_KG.Equals(CStr(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質単位"))) Then
                            decUnit = 1000
                        ElseIf "g".Equals(CStr(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質単位"))) Then
                            decUnit = 1
                        ElseIf cstrUnit_MG.Equals(CStr(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質単位"))) Then
                            decUnit = 0.001
                        ElseIf cstrUnit_UG.Equals(CStr(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質単位"))) Then
                            decUnit = 0.000001
                        End If

                        ' An excluded row or a blank mass counts as 0. This lowers its component's
                        ' mass, which is the base of the rate for the other substances in that
                        ' component.
                        If (blnSVHC OrElse String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質質量"))) Then
                            decMaterialMassUnit = 0
                        Else
                            ' CDec raises an exception for mass text that is not a number, which
                            ' ends the method through the Catch.
                            decMaterialMassUnit = CDec(DetailDataSet.IngredientInfoDataTable.Rows(k).Item("材質質量")) * decUnit
                        End If



                        ' Pre-pass for the component mass. A row's material mass is added on the
                        ' first row, and again each time the material changes inside the same
                        ' component. Further rows of the same material add nothing, because each
                        ' of them repeats that material's mass. This relies on the rows of one
                        ' component, and of one material, following one another in table order.
                        If String.IsNullOrEmpty(strPartsNoPre) OrElse (strNewPartsNo.Equals(strPartsNoPre) AndAlso Not strNewQualiNo.Equals(strQualiNoPre)) Then
                            If dblTotalMass = 0 Then
                                dblTotalMass = decMaterialMassUnit
                            Else
                                dblTotalMass = dblTotalMass + decMaterialMassUnit
                            End If
                        Else
                            ' When the component changes, the finished total of the previous
                            ' component is stored and the running total restarts at this row's
                            ' mass. Example: P1/Q1 at 20 g over two substance rows, then P1/Q2 at
                            ' 30 g, then P2 gives P1 = 50 g.
                            If (String.IsNullOrEmpty(strPartsNoPre)) OrElse Not strNewPartsNo.Equals(strPartsNoPre) Then
                                Dim drInsert As DataRow = drWork.NewRow
                                ' The stored key is the previous component's, because the current
                                ' row already belongs to the next one.
                                drInsert("PartsNo") = strPartsNoPre
                                drInsert(cstrCONTENT) = dblTotalMass
                                drWork.Rows.Add(drInsert)
                                dblTotalMass = decMaterialMassUnit '初期化
                            End If

                        End If

                        ' The keys are updated after the totals are handled, so the next row is
                        ' compared with this one.
                        strPartsNoPre = strNewPartsNo
                        strQualiNoPre = strNewQualiNo

                        '最終行の処理
                        If k = DetailDataSet.IngredientInfoDataTable.Rows.Count - 1 Then
                            Dim drInsert As DataRow = drWork.NewRow
                            ' The key comes from the current row, which belongs to the component
                            ' whose total is being stored.
                            drInsert("PartsNo") = DetailDataSet.IngredientInfoDataTable.Rows(k).Item("NewPartsNo")
                            drInsert(cstrCONTENT) = dblTotalMass
                            drWork.Rows.Add(drInsert)
                        End If
                    Next

                    'Nothing処理は終わったのでSVHCを除外する
                    For Each rowTest As IngredientInfoDataTableRow In IngredientInfoDataTable.Rows()
                        ' Removal happens after the pre-pass, which reads DetailDataSet directly.
                        ' It therefore changes only which ingredient rows feed the groups, not the
                        ' component masses.
                        If (Common.CommonUtils.strConvertFlg.Equals(funcStrConverToString(rowTest.ConvertFlg)) AndAlso SVHCLR06.Equals(funcStrConverToString(rowTest.LR06用途コード))) Then
                            IngredientInfoDataTable.Rows.Remove(rowTest)
                        End If
                    Next


                    ' Groups are opened in the order in which their first row appears in the local
                    ' copy.
                    For i As Integer = 0 To IngredientInfoDataTable.Rows.Count - 1
                        Dim chemicalCD As String = IngredientInfoDataTable.Rows(i).Item("物質群ID")

                        ' NewPartsNo is the component key and matches the PartsNo stored in
                        ' drWork.
                        Dim newPartsNo As String = IngredientInfoDataTable.Rows(i).Item("NewPartsNo")
                        Dim newQualiNo As String = IngredientInfoDataTable.Rows(i).Item("NewQualiNo")
                        ' DENOMINATOR 4 groups by substance group and component. The NewQualiNo
                        ' stored is only that of the first row met.
                        If drGroup.Select(" 物質群ID='" + chemicalCD + "' AND NewPartsNo='" + newPartsNo + "'").Length <= 0 Then

                            Dim newGroupRow As DataRow = drGroup.NewRow()
                            newGroupRow("物質群ID") = chemicalCD
                            newGroupRow("NewPartsNo") = newPartsNo
                            newGroupRow("NewQualiNo") = newQualiNo


                            drGroup.Rows.Add(newGroupRow)
                            ' The group holds this substance group's rows from every material of
                            ' the component, sorted by RowNo.
                            Dim rowDetials As DataRow() = IngredientInfoDataTable.Select(" 物質群ID='" + chemicalCD + "' AND NewPartsNo='" + newPartsNo + "'", "RowNo asc")

                            ' In this branch dblTotalMassUnit holds the component mass from
                            ' drWork, the denominator, while dblContentMass further down is the
                            ' numerator. In DENOMINATOR 2 and 3 the same name held the numerator.
                            Dim dblContentUnit As Decimal = 0
                            Dim dblContentIngredient As Decimal = 0
                            Dim dblTotalMassUnit As Decimal = 0

                            Dim dblContentRate As Decimal = 0
                            Dim strContentJudge As String = String.Empty
                            Dim strUSERCODE As String = String.Empty
                            Dim strPartName As String = String.Empty
                            Dim strUSERCODETAB As String = String.Empty
                            Dim useCodeTable As New DataTable
                            ' The threshold is read once per group and compared with the percent
                            ' rate below.
                            Dim reportTreshold As Decimal = funcDecConverToDecimal(row("REPORTING_TRESHOLD"))

                            useCodeTable.Columns.Add(New DataColumn("useCode"))
                            Dim strTEMPID = String.Empty

                            useCodeTable.Columns.Add(New DataColumn("useID"))
                            Dim strRegulationID = String.Empty

                            useCodeTable.Columns.Add(New DataColumn("RegulationID"))


                            ' Each component group builds its own grid row, which reaches the grid
                            ' only when judged cstrENTRY_Y.
                            Dim newRow As DataRow = gridListDataTable.NewRow
                            With newRow
                                .Item("AreaId") = funcStrConverToString(row(C_AREA_ID))
                                .Item("SchemeId") = funcStrConverToString(row("NS_REPORT_ID"))
                                .Item("IECReportId") = funcStrConverToString(row("REPORT_ID"))
                                .Item("CasNo") = funcStrConverToString(row("CHEMICAL_CD"))
                                .Item("SubstanceGroup") = funcStrConverToString(row("G_OR_C_NAME"))
                                .Item("LawsRegulations") = funcStrConverToString(row("REGULATION_NAME"))
                                .Item("Type") = funcStrConverToString(row("REGULATION_TYPE"))
                                .Item("Denmominator") = funcStrConverToString(row("DENOMINATOR"))
                                .Item("ReportingTreshold") = funcStrConverToString(row("REPORTING_TRESHOLD_NAME"))
                                .Item("ConverType") = funcStrConverToString(row("CONVERT_TYPE"))
                                .Item("ReportUseCode") = funcStrConverToString(row("REPORT_APP"))
                                .Item("REPORT_APP_E") = funcStrConverToString(row("REPORT_APP_E"))
                                .Item("ReportingTresholdValue") = funcStrConverToString(row("REPORTING_TRESHOLD"))

                            End With


                            '対象部品の総質量ユニット
                            subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Composition of this ID" + vbTab _
                              + "(Line)" + vbTab + "(Level(name))" + vbTab + "(Level(Quantity))" + vbTab _
                              + "(Component(name))" + vbTab + "(Component(Quantity))" + vbTab + "(Material(Usage))" + vbTab + "(Material(mass))" + vbTab _
                              + "(Material(unit))" + vbTab + "(Substance(CAS No.))" + vbTab + "(Substance(%))" + vbTab + "(metal_conversion)", True)

                            If Not IsNothing(rowDetials) AndAlso rowDetials.Length > 0 Then
                                If Not IsNothing(rowDetials) Then
                                    ' decUnit1 is kept apart from the pre-pass decUnit and starts
                                    ' at 0 for each group, so an unknown unit on the first row
                                    ' adds nothing.
                                    Dim decUnit1 As Decimal = 0

                                    Dim strTempPartsNo As String = String.Empty
                                    Dim strTempNewQualiNo As String = String.Empty
                                    ' dblContentMass sums the substance grams over all materials
                                    ' of the component, without counts.
                                    Dim dblContentMass As Decimal = 0
                                    For j As Integer = 0 To rowDetials.Length - 1
                                        Dim detialRow As IngredientInfoDataTableRow = rowDetials(j)
                                        ' Only substance code type "G" applies the element
                                        ' conversion factor; any other type uses the content rate
                                        ' as it is. Example: 10% with factor 0.5 under "G" gives
                                        ' 0.05 g per gram of material.
                                        If Not "G".Equals(funcStrConverToString(rowDetials(j).Item("物質コード種別"))) Then
                                            ' Example: a 含有率 of 3 gives 0.03, the grams of
                                            ' substance per gram of material.
                                            dblContentUnit = funcDecConverToDecimal(detialRow.含有率) / 100
                                        Else
                                            dblContentUnit = funcDecConverToDecimal(detialRow.含有率) * funcDecConverToDecimal(rowDetials(j).Item("元素換算係数")) / 100
                                        End If

                                        ' These are the same unit factors to grams as in the
                                        ' pre-pass.
                                        If cstrUnit_KG.Equals(detialRow.材質単位) Then
                                            decUnit1 = 1000
                                        ElseIf "g".Equals(detialRow.材質単位) Then
                                            decUnit1 = 1
                                        ElseIf cstrUnit_MG.Equals(detialRow.材質単位) Then
                                            decUnit1 = 0.001
                                        ElseIf cstrUnit_UG.Equals(detialRow.材質単位) Then
                                            decUnit1 = 0.000001
                                        End If

                                        ' These defaults land on the local copy only. They feed
                                        ' the quantity of content and the log.
                                        If IsDBNull(detialRow.階層員数) OrElse String.IsNullOrEmpty(detialRow.階層員数) Then
                                            detialRow.階層員数 = "1"
                                        End If

                                        If IsDBNull(detialRow.部品員数) OrElse String.IsNullOrEmpty(detialRow.部品員数) Then
                                            detialRow.部品員数 = "1"
                                        End If

                                        ' The quantity of content multiplies in the level and
                                        ' component counts, while dblContentMass leaves them out.
                                        ' The grid shows the first value and the rate uses the
                                        ' second.
                                        dblContentIngredient = dblContentIngredient + (funcDecConverToDecimal(detialRow.材質質量) * decUnit1 * dblContentUnit * funcDecConverToDecimal(detialRow.階層員数) * funcDecConverToDecimal(detialRow.部品員数))
                                        ' Example: a 20 g material at 3% adds 0.6 g here, whatever
                                        ' the level and component counts.
                                        dblContentMass = dblContentMass + (funcDecConverToDecimal(detialRow.材質質量) * decUnit1 * dblContentUnit)
                                        ' This key is used to find the component mass in drWork.
                                        strTempPartsNo = funcStrConverToString(detialRow.NewPartsNo)
                                        strTempNewQualiNo = funcStrConverToString(detialRow.NewQualiNo)
                                        Dim drMaxContent As DataRow() = Nothing

                                        ' This is the component mass in grams from the pre-pass.
                                        ' It is taken only when exactly one drWork row has this
                                        ' PartsNo; otherwise the earlier value stays (0 at first),
                                        ' which leaves the rate at 0.
                                        drMaxContent = drWork.Select(" PartsNo='" + strTempPartsNo + "'")
                                        If drMaxContent.Count = 1 Then
                                            ' Every row of the group shares one NewPartsNo, so
                                            ' each row reads the same value.
                                            dblTotalMassUnit = drMaxContent(0).Item(cstrCONTENT)
                                        End If

                                        ' Use codes of every row in the group go into the same
                                        ' useCodeTable.
                                        subGetUseCode(useCodeTable, detialRow, newRow("SchemeId"))

                                        ' A name already found as a substring of the list is
                                        ' skipped, so repeats appear once. A name that is part of
                                        ' an earlier name is skipped as well.
                                        If strPartName.IndexOf(detialRow.部品名称.ToString()) < 0 Then
                                            If String.IsNullOrEmpty(strPartName) Then
                                                strPartName = detialRow.部品名称.ToString()
                                            Else
                                                strPartName = strPartName + "/" + detialRow.部品名称.ToString()

                                            End If
                                        End If

                                        ' The same substring rule as for part names applies to
                                        ' material uses.
                                        If strUSERCODETAB.IndexOf(detialRow.材質用途.ToString()) < 0 Then

                                            If String.IsNullOrEmpty(strUSERCODETAB) Then
                                                strUSERCODETAB = detialRow.材質用途.ToString()
                                            Else
                                                strUSERCODETAB = strUSERCODETAB + "/" + detialRow.材質用途.ToString()
                                            End If
                                        End If
                                        ' A composition line is logged for each ingredient row of
                                        ' the group, with its RowNo shown plus one.
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                                    + CStr(funcDecConverToDecimal(detialRow.RowNo) + 1) + vbTab + detialRow.階層名称 + vbTab + detialRow.階層員数 + vbTab _
                                                    + detialRow.部品名称 + vbTab + detialRow.部品員数 + vbTab + detialRow.材質用途 + vbTab _
                                                    + detialRow.材質質量 + vbTab + detialRow.材質単位 + vbTab + detialRow.CAS番号 + vbTab + detialRow.含有率 + vbTab _
                                                    + CStr(funcDecConverToDecimal(rowDetials(j).Item("元素換算係数"))), True)


                                    Next


                                    intCount = intCount + 1
                                    ' The component total header and its line come between the
                                    ' composition lines and the compliance lines.
                                    subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Total of each component" + vbTab _
                  + "(Line)" + vbTab + "(Level(name))" + vbTab + "(Level(Quantity))" + vbTab + "(Component(name))" + vbTab _
                  + "(Component(Quantity))" + vbTab + "(Component(mass))" + vbTab + "(Component(unit))" + vbTab _
                  + "(Component(%))" + vbTab + "(Quantity of content(g))", True)

                                    If rowDetials.Length > 0 Then
                                        '含有量重量に変更する
                                        newRow(cstrCONTENT) = dblContentIngredient
                                        If dblTotalMassUnit <> 0 Then
                                            ' Rate per component, in percent: the substance mass
                                            ' in one unit of the component, without counts, over
                                            ' the component mass. Example: 0.6 g in a 50 g
                                            ' component gives 1.2%.
                                            dblContentRate = (dblContentMass / dblTotalMassUnit) * 100
                                        End If
                                        ' dblContentRate is declared inside the group block, so a
                                        ' component mass of 0 leaves the rate at 0.
                                        newRow("MaxContent") = dblContentRate
                                        ' The three lists are joined in the same row order here as
                                        ' in the other branches.
                                        For j As Integer = 0 To useCodeTable.Rows.Count - 1

                                            If String.IsNullOrEmpty(strUSERCODE) Then
                                                strUSERCODE = useCodeTable.Rows(j)(0).ToString()
                                            Else
                                                strUSERCODE = strUSERCODE + "," + useCodeTable.Rows(j)(0).ToString()
                                            End If

                                            If String.IsNullOrEmpty(strTEMPID) Then
                                                strTEMPID = useCodeTable.Rows(j)(1).ToString()
                                            Else
                                                strTEMPID = strTEMPID + "," + useCodeTable.Rows(j)(1).ToString()
                                            End If

                                            If String.IsNullOrEmpty(strRegulationID) Then
                                                strRegulationID = useCodeTable.Rows(j)(2).ToString()
                                            Else
                                                strRegulationID = strRegulationID + "," + useCodeTable.Rows(j)(2).ToString()
                                            End If
                                        Next

                                        newRow("UseCode") = strUSERCODE
                                        newRow("PartName") = strPartName
                                        newRow("MaterialUse") = strUSERCODETAB
                                        newRow("UseID") = strTEMPID
                                        newRow("RegulationID") = strRegulationID

                                        ' Example: the 1.2% rate from above against a threshold of
                                        ' 0.1 gives cstrENTRY_Y.
                                        If dblContentRate >= reportTreshold Then
                                            strContentJudge = cstrENTRY_Y
                                        Else
                                            strContentJudge = "N"
                                        End If
                                        newRow(cstrCONTENTJUDGE) = strContentJudge
                                        ' Branches 2 to 4 add only rows at or over the threshold;
                                        ' intCount ends as the number of rows added.
                                        If strContentJudge = cstrENTRY_Y Then
                                            gridListDataTable.Rows.Add(newRow)
                                            gridListDataTable.AcceptChanges()
                                        Else
                                            intCount = intCount - 1
                                        End If


                                        ' The total line names the component by the detail row
                                        ' with the lowest RowNo for this NewPartsNo in
                                        ' DetailDataSet.
                                        Dim tempRowDetial As IngredientInfoDataTableRow = rowDetials(0)
                                        ' The local rows were copied from DetailDataSet, so at
                                        ' least one row with this NewPartsNo exists there and
                                        ' infoRows(0) can be read.
                                        Dim tempNewPartsNo As String = funcStrConverToString(tempRowDetial.Item("NewPartsNo"))
                                        Dim infoRows() As DataRow = DetailDataSet.IngredientInfoDataTable.Select("NewPartsNo='" + tempNewPartsNo + "'", "RowNo ASC")
                                        Dim infoRow As IngredientInfoDataTableRow = infoRows(0)


                                        ' The drWork totals are already in grams, hence the fixed
                                        ' unit "g".
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                                    + CStr(funcDecConverToDecimal(infoRow.RowNo) + 1) + vbTab + infoRow.階層名称 + vbTab + infoRow.階層員数 + vbTab _
                                                    + infoRow.部品名称 + vbTab + infoRow.部品員数 + vbTab _
                                                    + funcDecToStringByRZeroSuppress(dblTotalMassUnit) + vbTab + "g" + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow("MaxContent"))) + vbTab + funcDecToStringByRZeroSuppress(dblContentMass), True)

                                        '法規制判定依存について
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + "=>Compliance of this ID" + vbTab _
                                          + "(Content above threthold)" + vbTab + "(content rete(ppm))" + vbTab + "(Quantity of content(g))" + vbTab + "(Usage code)" + vbTab _
                                          + "(Usage)" + vbTab + "(Portion used)", True)
                                        ' The compliance line is written for every group,
                                        ' including groups judged N that were not added to the
                                        ' grid.
                                        subWriteConvlog(strLogFilePath, funcStrConverToString(newRow("AreaId")) + vbTab + funcStrConverToString(newRow("IECReportId")) + vbTab + vbTab _
                                          + strContentJudge + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow("MaxContent")) * 10000) + vbTab + funcDecToStringByRZeroSuppress(funcDecConverToDecimal(newRow(cstrCONTENT))) + vbTab _
                                          + funcStrConverToString(newRow("UseCode")) + vbTab + funcStrConverToString(newRow("MaterialUse")) + vbTab + funcStrConverToString(newRow("PartName")), True)
                                    End If


                                End If

                                dblContentUnit = 0
                                dblContentIngredient = 0
                                dblContentRate = 0
                                strContentJudge = String.Empty
                                strUSERCODE = String.Empty
                                strPartName = String.Empty
                                strUSERCODETAB = String.Empty
                                ' Clear removes the collected use codes but keeps the three
                                ' columns.
                                useCodeTable.Clear()
                            End If
                        End If

                    Next
                    ' When no component reached the threshold, the scheme row goes to
                    ' subConvertMuOrNoSubtance with "N".
                    If intCount = 0 Then
                        subConvertMuOrNoSubtance(row, "N")
                    End If

                End If

            End If

        Catch ex As Exception
            ' The exception goes to the caller. Grid rows already added and accepted for this
            ' scheme row stay in gridListDataTable.
            Throw ex
        Finally
            ' This runs even when an exception is passed on, so every start line in the log has an
            ' end line.
            Common.CommonLog.Loggers.Out().Info("subConvertYu() end")
        End Try

    End Sub

End Class
