Imports Common
Imports NORREZA
Imports FarPoint.Win.Spread

' The ingredient screen (A_IngredientInfo), opened from btn_IngredientInfo on a ticked row of the
' main screen and left through its navigation buttons only (closing it otherwise ends the process).
Public Class IngredientTests


    ' The parts the declaration file holds now, read with the program's own reader.
    Private Shared Function SavedParts(xml As String) As CommonDataSet.IngredientInfoDataTableDataTable
        Dim parts As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim err As String = String.Empty
        Assert.True(CommonXMLFileNORREZA.funcblnGetElementInfo(xml, parts, err), err)
        Return parts
    End Function

    ' Ticks the first row of the main screen (product P-001 of 2 g, area IEC 62474, the given
    ' declaration file) and clicks btn_IngredientInfo.
    Private Shared Function OpenIngredient(main As A_BasicInfo, xml As String) As A_IngredientInfo
        main.Show()
        Ctl(Of CheckBox)(main, "chk_P_Eria_1").Checked = True
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 0).Value = True
        sheet.Cells(0, 3).Value = "Product A"
        sheet.Cells(0, 4).Value = "P-001"
        sheet.Cells(0, 6).Value = "2"
        sheet.Cells(0, 7).Value = "g"
        sheet.Cells(0, 21).Value = xml
        sheet.Cells(0, 23).Value = "2"
        Click(main, "btn_IngredientInfo")
        Dim ing = CType(Member(main, "aIngredientInfo"), A_IngredientInfo)
        Assert.True(ing.Visible)
        Return ing
    End Function

    Private Shared Function Grid(ing As A_IngredientInfo) As SheetView
        Return Ctl(Of SheetView)(ing, "IngredientSpread_Sheet")
    End Function

    Private Shared Function Rows(ing As A_IngredientInfo) As CommonDataSet.IngredientInfoDataTableDataTable
        Return CType(Member(ing, "DetailDataSet"), CommonDataSet).IngredientInfoDataTable
    End Function

    ' A click on a button of the grid's header (row 2 holds the add and select buttons) after a
    ' click on the given cell.
    Private Shared Sub HeaderClick(ing As A_IngredientInfo, row As Integer, column As Integer, header As Integer, ParamArray answers() As Object)
        Dim spread = Ctl(Of FpSpread)(ing, "IngredientSpread")
        ClickCell(spread, row, column)
        Using New Dialogs(answers)
            ClickCell(spread, 2, header, header:=True)
        End Using
    End Sub

    ' A double-click on a cell; work answers the selection form it opens.
    Private Shared Sub DoubleClick(ing As A_IngredientInfo, row As Integer, column As Integer, work As Action(Of Form))
        Using New Dialogs(work)
            ClickCell(Ctl(Of FpSpread)(ing, "IngredientSpread"), row, column, clicks:=2)
        End Using
    End Sub

    ' Picks the list item with the given text in a selection form and clicks its Select button.
    Private Shared Function PickFromList(listName As String, text As String) As Action(Of Form)
        Return Sub(f)
                   Ctl(Of ListView)(f, listName).Items.Cast(Of ListViewItem)().First(Function(i) i.Text = text).Selected = True
                   Click(f, "btn_Selection")
               End Sub
    End Function

    ' Leaves through btn_BasicInfo; the notice (A_MessageInfo) is closed with its OK button.
    Private Shared Sub BackToMain(ing As A_IngredientInfo)
        Using New Dialogs(New Action(Of Form)(Sub(f) Click(f, "btn_OK")))
            Click(ing, "btn_BasicInfo")
        End Using
        Assert.True(ing.IsDisposed)
    End Sub

    Private Shared Function ErrorTexts() As List(Of String)
        ' The newest error list is this check's; lists left open before it are closed too.
        Dim lists = Application.OpenForms.OfType(Of A_ContentsError)().ToList()
        Dim texts = Ctl(Of DataGridView)(lists.Last(), "dataGridView").Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(5).Value)).ToList()
        lists.ForEach(Sub(f) Click(f, "btn_Closes"))
        Return texts
    End Function

    ' I1: the row's declaration is read into the grid; materials and regulation flags come from
    ' the masters.
    <Fact>
    Public Sub I1_OpenReadsTheRowsDeclarationIntoTheGrid()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i1"), "0.1", "7439-92-1"))

        Assert.False(main.Visible)
        Assert.Equal("P-001", Ctl(Of TextBox)(ing, "txt_ProductNo").Text)
        Assert.Equal("IEC 62474", Ctl(Of TextBox)(ing, "txt_ObjectEria").Text)
        Dim g = Grid(ing)
        Assert.Equal(1, g.RowCount)
        Assert.Equal({"Body", "Case", "構造用金属", "C01", "ステンレス鋼", "2", "g", "Lead", "7439-92-1", "0.1"},
                     {0, 2, 4, 5, 6, 7, 8, 11, 12, 13}.Select(Function(c) g.Cells(0, c).Text).ToArray())
        ' Lead is under ELV (LR03) and RoHS (LR04) in M_SUBSTANCE, not under POPs (LR05).
        Assert.Equal({"1", "1", ""}, {20, 22, 24}.Select(Function(c) g.Cells(0, c).Text).ToArray())
        BackToMain(ing)
    End Sub

    ' I2: the header buttons add a layer, a part, a material and a substance row beside the active
    ' row; btn_Delete removes the active row and btn_AllClear empties the grid and the file.
    <Fact>
    Public Sub I2_HeaderButtonsBuildTheCompositionDeleteAndClearAll()
        Dim main = LoadMainScreen()
        Dim xml = Declaration(WorkFolder("i2"), "0.1", "7439-92-1")
        Dim ing = OpenIngredient(main, xml)
        Dim g = Grid(ing)

        HeaderClick(ing, 0, 12, 12)     ' substance: same material
        HeaderClick(ing, 0, 5, 5)       ' material: same part, after the material's substances
        HeaderClick(ing, 0, 2, 2)       ' part: same layer, after the part's rows
        HeaderClick(ing, 0, 0, 0)       ' layer: a new one at the end
        Assert.Equal(5, g.RowCount)
        Assert.Equal({"Body|Case|C01", "Body|Case|C01", "Body|Case|", "Body||", "||"},
                     Enumerable.Range(0, 5).Select(Function(r) String.Join("|", {0, 2, 5}.Select(Function(c) g.Cells(r, c).Text))).ToArray())
        Assert.Equal("", g.Cells(1, 12).Text)

        ClickCell(Ctl(Of FpSpread)(ing, "IngredientSpread"), 3, 0)
        Using New Dialogs(DialogResult.OK)
            Click(ing, "btn_Delete")
        End Using
        Assert.Equal(4, g.RowCount)
        Assert.Equal("", g.Cells(3, 0).Text)

        Using d As New Dialogs(DialogResult.OK)
            Click(ing, "btn_AllClear")
            Assert.Contains(Msg("AI00007"), d.Messages)
        End Using
        Assert.Equal(4, g.RowCount)
        Assert.True(Enumerable.Range(0, 4).All(Function(r) g.Cells(r, 0).Text = "" AndAlso g.Cells(r, 12).Text = ""))
        Assert.Equal(0, SavedParts(xml).Rows.Count)
        BackToMain(ing)
    End Sub

    ' I3: the material select button (header of column 4) opens A_QualityMaterialSelect; the
    ' chosen use and class come back into the active row.
    <Fact>
    Public Sub I3_MaterialPickedInQualityMaterialSelect()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i3"), "0.1", "7439-92-1"))

        HeaderClick(ing, 0, 4, 4, New Action(Of Form)(
            Sub(f)
                Ctl(Of ListBox)(f, "list_QualityMaterialUse").SelectedItem = "筐体"
                Dim classes = Ctl(Of ListBox)(f, "list_QualityMaterial")
                classes.SelectedItem = classes.Items.Cast(Of String)().First(Function(i) i.EndsWith("ABS"))
                Click(f, "btn_Selection")
            End Sub))

        Assert.Equal({"筐体", "C03", "ABS"}, {4, 5, 6}.Select(Function(c) Grid(ing).Cells(0, c).Text).ToArray())
        Assert.Equal("M02", Rows(ing)(0).材質分類ID)
        BackToMain(ing)
    End Sub

    ' I4: the substance select button (header of column 11) opens A_SubstanceGSelect; the substance
    ' found there comes back through subSetSubstanceFromIMG with its regulations from M_SUBSTANCE.
    <Fact>
    Public Sub I4_SubstancePickedInSubstanceSelect()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i4"), "0.1", "7439-92-1"))

        HeaderClick(ing, 0, 12, 11, New Action(Of Form)(
            Sub(f)
                Ctl(Of TextBox)(f, "txt_SearchKey").Text = "PFOS"
                Click(f, "btn_Search")
                Dim list = Ctl(Of DataGridView)(f, "dgv_Substance")
                list.CurrentCell = list.Rows(0).Cells(0)
                Click(f, "btn_Selection")
            End Sub))

        Dim g = Grid(ing)
        Assert.Equal({"Perfluorooctane sulfonic acid (PFOS)", "1763-23-1"}, {11, 12}.Select(Function(c) g.Cells(0, c).Text).ToArray())
        ' PFOS is under POPs (LR05), not under ELV (LR03).
        Assert.Equal({"", "1"}, {20, 24}.Select(Function(c) g.Cells(0, c).Text).ToArray())
        BackToMain(ing)
    End Sub

    ' I5: a double-click on an exemption column opens the ELV, RoHS or use-code selection the
    ' substance's usage condition names; the choice comes back into the row and is saved.
    <Fact>
    Public Sub I5_ExemptionsAndUseCodesPickedByDoubleClick()
        Dim main = LoadMainScreen()
        Dim xml = Declaration(WorkFolder("i5"), "0.1", "7439-92-1", "1763-23-1")
        Dim ing = OpenIngredient(main, xml)

        DoubleClick(ing, 0, 21, PickFromList("ListView1", "1(a)"))           ' lead: ELV
        DoubleClick(ing, 0, 23, PickFromList("ListView1", "6(a)"))           ' lead: RoHS
        DoubleClick(ing, 1, 25, PickFromList("ListViewSubstance", "PFOS-1"))  ' PFOS: POPs use code

        Dim g = Grid(ing)
        Assert.Equal({"1(a)", "6(a)", "PFOS-1"}, {g.Cells(0, 21).Text, g.Cells(0, 23).Text, g.Cells(1, 25).Text})
        Assert.Equal({"0101", "0202", "0301"}, {Rows(ing)(0).EVL用途コード, Rows(ing)(0).RoHS用途コード, CStr(Rows(ing)(1)("LR05用途コード"))})
        BackToMain(ing)
        Dim saved = SavedParts(xml)
        Assert.Equal({"1(a)", "6(a)", "PFOS-1"}, {saved(0).ELV_Inapplicability, saved(0).RoHS_Inapplicability, saved(1).LR05_Inapplicability})
    End Sub

    ' I5 rule: "no exemption" and "below threshold" in the ELV and RoHS dialogs set use codes 0001
    ' and 0002, which are saved and shown again when the screen is opened anew.
    <Fact>
    Public Sub NoExemptionAndBelowThresholdSetTheirUseCodes()
        Dim main = LoadMainScreen()
        Dim xml = Declaration(WorkFolder("i5n"), "0.1", "7439-92-1")
        Dim ing = OpenIngredient(main, xml)
        Dim choose = Function(radio As String) New Action(Of Form)(Sub(f)
                                                                       Click(f, radio)
                                                                       Click(f, "btn_Selection")
                                                                   End Sub)
        DoubleClick(ing, 0, 21, choose("rad_SelectionCondition2"))
        DoubleClick(ing, 0, 23, choose("rad_SelectionCondition3"))
        Assert.Equal({"0001", "0002"}, {Rows(ing)(0).EVL用途コード, Rows(ing)(0).RoHS用途コード})
        BackToMain(ing)
        Dim saved = SavedParts(xml)
        Assert.Equal({"0001", "0002"}, {saved(0).EVL用途コード, saved(0).RoHS用途コード})

        ing = OpenIngredient(main, xml)
        Assert.Equal({"No exemption", "Below threshold"}, {Grid(ing).Cells(0, 21).Text, Grid(ing).Cells(0, 23).Text})
        DoubleClick(ing, 0, 21, choose("rad_SelectionCondition3"))
        DoubleClick(ing, 0, 23, choose("rad_SelectionCondition2"))
        Assert.Equal({"0002", "0001"}, {Rows(ing)(0).EVL用途コード, Rows(ing)(0).RoHS用途コード})
        BackToMain(ing)
    End Sub

    ' I6: btn_ErrChk lists what is missing in A_ContentsError; a complete composition of a material
    ' picked from the list passes.
    <Fact>
    Public Sub I6_ErrorCheckListsMissingExemptions()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i6"), "0.1", "7439-92-1"))

        Using d As New Dialogs()
            Click(ing, "btn_ErrChk")
            Assert.Empty(d.Messages)
        End Using
        Dim errors = ErrorTexts()
        Assert.Equal(2, errors.Count)   ' ELV and RoHS exemptions of lead
        Assert.All(errors, Sub(e) Assert.Contains("適用除外", e))

        DoubleClick(ing, 0, 21, PickFromList("ListView1", "1(a)"))
        DoubleClick(ing, 0, 23, PickFromList("ListView1", "6(a)"))
        HeaderClick(ing, 0, 4, 4, New Action(Of Form)(
            Sub(f)
                Ctl(Of ListBox)(f, "list_QualityMaterialUse").SelectedItem = "筐体"
                Dim classes = Ctl(Of ListBox)(f, "list_QualityMaterial")
                classes.SelectedItem = classes.Items.Cast(Of String)().First(Function(i) i.EndsWith("ポリカーボネート"))
                Click(f, "btn_Selection")
            End Sub))
        Using d As New Dialogs()
            Click(ing, "btn_ErrChk")
            Assert.Equal({Msg("AI00003")}, d.Messages)
        End Using
        BackToMain(ing)
    End Sub

    ' I7: btn_Decision asks to confirm a composition without errors and confirms it (decision time,
    ' state 1, saved) and, clicked again, releases it.
    <Fact>
    Public Sub I7_ConfirmAndRelease()
        Dim main = LoadMainScreen()
        Dim xml = Declaration(WorkFolder("i7"), "0.1", "7439-89-6")
        Dim ing = OpenIngredient(main, xml)
        Dim time = Ctl(Of TextBox)(ing, "txt_DecisionTime")
        Grid(ing).Cells(0, 15).Value = True     ' iron is under no regulation: reported by choice

        Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
            Click(ing, "btn_Decision")
            Assert.Equal({Msg("AW00010"), "確定します。よろしいですか？", Msg("AI00006")}, d.Messages)
        End Using
        Assert.NotEqual("", time.Text)
        Assert.Equal("1", ing.P_strInputState)
        Assert.False(Ctl(Of Button)(ing, "btn_AllClear").Enabled)

        Using d As New Dialogs(DialogResult.OK)
            Click(ing, "btn_Decision")
            Assert.Equal({Msg("AW10056")}, d.Messages)
        End Using
        Assert.Equal("", time.Text)
        Assert.Equal("2", ing.P_strInputState)
        Assert.True(Ctl(Of Button)(ing, "btn_AllClear").Enabled)
        BackToMain(ing)
        Assert.Equal("7439-89-6", SavedParts(xml)(0).CAS番号)
    End Sub

    ' I7 rule: errors found by the check stop the confirmation.
    <Fact>
    Public Sub ErrorsStopConfirmation()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i7e"), "0.1", "7439-92-1"))

        Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
            Click(ing, "btn_Decision")
            Assert.Equal({Msg("AW00010")}, d.Messages)
        End Using
        Assert.Equal(2, ErrorTexts().Count)
        Assert.Equal("", Ctl(Of TextBox)(ing, "txt_DecisionTime").Text)
        BackToMain(ing)
    End Sub

    ' I8: btn_UpdateSubstance moves to the newest substance master and refreshes the rows from it.
    <Fact>
    Public Sub I8_UpdateSubstanceInfoRefreshesRowsFromTheMaster()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("i8"), "0.1", "7439-92-1"))
        CommonUtils.P_strSubStanceCurVersion = "0.00.00"
        Rows(ing)(0).LR03 = String.Empty

        Using d As New Dialogs(DialogResult.OK)
            Click(ing, "btn_UpdateSubstance")
            Assert.Equal({Msg("AW00010"), Msg("AI00008")}, d.Messages)
        End Using
        Assert.Equal(CommonUtils.P_strSubStanceMaxVersion, CommonUtils.P_strSubStanceCurVersion)
        Assert.Equal("1", Grid(ing).Cells(0, 20).Text)
        BackToMain(ing)
    End Sub

    ' I10: leaving saves the grid into the row's declaration: back to the main screen (with the
    ' notice, here ticked not to show again) and, opened anew, on to the regulation screen.
    <Fact>
    Public Sub I10_LeavingSavesTheDeclarationBackOrOnToRegulations()
        CommonUtils.P_boolNoDispMsgFlg = False
        Try
            Dim main = LoadMainScreen()
            Dim xml = Declaration(WorkFolder("i10"), "0.1", "7439-89-6")
            Dim ing = OpenIngredient(main, xml)
            Dim notices As New List(Of String)
            Grid(ing).Cells(0, 13).Value = "0.5"
            Using New Dialogs(New Action(Of Form)(Sub(f)
                                                      notices.Add(f.GetType().Name)
                                                      Ctl(Of CheckBox)(f, "chk_NoDisp").Checked = True
                                                      Click(f, "btn_OK")
                                                  End Sub))
                Click(ing, "btn_BasicInfo")
            End Using
            Assert.Equal({"A_MessageInfo"}, notices)
            Assert.True(ing.IsDisposed)
            Assert.True(main.Visible)
            Assert.Equal("0.5", SavedParts(xml)(0).含有率)
            Assert.Equal("2", CStr(Ctl(Of SheetView)(main, "BasicSpread_Sheet").Cells(0, 23).Value))

            ing = OpenIngredient(main, xml)
            Assert.Equal("0.5", Grid(ing).Cells(0, 13).Text)
            Grid(ing).Cells(0, 13).Value = "0.7"
            Using d As New Dialogs()
                Click(ing, "btn_RegulationInfo")
                Assert.Empty(d.Messages)
            End Using
            Assert.True(ing.IsDisposed)
            Assert.Equal("0.7", SavedParts(xml)(0).含有率)
            Dim reg = Application.OpenForms.OfType(Of A_Regulation)().Single()
            Assert.Equal(xml, reg.P_strXMLpath)
            Using New Dialogs()
                Click(reg, "btn_BasicInfo")
            End Using
        Finally
            CommonUtils.P_boolNoDispMsgFlg = False
        End Try
    End Sub

    ' B18 (ingredient grid): Ctrl+F opens A_SpreadSearch, which finds a text in the grid.
    <Fact>
    Public Sub B18_CtrlFFindsInTheIngredientGrid()
        Dim main = LoadMainScreen()
        Dim ing = OpenIngredient(main, Declaration(WorkFolder("b18i"), "0.1", "7439-92-1"))
        ClickCell(Ctl(Of FpSpread)(ing, "IngredientSpread"), 0, 0)

        Using New Dialogs(New Action(Of Form)(Sub(f)
                                                  Ctl(Of TextBox)(f, "txt_SearchText").Text = "7439-92-1"
                                                  Click(f, "btn_SearchNext")
                                                  Click(f, "btn_Cancel")
                                              End Sub))
            Invoke(Member(ing, "IngredientSpread"), "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
        End Using
        Assert.Equal({0, 12}, {Grid(ing).ActiveRowIndex, Grid(ing).ActiveColumnIndex})
        BackToMain(ing)
    End Sub
End Class
