' Part of the regulation form. It turns the rows of DetailDataSet.RegulationDataTable into merged
' blocks on regulationFpSpread_Sheet, locks and colours cells for the current edit mode, works out
' the overall content judgement, and builds the print header and the area text.
' subSetRegulationMergeCell numbers the rows and gives each one NewClass1/NewClass2 group keys,
' then calls subSetKaiSou, which reads those keys to set RowSpan. subSetPageEnable applies locks
' by column, repaints through setLockColor, and then reapplies the per-row rules through
' subListControlByJudgeYN, which asks funcGetInputFlg. Every grid method assumes that grid row i
' shows table row i. Form state is shared across calls: mblnAllFlg, strAreaIds and the
' Common.CommonUtils globals.
Imports Common
Imports Common.SpreadUtils
Imports Common.CommonLog
Imports Common.CommonUtils
Imports GrapeCity.Win.PluginInputMan
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Transactions
Imports System.Text
Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

#Region "定数定義"
    'キー定数


#End Region

#Region "メンバー変数定義"
#End Region

    ''' <summary>
    ''' 規制タブのセルをマージする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetRegulationMergeCell()
        ' Gives each row its merge keys. NewClass1 groups adjacent rows that share 規制CAS番号, and
        ' NewClass2 groups adjacent rows that also share 規制新スキーム報告ID. Example: rows
        ' (A,R1),(A,R1),(A,R2),(B,R2) get NewClass1 0,0,0,1 and NewClass2 0,0,1,2.
        CommonLog.Loggers.Out.Info("subSetRegulationMergeCell() start")
        Try
            ' With an empty table the method returns before No, the keys or any RowSpan are
            ' touched.
            If DetailDataSet.RegulationDataTable.Rows.Count = 0 Then
                Return
            End If
            Dim intClass1 As Integer = 0
            Dim intClass2 As Integer = 0
            Dim drwTmp As Common.CommonDataSet.RegulationDataTableRow
            Dim drwTmpPrvious As Common.CommonDataSet.RegulationDataTableRow

            ' Row 0 seeds both counters at 0. The loop below starts at row 1 and always compares
            ' against the row before it.
            drwTmpPrvious = DetailDataSet.RegulationDataTable(0)
            drwTmpPrvious.NewClass1 = intClass1.ToString
            drwTmpPrvious.NewClass2 = intClass2.ToString
            'No.を設定する
            For i As Integer = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                ' No is the 1-based table position. subSetKaiSou sorts its group selections by NO,
                ' so No must be set before the spans are worked out.
                drwTmp = DetailDataSet.RegulationDataTable(i)
                drwTmp.No = i + 1
            Next

            ' Only neighbouring rows are compared. A CAS value that comes back after a different
            ' CAS starts a new NewClass1 block rather than joining the earlier one.
            For intRow As Integer = 1 To DetailDataSet.RegulationDataTable.Rows.Count - 1 Step 1
                drwTmp = DetailDataSet.RegulationDataTable(intRow)
                'CASが同じ場合個の大枠は同じ
                If drwTmpPrvious.規制CAS番号.Equals(drwTmp.規制CAS番号) Then
                    drwTmp.NewClass1 = drwTmpPrvious.NewClass1

                    '入力フラグが同じ場合、左から3,4,5,6,7,8列の行はマージ
                    If drwTmpPrvious.規制新スキーム報告ID.Equals(drwTmp.規制新スキーム報告ID) Then
                        ' A matching report ID inside the same CAS reuses the previous sub-block
                        ' key, so the row joins the merged columns above it.
                        drwTmp.NewClass2 = drwTmpPrvious.NewClass2
                    Else
                        '違うの場合共通化しない
                        intClass2 += 1
                        ' intClass2 is one counter for the whole table and is never reset per CAS.
                        ' NewClass2 values are therefore unique across the table, which lets
                        ' subSetKaiSou select a sub-block by NewClass2 alone.
                        drwTmp.NewClass2 = intClass2.ToString
                    End If
                Else
                    'CASが違う場合大枠は違う
                    intClass1 += 1
                    ' A CAS change moves intClass2 on too, even when the report ID is the same.
                    ' This keeps a NewClass2 block from ever crossing the edge of a NewClass1
                    ' block.
                    intClass2 += 1
                    drwTmp.NewClass1 = intClass1.ToString
                    drwTmp.NewClass2 = intClass2.ToString
                End If
                ' The current row becomes the basis for the next comparison. This is why grouping
                ' depends on table order.
                drwTmpPrvious = drwTmp
            Next
            '開始位置と幅設定
            Call subSetKaiSou()
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetRegulationMergeCell() end")
        End Try
    End Sub
    ''' <summary>
    ''' 確定する時の印刷情報
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function fundtbPrintHeader() As DataTable
        ' Builds a one-row table named "IAC01Header" whose five columns are filled from the header
        ' text boxes. Columns.Add with only a name makes String columns. Whatever reads this table
        ' must use these exact table and column names.
        CommonLog.Loggers.Out.Info("fundtbPrintHeader() start")
        Try
            '印刷情報を定義する
            Dim dtbPrintHeader As New DataTable
            dtbPrintHeader.TableName = "IAC01Header"
            dtbPrintHeader.Columns.Add("製品品番")
            dtbPrintHeader.Columns.Add("製品名")
            dtbPrintHeader.Columns.Add("確定日時")
            dtbPrintHeader.Columns.Add("対象エリア")
            dtbPrintHeader.Columns.Add("含有総合判定")

            dtbPrintHeader.Rows.Add()
            dtbPrintHeader.Rows(0)("製品品番") = txt_ProductNo.Text
            dtbPrintHeader.Rows(0)("製品名") = txt_ProductName.Text
            dtbPrintHeader.Rows(0)("確定日時") = txt_DecisionTime.Text
            dtbPrintHeader.Rows(0)("対象エリア") = txt_ObjectEria.Text
            dtbPrintHeader.Rows(0)("含有総合判定") = txt_ContentJudge.Text

            Return dtbPrintHeader
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("fundtbPrintHeader() end")
        End Try
    End Function
    ''' <summary>
    ''' 対象エリアの情報を作成する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcstrArea() As String
        ' Joins the display names of the areas in _dtbArea with commas, taking the name from
        ' column 1, 2 or 3 by interface language. As a side effect it appends each area ID to
        ' strAreaIds. Example (Japanese): rows (ID "A1", column 2 "X") and (ID "A2", column 2 "Y")
        ' return "X,Y" and add "A1', 'A2".
        CommonLog.Loggers.Out.Info("funcstrArea() start")
        Try
            Dim strValue As String = String.Empty
            If _dtbArea.Rows.Count > 0 Then
                ' Only "Chinese", "Japanese" and "English" are handled. Any other language value
                ' returns an empty string and leaves strAreaIds unchanged.
                Select Case Common.CommonUtils.P_strLanName
                    Case "Chinese"
                        Dim drwArea As DataRow
                        For Each drwArea In _dtbArea.Rows
                            ' A row whose area ID converts to an empty string is left out of both
                            ' the display list and strAreaIds.
                            If Not String.IsNullOrEmpty(funcStrConverToString(drwArea.Item(C_AREA_ID))) Then
                                strValue = strValue + drwArea.Item(1).ToString + ","

                                ' strAreaIds is not cleared here. Each call adds onto its current
                                ' content, joined by "', '", and the first opening quote and the
                                ' last closing quote are left to the text that wraps it.
                                If String.IsNullOrEmpty(strAreaIds) Then
                                    strAreaIds = drwArea.Item(C_AREA_ID).ToString
                                Else
                                    strAreaIds = strAreaIds + "', '" + drwArea.Item(C_AREA_ID).ToString
                                End If
                            End If
                        Next
                        If Not String.IsNullOrEmpty(strValue) Then
                            ' Removes the trailing comma that the loop adds after every name. An
                            ' empty result is left as it is.
                            strValue = strValue.Substring(0, strValue.Length - 1)
                        End If
                    Case "Japanese"
                        Dim drwArea As DataRow
                        For Each drwArea In _dtbArea.Rows
                            If Not String.IsNullOrEmpty(funcStrConverToString(drwArea.Item(C_AREA_ID))) Then
                                strValue = strValue + drwArea.Item(2).ToString + ","

                                If String.IsNullOrEmpty(strAreaIds) Then
                                    strAreaIds = drwArea.Item(C_AREA_ID).ToString
                                Else
                                    strAreaIds = strAreaIds + "', '" + drwArea.Item(C_AREA_ID).ToString
                                End If

                            End If
                        Next
                        If Not String.IsNullOrEmpty(strValue) Then
                            strValue = strValue.Substring(0, strValue.Length - 1)
                        End If
                    Case "English"
                        Dim drwArea As DataRow
                        For Each drwArea In _dtbArea.Rows
                            If Not String.IsNullOrEmpty(funcStrConverToString(drwArea.Item(C_AREA_ID))) Then
                                strValue = strValue + drwArea.Item(3).ToString + ","

                                If String.IsNullOrEmpty(strAreaIds) Then
                                    strAreaIds = drwArea.Item(C_AREA_ID).ToString
                                Else
                                    strAreaIds = strAreaIds + "', '" + drwArea.Item(C_AREA_ID).ToString
                                End If

                            End If
                        Next
                        If Not String.IsNullOrEmpty(strValue) Then
                            strValue = strValue.Substring(0, strValue.Length - 1)
                        End If
                End Select

            End If
            Return strValue
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcstrArea() end")
        End Try
    End Function
    ''' <summary>
    ''' 入力フラグを取得
    ''' </summary>
    ''' <param name="strAreaID">エリアid</param>
    ''' <param name="strReportID">新スキーム報告対象id</param>    
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcGetInputFlg(ByVal strAreaID As String, ByVal strReportID As String) As String
        ' Returns "1" when the area is marked as needing input for this report ID, and an empty
        ' string otherwise. Callers only test whether the result is empty.
        Dim rowArray() As DataRow
        Dim strInputFlg As String = String.Empty
        Try
            ' Once mblnAllFlg is True it is never cleared in this method, so every later call
            ' returns "1" whatever area or report ID is passed.
            If mblnAllFlg = True Then
                strInputFlg = "1"
                Return strInputFlg
            End If
            ' A row with NS_REPORT_ID 'ALL' and INPUT_FLAG '1' for the area covers every report.
            ' Finding one sets the shared flag, which short-circuits later calls.
            rowArray = mdtbAreaReguration.Select("AREA_ID ='" & strAreaID & _
                                                         "' AND NS_REPORT_ID ='ALL' AND INPUT_FLAG ='1'")
            If rowArray.Length > 0 Then
                mblnAllFlg = True
                strInputFlg = "1"
                Return strInputFlg
            End If

            ' If there is no ALL row, the area must have a row for this exact report ID with
            ' INPUT_FLAG '1'.
            rowArray = mdtbAreaReguration.Select("AREA_ID ='" & strAreaID & _
                                                         "' AND NS_REPORT_ID ='" & strReportID & _
                                                         "' AND INPUT_FLAG ='1'")
            If rowArray.Length > 0 Then
                strInputFlg = "1"
            End If
        Catch ex As Exception
            Throw ex
        End Try

        Return strInputFlg

    End Function
    ''' <summary>
    '''  含有判定をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetGanYuHanTei()
        ' Works out the overall judgement: "Y" if any row is Y, "N" only if every row is N, and
        ' empty otherwise. Example: judgements Y, N, blank give "Y"; N, N, blank give empty.
        CommonLog.Loggers.Out.Info("subSetGanYuHanTei() start")
        Try
            ' With no rows, txt_ContentJudge is left holding whatever it showed before.
            If DetailDataSet.RegulationDataTable.Rows.Count > 0 Then
                If DetailDataSet.RegulationDataTable.Select("規制含有判定='Y'").Length > 0 Then
                    txt_ContentJudge.Text = "Y"
                ElseIf DetailDataSet.RegulationDataTable.Select("規制含有判定='N'").Length = DetailDataSet.RegulationDataTable.Rows.Count Then
                    txt_ContentJudge.Text = "N"
                Else
                    txt_ContentJudge.Text = String.Empty
                End If

            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetGanYuHanTei() end")
        End Try
    End Sub
    ''' <summary>
    ''' 画面の入力可否を設定する
    ''' </summary>
    ''' <param name="blnFlg">True:入力不可</param>
    ''' <remarks></remarks>
    Private Sub subSetPageEnable(ByVal blnFlg As Boolean)
        ' blnFlg True makes the screen read-only and False makes it editable. Both branches finish
        ' by repainting through setLockColor. Only the editable branch then applies the per-row
        ' judgement rules.
        CommonLog.Loggers.Out.Info("subSetPageEnable(Boolean) start")
        Try
            If blnFlg Then
                ' Only direct children of the form are scanned. Buttons inside containers are not
                ' changed.
                For intIdx As Integer = 0 To Me.Controls.Count - 1
                    If TypeOf Me.Controls(intIdx) Is System.Windows.Forms.Button Then
                        Me.Controls(intIdx).Enabled = False
                    End If
                Next
                ' In read-only mode every grid column except Umu is locked.
                For intCol As Integer = 0 To regulationFpSpread_Sheet.ColumnCount - 1
                    If intCol <> enmDataGridColIndex.Umu Then
                        regulationFpSpread_Sheet.Columns(intCol).Locked = True
                    End If
                Next
                ' These input cells are also locked one by one. The editable branch does not clear
                ' these cell locks itself; the closing loop through subListControlByJudgeYN
                ' unlocks them for rows not judged N.
                For intRow As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Max_Content).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Content).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Content_Unit).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use_Code).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use_Part).Locked = True
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Comment).Locked = True
                Next
                ' Header row 2 of ContentJudge and header rows 1 and 2 of Max_Content hold their
                ' own lockable cells, which are locked with the body.
                regulationFpSpread_Sheet.ColumnHeader.Cells(2, enmDataGridColIndex.ContentJudge).Locked = True
                regulationFpSpread_Sheet.ColumnHeader.Cells(1, enmDataGridColIndex.Max_Content).Locked = True
                regulationFpSpread_Sheet.ColumnHeader.Cells(2, enmDataGridColIndex.Max_Content).Locked = True
            Else
                For intIdx As Integer = 0 To Me.Controls.Count - 1
                    If TypeOf Me.Controls(intIdx) Is System.Windows.Forms.Button Then
                        Me.Controls(intIdx).Enabled = True
                    End If
                Next
                ' In editable mode the fixed reference columns stay locked and all other columns
                ' are unlocked. setLockColor then paints them grey or white from this column
                ' state.
                For intCol As Integer = 0 To regulationFpSpread_Sheet.ColumnCount - 1
                    Select Case intCol
                        Case enmDataGridColIndex.No, enmDataGridColIndex.Cas_No, enmDataGridColIndex.Substance_Group, _
                             enmDataGridColIndex.RegulationId, enmDataGridColIndex.Laws_Regulations, enmDataGridColIndex.Classification, _
                             enmDataGridColIndex.Report_Use, enmDataGridColIndex.Threshold_Denominator, enmDataGridColIndex.Use_Code
                            regulationFpSpread_Sheet.Columns(intCol).Locked = True
                        Case Else
                            regulationFpSpread_Sheet.Columns(intCol).Locked = False
                    End Select
                Next
                regulationFpSpread_Sheet.ColumnHeader.Cells(2, enmDataGridColIndex.ContentJudge).Locked = False
                regulationFpSpread_Sheet.ColumnHeader.Cells(1, enmDataGridColIndex.Max_Content).Locked = False
                regulationFpSpread_Sheet.ColumnHeader.Cells(2, enmDataGridColIndex.Max_Content).Locked = False
            End If
            '背景色設定
            Call setLockColor()
            ' This must run after setLockColor. Otherwise the column-based repaint would overwrite
            ' the grey colour and locks that N rows get cell by cell.
            If Not blnFlg Then
                For intRow As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                    Call subListControlByJudgeYN(intRow)
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetPageEnable(Boolean) end")
        End Try
    End Sub
    ''' <summary>
    ''' 開始位置と幅を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetKaiSou()
        ' Sets RowSpan from the NewClass keys. Columns 0–2 (Cas_No to Umu) span a whole NewClass1
        ' block, and columns 3–8 plus 15 span each NewClass2 block. Trace: NewClass1 0 covers rows
        ' 0–2, and NewClass2 0 covers rows 0–1 and NewClass2 1 covers row 2. Row 0 gets span 3 and
        ' sub-span 2, row 2 gets sub-span 1, and then intRow jumps to 3.
        CommonLog.Loggers.Out.Info("subSetKaiSou() start")
        Try
            Dim drwTmp As Common.CommonDataSet.RegulationDataTableRow
            Dim drwClass1() As DataRow
            Dim intClass1 As Integer
            Dim intRow As Integer
            Dim drwClass2() As DataRow
            Dim intClass2 As Integer
            Dim intSubRow As Integer

            For intRow = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                If intRow = 145 Then
                    CommonLog.Loggers.Out.Info(intRow)
                End If
                drwTmp = CType(DetailDataSet.RegulationDataTable.Rows(intRow), Common.CommonDataSet.RegulationDataTableRow)
                intClass1 = CInt(drwTmp.NewClass1)
                ' The filter compares NewClass1 as text, and sorting by NO keeps the block in
                ' table order. Each block's rows are assumed to sit next to each other, which
                ' subSetRegulationMergeCell guarantees.
                drwClass1 = DetailDataSet.RegulationDataTable.Select("NewClass1 = '" & CStr(intClass1) & "' ", " NO asc")
                regulationFpSpread_Sheet.Cells(intRow, 0).RowSpan = drwClass1.Length
                regulationFpSpread_Sheet.Cells(intRow, 1).RowSpan = drwClass1.Length
                regulationFpSpread_Sheet.Cells(intRow, 2).RowSpan = drwClass1.Length
                For intSubRow = 0 To drwClass1.Length - 1
                    intClass2 = CInt(drwClass1(intSubRow)("NewClass2"))
                    drwClass2 = DetailDataSet.RegulationDataTable.Select("NewClass2 = '" & CStr(intClass2) & "'", " NO asc")
                    ' intRow + intSubRow is the grid row of the first row in this sub-block, so
                    ' the span is set on that top cell.
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 3).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 4).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 5).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 6).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 7).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 8).RowSpan = drwClass2.Length
                    regulationFpSpread_Sheet.Cells(intRow + intSubRow, 15).RowSpan = drwClass2.Length
                    ' Moves intSubRow to the last row of the sub-block, and Next then steps to the
                    ' first row of the next one. Changing a For counter inside the loop takes
                    ' effect in VB.
                    intSubRow = intSubRow + drwClass2.Length - 1
                Next
                ' Skips the rest of the NewClass1 block in the same way, so spans are set only on
                ' the top row of each block.
                intRow = intRow + drwClass1.Length - 1
            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetKaiSou() end")
        End Try
    End Sub
    ''' <summary>
    ''' 画面サイズを保存する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setFromSize()
        ' When the form is maximised only P_boolFlg is set, and the previously stored height and
        ' width are kept. Otherwise the current size is stored and the flag is cleared.
        CommonLog.Loggers.Out.Info("setFromSize() start")
        Try
            If WindowState = FormWindowState.Maximized Then
                Common.CommonUtils.P_boolFlg = True
                Return
            End If
            Common.CommonUtils.P_boolFlg = False
            Common.CommonUtils.P_intHeigth = Me.Height
            Common.CommonUtils.P_intWidth = Me.Width
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("setFromSize() end")
        End Try
    End Sub
    ''' <summary>
    ''' ロック列の背景色を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setLockColor()
        ' Paints every cell, and its column, grey (216,216,216) when the column is locked and
        ' white when it is not. Cell-level locks are ignored. With zero rows nothing is painted,
        ' not even the column colours.
        CommonLog.Loggers.Out.Info("setLockColor() start")
        Try
            For intRow As Integer = 0 To regulationFpSpread_Sheet.RowCount - 1
                For intCol As Integer = 0 To regulationFpSpread_Sheet.ColumnCount - 1
                    If regulationFpSpread_Sheet.Columns(intCol).Locked Then
                        regulationFpSpread_Sheet.Cells(intRow, intCol).BackColor = Color.FromArgb(216, 216, 216)
                        regulationFpSpread_Sheet.Columns(intCol).BackColor = Color.FromArgb(216, 216, 216)
                    Else
                        regulationFpSpread_Sheet.Cells(intRow, intCol).BackColor = Color.White
                        regulationFpSpread_Sheet.Columns(intCol).BackColor = Color.White
                    End If
                Next
            Next
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("setLockColor() end")
        End Try
    End Sub
    ''' <summary>
    ''' メッセージダイアログを表示する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subDispMsgDialog()
        CommonLog.Loggers.Out.Info("subDispMsgDialog() start")
        Try
            ' The dialog is skipped while finalizing and once the user has chosen not to see it
            ' again.
            If Not blnFinalizeFlg AndAlso Not Common.CommonUtils.P_boolNoDispMsgFlg Then
                aMessageInfo = New A_MessageInfo()
                aMessageInfo.Owner = Me
                ' ShowDialog blocks until the dialog closes, so the status read below reflects the
                ' user's final choice.
                aMessageInfo.ShowDialog()
                aMessageInfo.Focus()
                ' Storing the dialog's status in the global flag means that once it returns True,
                ' later calls anywhere that check P_boolNoDispMsgFlg skip the dialog.
                Common.CommonUtils.P_boolNoDispMsgFlg = aMessageInfo.funcGetStatus()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subDispMsgDialog() end")
        End Try
    End Sub
    ''' <summary>
    ''' 入力済みの項目があるかを取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcGetInputState() As Boolean
        ' Returns True as soon as any row has a non-empty judgement, rate, amount, unit, use code,
        ' use, part or comment. An empty table returns False.
        Dim blnInput As Boolean = False
        Dim intRow As Integer
        Dim drwTmp As Common.CommonDataSet.RegulationDataTableRow
        Try
            For intRow = 0 To DetailDataSet.RegulationDataTable.Rows.Count - 1
                drwTmp = DetailDataSet.RegulationDataTable(intRow)
                If Not String.IsNullOrEmpty(drwTmp.規制含有判定) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制含有率) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制含有量) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.単位) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制用途コード) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制使用用途) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制使用部位) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制コメント) Then
                    blnInput = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return blnInput
    End Function
    ''' <summary>
    ''' 含有判定により行の入力可否を設定する
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <remarks></remarks>
    Private Sub subListControlByJudgeYN(ByVal intRow As Integer)
        ' Applies the row's content judgement to its input cells. intRow must be valid in both the
        ' grid and RegulationDataTable, because the two share row indices.
        Dim strJudge As String
        Dim drwTmp As Common.CommonDataSet.RegulationDataTableRow
        With regulationFpSpread_Sheet
            drwTmp = DetailDataSet.RegulationDataTable(intRow)
            strJudge = .Cells(intRow, enmDataGridColIndex.ContentJudge).Text
            ' Only an exact "N" clears and locks the row. Y, blank or any other text leaves the
            ' row editable.
            If "N".Equals(strJudge) Then
                .Cells(intRow, enmDataGridColIndex.Max_Content).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Max_Content).Locked = True
                .Cells(intRow, enmDataGridColIndex.Max_Content).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Content).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Content).Locked = True
                .Cells(intRow, enmDataGridColIndex.Content).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Content_Unit).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Content_Unit).Locked = True
                .Cells(intRow, enmDataGridColIndex.Content_Unit).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Use_Code).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Use_Code).Locked = True
                .Cells(intRow, enmDataGridColIndex.Use_Code).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Use).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Use).Locked = True
                .Cells(intRow, enmDataGridColIndex.Use).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Use_Part).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Use_Part).Locked = True
                .Cells(intRow, enmDataGridColIndex.Use_Part).BackColor = Color.FromArgb(216, 216, 216)
                .Cells(intRow, enmDataGridColIndex.Comment).Text = String.Empty
                .Cells(intRow, enmDataGridColIndex.Comment).Locked = True
                .Cells(intRow, enmDataGridColIndex.Comment).BackColor = Color.FromArgb(216, 216, 216)
                ' The judgement cell gets the Y/N combo cell type again after its neighbours are
                ' cleared.
                .Cells(intRow, enmDataGridColIndex.ContentJudge).CellType = comboCellTypeYN
                ' The data row fields are cleared as well as the grid text, so the cleared values
                ' do not stay in DetailDataSet.
                DetailDataSet.RegulationDataTable(intRow).規制含有率 = String.Empty
                DetailDataSet.RegulationDataTable(intRow).規制含有量 = String.Empty
                DetailDataSet.RegulationDataTable(intRow).単位 = String.Empty
                DetailDataSet.RegulationDataTable(intRow).規制用途コード = String.Empty
                DetailDataSet.RegulationDataTable(intRow).規制使用用途 = String.Empty
                DetailDataSet.RegulationDataTable(intRow).規制使用部位 = String.Empty
                DetailDataSet.RegulationDataTable(intRow).規制種別ID = String.Empty
                DetailDataSet.RegulationDataTable(intRow).用途コードID = String.Empty
            Else
                ' Unlocks the input cells and paints them white again. Use_Code is unlocked but
                ' its colour is left as it was.
                .Cells(intRow, enmDataGridColIndex.Max_Content).Locked = False
                .Cells(intRow, enmDataGridColIndex.Max_Content).BackColor = Color.White
                .Cells(intRow, enmDataGridColIndex.Content).Locked = False
                .Cells(intRow, enmDataGridColIndex.Content).BackColor = Color.White
                .Cells(intRow, enmDataGridColIndex.Content_Unit).Locked = False
                .Cells(intRow, enmDataGridColIndex.Content_Unit).BackColor = Color.White
                .Cells(intRow, enmDataGridColIndex.Use_Code).Locked = False
                .Cells(intRow, enmDataGridColIndex.Use).Locked = False
                .Cells(intRow, enmDataGridColIndex.Use).BackColor = Color.White
                .Cells(intRow, enmDataGridColIndex.Use_Part).Locked = False
                .Cells(intRow, enmDataGridColIndex.Use_Part).BackColor = Color.White
                .Cells(intRow, enmDataGridColIndex.Comment).Locked = False
                .Cells(intRow, enmDataGridColIndex.Comment).BackColor = Color.White
                ' The red required message is shown only when the use code is empty, the input
                ' status is not cstrINPUT_STATUS_SURE, and funcGetInputFlg reports input as
                ' required for this area and report ID.
                If String.IsNullOrEmpty(drwTmp.規制用途コード) AndAlso _
                   Not strInputStatus.Equals(cstrINPUT_STATUS_SURE) AndAlso _
                   Not String.IsNullOrEmpty(funcGetInputFlg(drwTmp.規制エリアID, drwTmp.規制新スキーム報告ID)) Then
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use_Code).Value = mstrRequiredMsg
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use_Code).ForeColor = Color.Red
                    regulationFpSpread_Sheet.Cells(intRow, enmDataGridColIndex.Use_Code).HorizontalAlignment = CellHorizontalAlignment.Center
                End If
            End If
        End With
    End Sub
    ''' <summary>
    ''' 指定範囲の行に入力済みの項目があるかを取得する
    ''' </summary>
    ''' <param name="intStartRowNum">開始行</param>
    ''' <param name="intRowCnt">行数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcGetInputStateForJudgeYN(ByVal intStartRowNum As Integer, ByVal intRowCnt As Integer) As Boolean
        ' Like funcGetInputState, but limited to rows intStartRowNum through intStartRowNum +
        ' intRowCnt − 1. The judgement and comment fields are not checked. intRowCnt 0 returns
        ' False, and the range must lie inside the table.
        Dim blnInput As Boolean = False
        Dim intRow As Integer
        Dim drwTmp As Common.CommonDataSet.RegulationDataTableRow
        Try
            For intRow = intStartRowNum To intStartRowNum + intRowCnt - 1
                drwTmp = DetailDataSet.RegulationDataTable(intRow)
                If Not String.IsNullOrEmpty(drwTmp.規制含有率) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制含有量) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.単位) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制用途コード) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制使用用途) Then
                    blnInput = True
                    Exit For
                End If
                If Not String.IsNullOrEmpty(drwTmp.規制使用部位) Then
                    blnInput = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return blnInput
    End Function
    ''' <summary>
    ''' ログファイルに書き込む
    ''' </summary>
    ''' <param name="Path">ファイルパス</param>
    ''' <param name="message">メッセージ</param>
    ''' <param name="writeflg">追記フラグ</param>
    ''' <remarks></remarks>
    Private Sub subWriteConvlog(ByVal Path As String, ByVal message As String, ByVal writeflg As Boolean)
        ' writeflg True appends to the file and False overwrites it. The text is written with
        ' sjisEnc. The writer is opened before the Try, so an error while opening is raised
        ' without reaching the Finally.
        Dim swWriter As New System.IO.StreamWriter(Path, writeflg, sjisEnc)
        Try
            swWriter.WriteLine(message)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally flushes and releases the file even if WriteLine throws.
            swWriter.Close()
        End Try
    End Sub
    ''' <summary>
    ''' 小数の右側のゼロを除いた文字列に変換する
    ''' </summary>
    ''' <param name="decValue">値</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function funcDecToStringByRZeroSuppress(ByVal decValue As Decimal) As String
        ' Formats a decimal without trailing fractional zeros. Examples: 12.500 gives "12.5",
        ' 0.0500 gives "0.05", −0.250 gives "-0.25", and 0 gives "0".
        Dim strResult As String = String.Empty
        ' Val turns the absolute value into a Double, and Double.ToString drops trailing zeros,
        ' for example 12.500 to "12.5".
        strResult = Val(Math.Abs(decValue)).ToString
        ' For magnitudes strictly between 0 and 1 the decimal text is used instead.
        ' Decimal.ToString keeps scale zeros, and TrimEnd removes only trailing '0' characters, so
        ' 0.0500 becomes "0.05" with its leading zero kept.
        If 0 < Math.Abs(decValue) And Math.Abs(decValue) < 1 Then
            strResult = Math.Abs(decValue).ToString.TrimEnd(CChar((0).ToString))
        End If
        ' The sign is removed above and added back here, so the trimming only ever sees a positive
        ' value.
        If decValue < 0 Then
            strResult = "-" & strResult
        End If
        Return strResult
    End Function

    Private Sub A_Regulation_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' All load-time setup is handed to subLoad.
        subLoad()
    End Sub

    ''' <summary>
    ''' Maps grid column roles to sheet column indices. subSetKaiSou relies on this order: 0–2 are
    ''' the CAS-level merged columns, and 3–8 plus Comment (15) are the report-level merged columns.
    ''' </summary>
    Private Enum enmDataGridColIndex As Integer
        ''' <summary>
        ''' No is −1, so it matches no sheet column index.
        ''' </summary>
        No = -1
        Cas_No = 0
        Substance_Group = 1
        Umu = 2
        RegulationId = 3
        Laws_Regulations = 4
        Classification = 5
        Report_Use = 6
        Threshold_Denominator = 7
        ContentJudge = 8
        Max_Content = 9
        Content = 10
        Content_Unit = 11
        Use_Code = 12
        Use = 13
        Use_Part = 14
        Comment = 15
        NsReportId = 16
        reporting_treshold = 17
    End Enum

    ''' <summary>
    ''' Uses the same indices as enmDataGridColIndex up to Comment, but names index 6 Report_UseCode
    ''' and has no entries for 16 or 17.
    ''' </summary>
    Private Enum enmDataGridColNameIndex As Integer
        No = -1
        Cas_No = 0
        Substance_Group = 1
        Umu = 2
        RegulationId = 3
        Laws_Regulations = 4
        Classification = 5
        Report_UseCode = 6
        Threshold_Denominator = 7
        ContentJudge = 8
        Max_Content = 9
        Content = 10
        Content_Unit = 11
        Use_Code = 12
        Use = 13
        Use_Part = 14
        Comment = 15
    End Enum
End Class
