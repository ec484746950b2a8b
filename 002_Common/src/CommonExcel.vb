' Drives a hidden Excel instance to fill a workbook from program data. The setter methods store
' paths and a sheet name. funcBoolOpenExcelApp then opens an existing file, or first copies a
' template to the output path. The write methods put one value or a whole DataTable onto one sheet
' and save the workbook after each call. The three COM references are shared state that later
' calls rely on, so the order is setters, open, writes, then preview, print or close. Any failure
' in open or a write tears everything down through subClear, so the object must be opened again
' before further use.
Imports Microsoft.Office.Interop


Public Class CommonExcel
    Private strExcelFileName As String
    ''' <summary>
    ''' Full path of the workbook to open; when a new file is requested, funcBoolNewExcelFile
    ''' overwrites it with the output folder and file name combined.
    ''' </summary>
    Private strExcelFilePath As String
    Private strExcelFolderPath As String
    ''' <summary>
    ''' Target sheet name; when it is empty, both write methods use the first worksheet instead.
    ''' </summary>
    Private strExcelFileSheetName As String
    Private strExcelTemFolderPath As String
    Private strExcelTemFileName As String

    ''' <summary>
    ''' Shared COM state: the application, the open workbook and the sheet chosen by the last write
    ''' call. subClear releases all three together and sets them back to Nothing.
    ''' </summary>
    Private appXls As Excel.Application = Nothing
    Private wbXlsbook As Excel.Workbook = Nothing
    Private wsSheet As Excel.Worksheet = Nothing

    Private boolHasSheet As Boolean = False

    Public Sub subSetExcelFileName(ByVal strFileName As String)
        strExcelFileName = strFileName
    End Sub

    Public Sub subSetExcelFilePath(ByVal strFilePath As String)
        strExcelFilePath = strFilePath
    End Sub

    Public Sub subSetExcelFolderPath(ByVal strFolderPath As String)
        strExcelFolderPath = strFolderPath
    End Sub

    Public Sub subSetExcelTemplateFolder(ByVal strTemplateFolder As String)
        strExcelTemFolderPath = strTemplateFolder
    End Sub

    Public Sub subSetExcelFileSheetName(ByVal strFileSheetName As String)
        strExcelFileSheetName = strFileSheetName
    End Sub

    Public Sub subSetExcelTemFileName(ByVal strTemFileName As String)
        strExcelTemFileName = strTemFileName
    End Sub

    ''' <summary>
    ''' Without boolNewFlg the file at strExcelFilePath must already exist; this check runs before
    ''' Excel is started, so a False here leaves nothing to release.
    ''' </summary>
    Public Function funcBoolOpenExcelApp(Optional ByVal boolNewFlg As Boolean = False) As Boolean
        If Not boolNewFlg Then
            If Not IO.File.Exists(strExcelFilePath) Then
                Return False
            End If
        End If
        ' With boolNewFlg the template is copied first, which also rewrites strExcelFilePath to
        ' the new output path that is opened below.
        If boolNewFlg Then
            If Not funcBoolNewExcelFile() Then
                Return False
            End If
        End If
        ' Excelアプリケーションの設定
        appXls = CreateObject("Excel.Application")
        ' Excel is created late-bound and kept hidden until subOpenExcel or subPreviewExcel shows
        ' it.
        appXls.Visible = False

        ' Excelファイルを開く（ パスは任意に設定 ）
        Try
            ' If opening fails, subClear quits the application started above, so no hidden Excel
            ' process is left running.
            wbXlsbook = appXls.Workbooks.Open(strExcelFilePath)
        Catch ex As Exception
            subClear()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Only makes Excel visible; the workbook stays open and the references are kept, so closing
    ''' still goes through subCloseExcel.
    ''' </summary>
    Public Sub subOpenExcel()
        appXls.Visible = True
    End Sub

    ''' <summary>
    ''' Relies on wsSheet, which only funcBoolSetExcelCell or funcBoolSetExcelRange set; straight
    ''' after opening it is still Nothing.
    ''' </summary>
    Public Sub subPreviewExcel()
        ' Excelアプリケーションの設定
        appXls.Visible = True
        wsSheet.PrintPreview()
    End Sub

    ''' <summary>
    ''' Prints the sheet chosen by the last write call. A failure returns False but, unlike the
    ''' write methods, leaves Excel and the workbook open.
    ''' </summary>
    Public Function funcBoolPriintExcel() As Boolean
        Try
            wsSheet.PrintOut()
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Needed after a successful open to end the Excel process; the workbook is saved as it closes.
    ''' </summary>
    Public Sub subCloseExcel()
        subClear()
    End Sub

    ''' <summary>
    ''' Each call looks up the sheet again, writes one cell given in A1 notation such as "B3", and
    ''' saves the whole workbook, so many single-cell writes mean many saves.
    ''' </summary>
    Public Function funcBoolSetExcelCell(ByVal objValue As Object, ByVal strPostion As String) As Boolean
        Try
            If String.IsNullOrEmpty(strExcelFileSheetName) Then
                wsSheet = wbXlsbook.Worksheets.Item(1)
            Else
                ' If no sheet has the given name, wsSheet keeps its previous value; when that is
                ' Nothing the Range call throws and the catch closes everything.
                For Each w As Excel.Worksheet In wbXlsbook.Sheets
                    If w.Name = strExcelFileSheetName Then
                        wsSheet = w
                        Exit For
                    End If
                Next
            End If
            wsSheet.Range(strPostion).Value = objValue
            boolHasSheet = True
            ' Selects A1 on the active sheet before saving, so the saved selection sits at the
            ' top.
            appXls.Range("A1").Select()
            appXls.ActiveWorkbook.Save()
            If boolHasSheet = False Then
                subClear()
                Return False
            End If
        Catch ex As Exception
            subClear()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Writes a DataTable as a block from strStartPostion. blnInsFlg picks the layout: 1 and 3
    ''' insert rows first, 1 and 2 blank some cells and merge by the MargeFlg columns, any other
    ''' value writes the table as it is. Passing True for blnFromrtFlg skips copying the first row's
    ''' formats across the block.
    ''' </summary>
    Public Function funcBoolSetExcelRange(ByVal dtValue As DataTable, ByVal strStartPostion As String, Optional ByVal blnInsFlg As Integer = 0, Optional ByVal blnFromrtFlg As Boolean = False) As Boolean
        Try
            If String.IsNullOrEmpty(strExcelFileSheetName) Then
                wsSheet = wbXlsbook.Worksheets.Item(1)
            Else
                ' Same sheet lookup as funcBoolSetExcelCell, with the same fallback when no name
                ' matches.
                For Each w As Excel.Worksheet In wbXlsbook.Sheets
                    If w.Name = strExcelFileSheetName Then
                        wsSheet = w
                        Exit For
                    End If
                Next
            End If
            Dim intDtRow As Integer = dtValue.Rows.Count
            Dim intDtColumn As Integer = dtValue.Columns.Count
            ' VB array bounds are upper indexes, so the array is rows x columns. This
            ' matches the Resize(intDtRow, intDtColumn) target below; cells with no table
            ' data stay Nothing.
            Dim dtTemp(intDtRow - 1, intDtColumn - 1) As Object
            ' strStartPostion must be a column-A address such as "A6", since the row number is
            ' read by removing "A". The start row is copied and Rows-4 rows are inserted under it:
            ' "A6" with 10 rows inserts A7:A12, six rows. A table of four rows or fewer inserts
            ' none.
            If blnInsFlg = 1 AndAlso dtValue.Rows.Count > 4 Then
                Dim intTemRow As Integer = CInt(strStartPostion.Replace("A", ""))
                wsSheet.Range(Convert.ToString(intTemRow) + ":" + Convert.ToString(intTemRow)).Copy()
                Dim strIns As String = "A" + Convert.ToString(intTemRow + 1) + ":A" + (intTemRow + dtValue.Rows.Count - 4).ToString
                wsSheet.Range(strIns).Insert()
                appXls.CutCopyMode = Excel.XlCutCopyMode.xlCut
            ElseIf blnInsFlg = 3 AndAlso dtValue.Rows.Count > 1 Then
                Dim intTemRow As Integer = CInt(strStartPostion.Replace("A", ""))
                wsSheet.Range(Convert.ToString(intTemRow) + ":" + Convert.ToString(intTemRow)).Copy()
                Dim strIns As String = "A" + Convert.ToString(intTemRow + 1) + ":A" + (intTemRow + dtValue.Rows.Count - 1).ToString
                wsSheet.Range(strIns).Insert()
                appXls.CutCopyMode = Excel.XlCutCopyMode.xlCut
            End If
            Dim i As Integer = 0
            Dim j As Integer = 0
            For Each dr As DataRow In dtValue.Rows
                ' Mode 1 writes only columns 0 to 31 and reads columns 32, 33 and 34 as switches,
                ' so the table needs at least 35 columns or the row access throws. A value in
                ' column 32 blanks columns 0 to 1, in 33 columns 0 to 3, in 34 columns 0 to 10.
                ' Earlier checks win, so j=2 with only column 32 set is still copied. Array cells
                ' from column 32 on stay Nothing and are written as empty cells.
                If blnInsFlg = 1 Then
                    For Each col In dtValue.Columns
                        '備考
                        If j > 31 Then
                            Exit For
                        ElseIf j <= 1 AndAlso Not String.IsNullOrEmpty(dr(32)) Then
                            dtTemp(i, j) = String.Empty
                            'MH情報
                        ElseIf j <= 3 AndAlso Not String.IsNullOrEmpty(dr(33)) Then
                            dtTemp(i, j) = String.Empty
                            'EH情報
                        ElseIf j <= 10 AndAlso Not String.IsNullOrEmpty(dr(34)) Then
                            dtTemp(i, j) = String.Empty
                        Else
                            dtTemp(i, j) = dr(j)
                        End If
                        j = j + 1
                    Next
                ElseIf blnInsFlg = 2 Then
                    For Each col In dtValue.Columns
                        '固定エラー数
                        If j > 2 Then
                            Exit For
                            '固定エラー項目
                        ElseIf j = 0 AndAlso Not String.IsNullOrEmpty(dr(3)) Then
                            dtTemp(i, j) = String.Empty
                        Else
                            dtTemp(i, j) = dr(j)
                        End If
                        j = j + 1
                    Next
                Else
                    For Each col In dtValue.Columns
                        dtTemp(i, j) = dr(j)
                        j = j + 1
                    Next
                End If
                ' j restarts for each row while i advances, which keeps dtTemp rows aligned with
                ' table rows.
                j = 0
                i = i + 1
            Next
            ' A table with no rows or no columns skips the write entirely.
            If intDtRow > 0 AndAlso intDtColumn > 0 Then
                If Not blnFromrtFlg Then
                    ' Unless blnFromrtFlg is set, the first target row is copied and pasted over
                    ' the whole block, so every row takes that row's formats before the values go
                    ' in.
                    wsSheet.Range(strStartPostion).Resize(1, intDtColumn).Copy()
                    wsSheet.Range(strStartPostion).Resize(intDtRow, intDtColumn).PasteSpecial(Excel.XlPasteType.xlPasteAll, Excel.XlPasteSpecialOperation.xlPasteSpecialOperationNone, Type.Missing, Type.Missing)
                End If
                ' One array assignment writes the whole block in a single COM call instead of one
                ' call per cell.
                wsSheet.Range(strStartPostion).Resize(intDtRow, intDtColumn).Value = dtTemp
            End If
            '罫線
            Dim intTemRowIf As Integer = 6
            ' Merging assumes the data starts at sheet row 6, whatever strStartPostion says. For
            ' each flag column, a run is a row with an empty flag plus the following rows with a
            ' non-empty flag. With MargeFlg1 = "", "x", "x", "" on rows 6 to 9, row 6 sets the
            ' start to 6 and row 9 ends the run at 8. A6:A8 and B6:B8 are merged, and the start
            ' moves to 9.
            If blnInsFlg = 1 Then
                Dim intTemFrom11 As Integer = 6
                Dim intTemTo11 As Integer = 0
                Dim intTemForm21 As Integer = 6
                Dim intTemTo21 As Integer = 0
                Dim intTemForm31 As Integer = 6
                Dim intTemTo31 As Integer = 0
                Dim strTemFlg1 As String = String.Empty
                Dim strTemFlg2 As String = String.Empty
                Dim strTemFlg3 As String = String.Empty
                For idt As Integer = 0 To dtValue.Rows.Count() - 1
                    ' On the last row each end is preset, so a run reaching the bottom is still
                    ' closed. If that row's flag is empty and a run was open, the end is pulled
                    ' back one row.
                    If idt = dtValue.Rows.Count - 1 Then
                        intTemTo11 = intTemRowIf + idt
                        intTemTo21 = intTemRowIf + idt
                        intTemTo31 = intTemRowIf + idt
                    End If
                    ' Read into a String, so the table must have the MargeFlg columns by those
                    ' names.
                    Dim strFlg1 As String = dtValue.Rows(idt).Item("MargeFlg1")
                    If String.IsNullOrEmpty(strFlg1) AndAlso Not String.IsNullOrEmpty(strTemFlg1) Then
                        intTemTo11 = intTemRowIf + idt - 1
                    ElseIf String.IsNullOrEmpty(strFlg1) Then
                        intTemFrom11 = intTemRowIf + idt
                    End If
                    strTemFlg1 = strFlg1
                    If intTemTo11 <> 0 Then
                        ' Alerts are off so Excel does not ask about keeping only the top-left
                        ' value when merging cells that hold data.
                        appXls.DisplayAlerts = False
                        wsSheet.Range("A" + Convert.ToString(intTemFrom11) + ":" + "A" + Convert.ToString(intTemTo11)).Merge()
                        wsSheet.Range("B" + Convert.ToString(intTemFrom11) + ":" + "B" + Convert.ToString(intTemTo11)).Merge()
                        appXls.DisplayAlerts = True
                        ' The start moves to the merged end, then moves again below when this
                        ' row's flag is empty.
                        intTemFrom11 = intTemTo11
                    End If
                    If String.IsNullOrEmpty(strFlg1) Then
                        intTemFrom11 = intTemRowIf + idt
                    End If
                    ' MargeFlg2 drives columns C and D by the same run rules.
                    Dim strFlg2 As String = dtValue.Rows(idt).Item("MargeFlg2")
                    If String.IsNullOrEmpty(strFlg2) AndAlso Not String.IsNullOrEmpty(strTemFlg2) Then
                        intTemTo21 = intTemRowIf + idt - 1
                    ElseIf String.IsNullOrEmpty(strFlg2) Then
                        intTemForm21 = intTemRowIf + idt
                    End If
                    strTemFlg2 = strFlg2
                    If intTemTo21 <> 0 Then
                        appXls.DisplayAlerts = False
                        wsSheet.Range("C" + Convert.ToString(intTemForm21) + ":" + "C" + Convert.ToString(intTemTo21)).Merge()
                        wsSheet.Range("D" + Convert.ToString(intTemForm21) + ":" + "D" + Convert.ToString(intTemTo21)).Merge()
                        appXls.DisplayAlerts = True
                        intTemForm21 = intTemTo21
                    End If
                    If String.IsNullOrEmpty(strFlg2) Then
                        intTemForm21 = intTemRowIf + idt
                    End If

                    ' MargeFlg3 drives columns E through K by the same run rules.
                    Dim strFlg3 As String = dtValue.Rows(idt).Item("MargeFlg3")
                    If String.IsNullOrEmpty(strFlg3) AndAlso Not String.IsNullOrEmpty(strTemFlg3) Then
                        intTemTo31 = intTemRowIf + idt - 1
                    ElseIf String.IsNullOrEmpty(strFlg3) Then
                        intTemForm31 = intTemRowIf + idt
                    End If
                    strTemFlg3 = strFlg3
                    If intTemTo31 <> 0 Then
                        appXls.DisplayAlerts = False
                        wsSheet.Range("E" + Convert.ToString(intTemForm31) + ":" + "E" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("F" + Convert.ToString(intTemForm31) + ":" + "F" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("G" + Convert.ToString(intTemForm31) + ":" + "G" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("H" + Convert.ToString(intTemForm31) + ":" + "H" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("I" + Convert.ToString(intTemForm31) + ":" + "I" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("J" + Convert.ToString(intTemForm31) + ":" + "J" + Convert.ToString(intTemTo31)).Merge()
                        wsSheet.Range("K" + Convert.ToString(intTemForm31) + ":" + "K" + Convert.ToString(intTemTo31)).Merge()
                        appXls.DisplayAlerts = True
                        intTemForm31 = intTemTo31
                    End If
                    If String.IsNullOrEmpty(strFlg3) Then
                        intTemForm31 = intTemRowIf + idt
                    End If
                    ' Ends are reset so a merge happens only on the row that closes a run.
                    intTemTo11 = 0
                    intTemTo21 = 0
                    intTemTo31 = 0
                Next

            ElseIf blnInsFlg = 2 Then
                ' Mode 2 applies the same run rules to MargeFlg1 but merges only column AH.
                Dim intTemForm As Integer = 6
                Dim intTemTo As Integer = 0
                Dim strTemFlg As String = String.Empty
                For idt As Integer = 0 To dtValue.Rows.Count() - 1
                    If idt = dtValue.Rows.Count - 1 Then
                        intTemTo = intTemRowIf + idt
                    End If
                    Dim strFlg As String = dtValue.Rows(idt).Item("MargeFlg1")
                    If String.IsNullOrEmpty(strFlg) AndAlso Not String.IsNullOrEmpty(strTemFlg) Then
                        intTemTo = intTemRowIf + idt - 1
                    ElseIf String.IsNullOrEmpty(strFlg) Then
                        intTemForm = intTemRowIf + idt
                    End If
                    strTemFlg = strFlg
                    If intTemTo <> 0 Then
                        appXls.DisplayAlerts = False
                        wsSheet.Range("AH" + Convert.ToString(intTemForm) + ":" + "AH" + Convert.ToString(intTemTo)).Merge()
                        appXls.DisplayAlerts = True
                        intTemForm = intTemTo
                    End If
                    If String.IsNullOrEmpty(strFlg) Then
                        intTemForm = intTemRowIf + idt
                    End If
                    intTemTo = 0
                Next
            End If
            ' Selection and save run in every mode, so the file on disk matches each completed
            ' call.
            appXls.Range("A1").Select()
            boolHasSheet = True
            appXls.ActiveWorkbook.Save()
            If boolHasSheet = False Then
                subClear()
                Return False
            End If
        Catch ex As Exception
            subClear()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds the output path: the file name alone when no folder is set, otherwise folder plus
    ''' name. It then creates the folder if needed and copies the template to that path.
    ''' </summary>
    Private Function funcBoolNewExcelFile() As Boolean
        Dim strTemFilePath As String = IO.Path.Combine(strExcelTemFolderPath, strExcelTemFileName)
        ' コピー先フォルダのパス
        If String.IsNullOrEmpty(strExcelFolderPath) Then
            strExcelFilePath = strExcelFileName
        Else
            strExcelFilePath = IO.Path.Combine(strExcelFolderPath, strExcelFileName)
        End If
        Try
            ' コピー先フォルダが存在しない場合は作成
            If Not String.IsNullOrEmpty(strExcelFolderPath) AndAlso Not IO.Directory.Exists(strExcelFolderPath) Then
                IO.Directory.CreateDirectory(strExcelFolderPath)
            End If
            ' The old output is deleted before the template is checked, so a missing template
            ' returns False with no output file left behind.
            If IO.File.Exists(strExcelFilePath) Then
                IO.File.Delete(strExcelFilePath)
            End If

            ' ファイルコピー
            If Not IO.File.Exists(strTemFilePath) Then
                Return False
            End If
            IO.File.Copy(strTemFilePath, strExcelFilePath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Releases the sheet, then the workbook (saving changes), then quits Excel. Each reference is
    ''' set to Nothing, so repeated calls do nothing. The forced collection frees leftover COM
    ''' wrappers so the Excel process can exit. Only COM objects are released (the stand-in's
    ''' objects are plain .NET objects, which ReleaseComObject refuses).
    ''' </summary>
    Private Sub subClear()
        If Not IsNothing(wsSheet) Then
            If System.Runtime.InteropServices.Marshal.IsComObject(wsSheet) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wsSheet)
            wsSheet = Nothing
        End If
        ' Excelブックのクローズ
        If Not IsNothing(wbXlsbook) Then
            wbXlsbook.Close(True)
            If System.Runtime.InteropServices.Marshal.IsComObject(wbXlsbook) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(wbXlsbook)
            wbXlsbook = Nothing
        End If

        ' Excelアプリケーションのクローズ
        If Not IsNothing(appXls) Then
            appXls.Quit()
            If System.Runtime.InteropServices.Marshal.IsComObject(appXls) Then System.Runtime.InteropServices.Marshal.ReleaseComObject(appXls)
            appXls = Nothing
        End If

        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
