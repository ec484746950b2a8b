Imports Common
Imports FarPoint.Win.Spread
Imports NORREZA

''' <summary>The start (S1) and the main-screen jobs B12 to B20, run from the controls that start them.</summary>
Public Class MainScreenTests

    ' S1: the built program loads its settings, takes the date from the PC clock (local_check),
    ' shows the expiry message and ends once it is answered.
    <Fact>
    Public Sub S1_StartShowsTheExpiryMessageAndEnds()
        Dim folder = Path.GetDirectoryName(GetType(A_BasicInfo).Assembly.Location)
        Dim log = Path.Combine(folder, "Log", "NORREZA.log")
        Dim logStart = If(File.Exists(log), New FileInfo(log).Length, 0L)
        Dim before = ExpiryBoxes()
        Dim start As New ProcessStartInfo("mono", "NORREZA.exe") With {.WorkingDirectory = folder, .UseShellExecute = False}
        start.EnvironmentVariables("DISPLAY") = If(Environment.GetEnvironmentVariable("DISPLAY"), ":99")
        Using program = Process.Start(start)
            Try
                Dim box As String = Nothing
                Dim until = Now.AddSeconds(60)
                Do While box Is Nothing AndAlso Now < until AndAlso Not program.HasExited
                    Threading.Thread.Sleep(500)
                    box = ExpiryBoxes().Except(before).FirstOrDefault()
                Loop
                Assert.NotNull(box)
                Xdotool("key --window " & box & " Return")
                Assert.True(program.WaitForExit(30000))
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
        Using reader As New StreamReader(New FileStream(log, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            reader.BaseStream.Seek(logStart, SeekOrigin.Begin)
            Assert.Contains("subLoading() start", reader.ReadToEnd())
        End Using
    End Sub

    ' B12: the add-row dialog adds the rows asked for, and refuses to grow the list past 100 rows.
    <Fact>
    Public Sub B12_AddRowsUpToTheHundredRowCap()
        Dim main = LoadMainScreen()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        main.Show()
        Dim addRows = Function(count As String) Later(Sub(f)
                                                          Ctl(Of TextBox)(f, "txt_AddRowCount").Text = count
                                                          Click(f, "btn_OK")
                                                          If f.Visible Then Click(f, "btn_Cancel")
                                                      End Sub)
        Using d As New Dialogs(addRows("3"), addRows("93"))
            Click(main, "btn_AddRow")
            Assert.Equal(8, sheet.RowCount)
            Click(main, "btn_AddRow")
            Assert.Equal({Msg("AE10020")}, d.Messages)
        End Using
        Assert.Equal(8, sheet.RowCount)
    End Sub

    ' B13: the ticked rows are removed with their data files; the others stay in order.
    <Fact>
    Public Sub B13_DeleteTickedRowsAndTheirFiles()
        Dim main = LoadMainScreen()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        Dim rowFile = Path.Combine(WorkFolder("b13"), "row1.xml")
        File.WriteAllText(rowFile, "<x/>")
        main.Show()
        For r = 0 To 2
            sheet.Cells(r, 4).Value = "P-" & (r + 1)
        Next
        sheet.Cells(0, 0).Value = True
        sheet.Cells(0, 21).Value = rowFile
        sheet.Cells(2, 0).Value = True

        Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
            Click(main, "btn_Delete")
            Assert.Equal({Msg("AW10018"), Msg("AI00002")}, d.Messages)
        End Using
        Assert.Equal(3, sheet.RowCount)
        Assert.Equal("P-2", CStr(sheet.Cells(0, 4).Value))
        Assert.False(File.Exists(rowFile))
    End Sub

    ' B14: the publisher and authorizer screen saves and loads its two templates, and OK hands
    ' the names back to the main screen.
    <Fact>
    Public Sub B14_PublisherAndAuthorizerTemplatesAndOK()
        Dim main = LoadMainScreen()
        Dim publish = CType(Member(main, "aPublishAuthorizerInfo"), Form)
        Dim templates = {"A_P_DevelopsForm.ini", "A_A_DevelopsForm.ini"}.Select(Function(n) Path.Combine(CommonUtils.P_strDataPath, n)).ToArray()
        Dim fields = {"txt_P_CompanyName_E", "txt_PublisherName_E", "txt_AuthorizerName_E", "txt_A_Mail"}
        Try
            Click(main, "mem_PublishAuthorizerInfo")
            Assert.True(publish.Visible)
            Assert.False(main.Enabled)
            SetTexts(publish, fields, {"Acme", "Pat", "Ann", "ann@acme.example"})
            Ctl(Of ComboBox)(publish, "pul_P_Country").SelectedValue = "JP"
            Ctl(Of ComboBox)(publish, "pul_A_Country").SelectedValue = "DE"
            Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
                Click(publish, "btn_P_RegistersForm")
                Click(publish, "btn_A_RegistersForm")
            End Using
            Assert.True(templates.All(Function(t) File.Exists(t)))

            SetTexts(publish, fields, {"", "", "", ""})
            Ctl(Of ComboBox)(publish, "pul_A_Country").SelectedValue = "JP"
            Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
                Click(publish, "btn_P_DevelopsForm")
                Click(publish, "btn_A_DevelopsForm")
                Assert.Equal({Msg("AW00011"), Msg("AW00012")}, d.Messages)
            End Using
            Assert.Equal({"Acme", "Pat", "Ann", "ann@acme.example"}, fields.Select(Function(n) Ctl(Of Control)(publish, n).Text).ToArray())
            Assert.Equal("DE", Ctl(Of ComboBox)(publish, "pul_A_Country").SelectedValue)

            Click(publish, "btn_OK")
            Assert.False(publish.Visible)
            Assert.True(main.Enabled)
            Assert.Equal({"Acme", "Pat", "Ann"}, {"txt_P_CompanyName_E", "txt_PublisherName_E", "txt_AuthorizerName_E"}.Select(Function(n) Ctl(Of Control)(main, n).Text).ToArray())
            Assert.Equal("DE", CStr(Member(main, "strACountry")))
        Finally
            For Each t In templates
                File.Delete(t)
            Next
        End Try
    End Sub

    ' B15: ticking "client info" opens the client screen; its template is saved and loaded, and
    ' OK hands the names and country back to the main screen.
    <Fact>
    Public Sub B15_ClientInfoTemplateAndOK()
        Dim main = LoadMainScreen()
        Dim client = CType(Member(main, "aClientInfo"), Form)
        Dim template = Path.Combine(CommonUtils.P_strDataPath, ComCConstNORREZA.C_C_DEVELOPSFORM)
        Dim fields = {"txt_C_CompanyName_E", "txt_ClientName_E"}
        Try
            Assert.False(Ctl(Of ToolStripMenuItem)(main, "mem_ClientInfo").Enabled)
            Click(main, "chk_ClientInfoInputted")
            Assert.True(Ctl(Of Button)(main, "btn_saveClient").Enabled)
            Click(main, "mem_ClientInfo")
            Assert.True(client.Visible)

            SetTexts(client, fields, {"Buyer Co", "Bob"})
            Ctl(Of ComboBox)(client, "pul_C_Country").SelectedValue = "CN"
            Using d As New Dialogs(DialogResult.OK, DialogResult.OK)
                Click(client, "btn_C_RegistersForm")
                SetTexts(client, fields, {"", ""})
                Click(client, "btn_C_DevelopsForm")
                Assert.Equal({Msg("AW10034"), Msg("AW00013")}, d.Messages)
            End Using

            Click(client, "btn_OK")
            Assert.False(client.Visible)
            Assert.True(main.Enabled)
            Assert.Equal({"Buyer Co", "Bob"}, fields.Select(Function(n) Ctl(Of Control)(main, n).Text).ToArray())
            Assert.Equal("CN", CStr(Member(main, "strCCountry")))
        Finally
            File.Delete(template)
        End Try
    End Sub

    ' B16: the display language switches the main screen, its areas, its sub-screens and the
    ' shown reporting unit (the value stays "piece"), and is kept in Article.INI; Japanese is
    ' restored at the end.
    <Fact>
    Public Sub B16_DisplayLanguageEnglishChineseJapanese()
        Dim main = LoadMainScreen()
        main.Show()
        Dim publish = CType(Member(main, "aPublishAuthorizerInfo"), Form)
        Dim ini = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Article.INI")
        Dim saved = File.ReadAllBytes(ini)
        Dim unit = Ctl(Of SheetView)(main, "BasicSpread_Sheet").Cells(0, 9)
        Dim shown = Function() {Ctl(Of Button)(main, "btn_AddRow").Text, Ctl(Of CheckBox)(main, "chk_P_Eria_2").Text,
                                Ctl(Of CheckBox)(main, "chk_P_Eria_3").Text, Ctl(Of Control)(publish, "lbl_P_CompanyName").Text, unit.Value & "/" & unit.Text}
        Try
            ' The first reporting unit is picked in the combo a click on the cell opens.
            PickInCombo(Ctl(Of FpSpread)(main, "BasicSpread"), 0, 9, "個")
            Assert.Equal("piece/個", shown()(4))

            Click(main, "mem_DispEng")
            Assert.Equal({"Add rows", "EU", "China", "Company name", "piece/piece"}, shown())
            Assert.Contains("Language:English", main.Text)
            Dim lang As String = Nothing
            CommonUtils.P_FuncIniGetIniValue("LangInfo", "LangChice", ini, lang)
            Assert.Equal("English", lang)

            Click(main, "mem_DispChn")
            Assert.Equal({"添加行", "欧盟", "中国", "公司名", "piece/个"}, shown())

            Click(main, "mem_DispJpn")
            Assert.Equal({"行追加", "EU", "中国", "会社名", "piece/個"}, shown())
            Assert.Contains("Language:Japanese", main.Text)
        Finally
            CommonUtils.P_strLanName = "Japanese"
            File.WriteAllBytes(ini, saved)
        End Try
    End Sub

    ' B17: the version screen shows the versions of the newest M_VERSION row, the system screen
    ' the settings and versions the program holds.
    <Fact>
    Public Sub B17_VersionAndSystemInfo()
        Dim main = LoadMainScreen()
        Dim seen As New List(Of String)
        Using d As New Dialogs(New Action(Of Form)(Sub(f)
                                                       seen.Add(Ctl(Of Control)(f, "txt_IntegrationVer").Text)
                                                       seen.Add(Ctl(Of Control)(f, "txt_AreaVer").Text)
                                                       Click(f, "btn_Cancel")
                                                   End Sub),
                               New Action(Of Form)(Sub(f)
                                                       seen.Add(Ctl(Of Control)(f, "txt_ConsolidatedVer").Text)
                                                       seen.Add(Ctl(Of Control)(f, "txt_DbName").Text)
                                                       Click(f, "btn_OK")
                                                   End Sub))
            Click(main, "mem_Version")
            Click(main, "mem_SystemInfo")
            Assert.Empty(d.Messages)
        End Using
        Assert.Equal({"1.00.00", "1.00.00", "1.00.00", "Article.db"}, seen)
    End Sub

    ' B18: Ctrl+F on the main grid opens the search, which moves to the matching cell, and says
    ' so when nothing matches.
    <Fact>
    Public Sub B18_CtrlFFindsACellInTheMainGrid()
        Dim main = LoadMainScreen()
        Dim spread = Ctl(Of FpSpread)(main, "BasicSpread")
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(3, 4).Value = "Needle-7"
        Dim found As Integer() = Nothing
        Using d As New Dialogs(Later(Sub(f)
                                         Ctl(Of TextBox)(f, "txt_SearchText").Text = "needle"
                                         Click(f, "btn_SearchNext")
                                         found = {sheet.ActiveRowIndex, sheet.ActiveColumnIndex}
                                         Ctl(Of TextBox)(f, "txt_SearchText").Text = "haystack"
                                         Click(f, "btn_SearchNext")
                                         Click(f, "btn_Cancel")
                                     End Sub))
            Invoke(spread, "OnKeyDown", New KeyEventArgs(Keys.Control Or Keys.F))
            Assert.Equal({Msg("AI00010")}, d.Messages)
        End Using
        Assert.Equal({3, 4}, found)
    End Sub

    ' B18: Delete on one cell reached with the arrow keys (no selected range) asks AW00015 before
    ' clearing the weight of a row flagged "1", as a selected range does; OK keeps the weight.
    <Fact>
    Public Sub B18_DeleteKeyOnOneCellAsksLikeARangeOnAFlaggedRow()
        Dim main = LoadMainScreen()
        main.Show()
        Dim spread = Ctl(Of FpSpread)(main, "BasicSpread")
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        sheet.Cells(0, 6).Value = "2"
        sheet.Cells(0, 23).Value = "1"
        ClickCell(spread, 0, 5)
        Invoke(spread, "OnKeyDown", New KeyEventArgs(Keys.Right))
        Assert.Equal(0, sheet.SelectionCount)
        Using d As New Dialogs(DialogResult.OK)
            Invoke(spread, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Equal({Msg("AW00015")}, d.Messages)
        End Using
        Assert.Equal("2", sheet.Cells(0, 6).Value)
    End Sub

    ' B19: ticking an area takes its ID and turns confirmed rows without that area back to
    ' temporary save (AW10042); unticking blanks it; the detail boxes hide and show column groups.
    <Fact>
    Public Sub B19_TargetAreasAndDetailColumns()
        Dim main = LoadMainScreen()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        Dim areaChk = CType(Member(main, "dtbAreaChk"), DataTable)
        ' Row 0 was decided on the newest relation master and stays decided; row 1 was not.
        For Each row In {0, 1}
            sheet.Cells(row, 4).Value = "P-" & row
            sheet.Cells(row, 19).Value = "EU"
            sheet.Cells(row, 24).Value = "1"
        Next
        sheet.Cells(0, 20).Value = "1.00 (1.00/" & CommonUtils.P_MIECRelationMaxVersion & ")"

        Using d As New Dialogs(DialogResult.OK)
            Click(main, "chk_P_Eria_1")
            Assert.Equal({Msg("AW10042")}, d.Messages)
        End Using
        Assert.Equal("IEC62474", CStr(areaChk.Rows(0)(0)))
        Assert.Equal({"1", "2"}, {CStr(sheet.Cells(0, 24).Value), CStr(sheet.Cells(1, 24).Value)})
        Assert.Equal(CStr(Member(main, "strTempSave")), CStr(sheet.Cells(1, 16).Value))
        Click(main, "chk_P_Eria_1")
        Assert.Equal("", CStr(areaChk.Rows(0)(0)))

        Click(main, "chk_DetailsDispSelect1")
        Click(main, "chk_DetailsDispSelect2")
        Assert.True(Enumerable.Range(5, 16).All(Function(c) Not sheet.Columns(c).Visible))
        Click(main, "chk_DetailsDispSelect1")
        Assert.True(Enumerable.Range(5, 10).All(Function(c) sheet.Columns(c).Visible))
        Assert.False(sheet.Columns(15).Visible)
    End Sub

    ' B20: ending with rows never exported warns (AW00017); No keeps the screen, Yes closes it
    ' and removes the temp folder.
    <Fact>
    Public Sub B20_EndWarnsOnRowsNeverExportedAndRemovesTheTempFolder()
        Dim main = LoadMainScreen()
        Dim sheet = Ctl(Of SheetView)(main, "BasicSpread_Sheet")
        Dim temp = ComCConstNORREZA.P_strTempPath
        main.Show()
        sheet.Cells(1, 4).Value = "P-2"

        Using d As New Dialogs(DialogResult.No)
            Click(main, "mem_End")
            Assert.Equal({Msg("AW00017", "2")}, d.Messages)
        End Using
        Assert.True(main.Visible)
        Assert.True(Directory.Exists(temp))

        Using d As New Dialogs(DialogResult.Yes)
            Click(main, "mem_End")
            Assert.Single(d.Messages)
        End Using
        Assert.False(main.Visible)
        Assert.False(Directory.Exists(temp))
    End Sub


    ''' <summary>Works a modal form once the Dialogs timer has handed it over, so message boxes it opens are answered too.</summary>
    Private Shared Function Later(work As Action(Of Form)) As Action(Of Form)
        Return Sub(f) f.BeginInvoke(New MethodInvoker(Sub() work(f)))
    End Function

    Private Shared Sub SetTexts(form As Form, names As String(), values As String())
        For i = 0 To names.Length - 1
            Ctl(Of Control)(form, names(i)).Text = values(i)
        Next
    End Sub

    ''' <summary>The X windows titled as the expiry message box (its title, "エラー").</summary>
    Private Shared Function ExpiryBoxes() As String()
        Return Xdotool("search --onlyvisible --name .").Split({ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries) _
            .Where(Function(w) Xdotool("getwindowname " & w).Trim() = "エラー").ToArray()
    End Function

    Private Shared Function Xdotool(args As String) As String
        Dim start As New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .StandardOutputEncoding = Text.Encoding.UTF8}
        start.EnvironmentVariables("DISPLAY") = If(Environment.GetEnvironmentVariable("DISPLAY"), ":99")
        Using p = Process.Start(start)
            Dim output = p.StandardOutput.ReadToEnd()
            p.WaitForExit(10000)
            Return output
        End Using
    End Function
End Class
