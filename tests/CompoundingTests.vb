Imports Common
Imports NORREZA
Imports FarPoint.Win.Spread

Public Class CompoundingTests


    ' A declaration file written through the program's own writer: one product with one part of
    ' one material holding one substance, in the given import status ("1" = output).
    Private Shared Function Declaration(folder As String, productNo As String, Optional status As String = "1", Optional unit As String = "") As String
        Dim file = Path.Combine(folder, productNo & ".xml")
        Dim product = New CommonDataSet.ProductDataTableDataTable().NewProductDataTableRow()
        product.製品名 = "Prod " & productNo
        product.製品品番 = productNo
        product.質量 = "2"
        product.質量単位 = "g"
        product.取込XMLステータス = status
        product.報告単位 = unit
        Dim parts As New CommonDataSet.IngredientInfoDataTableDataTable
        Dim part = parts.NewIngredientInfoDataTableRow()
        part.階層名称 = "Body"
        part.階層員数 = "1"
        part.部品名称 = "Case"
        part.部品員数 = "1"
        part.材質名称 = "Steel"
        part.材質質量 = "2"
        part.材質単位 = "g"
        part.物質群 = "Lead"
        part.CAS番号 = "7439-92-1"
        part.含有率 = "0.1"
        part.NewClassNo = 1
        part.NewPartsNo = 1
        part.NewQualiNo = 1
        parts.Rows.Add(part)
        Dim err As String = String.Empty
        Assert.True(CommonXMLFileNORREZA.funcblnWriteXml(file, New CommonXMLFileNORREZA.struBaseInfo, New CommonXMLFileNORREZA.struClientInfo,
                                                         New CommonXMLFileNORREZA.struConfirmerInfo, New CommonXMLFileNORREZA.struPublisherInfo,
                                                         product, parts, Nothing, err), err)
        Return file
    End Function

    ' The merge screen opened from the main screen's menu, as a person does.
    Private Shared Function OpenMergeScreen(main As A_BasicInfo) As A_Compounding
        Click(main, "mem_Compounding")
        Dim comp = CType(Member(main, "aCompounding"), A_Compounding)
        Assert.True(comp.Visible)
        Return comp
    End Function

    Private Shared Sub Add(comp As A_Compounding, file As String)
        Using d As New Dialogs(file)
            Click(comp, "btn_Addition")
            Assert.Empty(d.Messages)
        End Using
    End Sub

    Private Shared Sub BackToMain(comp As A_Compounding)
        Using d As New Dialogs(DialogResult.OK)
            Click(comp, "btn_BasicInfo")
            Assert.Equal({Msg("AW10039")}, d.Messages)
        End Using
    End Sub

    ' The error list the merge screen opened last, as (row number, text) pairs; the window is closed.
    Private Shared Function ErrorList(comp As A_Compounding) As String()
        Dim window = CType(Member(comp, "aContentsError"), A_ContentsError)
        Assert.True(window.Visible)
        Dim errors = CType(Member(window, "errorDataTable"), CommonDataSet.ErrorDataTableDataTable)
        window.Close()
        Return errors.Select(Function(e) e.行番号 & ":" & e.エラー内容).ToArray()
    End Function

    Private Shared Function Table(comp As A_Compounding) As CommonDataSet.CompoundingDataTableDataTable
        Return Ctl(Of CommonDataSet)(comp, "DetailDataSet").CompoundingDataTable
    End Function

    ' C1: a declaration .xml and a .shai of three more are added; each becomes a row of the grid,
    ' the package's in name order.
    <Fact>
    Public Sub C1_AddXmlAndShaiFiles()
        Dim folder = WorkFolder("c1")
        Dim xml = Declaration(folder, "P-1")
        Dim inner = Directory.CreateDirectory(Path.Combine(folder, "shai")).FullName
        Declaration(inner, "P-2")
        Declaration(inner, "P-3")
        Declaration(inner, "P-4")
        Dim shai = Path.Combine(folder, "three.shai")
        CommonCompressFiles.subCompressed(inner, shai)

        Dim main = LoadMainScreen()
        Dim comp = OpenMergeScreen(main)
        Add(comp, xml)
        Add(comp, shai)

        Dim sheet = Ctl(Of SheetView)(comp, "CompoundSpread_Sheet")
        Assert.Equal(4, sheet.RowCount)
        Assert.Equal({"P-1.xml", "P-2.xml", "P-3.xml", "P-4.xml"}, Enumerable.Range(0, 4).Select(Function(r) CStr(sheet.Cells(r, 0).Value)).ToArray())
        Assert.Equal({"P-1", "P-2", "P-3", "P-4"}, Table(comp).Select(Function(r) r.製品品番_製品情報).ToArray())
        Assert.True(Table(comp).All(Function(r) File.Exists(Path.Combine(ComCConstNORREZA.P_strTempPath, "iecTemp", r.新ファイル名))))
        BackToMain(comp)
        Assert.True(main.Visible)
    End Sub

    ' C2: the active row is deleted with its working copy; then the last row too.
    <Fact>
    Public Sub C2_DeleteRows()
        Dim folder = WorkFolder("c2")
        Dim comp = OpenMergeScreen(LoadMainScreen())
        Add(comp, Declaration(folder, "P-1"))
        Add(comp, Declaration(folder, "P-2"))
        Dim sheet = Ctl(Of SheetView)(comp, "CompoundSpread_Sheet")
        Dim copyOfFirst = Path.Combine(ComCConstNORREZA.P_strTempPath, "iecTemp", Table(comp)(0).新ファイル名)

        ClickCell(Ctl(Of FpSpread)(comp, "CompoundSpread"), 0, 0)
        Using d As New Dialogs(DialogResult.OK)
            Click(comp, "btn_Delete")
            Assert.Equal({Msg("AW10031")}, d.Messages)
        End Using
        Assert.Equal(1, sheet.RowCount)
        Assert.Equal("P-2.xml", CStr(sheet.Cells(0, 0).Value))
        Assert.False(File.Exists(copyOfFirst))

        ClickCell(Ctl(Of FpSpread)(comp, "CompoundSpread"), 0, 0)
        Using d As New Dialogs(DialogResult.OK)
            Click(comp, "btn_Delete")
        End Using
        Assert.Equal(0, sheet.RowCount)
        Assert.Empty(Table(comp))
        BackToMain(comp)
    End Sub

    ' C3: two declarations merged with their usage and count: the merged file opens on the
    ' ingredient screen, each part under its product; back on the main screen the first row
    ' holds the merged file and its total weight.
    <Fact>
    Public Sub C3_RunMergeOpensIngredientScreen()
        Dim folder = WorkFolder("c3")
        Dim main = LoadMainScreen()
        Dim comp = OpenMergeScreen(main)
        Add(comp, Declaration(folder, "P-1"))
        Add(comp, Declaration(folder, "P-2"))
        Dim sheet = Ctl(Of SheetView)(comp, "CompoundSpread_Sheet")
        For r = 0 To 1
            sheet.Cells(r, 1).Value = (r + 2).ToString()   ' usage 2, 3
            sheet.Cells(r, 3).Value = "2"                  ' count 2
        Next

        Using d As New Dialogs(DialogResult.OK, DialogResult.OK, DialogResult.OK)
            Click(comp, "btn_CompoundingRun")
            Assert.Contains(Msg("AW10022"), d.Messages)
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Dim merged = Path.Combine(ComCConstNORREZA.P_strTempPath, "Article_Merge.xml")
        Assert.True(File.Exists(merged))
        Assert.False(Directory.Exists(Path.Combine(ComCConstNORREZA.P_strTempPath, "iecTemp")))

        Dim ingredient = Application.OpenForms.OfType(Of A_IngredientInfo)().Single()
        Assert.Equal(merged, ingredient.P_strTempPath)
        Dim parts = Ctl(Of CommonDataSet)(ingredient, "DetailDataSet").IngredientInfoDataTable
        Assert.Equal({"Prod P-1/Body", "Prod P-2/Body"}, parts.Select(Function(p) p.階層名称).Where(Function(n) n <> "").ToArray())
        Assert.Equal({"4", "6"}, parts.Where(Function(p) p.階層名称 <> "").Select(Function(p) p.階層員数).ToArray())

        Using d As New Dialogs()
            Click(ingredient, "btn_BasicInfo")
        End Using
        Assert.True(main.Visible)
        Assert.Empty(Application.OpenForms.OfType(Of A_IngredientInfo)())
        Dim basic = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        Assert.Equal(merged, CStr(basic.Cells(0, 21).Value))
        Assert.Equal(20.0, CDbl(basic.Cells(0, 6).Value))     ' 2 g x 2 x 2 + 2 g x 3 x 2
        Assert.Equal("g", CStr(basic.Cells(0, 7).Value))
    End Sub

    ' C4: the column-group boxes show and hide their columns; back leaves the main screen shown
    ' and the working copies removed.
    <Fact>
    Public Sub C4_ColumnGroupsAndBackToMain()
        Dim main = LoadMainScreen()
        Dim comp = OpenMergeScreen(main)
        Add(comp, Declaration(WorkFolder("c4"), "P-1"))
        Dim sheet = Ctl(Of SheetView)(comp, "CompoundSpread_Sheet")
        Dim shown = Function(first As Integer, last As Integer) Enumerable.Range(first, last - first + 1).Where(Function(c) c <> 7).All(Function(c) sheet.Columns(c).Visible)
        Dim hidden = Function(first As Integer, last As Integer) Enumerable.Range(first, last - first + 1).All(Function(c) Not sheet.Columns(c).Visible)
        Assert.True(shown(4, 8))
        Assert.True(hidden(9, 91))

        Ctl(Of CheckBox)(comp, "chk_AdminInformation").Checked = False
        Ctl(Of CheckBox)(comp, "chk_PublisherInformation").Checked = True
        Ctl(Of CheckBox)(comp, "chk_ApprovalInformation").Checked = True
        Ctl(Of CheckBox)(comp, "chk_ReplyInformation").Checked = True
        Ctl(Of CheckBox)(comp, "chk_ProductInformation").Checked = True
        Assert.True(hidden(4, 8))
        Assert.True(shown(9, 91))

        BackToMain(comp)
        Assert.True(main.Visible)
        Assert.True(comp.IsDisposed)
        Assert.False(Directory.Exists(Path.Combine(ComCConstNORREZA.P_strTempPath, "iecTemp")))
    End Sub

    ' C1 rules: temp-saved (status 2) and request (status 3) declarations are listed as errors
    ' and not added; an archive holding anything but .xml is refused whole.
    <Fact>
    Public Sub C1_RefusesUnfinishedDeclarationsAndForeignArchives()
        Dim folder = WorkFolder("c1-rules")
        Dim unfinished = Directory.CreateDirectory(Path.Combine(folder, "unfinished")).FullName
        Declaration(unfinished, "P-2", status:="2")
        Declaration(unfinished, "P-3", status:="3")
        CommonCompressFiles.subCompressed(unfinished, Path.Combine(folder, "unfinished.shai"))
        Dim foreign = Directory.CreateDirectory(Path.Combine(folder, "foreign")).FullName
        Declaration(foreign, "P-4")
        File.WriteAllText(Path.Combine(foreign, "note.txt"), "x")
        CommonCompressFiles.subCompressed(foreign, Path.Combine(folder, "foreign.shai"))

        Dim comp = OpenMergeScreen(LoadMainScreen())
        Using d As New Dialogs(Path.Combine(folder, "unfinished.shai"))
            Click(comp, "btn_Addition")
        End Using
        Assert.Equal({Msg("AE10018"), Msg("AE10019")}.OrderBy(Function(e) e), ErrorList(comp).Select(Function(e) e.Substring(2)).OrderBy(Function(e) e))
        Using d As New Dialogs(Path.Combine(folder, "foreign.shai"))
            Click(comp, "btn_Addition")
            Assert.Equal({Msg("AE00044")}, d.Messages)
        End Using
        Assert.Empty(Table(comp))
        BackToMain(comp)
    End Sub

    ' C3 rules: the merge needs a count on every row and a usage except on rows reported per
    ' unit; missing ones are listed and nothing is merged.
    <Fact>
    Public Sub C3_MergeNeedsUsageAndCountExceptUsageOnUnitRows()
        Dim folder = WorkFolder("c3-rules")
        Dim comp = OpenMergeScreen(LoadMainScreen())
        Dim merged = Path.Combine(ComCConstNORREZA.P_strTempPath, "Article_Merge.xml")
        File.Delete(merged)
        Add(comp, Declaration(folder, "P-1"))
        Add(comp, Declaration(folder, "P-2", unit:="個"))
        Dim sheet = Ctl(Of SheetView)(comp, "CompoundSpread_Sheet")
        sheet.Cells(1, 3).Value = "1"

        Using d As New Dialogs()
            Click(comp, "btn_CompoundingRun")
            Assert.DoesNotContain(Msg("AW10022"), d.Messages)
        End Using
        Assert.Equal({"1:" & Msg("AE10017"), "1:" & Msg("AE10014")}, ErrorList(comp))
        Assert.False(File.Exists(merged))
        BackToMain(comp)
    End Sub
End Class
