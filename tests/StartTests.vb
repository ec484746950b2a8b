Imports Common
Imports NORREZA

Public Class StartTests

    ' B1: behind the date check, the steps of subLoading load the main screen from the shipped
    ' settings and masters.
    <Fact>
    Public Sub B1_MainScreenLoadsVersionsAreasAndFiveEmptyRows()
        Dim main = LoadMainScreen()

        Assert.Equal("1.00.00", CStr(Member(main, "strVer")))
        Assert.Equal("1.00.00", CommonUtils.P_strConsolidatedVersion)
        Assert.EndsWith(CStr(Member(main, "strHardCodingVer")), main.Text)
        Assert.Equal({"IEC 62474", "EU", "中国", "日本"}, {1, 2, 3, 4}.Select(Function(i) Ctl(Of CheckBox)(main, "chk_P_Eria_" & i).Text).ToArray())
        Assert.False(Ctl(Of CheckBox)(main, "chk_P_Eria_5").Visible)
        Dim sheet = Ctl(Of FarPoint.Win.Spread.SheetView)(main, "BasicSpread_Sheet")
        Assert.Equal(5, sheet.RowCount)
        Assert.True(Enumerable.Range(0, 5).All(Function(r) String.IsNullOrEmpty(CStr(sheet.Cells(r, 4).Value))))
        Assert.True(Directory.Exists(ComCConstNORREZA.P_strTempPath))
    End Sub
End Class
