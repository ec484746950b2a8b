' Stand-in for Microsoft.Office.Interop.Excel (Excel automation), working on .xlsx files through ClosedXML; printing is a no-op.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlCutCopyMode
        xlCopy = 1
        xlCut = 2
    End Enum

    Public Enum XlPasteType
        xlPasteAll = -4104
    End Enum

    Public Enum XlPasteSpecialOperation
        xlPasteSpecialOperationNone = -4142
    End Enum

    ''' <summary>
    ''' The Excel application. It has no window: opening a workbook loads the .xlsx file, and making
    ''' the application visible saves the open workbooks and opens them with the desktop's program
    ''' for .xlsx files.
    ''' </summary>
    <ComVisible(True), ProgId("Excel.Application")>
    Public Class Application

        Private ReadOnly objWorkbooks As Workbooks
        Private blnVisible As Boolean = False
        Private enmCutCopyMode As XlCutCopyMode

        ''' <summary>The range last copied (the clipboard), or Nothing.</summary>
        Friend CopiedRange As Range = Nothing

        Public Sub New()
            objWorkbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return objWorkbooks
            End Get
        End Property

        ''' <summary>The workbook opened last and not yet closed.</summary>
        Public ReadOnly Property ActiveWorkbook As Workbook
            Get
                Return objWorkbooks.LastOpened()
            End Get
        End Property

        Public Property DisplayAlerts As Boolean = True

        ''' <summary>Setting it to 0 (False) clears the copied range.</summary>
        Public Property CutCopyMode As XlCutCopyMode
            Get
                Return enmCutCopyMode
            End Get
            Set(value As XlCutCopyMode)
                enmCutCopyMode = value
                If value = 0 Then
                    CopiedRange = Nothing
                End If
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return blnVisible
            End Get
            Set(value As Boolean)
                If value AndAlso Not blnVisible Then
                    For Each wb As Workbook In objWorkbooks.OpenBooks()
                        wb.Save()
                        Try
                            System.Diagnostics.Process.Start(wb.FullName)
                        Catch ex As Exception
                            ' No program for .xlsx files on this desktop: the file stays written.
                        End Try
                    Next
                End If
                blnVisible = value
            End Set
        End Property

        ''' <summary>A range of the active sheet of the active workbook.</summary>
        Public Function Range(ByVal Cell1 As String) As Range
            Return ActiveWorkbook.ActiveSheet().Range(Cell1)
        End Function

        ''' <summary>Closes every open workbook without saving.</summary>
        Public Sub Quit()
            For Each wb As Workbook In objWorkbooks.OpenBooks()
                wb.Close(False)
            Next
            CopiedRange = Nothing
        End Sub

    End Class

    Public Class Workbooks

        Private ReadOnly objApplication As Application
        Private ReadOnly lstBooks As New List(Of Workbook)

        Friend Sub New(ByVal app As Application)
            objApplication = app
        End Sub

        ''' <summary>Loads an .xlsx file.</summary>
        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(objApplication, Me, System.IO.Path.GetFullPath(Filename))
            lstBooks.Add(wb)
            Return wb
        End Function

        Friend Function LastOpened() As Workbook
            If lstBooks.Count = 0 Then
                Return Nothing
            End If
            Return lstBooks(lstBooks.Count - 1)
        End Function

        Friend Function OpenBooks() As List(Of Workbook)
            Return New List(Of Workbook)(lstBooks)
        End Function

        Friend Sub Remove(ByVal wb As Workbook)
            lstBooks.Remove(wb)
        End Sub

    End Class

    Public Class Workbook

        Friend ReadOnly Application As Application
        Private ReadOnly objWorkbooks As Workbooks
        Private ReadOnly strFullName As String
        Friend Book As XLWorkbook

        Friend Sub New(ByVal app As Application, ByVal books As Workbooks, ByVal strPath As String)
            Application = app
            objWorkbooks = books
            strFullName = strPath
            Book = New XLWorkbook(strPath)
        End Sub

        Public ReadOnly Property FullName As String
            Get
                Return strFullName
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        Public ReadOnly Property Sheets As Sheets
            Get
                Return New Sheets(Me)
            End Get
        End Property

        ''' <summary>The sheet marked active in the file, else the first sheet.</summary>
        Friend Function ActiveSheet() As Worksheet
            Dim xs As IXLWorksheet = Book.Worksheets.FirstOrDefault(Function(w) w.TabActive)
            If xs Is Nothing Then
                xs = Book.Worksheet(1)
            End If
            Return New Worksheet(Me, xs)
        End Function

        Public Sub Save()
            Book.Save()
        End Sub

        ''' <summary>Saves when SaveChanges is True, then releases the file.</summary>
        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If Book Is Nothing Then
                Return
            End If
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then
                Book.Save()
            End If
            Book.Dispose()
            Book = Nothing
            objWorkbooks.Remove(Me)
        End Sub

    End Class

    ''' <summary>The worksheets of a workbook: Item(1-based index) and For Each.</summary>
    Public Class Sheets
        Implements IEnumerable

        Private ReadOnly objWorkbook As Workbook

        Friend Sub New(ByVal wb As Workbook)
            objWorkbook = wb
        End Sub

        Public Function Item(ByVal Index As Object) As Worksheet
            Return New Worksheet(objWorkbook, objWorkbook.Book.Worksheet(CInt(Index)))
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim lst As New List(Of Worksheet)
            For Each xs As IXLWorksheet In objWorkbook.Book.Worksheets
                lst.Add(New Worksheet(objWorkbook, xs))
            Next
            Return lst.GetEnumerator()
        End Function

    End Class

    Public Class Worksheet

        Friend ReadOnly Workbook As Workbook
        Friend ReadOnly Sheet As IXLWorksheet

        Friend Sub New(ByVal wb As Workbook, ByVal xs As IXLWorksheet)
            Workbook = wb
            Sheet = xs
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return Sheet.Name
            End Get
        End Property

        ''' <summary>A range by A1 address: "A1", "A6:K9" or whole rows "6:6".</summary>
        Public Function Range(ByVal Cell1 As String) As Range
            Return New Range(Me, Cell1)
        End Function

        ''' <summary>No printer here: does nothing.</summary>
        Public Sub PrintPreview()
        End Sub

        ''' <summary>No printer here: does nothing.</summary>
        Public Sub PrintOut()
        End Sub

    End Class

    ''' <summary>
    ''' A rectangle of cells on one sheet (rows and columns 1-based, inclusive).
    ''' </summary>
    Public Class Range

        Private Const C_MAX_ROW As Integer = 1048576
        Private Const C_MAX_COLUMN As Integer = 16384

        Private ReadOnly objSheet As Worksheet
        Private ReadOnly intRow1 As Integer
        Private ReadOnly intCol1 As Integer
        Private ReadOnly intRow2 As Integer
        Private ReadOnly intCol2 As Integer

        Friend Sub New(ByVal ws As Worksheet, ByVal r1 As Integer, ByVal c1 As Integer, ByVal r2 As Integer, ByVal c2 As Integer)
            objSheet = ws
            intRow1 = Math.Min(r1, r2)
            intCol1 = Math.Min(c1, c2)
            intRow2 = Math.Max(r1, r2)
            intCol2 = Math.Max(c1, c2)
        End Sub

        Friend Sub New(ByVal ws As Worksheet, ByVal strAddress As String)
            objSheet = ws
            Dim parts As String() = strAddress.Replace("$", "").Split(":"c)
            Dim r1, c1, r2, c2 As Integer
            subParseCell(parts(0), r1, c1, True)
            subParseCell(parts(parts.Length - 1), r2, c2, False)
            intRow1 = Math.Min(r1, r2)
            intCol1 = Math.Min(c1, c2)
            intRow2 = Math.Max(r1, r2)
            intCol2 = Math.Max(c1, c2)
        End Sub

        ''' <summary>
        ''' "AH6" gives row 6, column 34. A part with only a row ("6") spans all columns, one with
        ''' only a column ("A") all rows.
        ''' </summary>
        Private Shared Sub subParseCell(ByVal strCell As String, ByRef intRow As Integer, ByRef intCol As Integer, ByVal blnFirst As Boolean)
            Dim strLetters As String = New String(strCell.Trim().TakeWhile(Function(ch) Char.IsLetter(ch)).ToArray())
            Dim strDigits As String = strCell.Trim().Substring(strLetters.Length)
            If strLetters.Length = 0 Then
                intCol = If(blnFirst, 1, C_MAX_COLUMN)
            Else
                intCol = XLHelper.GetColumnNumberFromLetter(strLetters.ToUpperInvariant())
            End If
            If strDigits.Length = 0 Then
                intRow = If(blnFirst, 1, C_MAX_ROW)
            Else
                intRow = CInt(strDigits)
            End If
        End Sub

        Private ReadOnly Property Application As Application
            Get
                Return objSheet.Workbook.Application
            End Get
        End Property

        Private ReadOnly Property IsWholeRows As Boolean
            Get
                Return intCol1 = 1 AndAlso intCol2 = C_MAX_COLUMN
            End Get
        End Property

        Private Function funcXLRange() As IXLRange
            Return objSheet.Sheet.Range(intRow1, intCol1, intRow2, intCol2)
        End Function

        ''' <summary>
        ''' Sets the cells. A two-dimensional array fills the range cell by cell (Nothing and
        ''' DBNull clear a cell's value and keep its format); any other value goes into every cell.
        ''' Cells inside a merged area other than its top-left cell are left alone.
        ''' </summary>
        Public WriteOnly Property Value As Object
            Set(objValue As Object)
                Dim arr As Array = TryCast(objValue, Array)
                If arr IsNot Nothing AndAlso arr.Rank = 2 Then
                    Dim intRows As Integer = Math.Min(arr.GetLength(0), intRow2 - intRow1 + 1)
                    Dim intCols As Integer = Math.Min(arr.GetLength(1), intCol2 - intCol1 + 1)
                    For i As Integer = 0 To intRows - 1
                        For j As Integer = 0 To intCols - 1
                            subSetCell(objSheet.Sheet.Cell(intRow1 + i, intCol1 + j), arr.GetValue(arr.GetLowerBound(0) + i, arr.GetLowerBound(1) + j))
                        Next
                    Next
                Else
                    For r As Integer = intRow1 To intRow2
                        For c As Integer = intCol1 To intCol2
                            subSetCell(objSheet.Sheet.Cell(r, c), objValue)
                        Next
                    Next
                End If
            End Set
        End Property

        Private Shared Sub subSetCell(ByVal cell As IXLCell, ByVal objValue As Object)
            ' Only the top-left cell of a merged area holds its value.
            If cell.IsMerged() AndAlso Not cell.MergedRange().FirstCell().Address.Equals(cell.Address) Then
                Return
            End If
            If objValue Is Nothing OrElse TypeOf objValue Is DBNull Then
                cell.Clear(XLClearOptions.Contents)
            Else
                cell.Value = XLCellValue.FromObject(objValue, System.Globalization.CultureInfo.CurrentCulture)
            End If
        End Sub

        ''' <summary>Remembers this range for a following Insert or PasteSpecial.</summary>
        Public Sub Copy()
            Application.CopiedRange = Me
            Application.CutCopyMode = XlCutCopyMode.xlCopy
        End Sub

        ''' <summary>
        ''' Inserts as many whole rows as this range has, above its first row. When a range was
        ''' copied, each new row gets a copy of the copied row(s) (values and formats), as Excel's
        ''' "insert copied cells" does; the copy mode then ends.
        ''' </summary>
        Public Sub Insert()
            Dim intCount As Integer = intRow2 - intRow1 + 1
            Dim src As Range = Application.CopiedRange
            objSheet.Sheet.Row(intRow1).InsertRowsAbove(intCount)
            If src IsNot Nothing AndAlso src.objSheet.Sheet Is objSheet.Sheet Then
                ' The copied rows moved down if they were at or below the insertion point.
                Dim intShift As Integer = If(src.intRow1 >= intRow1, intCount, 0)
                Dim intSrcRows As Integer = src.intRow2 - src.intRow1 + 1
                For k As Integer = 0 To intCount - 1
                    Dim intSrcRow As Integer = src.intRow1 + intShift + (k Mod intSrcRows)
                    Dim intDstRow As Integer = intRow1 + k
                    If src.IsWholeRows Then
                        objSheet.Sheet.Row(intSrcRow).CopyTo(objSheet.Sheet.Row(intDstRow))
                        objSheet.Sheet.Row(intDstRow).Height = objSheet.Sheet.Row(intSrcRow).Height
                    Else
                        objSheet.Sheet.Range(intSrcRow, src.intCol1, intSrcRow, src.intCol2).CopyTo(objSheet.Sheet.Cell(intDstRow, src.intCol1))
                    End If
                Next
                Application.CutCopyMode = 0
            End If
        End Sub

        ''' <summary>
        ''' Merges the cells, keeping the top-left value only. A single cell is left as it is.
        ''' </summary>
        Public Sub Merge()
            If intRow1 = intRow2 AndAlso intCol1 = intCol2 Then
                Return
            End If
            For r As Integer = intRow1 To intRow2
                For c As Integer = intCol1 To intCol2
                    If (r <> intRow1 OrElse c <> intCol1) AndAlso Not objSheet.Sheet.Cell(r, c).IsMerged() Then
                        objSheet.Sheet.Cell(r, c).Clear(XLClearOptions.Contents)
                    End If
                Next
            Next
            funcXLRange().Merge()
        End Sub

        ''' <summary>The range of the given size with the same top-left cell.</summary>
        Public Function Resize(ByVal RowSize As Object, ByVal ColumnSize As Object) As Range
            Return New Range(objSheet, intRow1, intCol1, intRow1 + CInt(RowSize) - 1, intCol1 + CInt(ColumnSize) - 1)
        End Function

        ''' <summary>
        ''' Pastes the copied range (values and formats). When this range is a whole multiple of
        ''' the copied size, the copy is repeated to fill it, as Excel does; else it is pasted once
        ''' at the top-left cell.
        ''' </summary>
        Public Sub PasteSpecial(Optional ByVal Paste As XlPasteType = XlPasteType.xlPasteAll,
                                Optional ByVal Operation As XlPasteSpecialOperation = XlPasteSpecialOperation.xlPasteSpecialOperationNone,
                                Optional ByVal SkipBlanks As Object = Nothing, Optional ByVal Transpose As Object = Nothing)
            Dim src As Range = Application.CopiedRange
            If src Is Nothing Then
                Throw New InvalidOperationException("Nothing has been copied.")
            End If
            Dim intSrcRows As Integer = src.intRow2 - src.intRow1 + 1
            Dim intSrcCols As Integer = src.intCol2 - src.intCol1 + 1
            Dim intRows As Integer = intRow2 - intRow1 + 1
            Dim intCols As Integer = intCol2 - intCol1 + 1
            Dim intRowTimes As Integer = 1
            Dim intColTimes As Integer = 1
            If intRows Mod intSrcRows = 0 AndAlso intCols Mod intSrcCols = 0 Then
                intRowTimes = intRows \ intSrcRows
                intColTimes = intCols \ intSrcCols
            End If
            Dim xlSrc As IXLRange = src.funcXLRange()
            For i As Integer = 0 To intRowTimes - 1
                For j As Integer = 0 To intColTimes - 1
                    Dim intR As Integer = intRow1 + i * intSrcRows
                    Dim intC As Integer = intCol1 + j * intSrcCols
                    If src.objSheet.Sheet Is objSheet.Sheet AndAlso intR = src.intRow1 AndAlso intC = src.intCol1 Then
                        Continue For
                    End If
                    xlSrc.CopyTo(objSheet.Sheet.Cell(intR, intC))
                Next
            Next
        End Sub

        ''' <summary>Makes this range the sheet's selection, its top-left cell the active cell.</summary>
        Public Sub [Select]()
            objSheet.Sheet.SelectedRanges.RemoveAll()
            funcXLRange().Select()
            objSheet.Sheet.Cell(intRow1, intCol1).SetActive()
        End Sub

    End Class

End Namespace
