' Handles events on the ingredient grid IngredientSpread and prepares its display from
' DetailDataSet.IngredientInfoDataTable. A double-click on one of nine link columns reads a
' "screen;text" condition from the active table row and opens a popup through funcblnShowPopUp.
' MouseDown and MouseUp work as a pair through intClickRowIndex, intClickColIndex and blnClickFlg:
' the first locks a chosen column-header cell while the left button is held, and the second
' unlocks it. After a paste, column 8 is rewritten from its displayed text. subSpreadDisplay sets
' locking, visibility, keys and fonts, while subSetLanguage builds the window title and translated
' strings and needs the owner form to be an A_BasicInfo.
Imports Common

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "イベント"

    ''' <summary>
    ''' セルをダブルクリック時のイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_CellDoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles IngredientSpread.CellDoubleClick
        ' The start and end log lines bracket every call, because the Finally block also runs when
        ' Exit Try or Exit Sub leaves the Try block early.
        CommonLog.Loggers.Out.Info("IngredientSpread_CellDoubleClick(System.Object, System.EventArgs) start")

        Try
            'ヘッダーを押下する場合、終了
            If e.ColumnHeader = True Then
                ' A double-click on a column header opens nothing, but the end log in Finally is
                ' still written.
                Exit Try
            End If

            ' These defaults, screen 0 and an empty text, go to funcblnShowPopUp when the
            ' condition string has no text part or has more than two parts.
            Dim drIngredientInfoDataTableNowRow As CommonDataSet.IngredientInfoDataTableRow
            Dim intdefaultScreen As Integer = 0
            Dim strdefaultOpenText As String = String.Empty
            Dim strSplitString As String()

            ' Each branch pairs a column with one LR or IC field and one display-condition field:
            ' 17→LR01/_01, 19→LR02/_02, 21→LR03/_03, 23→LR04/_04, 25→LR05/_05, 27→LR06/_06,
            ' 29→LR07/_07, 31→IC01/_08 and 33→IC02/_09. Any other column does nothing. The row
            ' comes from the sheet's ActiveRowIndex used as a DataTable index, so sheet rows and
            ' table rows must be in the same order.
            If e.Column = 17 Then
                '劣化統計
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' The Is...Null check has to come before the property is read, because a typed
                ' DataRow property throws StrongTypingException when the field is DBNull. A null
                ' or empty LR01 opens no popup.
                If drIngredientInfoDataTableNowRow.IsLR01Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR01) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_01) Then
                        ' The string is split on the first character of strSemicolon. "3;abc"
                        ' gives screen 3 and text "abc", and "3" alone gives screen 3 with empty
                        ' text. "3;a;b" gives three parts, so the text stays empty. A non-numeric
                        ' first part makes CInt throw, and the Catch block reports it.
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_01.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        ' Columns 17, 19, 21, 23, 31 and 33 call the two-argument form of
                        ' funcblnShowPopUp. Only columns 25, 27 and 29 pass a third argument.
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If

            ElseIf e.Column = 19 Then
                '劣化傾向
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch works like the column 17 branch, but reads LR02 and display
                ' condition 02.
                If drIngredientInfoDataTableNowRow.IsLR02Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR02) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_02) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_02.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If
            ElseIf e.Column = 23 Then
                '故障統計
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch handles column 23, which is tested before column 21. The branches
                ' exclude each other, so their order does not change which one runs.
                If drIngredientInfoDataTableNowRow.IsLR04Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR04) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_04) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_04.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If
            ElseIf e.Column = 21 Then
                '故障傾向
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch handles column 21 with LR03 and display condition 03.
                If drIngredientInfoDataTableNowRow.IsLR03Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR03) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_03) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_03.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If
            ElseIf e.Column = 25 Then
                '劣化統計(目標)
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch handles column 25 with LR05 and display condition 05.
                If drIngredientInfoDataTableNowRow.IsLR05Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR05) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_05) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_05.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        ' The third argument is 0 here. Column 27 passes 2 and column 29 passes 1,
                        ' so these three columns differ only in this value and in the fields they
                        ' read.
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText, 0)
                    End If
                End If
            ElseIf e.Column = 27 Then
                '劣化傾向(目標)
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch handles column 27 with LR06 and display condition 06.
                If drIngredientInfoDataTableNowRow.IsLR06Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR06) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_06) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_06.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText, 2)
                    End If
                End If
            ElseIf e.Column = 29 Then
                '適用手法
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' This branch handles column 29 with LR07 and display condition 07.
                If drIngredientInfoDataTableNowRow.IsLR07Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.LR07) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_07) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_07.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText, 1)
                    End If
                End If
            ElseIf e.Column = 31 Then
                '修正履歴
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                ' Columns 31 and 33 read the IC fields instead of LR fields, and they use display
                ' conditions 08 and 09.
                If drIngredientInfoDataTableNowRow.IsIC01Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.IC01) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_08) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_08.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If
            ElseIf e.Column = 33 Then
                '問合せ先
                drIngredientInfoDataTableNowRow = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(IngredientSpread_Sheet.ActiveRowIndex), CommonDataSet.IngredientInfoDataTableRow)

                If drIngredientInfoDataTableNowRow.IsIC02Null = True Then
                    Exit Sub
                ElseIf Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.IC02) Then
                    If Not String.IsNullOrEmpty(drIngredientInfoDataTableNowRow.用途画面表示条件_09) Then
                        strSplitString = drIngredientInfoDataTableNowRow.用途画面表示条件_09.Split(CChar(Me.strSemicolon))

                        If strSplitString.Length = 0 Then
                            Exit Sub
                        End If
                        If strSplitString.Length > 0 Then
                            intdefaultScreen = CInt(strSplitString(0))
                        End If
                        If strSplitString.Length = 2 Then
                            strdefaultOpenText = strSplitString(1)
                        End If
                        funcblnShowPopUp(intdefaultScreen, strdefaultOpenText)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a bad number in the condition string, is logged in full. It
            ' is then stored in CommonUtils.errorContent and shown as message AE00198, instead of
            ' being raised out of the event.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("IngredientSpread_CellDoubleClick(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' マウスクリック押下
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles IngredientSpread.MouseDown
        ' Only a left-button press can lock a header cell. Other buttons leave blnClickFlg
        ' unchanged, so the next MouseUp has nothing to unlock.
        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        ' HitTest converts the mouse coordinates into the grid area under the pointer.
        Dim hi As FarPoint.Win.Spread.HitTestInformation = Me.IngredientSpread.HitTest(e.X, e.Y)

        ' Presses that do not land on a column header, or that return no header information, are
        ' ignored.
        If hi Is Nothing OrElse hi.HeaderInfo Is Nothing OrElse hi.Type <> FarPoint.Win.Spread.HitTestType.ColumnHeader Then
            Exit Sub
        End If

        ' Only header row 2, in columns 0, 2, 4, 5, 11 and 12, qualifies, and only while
        ' blnFinalizeFlg is False. For example, a press on row 2, column 11 qualifies, but a press
        ' on row 1, column 11 or row 2, column 3 does not.
        If (hi.HeaderInfo.Column = 0 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) _
            OrElse (hi.HeaderInfo.Column = 2 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) _
            OrElse (hi.HeaderInfo.Column = 4 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) _
            OrElse (hi.HeaderInfo.Column = 5 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) _
            OrElse (hi.HeaderInfo.Column = 11 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) _
            OrElse (hi.HeaderInfo.Column = 12 AndAlso hi.HeaderInfo.Row = 2 AndAlso Me.blnFinalizeFlg = False) Then

            ' The cell coordinates are stored so that MouseUp can unlock the same header cell.
            ' That event has no hit test of its own.
            Me.intClickRowIndex = hi.HeaderInfo.Row
            Me.intClickColIndex = hi.HeaderInfo.Column
            Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = True
            ' Setting blnClickFlg to False marks a locked cell that is waiting for MouseUp.
            Me.blnClickFlg = False
        End If

    End Sub

    ''' <summary>
    ''' マウスクリック終了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles IngredientSpread.MouseUp

        ' MouseUp only acts after a qualifying MouseDown has set blnClickFlg to False. Any other
        ' release leaves the header cells as they are.
        If Me.blnClickFlg = True Then
            Exit Sub
        End If

        ' This unlocks the stored header cell and sets the flag back, so a second MouseUp without
        ' a new qualifying press does nothing.
        Me.IngredientSpread_Sheet.ColumnHeader.Cells(intClickRowIndex, intClickColIndex).Locked = False
        Me.blnClickFlg = True
    End Sub

    ''' <summary>
    ''' ペイスト後発生
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub IngredientSpread_ClipboardPasted(sender As Object, e As FarPoint.Win.Spread.ClipboardPastedEventArgs) Handles IngredientSpread.ClipboardPasted
        CommonLog.Loggers.Out.Info("IngredientSpread_ClipboardPasted(System.Object, System.EventArgs) start")

        Try

            Dim cellrangePaste As FarPoint.Win.Spread.Model.CellRange
            cellrangePaste = e.CellRange

            ' The loop walks every pasted column, but only column 8 is reworked. For example, a
            ' paste that starts at column 6 and spans 4 columns covers columns 6 to 9, so it
            ' includes column 8.
            For i As Integer = cellrangePaste.Column To cellrangePaste.Column + cellrangePaste.ColumnCount - 1
                '供管理者コード
                If i = 8 Then
                    ' Every pasted row in column 8 is processed.
                    For k As Integer = cellrangePaste.Row To cellrangePaste.Row + cellrangePaste.RowCount - 1
                        ' A pasted block can reach past the last sheet row, so the loop stops at
                        ' RowCount - 1 to avoid indexing a row that does not exist.
                        If k > IngredientSpread_Sheet.RowCount - 1 Then
                            Exit For
                        End If

                        ' Writing the cell's Text back into its Value replaces the pasted value
                        ' with the string the cell displays.
                        Me.IngredientSpread_Sheet.Cells(k, 8).Value = Me.IngredientSpread_Sheet.Cells(k, 8).Text
                    Next
                End If
            Next
        Catch ex As Exception
            ' Paste errors are logged and shown as message AE00198, the same way as double-click
            ' errors.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("IngredientSpread_ClipboardPasted(System.Object, System.EventArgs) end")
        End Try
    End Sub

