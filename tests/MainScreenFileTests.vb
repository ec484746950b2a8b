Imports System.IO.Compression
Imports System.Text
Imports Common
Imports FarPoint.Win.Spread
Imports NORREZA

''' <summary>The main screen's file jobs: open, add, convert, reuse, save, output, error check.</summary>
Public Class MainScreenFileTests

    ' The main screen as subLoading leaves it: loaded and shown.
    Private Shared Function ShownMainScreen() As A_BasicInfo
        Dim main = LoadMainScreen()
        main.Show()
        Return main
    End Function

    Private Shared Function Sheet(main As A_BasicInfo) As SheetView
        Return Ctl(Of SheetView)(main, "BasicSpread_Sheet")
    End Function


    Private Shared Function ProductNos(main As A_BasicInfo) As String()
        Dim s = Sheet(main)
        Return Enumerable.Range(0, s.RowCount).Select(Function(r) CStr(s.Cells(r, 4).Value)).ToArray()
    End Function

    ' Types the given boxes of a form.
    Private Shared Sub Type(form As Object, ParamArray boxesAndTexts() As String)
        For i = 0 To boxesAndTexts.Length - 1 Step 2
            Ctl(Of TextBox)(form, boxesAndTexts(i)).Text = boxesAndTexts(i + 1)
        Next
    End Sub

    ' A main screen with a reference number, publisher info typed in A_PublishAuthorizerInfo and
    ' handed back as its OK button does, and a ticked product row for each product number.
    Private Shared Function MainWithRow(ParamArray productNos() As String) As A_BasicInfo
        Dim main = ShownMainScreen()
        Type(main, "txt_P_ReferenceNo", "REF-" & productNos(0))
        Dim publish = Member(main, "aPublishAuthorizerInfo")
        Type(publish, "txt_P_CompanyName_E", "Maker Ltd", "txt_PublisherName_E", "Pat Publisher", "txt_AuthorizerName_E", "Al Authorizer",
             "txt_P_DepartmentName_E", "Sales", "txt_P_Post_E", "Clerk", "txt_P_Mail", "p@maker.example", "txt_P_TelNo", "03-1234",
             "txt_A_DepartmentName_E", "Quality", "txt_A_Post_E", "Chief", "txt_A_Mail", "a@maker.example", "txt_A_TelNo", "03-5678")
        main.subSetHeadTitleInfo("Maker Ltd", "", "Pat Publisher", "", "Al Authorizer", "")
        Dim s = Sheet(main)
        For r = 0 To productNos.Length - 1
            s.Cells(r, 0).Value = True
            s.Cells(r, 3).Value = "Widget " & productNos(r)
            s.Cells(r, 4).Value = productNos(r)
            s.Cells(r, 5).Value = "Widget Works"
            s.Cells(r, 6).Value = 12.5
        Next
        Return main
    End Function

    ' B7 on typed rows: the .shai a later job opens.
    Private Shared Function SavedShai(shai As String, ParamArray productNos() As String) As A_BasicInfo
        Dim main = MainWithRow(productNos)
        Using d As New Dialogs(DialogResult.OK, shai, DialogResult.OK)
            Click(main, "btn_save")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Return main
    End Function

    Private Shared Function XmlsIn(shai As String) As String()
        Using zip = ZipFile.OpenRead(shai)
            Return zip.Entries.Select(Function(e)
                                          Using r As New StreamReader(e.Open())
                                              Return r.ReadToEnd()
                                          End Using
                                      End Function).ToArray()
        End Using
    End Function

    ' A JGPSSI line of width tab-separated fields, given as index, value pairs.
    Private Shared Function JgpLine(width As Integer, ParamArray pairs() As Object) As String
        Dim fields = Enumerable.Repeat("", width).ToArray()
        For i = 0 To pairs.Length - 1 Step 2
            fields(CInt(pairs(i))) = CStr(pairs(i + 1))
        Next
        Return String.Join(vbTab, fields)
    End Function

    ' The rest of what an authorized output needs: dates, the row's units and issue date, and
    ' its composition confirmed (column 23, as the ingredient screen's confirm leaves it).
    Private Shared Sub FillForOutput(main As A_BasicInfo)
        Type(main, "txt_P_CreationDate", "2020-01-10", "txt_ApprovalDate", "2020-01-11")
        Dim s = Sheet(main)
        s.Cells(0, 7).Value = "g"
        s.Cells(0, 9).Value = "g"
        s.Cells(0, 12).Value = New Date(2020, 1, 10)
        s.Cells(0, 23).Value = "1"
    End Sub

    ' B7: the ticked row is saved as one declaration XML inside a .shai.
    <Fact>
    Public Sub B7_SaveWritesTickedRowsIntoAShai()
        Dim shai = Path.Combine(WorkFolder("b7"), "saved.shai")
        Dim main = SavedShai(shai, "P-700")

        Dim xml = Assert.Single(XmlsIn(shai))
        Assert.Contains("identifier=""P-700""", xml)
        Assert.Contains("<SupplyCompany name=""Maker Ltd""", xml)
        Assert.Equal("2", CStr(Sheet(main).Cells(0, 22).Value))
    End Sub

    ' B2: a .shai saved from three rows, opened on a new main screen, fills the list in the order
    ' the rows were saved, and the header.
    <Fact>
    Public Sub B2_OpenShaiFillsTheList()
        Dim shai = Path.Combine(WorkFolder("b2"), "saved.shai")
        SavedShai(shai, "P-200", "P-201", "P-202")

        Dim main = ShownMainScreen()
        Using d As New Dialogs(DialogResult.Yes, shai, DialogResult.OK)
            Click(main, "mem_OpenNewScheme")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Dim s = Sheet(main)
        Assert.Equal({"P-200", "P-201", "P-202"}, ProductNos(main).Take(3))
        Assert.Equal("Widget P-200", CStr(s.Cells(0, 3).Value))
        Assert.Equal(12.5, CDbl(s.Cells(0, 6).Value))
        Assert.Equal("REF-P-200", Ctl(Of TextBox)(main, "txt_P_ReferenceNo").Text)
        Assert.Equal("Maker Ltd", Ctl(Of TextBox)(main, "txt_P_CompanyName_E").Text)
        Assert.True(File.Exists(CStr(s.Cells(0, 21).Value)))
    End Sub

    ' B3: a declaration .xml, then a .shai of three, are added after the rows already in the list,
    ' the package's rows in the order they were saved.
    <Fact>
    Public Sub B3_AddXmlAndShaiAppendAfterTheFilledRows()
        Dim folder = WorkFolder("b3")
        Dim shai = Path.Combine(folder, "saved.shai")
        Dim saver = SavedShai(shai, "P-301", "P-302", "P-303")
        Dim xml = Path.Combine(folder, "P-301.xml")
        File.Copy(CStr(Sheet(saver).Cells(0, 21).Value), xml)

        Dim main = MainWithRow("P-300")
        Using d As New Dialogs(xml, DialogResult.OK)
            Click(main, "mem_AddNewScheme")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Assert.Equal({"P-300", "P-301"}, ProductNos(main).Take(2))
        Assert.Equal("Widget P-301", CStr(Sheet(main).Cells(1, 3).Value))
        Assert.True(File.Exists(CStr(Sheet(main).Cells(1, 21).Value)))

        Using d As New Dialogs(shai, DialogResult.OK)
            Click(main, "mem_AddNewScheme")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Assert.Equal({"P-300", "P-301", "P-301", "P-302", "P-303"}, ProductNos(main).Take(5))
    End Sub

    ' B4: an AIS file is converted into a declaration row with its publisher info.
    <Fact>
    Public Sub B4_ConvertAisFile()
        Dim ais = Path.Combine(WorkFolder("b4"), "ais.xml")
        File.WriteAllText(ais,
            "<AIS><LANG>ja</LANG>" &
            "<KJA017><KJE136><n/><v>Ver.4.1</v></KJE136></KJA017>" &
            "<KJE098><n/><v>AIS-1</v></KJE098>" &
            "<KJA018><KJE012><n/><v>Ais Maker</v></KJE012></KJA018>" &
            "<KJA026><KJE101><n/><v>Ais Maker</v></KJE101><KJE172><n/><v>Ais Part</v></KJE172>" &
            "<KJE018><n/><v>A-400</v></KJE018><KJE177><n/><v>PC</v></KJE177><KJE023><n/><v>3.5</v></KJE023></KJA026>" &
            "</AIS>")

        Dim main = ShownMainScreen()
        Using d As New Dialogs(DialogResult.OK, ais, DialogResult.OK)
            Click(main, "mem_AddAISScheme")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Dim s = Sheet(main)
        Assert.Equal({"A-400"}, ProductNos(main))
        Assert.Equal("Ais Part", CStr(s.Cells(0, 3).Value))
        Assert.Equal(3.5, CDbl(s.Cells(0, 6).Value))
        Assert.Equal("Ais Maker", Ctl(Of TextBox)(main, "txt_P_CompanyName_E").Text)
        Assert.True(File.Exists(CStr(s.Cells(0, 21).Value)))
    End Sub

    ' B5: a JGPSSI file (tab-separated) is converted into one row per product, with client info.
    <Fact>
    Public Sub B5_ConvertJgpssiFile()
        Dim jgp = Path.Combine(WorkFolder("b5"), "in.jgp4")
        File.WriteAllLines(jgp, {
            JgpLine(9, 0, "100", 1, "1", 2, "4.00", 3, "JGP-1", 4, "2020/01/15", 8, "2020/01/10"),
            JgpLine(24, 0, "110", 9, "Jgp Maker", 19, "Client Co"),
            JgpLine(10, 0, "120"),
            JgpLine(30, 0, "200", 1, "C-J-501", 6, "Jgp Maker", 7, "J-501", 11, "piece", 12, "2", 29, "Part J-501"),
            JgpLine(30, 0, "200", 1, "C-J-502", 6, "Jgp Maker", 7, "J-502", 11, "piece", 12, "2", 29, "Part J-502")},
            New UTF8Encoding(False))

        Dim main = ShownMainScreen()
        Using d As New Dialogs(DialogResult.OK, jgp, DialogResult.OK, DialogResult.OK)
            ' The conversion closes every database connection it opens.
            Assert.Equal(0, ConnectionsLeftOpen(Sub() Click(main, "mem_AddJGPSSIScheme")))
            Assert.Contains(Msg("AI00011"), d.Messages)
        End Using
        Assert.Equal({"J-501", "J-502"}, ProductNos(main))
        Assert.Equal("Part J-501", CStr(Sheet(main).Cells(0, 3).Value))
        Assert.Equal("C-J-502", CStr(Sheet(main).Cells(1, 2).Value))
        Assert.Equal("Client Co", Ctl(Of TextBox)(main, "txt_C_CompanyName_E").Text)
        Assert.True(Ctl(Of CheckBox)(main, "chk_C_Eria_1").Checked)
    End Sub

    ' B6: an existing .shai replaces the product of the ticked row; its client columns stay.
    <Fact>
    Public Sub B6_ReuseShaiForTheTickedRow()
        Dim shai = Path.Combine(WorkFolder("b6"), "saved.shai")
        SavedShai(shai, "P-601")

        Dim main = MainWithRow("P-600")
        Dim s = Sheet(main)
        s.Cells(0, 0).Value = False
        s.Cells(1, 0).Value = True
        s.Cells(1, 2).Value = "CL-9"
        Using d As New Dialogs(DialogResult.OK, shai, DialogResult.OK)
            Click(main, "btn_CreatedDataQuota")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Assert.Equal({"P-600", "P-601"}, ProductNos(main).Take(2))
        Assert.Equal("Widget P-601", CStr(s.Cells(1, 3).Value))
        Assert.Equal("CL-9", CStr(s.Cells(1, 2).Value))
        Assert.True(File.Exists(CStr(s.Cells(1, 21).Value)))
    End Sub

    ' B8: with client info ticked and filled, the request .shai is written.
    <Fact>
    Public Sub B8_OutputRequestShai()
        Dim shai = Path.Combine(WorkFolder("b8"), "request.shai")
        Dim main = MainWithRow("P-800")
        Ctl(Of CheckBox)(main, "chk_ClientInfoInputted").Checked = True
        Type(main, "txt_C_ReferenceNo", "REQ-1", "txt_RequestDate", "2020-01-05")
        Dim client = Member(main, "aClientInfo")
        Type(client, "txt_C_CompanyName_E", "Client Co", "txt_ClientName_E", "Cl Ient", "txt_C_DepartmentName_E", "Buying",
             "txt_C_Post_E", "Buyer", "txt_C_Mail", "c@client.example", "txt_C_TelNo", "06-1234")
        main.subSetClientInfo("Client Co", "", "Cl Ient", "")

        Using d As New Dialogs(DialogResult.Yes, shai, DialogResult.OK)
            Click(main, "btn_saveClient")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Dim xml = Assert.Single(XmlsIn(shai))
        Assert.Contains("identifier=""P-800""", xml)
        Assert.Contains("<RequestCompany name=""Client Co""", xml)
    End Sub

    ' B9: a row without errors goes through A_RecognitionChk, whose Output writes the .shai.
    <Fact>
    Public Sub B9_OutputAuthorizedShaiThroughRecognitionCheck()
        Dim shai = Path.Combine(WorkFolder("b9"), "admit.shai")
        Dim main = MainWithRow("P-900")
        FillForOutput(main)

        Dim shownAuthorizer As String = Nothing
        Dim output = New Action(Of Form)(
            Sub(f)
                shownAuthorizer = Ctl(Of Label)(f, "lbl_Authorizer_Name_E").Text
                f.BeginInvoke(New Action(Sub() Click(f, "btn_Output")))
            End Sub)
        Using d As New Dialogs(DialogResult.OK, output, shai, DialogResult.OK)
            Click(main, "btn_saveAdmit")
            Assert.Contains(Msg("AI00002"), d.Messages)
        End Using
        Assert.Equal("Al Authorizer", shownAuthorizer)
        Dim xml = Assert.Single(XmlsIn(shai))
        Assert.Contains("identifier=""P-900""", xml)
        Assert.Contains("<Authorizer name=""Al Authorizer""", xml)
        Assert.Equal("5", CStr(Sheet(main).Cells(0, 22).Value))
    End Sub

    ' B9 rule: cancelling the save dialog of A_RecognitionChk ends the check without output.
    <Fact>
    Public Sub B9_CancelledSaveInRecognitionCheckWritesNothing()
        Dim main = MainWithRow("P-901")
        FillForOutput(main)
        Dim closed As Boolean
        Dim output = New Action(Of Form)(
            Sub(f)
                AddHandler f.FormClosed, Sub() closed = True
                f.BeginInvoke(New Action(Sub() Click(f, "btn_Output")))
            End Sub)
        Using d As New Dialogs(DialogResult.OK, output, Nothing)
            Click(main, "btn_saveAdmit")
            Assert.DoesNotContain(Msg("AI00002"), d.Messages)
        End Using
        Assert.True(closed)
        Assert.Null(Sheet(main).Cells(0, 22).Value)
    End Sub

    ' B10: the error check lists the missing header entry and the row's missing cells in
    ' A_ContentsError (row number, item, message).
    <Fact>
    Public Sub B10_ErrorCheckListsErrorsInContentsError()
        Dim main = MainWithRow("P-1000")
        Ctl(Of TextBox)(main, "txt_P_ReferenceNo").Text = ""
        Click(main, "btn_ErrChk")

        Dim errors = CType(Member(main, "aContentsError"), A_ContentsError)
        Assert.True(errors.Visible)
        Dim listed = Ctl(Of DataGridView)(errors, "dataGridView").Rows.Cast(Of DataGridViewRow)().
            Select(Function(r) $"{r.Cells(3).Value}|{r.Cells(4).Value}|{r.Cells(5).Value}").ToList()
        Dim header = Sheet(main).ColumnHeader
        Assert.Contains($"-|{Ctl(Of Label)(main, "lbl_P_ReferenceNo").Text}|{Msg("AE00001")}", listed)
        Assert.Contains($"1|{header.Cells(1, 12).Text}|{Msg("AE00027")}", listed)
    End Sub
End Class
