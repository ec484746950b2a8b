Imports ClosedXML.Excel
Imports Common
Imports NORREZA
Imports FarPoint.Win.Spread

Public Class ExcelTests

    ' Shows the main screen and fills its first grid row as a person types it, ticked: product
    ' P-001 of 2 g, area IEC 62474.
    Private Shared Function MainWithRow() As A_BasicInfo
        Dim main = LoadMainScreen()
        main.Show()
        Ctl(Of CheckBox)(main, "chk_P_Eria_1").Checked = True
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 0).Value = True
        sheet.Cells(0, 3).Value = "Product A"
        sheet.Cells(0, 4).Value = "P-001"
        sheet.Cells(0, 6).Value = "2"
        sheet.Cells(0, 7).Value = "g"
        Return main
    End Function

    ' Opens the ingredient screen on that row with the given weight in g and a declaration of 5 %
    ' lead in a fresh work folder.
    Private Shared Function OpenIngredient(weight As String, folder As String) As A_IngredientInfo
        Dim main = MainWithRow()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 6).Value = weight
        sheet.Cells(0, 21).Value = Declaration(WorkFolder(folder), "5", "7439-92-1")
        sheet.Cells(0, 23).Value = "2"
        Using New Dialogs()
            Click(main, "btn_IngredientInfo")
            Return CType(Member(main, "aIngredientInfo"), A_IngredientInfo)
        End Using
    End Function

    ' Works IMH01 (shown with ShowDialog or Show): clicks one of its buttons once the dialog answerer has
    ' moved on, so the dialogs the button opens are answered in turn.
    Private Shared Function Press(button As String) As Action(Of Form)
        Return Sub(f) f.BeginInvoke(New Action(Sub() Click(f, button)))
    End Function

    ' B11: the main screen's Excel output fills the basic-info template (publisher at A3, products
    ' from A12, versions from AB3); IMH01's Save writes it where the save dialog says.
    <Fact>
    Public Sub B11_BasicInfoOutputSavesWorkbook()
        Dim main = MainWithRow()
        Ctl(Of TextBox)(main, "txt_P_ReferenceNo").Text = "REF-1"
        Dim target = Path.Combine(WorkFolder("b11"), "basic.xlsx")
        Using d As New Dialogs(Press("btn_Save"), target)
            Click(main, "mem_BasicInfoOutput")
            Assert.Equal({Msg("AI00002")}, d.Messages)
        End Using
        Using book As New XLWorkbook(target)
            Dim ws = book.Worksheet(1)
            Assert.Equal("REF-1", ws.Cell("A3").GetString())
            Assert.Equal({"Product A", "P-001", "", "2", "g"}, {"A12", "B12", "C12", "D12", "E12"}.Select(Function(c) ws.Cell(c).GetString()).ToArray())
            Assert.Equal(CommonUtils.P_strConsolidatedVersion, ws.Cell("AB3").GetString())
        End Using
    End Sub

    ' I9: the ingredient screen's Excel output fills the ingredient template (header at A3, parts
    ' from A6 with the substance mass = material mass x rate / 100); IMH01's Open writes it to the
    ' temp folder, shows it and closes.
    <Fact>
    Public Sub I9_IngredientInfoOutputOpensWorkbook()
        Dim ingredient = OpenIngredient("2", "i9")
        Dim written As String
        Using d As New Dialogs()
            Click(ingredient, "mem_IngredientInfoOutput")
            Dim imh = DefaultForm(Of IMH01)()
            written = Path.Combine(Path.GetTempPath(), Ctl(Of Label)(imh, "lbl_fileName").Text)
            Click(imh, "btn_Open")
            Assert.False(imh.Visible)
            Assert.Empty(d.Messages)
        End Using
        Using New Dialogs(New Action(Of Form)(Sub(f) Click(f, "btn_OK")))
            Click(ingredient, "btn_BasicInfo")
        End Using
        Using book As New XLWorkbook(written)
            Dim ws = book.Worksheet(1)
            Assert.Equal({"P-001", "Product A", "IEC 62474", "2"}, {"A3", "B3", "D3", "F3"}.Select(Function(c) ws.Cell(c).GetString()).ToArray())
            Assert.Equal({"Body", "Case", "2", "g", "7439-92-1", "5", "0.1"}, {"A6", "C6", "H6", "I6", "M6", "N6", "O6"}.Select(Function(c) ws.Cell(c).GetString()).ToArray())
        End Using
        File.Delete(written)
    End Sub

    ' I9: a product weight of 0 leaves the header's rate to the product weight (H3) blank, and the
    ' output still reaches IMH01 without a system error.
    <Fact>
    Public Sub I9_ZeroProductWeightLeavesTheRateBlank()
        Dim ingredient = OpenIngredient("0", "i9-zero")
        Using d As New Dialogs()
            Click(ingredient, "mem_IngredientInfoOutput")
            Dim imh = DefaultForm(Of IMH01)()
            Assert.Empty(d.Messages)
            Assert.True(imh.Visible)
            Dim header = CType(Member(imh, "dsExcelOutput"), DataSet).Tables("IAB01Header").Rows(0)
            Assert.Equal({"0", ""}, {CStr(header(4)), CStr(header(6))})
            Click(imh, "btn_Cancel")
        End Using
        Using New Dialogs(New Action(Of Form)(Sub(f) Click(f, "btn_OK")))
            Click(ingredient, "btn_BasicInfo")
        End Using
    End Sub

    ' R8: the regulation screen's Excel output fills the regulation template (header at A3, the
    ' grid's regulations from A6); IMH01's Save writes it where the save dialog says and closes.
    <Fact>
    Public Sub R8_RegulationOutputSavesWorkbook()
        Dim main = MainWithRow()
        Dim regulation As A_Regulation
        Using New Dialogs()
            Click(main, "btn_RegulationInfo")
            regulation = CType(Member(main, "aRegulation"), A_Regulation)
        End Using
        Dim grid = Ctl(Of SheetView)(regulation, "regulationFpSpread_Sheet")
        Dim target = Path.Combine(WorkFolder("r8"), "regulation.xlsx")
        Using d As New Dialogs(target)
            Click(regulation, "txt_Excel")
            Dim imh = DefaultForm(Of IMH01)()
            Click(imh, "btn_Save")
            Assert.False(imh.Visible)
            Assert.Equal({Msg("AI00002")}, d.Messages)
        End Using
        Using New Dialogs()
            Click(regulation, "btn_BasicInfo")
        End Using
        Using book As New XLWorkbook(target)
            Dim ws = book.Worksheet(1)
            Assert.Equal({"P-001", "Product A", "IEC 62474"}, {"A3", "B3", "D3"}.Select(Function(c) ws.Cell(c).GetString()).ToArray())
            Assert.Equal(grid.RowCount, ws.Range("A6:A100").CellsUsed().Count())
            Assert.Equal({grid.Cells(0, 0).Text, grid.Cells(0, 1).Text}, {ws.Cell("A6").GetString(), ws.Cell("B6").GetString()})
        End Using
    End Sub
End Class