#End Region

#Region "サブルーチン"

    ''' <summary>
    ''' 原料一覧SPREADの結果を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSpreadDisplay()
        CommonLog.Loggers.Out.Info("subSpreadDisplay() start")

        Try

            'データがないかを調べる
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 0 Then
                ' With no rows in the table, the grid keeps its current settings. Only the start
                ' and end logs are written.
                Exit Sub
            End If

            ' Columns 4 to 6 and 16 to 33 are made read-only and given the grey 216,216,216, so
            ' every link column handled by the double-click is locked against editing.
            IngredientSpread_Sheet.Columns(4).Locked = True
            IngredientSpread_Sheet.Columns(4).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(5).Locked = True
            IngredientSpread_Sheet.Columns(5).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(6).Locked = True
            IngredientSpread_Sheet.Columns(6).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(16).Locked = True
            IngredientSpread_Sheet.Columns(16).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(17).Locked = True
            IngredientSpread_Sheet.Columns(17).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(18).Locked = True
            IngredientSpread_Sheet.Columns(18).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(19).Locked = True
            IngredientSpread_Sheet.Columns(19).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(20).Locked = True
            IngredientSpread_Sheet.Columns(20).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(21).Locked = True
            IngredientSpread_Sheet.Columns(21).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(22).Locked = True
            IngredientSpread_Sheet.Columns(22).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(23).Locked = True
            IngredientSpread_Sheet.Columns(23).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(24).Locked = True
            IngredientSpread_Sheet.Columns(24).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(25).Locked = True
            IngredientSpread_Sheet.Columns(25).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(26).Locked = True
            IngredientSpread_Sheet.Columns(26).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(27).Locked = True
            IngredientSpread_Sheet.Columns(27).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(28).Locked = True
            IngredientSpread_Sheet.Columns(28).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(29).Locked = True
            IngredientSpread_Sheet.Columns(29).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(30).Locked = True
            IngredientSpread_Sheet.Columns(30).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(31).Locked = True
            IngredientSpread_Sheet.Columns(31).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(32).Locked = True
            IngredientSpread_Sheet.Columns(32).BackColor = Color.FromArgb(216, 216, 216)
            IngredientSpread_Sheet.Columns(33).Locked = True
            IngredientSpread_Sheet.Columns(33).BackColor = Color.FromArgb(216, 216, 216)

            ' Within columns 0 to 33, only columns 17, 19, 31 and 33 are hidden, and every other
            ' column is shown again. This undoes any earlier hiding in that range.
            For i As Integer = 0 To 33
                If i = 17 Or i = 19 Or i = 31 Or i = 33 Then
                    IngredientSpread_Sheet.Columns(i).Visible = False
                Else
                    IngredientSpread_Sheet.Columns(i).Visible = True
                End If
            Next

            ' Every column after 33 is hidden, whatever the sheet's column count.
            For i As Integer = 34 To IngredientSpread_Sheet.ColumnCount - 1 Step 1
                IngredientSpread_Sheet.Columns(i).Visible = False
            Next

            Me.IngredientSpread.ScrollBarTrackPolicy = FarPoint.Win.Spread.ScrollBarTrackPolicy.Both

            ' Widths are set after visibility, once it is known which columns are shown.
            subSetWidth()

            Dim im As FarPoint.Win.Spread.InputMap
            ' The same key bindings are registered in both the WhenAncestorOfFocused and
            ' WhenFocused input maps. They therefore apply both while a cell editor has focus and
            ' while the spread itself has focus.
            im = IngredientSpread.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)

            ' Ctrl+V pastes values only and Ctrl+X cuts data only. F2 starts editing, and Enter
            ' moves down one row instead of to the next column.
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.X, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
            im.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)

            Dim im2 As FarPoint.Win.Spread.InputMap
            im2 = IngredientSpread.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)

            im2.Put(New FarPoint.Win.Spread.Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            im2.Put(New FarPoint.Win.Spread.Keystroke(Keys.X, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            im2.Put(New FarPoint.Win.Spread.Keystroke(Keys.Return, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
            im2.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

            ' One Font object is shared by every cell. It uses the size from
            ' CommonUtils.P_sinFont, and the nested loop touches rows × columns cells.
            Dim font As New Font("メイリオ", CommonUtils.P_sinFont)

            For i As Integer = 0 To IngredientSpread_Sheet.RowCount - 1
                For J As Integer = 0 To IngredientSpread_Sheet.ColumnCount - 1
                    IngredientSpread_Sheet.Cells(i, J).Font = font
                Next
            Next

            ' The lock colours are applied after the per-cell fonts and before the final
            ' background pass in subSetKaiSou.
            setLockColor()

            CommonUtils.P_SubSetControlFont(Me)

            'スプレッドの結果を基づき、背景色を設定する
            subSetKaiSou()

        Catch ex As Exception
            ' Errors are passed on to the caller, while the end log in Finally is still written.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSpreadDisplay() end")
        End Try
    End Sub

    ''' <summary>
    ''' 言語対応
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            'コントロールの文字列設定
            comLanguage = New Common.CommonLanguageManager
            comLanguage.subTranslateForm(Me)

            subSetOthersLan()

            ' The control font is applied again after translation, because translation has just
            ' replaced the control texts.
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' その他のコントロールに対応
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        Try
            ' Each of the three title parts is looked up by this form's Name and a label key.
            Dim strTfsTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", String.Empty)
            Dim strTfsTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", String.Empty)
            Dim strTfsTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", String.Empty)

            ' The title is the three parts joined with space padding, followed by _strVer.
            ' Japanese and Chinese use 49 and 42 spaces, and English uses 38 and 30. Any other
            ' language name leaves Me.Text unchanged.
            If (CommonUtils.P_strLanName.Equals("Japanese")) Then
                Me.Text = strTfsTitle1 & Space(49) & strTfsTitle2 & Space(42) & strTfsTitle3 & Me._strVer
            ElseIf (CommonUtils.P_strLanName.Equals("English")) Then
                Me.Text = strTfsTitle1 & Space(38) & strTfsTitle2 & Space(30) & strTfsTitle3 & Me._strVer
            ElseIf (CommonUtils.P_strLanName.Equals("Chinese")) Then
                Me.Text = strTfsTitle1 & Space(49) & strTfsTitle2 & Space(42) & strTfsTitle3 & Me._strVer
            End If

            'フォーム名
            strFormName = strTfsTitle2

            '確定する
            strFinalize = comLanguage.funcstrTranslatestr(Me.Name, cstrFINALIZE, "")
            '確定を解除する
            strReleaseFinalize = comLanguage.funcstrTranslatestr(Me.Name, cstrRELEASEFINALIZE, "")

            ' The owner form must be an A_BasicInfo. A different owner type makes DirectCast throw
            ' InvalidCastException, and a Nothing owner fails when Name is read. Either error is
            ' raised to the caller.
            strBasicInfoName = comLanguage.funcstrTranslatestr(DirectCast(Me.Owner, A_BasicInfo).Name, "lbl_Title2", String.Empty)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub


    ''' <summary>
    ''' 並び順を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPaintNo()

        Try
            ' Rows are numbered in table order, starting at 1. For example, three rows get RowNo
            ' 1, 2 and 3, whatever sort order the grid shows. Unlike the other routines, this one
            ' writes no log lines.
            For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1
                DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(i), CommonDataSet.IngredientInfoDataTableRow)("RowNo") = i + 1
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region
End Class
