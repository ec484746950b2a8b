Imports Common
Imports NORREZA
Imports FarPoint.Win.Spread

' The regulation screen (A_Regulation), opened from btn_RegulationInfo on the ticked row of the main
' screen. It ends the process when closed other than through its navigation buttons, so every test
' leaves it through btn_BasicInfo.
Public Class RegulationTests


    Private Shared Function MainSheet() As SheetView
        Return Ctl(Of SheetView)(DefaultForm(Of A_BasicInfo)(), "BasicSpread_Sheet")
    End Function

    ' Ticks the given areas and the first row (product P-001), then clicks btn_RegulationInfo.
    Private Shared Function OpenRegulation(main As A_BasicInfo, ParamArray areas() As Integer) As A_Regulation
        ' A screen a failed test left open is closed as its navigation buttons close it (blnBack set),
        ' so it cannot spill into this test.
        For Each leftOpen In Application.OpenForms.OfType(Of A_Regulation)().ToList()
            SetMember(leftOpen, "blnBack", True)
            leftOpen.Dispose()
        Next
        main.Show()
        For Each area In areas
            Ctl(Of CheckBox)(main, "chk_P_Eria_" & area).Checked = True
        Next
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 0).Value = True
        sheet.Cells(0, 3).Value = "Product A"
        sheet.Cells(0, 4).Value = "P-001"
        Click(main, "btn_RegulationInfo")
        Dim reg = CType(Member(main, "aRegulation"), A_Regulation)
        Assert.True(reg.Visible)
        Return reg
    End Function

    ' Back to the main screen through btn_BasicInfo, answering the notice (A_MessageInfo) with OK.
    Private Shared Sub BackToMain(reg As A_Regulation)
        Using New Dialogs(New Action(Of Form)(Sub(f) If TypeOf f Is A_MessageInfo Then Click(f, "btn_OK") Else f.Close()))
            Click(reg, "btn_BasicInfo")
        End Using
        Assert.True(reg.IsDisposed)
        Assert.True(DefaultForm(Of A_BasicInfo)().Visible)
    End Sub

    Private Shared Function Grid(reg As A_Regulation) As SheetView
        Return Ctl(Of SheetView)(reg, "regulationFpSpread_Sheet")
    End Function

    Private Shared Function Column(reg As A_Regulation, col As Integer) As String()
        Dim sheet = Grid(reg)
        Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) sheet.Cells(r, col).Text).ToArray()
    End Function

    Private Shared Function Spread(reg As A_Regulation) As FpSpread
        Return Ctl(Of FpSpread)(reg, "regulationFpSpread")
    End Function

    ' Chooses a verdict in the combo of column 8.
    Private Shared Sub Judge(reg As A_Regulation, row As Integer, verdict As String)
        PickInCombo(Spread(reg), row, 8, verdict)
    End Sub

    ' The "all N" header cell of column 8 (header row 2), clicked as a person does.
    Private Shared Sub AllN(reg As A_Regulation)
        ClickCell(Spread(reg), 2, 8, header:=True)
    End Sub

    ' The regulation rows saved in the row's work XML, read back through the program's reader.
    Private Shared Function Saved(reg As A_Regulation) As CommonDataSet.RegulationDataTableDataTable
        Dim table As New CommonDataSet.RegulationDataTableDataTable
        Dim err As String = String.Empty
        Assert.True(CommonXMLFileNORREZA.funcblnGetRegulationInfo(reg.P_strXMLpath, table, err), err)
        Return table
    End Function

    ' R1: the screen lists the area regulations of every ticked area from the masters.
    <Fact>
    Public Sub R1_OpenListsTheRegulationsOfAllTickedAreas()
        Dim reg = OpenRegulation(LoadMainScreen(), 1, 2)

        Assert.Equal("IEC 62474,EU", Ctl(Of TextBox)(reg, "txt_ObjectEria").Text)
        Assert.Equal("P-001", Ctl(Of TextBox)(reg, "txt_ProductNo").Text)
        Assert.Equal({"EU-0001", "EU-0002", "EU-0003", "EU-0004", "EU-0005",
                      "IEC-0001", "IEC-0002", "IEC-0004", "IEC-0005", "IEC-0006", "IEC-0007", "IEC-0008", "IEC-0009"},
                     Column(reg, 3).OrderBy(Function(id) id, StringComparer.Ordinal).ToArray())
        BackToMain(reg)
    End Sub

    ' R2: the error check lists the rows without a verdict, and passes once every row is N.
    <Fact>
    Public Sub R2_ErrorCheckListsMissingVerdictsAndPassesWhenAllAreN()
        Dim reg = OpenRegulation(LoadMainScreen(), 1)

        Using d As New Dialogs()
            Click(reg, "btn_ErrChk")
            Assert.Empty(d.Messages)
        End Using
        Dim window = CType(Member(reg, "aContentsError"), A_ContentsError)
        Assert.True(window.Visible)
        Dim errors = CType(Member(window, "errorDataTable"), CommonDataSet.ErrorDataTableDataTable)
        Assert.Equal(Enumerable.Range(1, Grid(reg).RowCount).Select(Function(r) r.ToString()),
                     errors.Where(Function(e) CStr(e("エラーID")) = "AE00065").Select(Function(e) e.行番号))
        window.Close()

        AllN(reg)
        Using d As New Dialogs()
            Click(reg, "btn_ErrChk")
            Assert.Equal({Msg("AI00003")}, d.Messages)
        End Using
        BackToMain(reg)
    End Sub

    ' Picks the use code with the given ID in A_UseCodeRegulation, opened by a double-click on
    ' column 12 of the row of the given report ID.
    Private Shared Sub PickUseCode(reg As A_Regulation, reportId As String, useId As String)
        Using d As New Dialogs(New Action(Of Form)(
            Sub(f)
                Dim codes = Ctl(Of DataGridView)(f, "dataGridView")
                codes.ClearSelection()
                codes.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(5).Value) = useId).Selected = True
                Click(f, "btn_Selection")
            End Sub))
            ClickCell(Spread(reg), Array.IndexOf(Column(reg, 3), reportId), 12, clicks:=2)
            Assert.Empty(d.Messages)
        End Using
    End Sub

    ' R2 rule: each row is judged on its own. A use code its area does not allow (here from a
    ' file) gives AE00250; a value without a unit and a unit without a value each get the message
    ' that describes them.
    <Fact>
    Public Sub ErrorCheckNamesInvalidUseCodeValueWithoutUnitAndUnitWithoutValue()
        Dim main = LoadMainScreen()
        Dim regulations As New CommonDataSet.RegulationDataTableDataTable
        Dim invalid = regulations.NewRegulationDataTableRow()
        invalid.規制エリアID = "EU" : invalid.規制新スキーム報告ID = "10001" : invalid.IEC報告ID = "EU-0001" : invalid.規制CAS番号 = "SG001"
        invalid.規制含有判定 = "Y" : invalid.規制含有率 = "100"
        invalid.規制用途コード = "RoHS-6(a)" : invalid.規制種別ID = "LR04" : invalid.用途コードID = "0202"   ' lead in steel, on cadmium
        regulations.Rows.Add(invalid)
        MainSheet().Cells(0, 21).Value = Declaration(WorkFolder("regulation-r2"), regulations)
        MainSheet().Cells(0, 23).Value = "2"
        Dim reg = OpenRegulation(main, 2)
        Dim rowOf = Function(report As String) Array.IndexOf(Column(reg, 3), report)
        TypeInCell(Spread(reg), rowOf("EU-0002"), 10, "40")
        PickInCombo(Spread(reg), rowOf("EU-0003"), 11, "mg")

        Using New Dialogs()
            Click(reg, "btn_ErrChk")
        End Using
        Dim window = CType(Member(reg, "aContentsError"), A_ContentsError)
        Dim errors = CType(Member(window, "errorDataTable"), CommonDataSet.ErrorDataTableDataTable).Select(Function(e) e.行番号 & ":" & e.エラー内容).ToList()
        window.Close()
        Assert.Contains($"{rowOf("EU-0001") + 1}:{Msg("AE00250")}", errors)
        Assert.Contains($"{rowOf("EU-0002") + 1}:単位を選択してください。", errors)
        Assert.Contains($"{rowOf("EU-0003") + 1}:値を入力してください。単位だけを選択することはできません。", errors)
        BackToMain(reg)
    End Sub

    ' R3: confirming saves the verdicts to the XML and locks the sheet; releasing unlocks it. With
    ' two areas regulating the same substances, each row's use code is judged in its own area.
    <Fact>
    Public Sub R3_ConfirmSavesAndLocksReleaseUnlocks()
        Dim reg = OpenRegulation(LoadMainScreen(), 2, 3)
        AllN(reg)
        For Each found In {"EU-0002|1000|0203", "CN-0002|100|0204"}     ' lead: RoHS 7(a), an EU use only; cadmium: RoHS 8(b)
            Dim report = found.Split("|"c)
            Dim row = Array.IndexOf(Column(reg, 3), report(0))
            Judge(reg, row, "Y")
            TypeInCell(Spread(reg), row, 9, report(1))
            PickUseCode(reg, report(0), report(2))
        Next

        Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
            Click(reg, "btn_Decision")
            Assert.Equal({Msg("AW10020"), Msg("AI00006")}, d.Messages)
        End Using
        Assert.NotEmpty(Ctl(Of TextBox)(reg, "txt_DecisionTime").Text)
        Assert.True(Grid(reg).Columns(8).Locked)
        Dim savedRows = Saved(reg)
        Assert.Equal(5, savedRows.AsEnumerable().Count(Function(r) r.規制含有判定 = "N"))
        Assert.Equal({"CN-0002:0204", "EU-0002:0203"}, savedRows.AsEnumerable().Where(Function(r) r.規制含有判定 = "Y").Select(Function(r) r.IEC報告ID & ":" & r.用途コードID).OrderBy(Function(r) r).ToArray())

        Using d As New Dialogs(DialogResult.OK)
            Click(reg, "btn_Decision")
            Assert.Equal({Msg("AW10056")}, d.Messages)
        End Using
        Assert.Empty(Ctl(Of TextBox)(reg, "txt_DecisionTime").Text)
        Assert.False(Grid(reg).Columns(8).Locked)
        BackToMain(reg)
        Assert.Equal("2", MainSheet().Cells(0, 24).Text)
    End Sub

    ' R4: a row from an older substance list is brought to the current masters by btn_Update;
    ' btn_AllClear drops the verdicts on the screen and in the XML.
    <Fact>
    Public Sub R4_UpdateReloadsTheMastersAndClearAllDropsTheVerdicts()
        Dim main = LoadMainScreen()
        Ctl(Of SheetView)(main, "BasicSpread_Sheet").Cells(0, 28).Value = "D15.00"
        Dim reg = OpenRegulation(main, 1)
        Assert.Equal(0, Grid(reg).RowCount)

        Using d As New Dialogs(DialogResult.OK)
            Click(reg, "btn_Update")
            Assert.Equal({Msg("AW00025")}, d.Messages)
        End Using
        Assert.Equal(8, Grid(reg).RowCount)

        AllN(reg)
        Using d As New Dialogs()
            Invoke(reg, "subBtnSaveReturnClick", Nothing, EventArgs.Empty)
            Assert.Empty(d.Messages)
        End Using
        Assert.Equal(8, Saved(reg).AsEnumerable().Count(Function(r) r.規制含有判定 = "N"))
        Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
            Click(reg, "btn_AllClear")
            Assert.Equal({Msg("AW10044"), Msg("AI00007")}, d.Messages)
        End Using
        Assert.All(Column(reg, 8), Sub(v) Assert.Empty(v))
        Assert.DoesNotContain(Saved(reg), Function(r) r.規制含有判定 = "N")
        BackToMain(reg)
    End Sub

    ' A declaration written through the program's writer: 10 g of solder holding 5 % lead, and the
    ' given regulation rows.
    Private Shared Function Declaration(folder As String, Optional regulations As CommonDataSet.RegulationDataTableDataTable = Nothing) As String
        Dim file = Path.Combine(folder, "P-001.xml")
        Dim product = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        product.製品名 = "Product A" : product.製品品番 = "P-001" : product.質量 = "10" : product.質量単位 = "g"
        product.取込XMLステータス = "2"
        Dim parts As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim part = parts.NewIngredientInfoDataTableRow()
        part.階層名称 = "Body" : part.階層員数 = "1" : part.部品名称 = "Case" : part.部品員数 = "1"
        part.材質分類ID = "M04" : part.材質分類記号 = "C06" : part.材質質量 = "10" : part.材質単位 = "g"
        part.CAS番号 = "7439-92-1" : part.含有率 = "5"
        part.NewClassNo = 1 : part.NewPartsNo = 1 : part.NewQualiNo = 1
        parts.Rows.Add(part)
        Dim base As New CommonXMLFileNORREZA.struBaseInfo
        base.subNew()
        base.言語フラグ = CommonUtils.P_strLanName
        Dim err As String = String.Empty
        Assert.True(CommonXMLFileNORREZA.funcblnWriteXml(file, base, New CommonXMLFileNORREZA.struClientInfo,
                                                         New CommonXMLFileNORREZA.struConfirmerInfo, New CommonXMLFileNORREZA.struPublisherInfo,
                                                         product, parts, regulations, err), err)
        Return file
    End Function

    ' R5: the conversion judges the lead row from the composition and writes its log beside the program.
    <Fact>
    Public Sub R5_ConversionJudgesFromTheCompositionAndWritesTheLog()
        Dim main = LoadMainScreen()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 6).Value = 10 : sheet.Cells(0, 7).Value = "g"
        sheet.Cells(0, 21).Value = Declaration(WorkFolder("regulation-r5")) : sheet.Cells(0, 23).Value = "2"
        Dim log = Path.Combine(Path.GetDirectoryName(GetType(A_Regulation).Assembly.Location), "Log", "ConvertFromComposition.txt")
        File.Delete(log)
        Dim reg = OpenRegulation(main, 1)

        Using d As New Dialogs(DialogResult.OK, DialogResult.Cancel)
            Click(reg, "btn_IngredienRegulationConversion")
            Assert.Equal({Msg("AW10046"), Msg("AI00012")}, d.Messages)
        End Using
        Dim lead = Array.IndexOf(Column(reg, 3), "IEC-0002")
        Assert.Equal({"Entry Y", "50000", "500", "mg"}, {8, 9, 10, 11}.Select(Function(c) Grid(reg).Cells(lead, c).Text).ToArray())
        Assert.Equal(8, Grid(reg).RowCount)
        Assert.Equal(7, Column(reg, 8).Count(Function(v) v = "N"))
        Assert.Contains("IEC-0002", File.ReadAllText(log))
        BackToMain(reg)
    End Sub

    ' R6: btn_Put copies the row of the clicked cell below it; btn_Del removes a copy but not the
    ' last row of an ID.
    <Fact>
    Public Sub R6_PutCopiesTheRowAndDelRemovesAllButTheLastOfAnId()
        Dim reg = OpenRegulation(LoadMainScreen(), 1)
        Dim sheet = Grid(reg)

        ClickCell(Spread(reg), 1, 3)
        Click(reg, "btn_Put")
        Assert.Equal({"IEC-0001", "IEC-0002", "IEC-0002", "IEC-0007"}, Column(reg, 3).Take(4).ToArray())
        Assert.NotEqual("", sheet.Cells(1, 17).Text)
        Assert.Equal(sheet.Cells(1, 17).Text, sheet.Cells(2, 17).Text)   ' the copy keeps the threshold the check reads
        Assert.Equal(9, Ctl(Of CommonDataSet)(reg, "DetailDataSet").RegulationDataTable.Count)

        ClickCell(Spread(reg), 2, 3)
        Using d As New Dialogs(DialogResult.OK)
            Click(reg, "btn_Del")
            Assert.Equal({Msg("AW10041")}, d.Messages)
        End Using
        Assert.Equal({"IEC-0001", "IEC-0002", "IEC-0007"}, Column(reg, 3).Take(3).ToArray())

        ClickCell(Spread(reg), 1, 3)
        Using d As New Dialogs()
            Click(reg, "btn_Del")
            Assert.Equal({Msg("AE00236")}, d.Messages)
        End Using
        Assert.Equal(8, sheet.RowCount)
        BackToMain(reg)
    End Sub

    ' R7: a double-click on column 12 lists the use codes of the row's area report; the one chosen
    ' comes back into the row.
    <Fact>
    Public Sub R7_UseCodeChosenForTheAreaReportComesBackIntoTheRow()
        Dim reg = OpenRegulation(LoadMainScreen(), 1)
        Dim lead = Array.IndexOf(Column(reg, 3), "IEC-0002")
        Dim listed As String() = Nothing

        Using d As New Dialogs(New Action(Of Form)(
            Sub(f)
                Dim codes = Ctl(Of DataGridView)(f, "dataGridView")
                listed = codes.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(4).Value) & "/" & CStr(r.Cells(5).Value)).ToArray()
                If codes.Rows.Count = 0 Then f.Close() : Return
                codes.ClearSelection()
                codes.Rows(0).Selected = True
                f.BeginInvoke(New Action(Sub()
                                             Click(f, "btn_Selection")
                                             If f.Visible Then f.Close()
                                         End Sub))
            End Sub))
            ClickCell(Spread(reg), lead, 12, clicks:=2)
            Assert.Empty(d.Messages)
        End Using
        Assert.Equal({"LR04/0202", "LR04/0203", "LR03/0101"}, listed)
        Assert.Equal("RoHS-6(a)", Grid(reg).Cells(lead, 12).Text)
        Dim row = Ctl(Of CommonDataSet)(reg, "DetailDataSet").RegulationDataTable(lead)
        Assert.Equal({"LR04", "0202"}, {row.規制種別ID, row.用途コードID})
        BackToMain(reg)
    End Sub

    ' R9: going back saves the XML and hands the state to the main row; the screen opened again,
    ' and opened from the ingredient screen, reads it back.
    <Fact>
    Public Sub R9_BackSavesTheXmlAndTheScreenReadsItAgain()
        Dim main = LoadMainScreen()
        Dim reg = OpenRegulation(main, 1)
        Judge(reg, 0, "N")
        Grid(reg).Cells(2, 15).Value = "checked"
        ' Saving the regulations closes every database connection it opens.
        Assert.Equal(0, ConnectionsLeftOpen(Sub() BackToMain(reg)))
        Assert.Equal({"2", "IEC 62474", reg.P_strXMLpath}, {24, 19, 21}.Select(Function(c) MainSheet().Cells(0, c).Text).ToArray())

        reg = OpenRegulation(main)
        Assert.Equal({"N", "checked"}, {Grid(reg).Cells(0, 8).Text, Grid(reg).Cells(2, 15).Text})

        Using New Dialogs(New Action(Of Form)(Sub(f) Click(f, "btn_OK")))
            Click(reg, "btn_CompositionInfo")
        End Using
        Dim ingredient = Application.OpenForms.OfType(Of A_IngredientInfo)().Single()
        Using New Dialogs(New Action(Of Form)(Sub(f) Click(f, "btn_OK")))
            Click(ingredient, "btn_RegulationInfo")
        End Using
        reg = Application.OpenForms.OfType(Of A_Regulation)().Single()
        Assert.Equal("N", Grid(reg).Cells(0, 8).Text)
        BackToMain(reg)
    End Sub

    ' B18 (regulation grid): Ctrl+F opens A_SpreadSearch, which moves to the cell holding the text.
    <Fact>
    Public Sub B18_CtrlFOnTheRegulationGridFindsTheText()
        Dim reg = OpenRegulation(LoadMainScreen(), 1)
        Dim found As String = Nothing

        Using New Dialogs(New Action(Of Form)(
            Sub(f)
                Ctl(Of TextBox)(f, "txt_SearchText").Text = "IEC-0004"
                Click(f, "btn_SearchNext")
                found = Grid(reg).ActiveRowIndex & "," & Grid(reg).ActiveColumnIndex
                Click(f, "btn_Cancel")
            End Sub))
            Invoke(Member(reg, "regulationFpSpread"), "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
        End Using
        Assert.Equal(Array.IndexOf(Column(reg, 3), "IEC-0004") & ",3", found)
        BackToMain(reg)
    End Sub
End Class
