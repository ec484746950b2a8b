' Stand-in for the FarPoint Spread / GrapeCity InputMan grid controls: FarPoint.Win.Spread.FpSpread (the grid control: painting, mouse, keys, editing, clipboard).
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

    ''' <summary>
    ''' VerticalPosition here holds only Nearest, and HorizontalPosition below is the same. Spread's
    ''' enums also offer top, center and bottom, and left, center and right placements.
    ''' </summary>
    Public Enum VerticalPosition
        Nearest = 3
    End Enum

    Public Enum HorizontalPosition
        Nearest = 3
    End Enum

    ''' <summary>表計算グリッドのコントロール。アクティブシートを描き、クリック・キー・編集を受け付ける</summary>
    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _sheets As SheetViewCollection
        Private _activeSheetIndex As Integer
        Private ReadOnly _vScroll As New VScrollBar()
        Private ReadOnly _hScroll As New HScrollBar()
        Private _topRow As Integer
        Private _leftCol As Integer
        Private _layoutDirty As Boolean = True
        Private _showActivePending As Boolean
        Private ReadOnly _inputMaps As New Dictionary(Of InputMapMode, InputMap)
        Private _borderStyle As BorderStyle = BorderStyle.Fixed3D

        ' 編集
        Private WithEvents _editor As TextBox
        Private WithEvents _combo As ComboBox
        Private _editRow As Integer = -1
        Private _editCol As Integer = -1
        Private _comboOldIndex As Integer = -1

        ' マウス選択
        Private _dragAnchor As Point = New Point(-1, -1)

        Public Event CellClick As EventHandler(Of CellClickEventArgs)
        Public Event CellDoubleClick As EventHandler(Of CellClickEventArgs)
        Public Event Change As EventHandler(Of ChangeEventArgs)
        Public Event EnterCell As EventHandler(Of EnterCellEventArgs)
        ''' <summary>
        ''' SubEditorOpening is declared but nothing here ever raises it, unlike Spread, which
        ''' raises it before a cell's sub-editor opens.
        ''' </summary>
        Public Event SubEditorOpening As EventHandler(Of SubEditorOpeningEventArgs)
        Public Event ClipboardPasted As EventHandler(Of ClipboardPastedEventArgs)
        Public Event ComboCloseUp As EventHandler(Of EditorNotifyEventArgs)

        Public Sub New()
            _sheets = New SheetViewCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            TabStop = True
            BackColor = SystemColors.Control
            _inputMaps(InputMapMode.WhenFocused) = New InputMap()
            _inputMaps(InputMapMode.WhenAncestorOfFocused) = New InputMap()
            _vScroll.Dock = DockStyle.Right
            _hScroll.Dock = DockStyle.Bottom
            _vScroll.Visible = False
            _hScroll.Visible = False
            AddHandler _vScroll.Scroll, AddressOf VScroll_Scroll
            AddHandler _hScroll.Scroll, AddressOf HScroll_Scroll
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
        End Sub

#Region "プロパティ"
        ''' <summary>
        ''' Nothing here reads BorderCollapse, CellNoteIndicatorVisible, SelectionBlockOptions,
        ''' TabStripRatio, TextTipPolicy or ScrollBarTrackPolicy, so setting them changes neither
        ''' drawing nor behaviour. In Spread they control cell borders, note indicators, which
        ''' blocks can be selected, the tab strip width, text tips and scrolling while the thumb is
        ''' dragged.
        ''' </summary>
        Public Property BorderCollapse As BorderCollapse
        Public Property CellNoteIndicatorVisible As Boolean = True
        Public Property EditModeReplace As Boolean
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property VerticalScrollBarPolicy As ScrollBarPolicy
        Public Property SelectionBlockOptions As SelectionBlockOptions = SelectionBlockOptions.Cells
        Public Property TabStripRatio As Double = 0.5
        Public Property TextTipPolicy As TextTipPolicy
        Public Property ScrollBarTrackPolicy As ScrollBarTrackPolicy

        Public Property BorderStyle As BorderStyle
            Get
                Return _borderStyle
            End Get
            Set(value As BorderStyle)
                _borderStyle = value
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Sheets As SheetViewCollection
            Get
                Return _sheets
            End Get
        End Property

        Public Property ActiveSheetIndex As Integer
            Get
                Return _activeSheetIndex
            End Get
            Set(value As Integer)
                EndEdit(True)
                _activeSheetIndex = value
                SheetChanged(ActiveSheet)
            End Set
        End Property

        Public Property ActiveSheet As SheetView
            Get
                If _activeSheetIndex >= 0 AndAlso _activeSheetIndex < _sheets.Count Then Return _sheets(_activeSheetIndex)
                Return Nothing
            End Get
            Set(value As SheetView)
                ActiveSheetIndex = _sheets.IndexOf(value)
            End Set
        End Property

        ''' <summary>編集中か。False を入れると編集を確定して終える</summary>
        Public Property EditMode As Boolean
            Get
                Return _editRow >= 0
            End Get
            Set(value As Boolean)
                If value Then
                    StartEdit(Nothing)
                Else
                    EndEdit(True)
                End If
            End Set
        End Property

        Public Function GetInputMap(mode As InputMapMode) As InputMap
            Return _inputMaps(mode)
        End Function

        ''' <summary>
        ''' Both viewport indices are ignored, and the column becomes the left column of the one
        ''' scrolling area. Spread sets it only for the viewport given.
        ''' </summary>
        Public Sub SetViewportLeftColumn(rowViewportIndex As Integer, columnViewportIndex As Integer, column As Integer)
            _leftCol = column
            SheetChanged(ActiveSheet)
        End Sub

        ''' <summary>
        ''' The empty body does nothing, unlike Spread, which makes the given viewport the active
        ''' one.
        ''' </summary>
        Public Sub SetActiveViewport(rowViewportIndex As Integer, columnViewportIndex As Integer, unused As Integer)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SheetChanged(ActiveSheet)
        End Sub

        ''' <summary>シートが変わった：配置を計算し直して描き直す</summary>
        Friend Sub SheetChanged(sheet As SheetView)
            If sheet IsNot Nothing AndAlso sheet IsNot ActiveSheet Then Return
            _layoutDirty = True
            Invalidate()
        End Sub

        ''' <summary>アクティブセルが変わった：次の描画で見える位置までスクロールする</summary>
        Friend Sub ActiveCellMoved(sheet As SheetView)
            If sheet IsNot ActiveSheet Then Return
            _showActivePending = True
            _layoutDirty = True
            Invalidate()
        End Sub
#End Region

#Region "配置"
        Private Function Sheet() As SheetView
            Return ActiveSheet
        End Function

        Private ReadOnly Property RowHeaderWidth As Integer
            Get
                Dim s As SheetView = Sheet()
                If s Is Nothing OrElse Not s.RowHeader.Visible Then Return 0
                Dim w As Integer = 0
                For i As Integer = 0 To s.RowHeader.ColumnCount - 1
                    Dim c As Column = s.RowHeader.Columns(i)
                    If c.Visible Then w += CInt(c.Width)
                Next
                Return w
            End Get
        End Property

        Private ReadOnly Property ColumnHeaderHeight As Integer
            Get
                Dim s As SheetView = Sheet()
                If s Is Nothing OrElse Not s.ColumnHeader.Visible Then Return 0
                Dim h As Integer = 0
                For i As Integer = 0 To s.ColumnHeader.RowCount - 1
                    Dim r As Row = s.ColumnHeader.Rows(i)
                    If r.Visible Then h += CInt(r.Height)
                Next
                Return h
            End Get
        End Property

        Private Function ColWidth(s As SheetView, c As Integer) As Integer
            Dim col As Column = s.Columns(c)
            Return If(col.Visible, CInt(col.Width), 0)
        End Function

        Private Function RowHeight(s As SheetView, r As Integer) As Integer
            Dim row As Row = s.Rows(r)
            Return If(row.Visible, CInt(row.Height), 0)
        End Function

        Private Function Frozen(s As SheetView) As Integer
            Return Math.Max(0, Math.Min(s.FrozenColumnCount, s.ColumnCount))
        End Function

        ''' <summary>データ領域（ヘッダとスクロールバーを除く）</summary>
        Private Function DataArea() As Rectangle
            Dim w As Integer = ClientSize.Width - If(_vScroll.Visible, _vScroll.Width, 0)
            Dim h As Integer = ClientSize.Height - If(_hScroll.Visible, _hScroll.Height, 0)
            Dim x As Integer = RowHeaderWidth
            Dim y As Integer = ColumnHeaderHeight
            Return New Rectangle(x, y, Math.Max(0, w - x), Math.Max(0, h - y))
        End Function

        ''' <summary>列の左端（スクロール位置を考えた画面上の x）</summary>
        Private Function ColumnX(s As SheetView, c As Integer) As Integer
            Dim x As Integer = RowHeaderWidth
            Dim f As Integer = Frozen(s)
            If c < f Then
                For i As Integer = 0 To c - 1
                    x += ColWidth(s, i)
                Next
                Return x
            End If
            For i As Integer = 0 To f - 1
                x += ColWidth(s, i)
            Next
            If c >= _leftCol Then
                For i As Integer = _leftCol To c - 1
                    x += ColWidth(s, i)
                Next
            Else
                For i As Integer = c To _leftCol - 1
                    x -= ColWidth(s, i)
                Next
            End If
            Return x
        End Function

        ''' <summary>行の上端（画面上の y）</summary>
        Private Function RowY(s As SheetView, r As Integer) As Integer
            Dim y As Integer = ColumnHeaderHeight
            If r >= _topRow Then
                For i As Integer = _topRow To r - 1
                    y += RowHeight(s, i)
                Next
            Else
                For i As Integer = r To _topRow - 1
                    y -= RowHeight(s, i)
                Next
            End If
            Return y
        End Function

        Private Function HeaderRowY(s As SheetView, r As Integer) As Integer
            Dim y As Integer = 0
            For i As Integer = 0 To r - 1
                Dim hr As Row = s.ColumnHeader.Rows(i)
                If hr.Visible Then y += CInt(hr.Height)
            Next
            Return y
        End Function

        ''' <summary>画面に出る列（固定列＋スクロール位置から）</summary>
        Private Function VisibleColumns(s As SheetView) As List(Of Integer)
            Dim list As New List(Of Integer)
            Dim right As Integer = DataArea().Right
            Dim f As Integer = Frozen(s)
            For c As Integer = 0 To f - 1
                If ColWidth(s, c) > 0 Then list.Add(c)
            Next
            Dim x As Integer = ColumnX(s, Math.Max(f, _leftCol))
            For c As Integer = Math.Max(f, _leftCol) To s.ColumnCount - 1
                If x >= right Then Exit For
                Dim w As Integer = ColWidth(s, c)
                If w > 0 Then list.Add(c)
                x += w
            Next
            Return list
        End Function

        Private Function VisibleRows(s As SheetView) As List(Of Integer)
            Dim list As New List(Of Integer)
            Dim bottom As Integer = DataArea().Bottom
            Dim y As Integer = ColumnHeaderHeight
            For r As Integer = _topRow To s.RowCount - 1
                If y >= bottom Then Exit For
                Dim h As Integer = RowHeight(s, r)
                If h > 0 Then list.Add(r)
                y += h
            Next
            Return list
        End Function

        Private Function CellRect(s As SheetView, r As Integer, c As Integer, rowCount As Integer, colCount As Integer) As Rectangle
            Dim x As Integer = ColumnX(s, c)
            Dim y As Integer = RowY(s, r)
            Dim w As Integer = 0
            Dim h As Integer = 0
            For i As Integer = c To c + colCount - 1
                w += ColWidth(s, i)
            Next
            For i As Integer = r To r + rowCount - 1
                h += RowHeight(s, i)
            Next
            Return New Rectangle(x, y, w, h)
        End Function

        ''' <summary>スクロールバーの表示と範囲を合わせる</summary>
        Private Sub UpdateScrollBars()
            _layoutDirty = False
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim f As Integer = Frozen(s)
            If _leftCol < f Then _leftCol = f
            If _leftCol > Math.Max(f, s.ColumnCount - 1) Then _leftCol = Math.Max(f, s.ColumnCount - 1)
            If _topRow > Math.Max(0, s.RowCount - 1) Then _topRow = Math.Max(0, s.RowCount - 1)
            If _topRow < 0 Then _topRow = 0

            Dim totalH As Integer = 0
            For r As Integer = 0 To s.RowCount - 1
                totalH += RowHeight(s, r)
            Next
            Dim totalW As Integer = 0
            For c As Integer = 0 To s.ColumnCount - 1
                totalW += ColWidth(s, c)
            Next
            Dim availH As Integer = ClientSize.Height - ColumnHeaderHeight
            Dim availW As Integer = ClientSize.Width - RowHeaderWidth
            Dim needV As Boolean = VerticalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                (VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso totalH > availH)
            Dim needH As Boolean = HorizontalScrollBarPolicy = ScrollBarPolicy.Always OrElse
                (HorizontalScrollBarPolicy = ScrollBarPolicy.AsNeeded AndAlso totalW > availW - If(needV, _vScroll.Width, 0))
            If needH AndAlso Not needV AndAlso VerticalScrollBarPolicy = ScrollBarPolicy.AsNeeded Then
                needV = totalH > availH - _hScroll.Height
            End If
            _vScroll.Visible = needV
            _hScroll.Visible = needH
            If needV Then
                Dim page As Integer = Math.Max(1, VisibleRows(s).Count - 1)
                _vScroll.Minimum = 0
                _vScroll.LargeChange = page
                _vScroll.SmallChange = 1
                _vScroll.Maximum = Math.Max(0, s.RowCount - 1) + page - 1
                _vScroll.Value = Math.Min(_topRow, _vScroll.Maximum)
            Else
                _topRow = 0
            End If
            If needH Then
                _hScroll.Minimum = f
                _hScroll.LargeChange = 1
                _hScroll.SmallChange = 1
                _hScroll.Maximum = Math.Max(f, s.ColumnCount - 1)
                _hScroll.Value = Math.Max(f, Math.Min(_leftCol, _hScroll.Maximum))
            Else
                _leftCol = f
            End If
        End Sub

        Private Sub VScroll_Scroll(sender As Object, e As ScrollEventArgs)
            EndEdit(True)
            _topRow = e.NewValue
            Invalidate()
        End Sub

        Private Sub HScroll_Scroll(sender As Object, e As ScrollEventArgs)
            EndEdit(True)
            _leftCol = e.NewValue
            Invalidate()
        End Sub

        ''' <summary>セルが見えるようにスクロールする</summary>
        Private Sub EnsureVisible(r As Integer, c As Integer)
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            If _layoutDirty Then UpdateScrollBars()
            Dim area As Rectangle = DataArea()
            If r >= 0 AndAlso r < s.RowCount Then
                If r < _topRow Then
                    _topRow = r
                Else
                    While _topRow < r AndAlso RowY(s, r) + RowHeight(s, r) > area.Bottom
                        _topRow += 1
                    End While
                End If
            End If
            If c >= Frozen(s) AndAlso c < s.ColumnCount Then
                If c < _leftCol Then
                    _leftCol = c
                Else
                    While _leftCol < c AndAlso ColumnX(s, c) + ColWidth(s, c) > area.Right
                        _leftCol += 1
                    End While
                End If
            End If
            _layoutDirty = True
            Invalidate()
        End Sub

        ''' <summary>アクティブセルを表示する</summary>
        Public Sub ShowActiveCell(vertical As VerticalPosition, horizontal As HorizontalPosition)
            ' Both position arguments are ignored, and the cell is only scrolled the least
            ' distance needed to bring it into view. Spread places it at the requested top,
            ' center, bottom, left, right or nearest position.
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            EnsureVisible(s.ActiveRowIndex, s.ActiveColumnIndex)
        End Sub
#End Region

#Region "描画"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            Dim s As SheetView = Sheet()
            Dim skin As SheetSkin = If(s Is Nothing, Nothing, s.ActiveSkin)
            g.Clear(If(skin IsNot Nothing AndAlso Not skin.BackColor.IsEmpty, skin.BackColor, BackColor))
            If s Is Nothing Then Return
            If _showActivePending Then
                _showActivePending = False
                EnsureVisible(s.ActiveRowIndex, s.ActiveColumnIndex)
            End If
            If _layoutDirty Then UpdateScrollBars()

            Dim grid As Color = If(skin IsNot Nothing AndAlso Not skin.GridLineColor.IsEmpty, skin.GridLineColor, Color.LightGray)
            Dim area As Rectangle = DataArea()
            Dim cols As List(Of Integer) = VisibleColumns(s)
            Dim rows As List(Of Integer) = VisibleRows(s)
            Dim rhw As Integer = RowHeaderWidth
            Dim chh As Integer = ColumnHeaderHeight
            Dim dataBack As Color = If(s.DefaultStyle IsNot Nothing AndAlso Not s.DefaultStyle.BackColor.IsEmpty, s.DefaultStyle.BackColor, Color.White)
            Dim headBack As Color = If(Not s.ColumnHeader.DefaultStyle.BackColor.IsEmpty, s.ColumnHeader.DefaultStyle.BackColor, SystemColors.Control)
            Dim rowHeadBack As Color = If(Not s.RowHeader.DefaultStyle.BackColor.IsEmpty, s.RowHeader.DefaultStyle.BackColor, SystemColors.Control)

            ' データ領域
            Dim oldClip As Region = g.Clip
            g.SetClip(area)
            PaintArea(g, s, Nothing, rows, cols, dataBack, grid)
            ' 選択範囲とアクティブセル
            Using selBrush As New SolidBrush(Color.FromArgb(60, SystemColors.Highlight))
                For Each sel As CellRange In s.GetSelections()
                    g.FillRectangle(selBrush, CellRect(s, sel.Row, sel.Column, Math.Min(sel.RowCount, s.RowCount - sel.Row), Math.Min(sel.ColumnCount, s.ColumnCount - sel.Column)))
                Next
            End Using
            If s.ActiveRowIndex >= 0 AndAlso s.ActiveRowIndex < s.RowCount AndAlso s.ActiveColumnIndex >= 0 AndAlso s.ActiveColumnIndex < s.ColumnCount Then
                Dim sp As CellRange = s.GetSpanCell(s.ActiveRowIndex, s.ActiveColumnIndex)
                Dim ar As Rectangle = If(sp Is Nothing, CellRect(s, s.ActiveRowIndex, s.ActiveColumnIndex, 1, 1), CellRect(s, sp.Row, sp.Column, sp.RowCount, sp.ColumnCount))
                Using p As New Pen(If(Focused OrElse EditMode, Color.Black, Color.DimGray), 2)
                    g.DrawRectangle(p, ar.X + 1, ar.Y + 1, ar.Width - 2, ar.Height - 2)
                End Using
            End If

            ' 列ヘッダ
            If chh > 0 Then
                g.SetClip(New Rectangle(rhw, 0, area.Width, chh))
                Dim hrows As New List(Of Integer)
                For i As Integer = 0 To s.ColumnHeader.RowCount - 1
                    If s.ColumnHeader.Rows(i).Visible Then hrows.Add(i)
                Next
                PaintArea(g, s, s.ColumnHeader, hrows, cols, headBack, Color.Gray)
            End If

            ' 行ヘッダ
            If rhw > 0 Then
                g.SetClip(New Rectangle(0, chh, rhw, area.Height))
                Using b As New SolidBrush(rowHeadBack), p As New Pen(Color.Gray)
                    For Each r As Integer In rows
                        Dim rc As New Rectangle(0, RowY(s, r), rhw, RowHeight(s, r))
                        g.FillRectangle(b, rc)
                        g.DrawRectangle(p, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
                        If s.RowHeader.AutoText <> HeaderAutoText.Blank Then
                            TextRenderer.DrawText(g, (r + 1).ToString(), Font, rc, Color.Black,
                                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                        End If
                    Next
                End Using
                ' 角
                g.SetClip(New Rectangle(0, 0, rhw, chh))
                Using b As New SolidBrush(headBack), p As New Pen(Color.Gray)
                    g.FillRectangle(b, 0, 0, rhw, chh)
                    g.DrawRectangle(p, 0, 0, rhw - 1, chh - 1)
                End Using
            End If
            g.Clip = oldClip

            ' Every style other than None gets the same flat one-pixel gray line, whereas Spread
            ' draws Fixed3D and FixedSingle as different borders.
            If _borderStyle <> BorderStyle.None Then
                ControlPaint.DrawBorder(g, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
            End If
        End Sub

        ''' <summary>データ領域または列ヘッダのセルを描く（結合は一度だけ描く）</summary>
        Private Sub PaintArea(g As Graphics, s As SheetView, header As SheetHeader, rows As List(Of Integer), cols As List(Of Integer), back As Color, grid As Color)
            Dim covered As New Dictionary(Of Long, CellRange)
            For Each sp As CellRange In s.SpanRanges(header)
                For r As Integer = sp.Row To sp.Row + sp.RowCount - 1
                    For c As Integer = sp.Column To sp.Column + sp.ColumnCount - 1
                        covered(CLng(r) * 100000L + c) = sp
                    Next
                Next
            Next
            Dim drawn As New HashSet(Of CellRange)
            For Each r As Integer In rows
                For Each c As Integer In cols
                    Dim sp As CellRange = Nothing
                    Dim rect As Rectangle
                    Dim ar As Integer = r
                    Dim ac As Integer = c
                    If covered.TryGetValue(CLng(r) * 100000L + c, sp) Then
                        If drawn.Contains(sp) Then Continue For
                        drawn.Add(sp)
                        ar = sp.Row
                        ac = sp.Column
                        rect = If(header Is Nothing, CellRect(s, sp.Row, sp.Column, sp.RowCount, sp.ColumnCount), HeaderRect(s, sp.Row, sp.Column, sp.RowCount, sp.ColumnCount))
                    Else
                        rect = If(header Is Nothing, CellRect(s, r, c, 1, 1), HeaderRect(s, r, c, 1, 1))
                    End If
                    If rect.Width <= 0 OrElse rect.Height <= 0 Then Continue For
                    PaintCell(g, s, header, ar, ac, rect, back, grid)
                Next
            Next
        End Sub

        Private Function HeaderRect(s As SheetView, r As Integer, c As Integer, rowCount As Integer, colCount As Integer) As Rectangle
            Dim x As Integer = ColumnX(s, c)
            Dim w As Integer = 0
            For i As Integer = c To c + colCount - 1
                w += ColWidth(s, i)
            Next
            Dim h As Integer = 0
            For i As Integer = r To Math.Min(r + rowCount, s.ColumnHeader.RowCount) - 1
                Dim hr As Row = s.ColumnHeader.Rows(i)
                If hr.Visible Then h += CInt(hr.Height)
            Next
            Return New Rectangle(x, HeaderRowY(s, r), w, h)
        End Function

        Private Sub PaintCell(g As Graphics, s As SheetView, header As SheetHeader, r As Integer, c As Integer, rect As Rectangle, back As Color, grid As Color)
            Dim cell As Cell = If(header Is Nothing, s.Cells(r, c), s.ColumnHeader.Cells(r, c))
            Dim bc As Color = cell.BackColor
            If bc.IsEmpty Then bc = back
            Using b As New SolidBrush(bc)
                g.FillRectangle(b, rect)
            End Using
            Dim fc As Color = cell.ForeColor
            If fc.IsEmpty Then fc = Color.Black
            Dim f As Font = If(cell.Font, Font)
            Dim ct As ICellType = cell.CellType
            Dim inner As Rectangle = Rectangle.Inflate(rect, -2, -1)

            If TypeOf ct Is CheckBoxCellType Then
                Dim cb As CheckBoxCellType = DirectCast(ct, CheckBoxCellType)
                Dim box As Integer = 13
                Dim st As ButtonState = If(CheckBoxCellType.IsChecked(cell.Value), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat
                If String.IsNullOrEmpty(cb.Caption) Then
                    ControlPaint.DrawCheckBox(g, rect.X + (rect.Width - box) \ 2, rect.Y + (rect.Height - box) \ 2, box, box, st)
                ElseIf cb.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictureTop Then
                    Dim th As Integer = TextRenderer.MeasureText(cb.Caption, f).Height
                    Dim top As Integer = rect.Y + Math.Max(1, (rect.Height - box - th) \ 2)
                    ControlPaint.DrawCheckBox(g, rect.X + (rect.Width - box) \ 2, top, box, box, st)
                    TextRenderer.DrawText(g, cb.Caption, f, New Rectangle(rect.X, top + box, rect.Width, th), fc, TextFormatFlags.HorizontalCenter)
                Else
                    ControlPaint.DrawCheckBox(g, rect.X + 3, rect.Y + (rect.Height - box) \ 2, box, box, st)
                    TextRenderer.DrawText(g, cb.Caption, f, New Rectangle(rect.X + box + 5, rect.Y, rect.Width - box - 5, rect.Height), fc,
                                          TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                End If
            ElseIf TypeOf ct Is ButtonCellType Then
                Dim bt As ButtonCellType = DirectCast(ct, ButtonCellType)
                Dim br As Rectangle = Rectangle.Inflate(rect, -2, -2)
                ControlPaint.DrawButton(g, br, If(cell.Locked AndAlso header Is Nothing, ButtonState.Inactive, ButtonState.Normal))
                TextRenderer.DrawText(g, If(String.IsNullOrEmpty(bt.Text), cell.Text, bt.Text), f, br, fc,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
            Else
                Dim text As String = cell.Text
                Dim flags As TextFormatFlags = TextFormatFlags.NoPrefix
                Dim ha As CellHorizontalAlignment = cell.HorizontalAlignment
                If ha = CellHorizontalAlignment.General AndAlso header IsNot Nothing Then
                    ha = CellHorizontalAlignment.Center
                ElseIf ha = CellHorizontalAlignment.General Then
                    ha = If(TypeOf ct Is NumberCellType OrElse (cell.Value IsNot Nothing AndAlso IsNumericValue(cell.Value)), CellHorizontalAlignment.Right, CellHorizontalAlignment.Left)
                End If
                Select Case ha
                    Case CellHorizontalAlignment.Center : flags = flags Or TextFormatFlags.HorizontalCenter
                    Case CellHorizontalAlignment.Right : flags = flags Or TextFormatFlags.Right
                End Select
                Select Case cell.VerticalAlignment
                    Case CellVerticalAlignment.Top : flags = flags Or TextFormatFlags.Top
                    Case CellVerticalAlignment.Bottom : flags = flags Or TextFormatFlags.Bottom
                    Case Else : flags = flags Or TextFormatFlags.VerticalCenter
                End Select
                Dim wrap As Boolean = header IsNot Nothing
                Dim gc As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = TryCast(ct, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType)
                If gc IsNot Nothing Then
                    wrap = gc.WrapMode <> GrapeCity.Win.Spread.InputMan.CellType.WrapMode.NoWrap
                    If gc.Ellipsis <> GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.None Then flags = flags Or TextFormatFlags.EndEllipsis
                ElseIf TypeOf ct Is TextCellType Then
                    wrap = DirectCast(ct, TextCellType).WordWrap
                    If DirectCast(ct, TextCellType).StringTrim <> StringTrimming.None Then flags = flags Or TextFormatFlags.EndEllipsis
                End If
                If wrap Then flags = flags Or TextFormatFlags.WordBreak Else flags = flags Or TextFormatFlags.SingleLine
                If TypeOf ct Is ComboBoxCellType AndAlso header Is Nothing AndAlso Not cell.Locked Then
                    Dim ab As New Rectangle(rect.Right - 14, rect.Y + 1, 13, rect.Height - 2)
                    ControlPaint.DrawComboButton(g, ab, ButtonState.Flat)
                    inner.Width -= 14
                End If
                TextRenderer.DrawText(g, text, f, inner, fc, flags)
            End If

            If cell.Border IsNot Nothing Then
                cell.Border.Paint(g, rect)
            Else
                Using p As New Pen(grid)
                    g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                    g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                End Using
            End If
        End Sub

        Private Shared Function IsNumericValue(v As Object) As Boolean
            Return TypeOf v Is Double OrElse TypeOf v Is Decimal OrElse TypeOf v Is Integer OrElse TypeOf v Is Single OrElse TypeOf v Is Long OrElse TypeOf v Is Short
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            _layoutDirty = True
            Invalidate()
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub
#End Region

#Region "位置の判定"
        ''' <summary>画面の位置にあるもの（ヘッダ・セル）を調べる。結合セルは結合の先頭セルを返す</summary>
        Public Function HitTest(x As Integer, y As Integer) As HitTestInformation
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
            Dim rhw As Integer = RowHeaderWidth
            Dim chh As Integer = ColumnHeaderHeight
            Dim area As Rectangle = DataArea()
            If x >= area.Right OrElse y >= area.Bottom OrElse x < 0 OrElse y < 0 Then
                Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
            End If
            If x < rhw AndAlso y < chh Then Return New HitTestInformation(HitTestType.SheetCorner, Nothing, Nothing)
            Dim col As Integer = -1
            If x >= rhw Then
                For Each c As Integer In VisibleColumns(s)
                    Dim cx As Integer = ColumnX(s, c)
                    If x >= cx AndAlso x < cx + ColWidth(s, c) Then
                        col = c
                        Exit For
                    End If
                Next
            End If
            If y < chh Then
                If col < 0 Then Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
                Dim hr As Integer = -1
                For i As Integer = 0 To s.ColumnHeader.RowCount - 1
                    Dim hy As Integer = HeaderRowY(s, i)
                    Dim rowObj As Row = s.ColumnHeader.Rows(i)
                    If rowObj.Visible AndAlso y >= hy AndAlso y < hy + CInt(rowObj.Height) Then
                        hr = i
                        Exit For
                    End If
                Next
                If hr < 0 Then Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
                Dim sp As CellRange = s.FindSpan(s.ColumnHeader, hr, col)
                If sp IsNot Nothing Then
                    hr = sp.Row
                    col = sp.Column
                End If
                Return New HitTestInformation(HitTestType.ColumnHeader, New HeaderHitTestInformation(hr, col), Nothing)
            End If
            Dim row As Integer = -1
            For Each r As Integer In VisibleRows(s)
                Dim ry As Integer = RowY(s, r)
                If y >= ry AndAlso y < ry + RowHeight(s, r) Then
                    row = r
                    Exit For
                End If
            Next
            If row < 0 Then Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
            If x < rhw Then Return New HitTestInformation(HitTestType.RowHeader, New HeaderHitTestInformation(row, 0), Nothing)
            If col < 0 Then Return New HitTestInformation(HitTestType.None, Nothing, Nothing)
            Dim dsp As CellRange = s.GetSpanCell(row, col)
            If dsp IsNot Nothing Then
                row = dsp.Row
                col = dsp.Column
            End If
            Return New HitTestInformation(HitTestType.Viewport, Nothing, New ViewportHitTestInformation(row, col))
        End Function
#End Region

#Region "マウス"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            EndEdit(True)
            If Not Focused Then Focus()
            MyBase.OnMouseDown(e)
            ' ダブルクリックの 2 回目の押下は CellDoubleClick で扱う
            If e.Clicks > 1 Then Return
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim hit As HitTestInformation = HitTest(e.X, e.Y)
            Select Case hit.Type
                Case HitTestType.ColumnHeader
                    Dim hr As Integer = hit.HeaderInfo.Row
                    Dim hc As Integer = hit.HeaderInfo.Column
                    RaiseEvent CellClick(Me, New CellClickEventArgs(hr, hc, e.X, e.Y, e.Button, True, False))
                    Dim hcell As Cell = s.ColumnHeader.Cells(hr, hc)
                    If e.Button = MouseButtons.Left AndAlso TypeOf hcell.CellType Is CheckBoxCellType AndAlso Not hcell.Locked Then
                        hcell.Value = Not CheckBoxCellType.IsChecked(hcell.Value)
                    End If
                Case HitTestType.RowHeader
                    Dim r As Integer = hit.HeaderInfo.Row
                    MoveActiveCell(r, Math.Max(0, s.ActiveColumnIndex), False)
                    s.ClearSelection()
                    s.AddSelection(r, 0, 1, s.ColumnCount)
                    RaiseEvent CellClick(Me, New CellClickEventArgs(r, -1, e.X, e.Y, e.Button, False, True))
                Case HitTestType.Viewport
                    Dim r As Integer = hit.ViewportInfo.Row
                    Dim c As Integer = hit.ViewportInfo.Column
                    If (ModifierKeys And Keys.Shift) = Keys.Shift AndAlso s.ActiveRowIndex >= 0 AndAlso s.ActiveColumnIndex >= 0 Then
                        SelectBlock(s, New Point(s.ActiveColumnIndex, s.ActiveRowIndex), New Point(c, r))
                        Return
                    End If
                    If (ModifierKeys And Keys.Control) <> Keys.Control Then s.ClearSelection()
                    MoveActiveCell(r, c, False)
                    s.AddSelection(r, c, 1, 1)
                    _dragAnchor = New Point(c, r)
                    RaiseEvent CellClick(Me, New CellClickEventArgs(r, c, e.X, e.Y, e.Button, False, False))
                    If e.Button <> MouseButtons.Left OrElse r >= s.RowCount Then Return
                    Dim cell As Cell = s.Cells(r, c)
                    If cell.Locked Then Return
                    If TypeOf cell.CellType Is CheckBoxCellType Then
                        cell.Value = Not CheckBoxCellType.IsChecked(cell.Value)
                        RaiseEvent Change(Me, New ChangeEventArgs(r, c))
                    ElseIf TypeOf cell.CellType Is ComboBoxCellType Then
                        OpenCombo(r, c)
                    End If
            End Select
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button <> MouseButtons.Left OrElse _dragAnchor.X < 0 Then Return
            Dim s As SheetView = Sheet()
            Dim hit As HitTestInformation = HitTest(e.X, e.Y)
            If s Is Nothing OrElse hit.Type <> HitTestType.Viewport Then Return
            Dim p As New Point(hit.ViewportInfo.Column, hit.ViewportInfo.Row)
            If p <> _dragAnchor Then SelectBlock(s, _dragAnchor, p)
        End Sub

        Private Sub SelectBlock(s As SheetView, a As Point, b As Point)
            Dim r1 As Integer = Math.Min(a.Y, b.Y)
            Dim c1 As Integer = Math.Min(a.X, b.X)
            s.ClearSelection()
            s.AddSelection(r1, c1, Math.Abs(a.Y - b.Y) + 1, Math.Abs(a.X - b.X) + 1)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            _dragAnchor = New Point(-1, -1)
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim hit As HitTestInformation = HitTest(e.X, e.Y)
            Select Case hit.Type
                Case HitTestType.ColumnHeader
                    RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(hit.HeaderInfo.Row, hit.HeaderInfo.Column, e.X, e.Y, e.Button, True, False))
                Case HitTestType.RowHeader
                    RaiseEvent CellDoubleClick(Me, New CellClickEventArgs(hit.HeaderInfo.Row, -1, e.X, e.Y, e.Button, False, True))
                Case HitTestType.Viewport
                    Dim r As Integer = hit.ViewportInfo.Row
                    Dim c As Integer = hit.ViewportInfo.Column
                    Dim args As New CellClickEventArgs(r, c, e.X, e.Y, e.Button, False, False)
                    RaiseEvent CellDoubleClick(Me, args)
                    If args.Cancel OrElse e.Button <> MouseButtons.Left OrElse r >= s.RowCount Then Return
                    Dim cell As Cell = s.Cells(r, c)
                    If Not cell.Locked AndAlso TypeOf cell.CellType Is CheckBoxCellType Then
                        ' 続けて押したチェックボックスも切り替える
                        cell.Value = Not CheckBoxCellType.IsChecked(cell.Value)
                        RaiseEvent Change(Me, New ChangeEventArgs(r, c))
                    Else
                        StartEdit(Nothing)
                    End If
            End Select
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            EndEdit(True)
            _topRow = Math.Max(0, Math.Min(Math.Max(0, s.RowCount - 1), _topRow - Math.Sign(e.Delta) * 3))
            _layoutDirty = True
            Invalidate()
        End Sub
#End Region

#Region "アクティブセルの移動"
        ''' <summary>アクティブセルを移す（EnterCell を起こす）</summary>
        Private Sub MoveActiveCell(r As Integer, c As Integer, clearSelection As Boolean)
            Dim s As SheetView = Sheet()
            If s Is Nothing OrElse s.RowCount = 0 OrElse s.ColumnCount = 0 Then Return
            r = Math.Max(0, Math.Min(r, s.RowCount - 1))
            c = Math.Max(0, Math.Min(c, s.ColumnCount - 1))
            If clearSelection Then s.ClearSelection()
            If r = s.ActiveRowIndex AndAlso c = s.ActiveColumnIndex Then
                EnsureVisible(r, c)
                Return
            End If
            s.SetActiveCell(r, c)
            EnsureVisible(r, c)
            RaiseEvent EnterCell(Me, New EnterCellEventArgs(r, c))
        End Sub

        ''' <summary>見えている次の列・行へ進む</summary>
        Private Sub MoveBy(dr As Integer, dc As Integer)
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim r As Integer = Math.Max(0, s.ActiveRowIndex)
            Dim c As Integer = Math.Max(0, s.ActiveColumnIndex)
            Dim sp As CellRange = s.GetSpanCell(r, c)
            If sp IsNot Nothing Then
                If dr > 0 Then r = sp.Row + sp.RowCount - 1
                If dc > 0 Then c = sp.Column + sp.ColumnCount - 1
            End If
            If dr <> 0 Then
                Dim nr As Integer = r + dr
                While nr >= 0 AndAlso nr < s.RowCount AndAlso Not s.Rows(nr).Visible
                    nr += dr
                End While
                If nr >= 0 AndAlso nr < s.RowCount Then r = nr
            End If
            If dc <> 0 Then
                Dim nc As Integer = c + dc
                While nc >= 0 AndAlso nc < s.ColumnCount AndAlso Not s.Columns(nc).Visible
                    nc += dc
                End While
                If nc >= 0 AndAlso nc < s.ColumnCount Then c = nc
            End If
            Dim target As CellRange = s.GetSpanCell(r, c)
            If target IsNot Nothing Then
                r = target.Row
                c = target.Column
            End If
            MoveActiveCell(r, c, True)
        End Sub
#End Region

#Region "キー"
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter, Keys.Tab, Keys.Escape,
                     Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Private Function FindAction(keyCode As Keys, modifiers As Keys) As SpreadActions
            Dim k As New Keystroke(keyCode, modifiers)
            Dim a As SpreadActions = _inputMaps(InputMapMode.WhenFocused).Get(k)
            If a Is Nothing Then a = _inputMaps(InputMapMode.WhenAncestorOfFocused).Get(k)
            Return a
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim action As SpreadActions = FindAction(e.KeyCode, e.Modifiers)
            If action IsNot Nothing Then
                DoAction(action)
                e.Handled = True
                Return
            End If
            Dim handled As Boolean = True
            Select Case e.KeyCode
                Case Keys.Up : MoveBy(-1, 0)
                Case Keys.Down : MoveBy(1, 0)
                Case Keys.Left : MoveBy(0, -1)
                Case Keys.Right : MoveBy(0, 1)
                Case Keys.Tab : MoveBy(0, If(e.Shift, -1, 1))
                Case Keys.Enter : MoveBy(If(e.Shift, -1, 1), 0)
                Case Keys.PageDown : MoveBy(Math.Max(1, VisibleRows(s).Count - 1), 0)
                Case Keys.PageUp : MoveBy(-Math.Max(1, VisibleRows(s).Count - 1), 0)
                Case Keys.Home : MoveActiveCell(If(e.Control, 0, s.ActiveRowIndex), 0, True)
                Case Keys.End : MoveActiveCell(If(e.Control, s.RowCount - 1, s.ActiveRowIndex), s.ColumnCount - 1, True)
                Case Keys.F2 : StartEdit(Nothing)
                Case Keys.Delete : ClearCells(False)
                Case Keys.C
                    If e.Control Then CopyCells() Else handled = False
                Case Keys.V
                    If e.Control Then PasteCells() Else handled = False
                Case Keys.X
                    If e.Control Then
                        CopyCells()
                        ClearCells(True)
                    Else
                        handled = False
                    End If
                Case Else
                    handled = False
            End Select
            If handled Then e.Handled = True
        End Sub

        ''' <summary>
        ''' Only these six actions do anything here. Any other action found in an input map still
        ''' sets Handled in OnKeyDown but has no effect, whereas Spread performs whatever action the
        ''' keystroke is mapped to.
        ''' </summary>
        Private Sub DoAction(action As SpreadActions)
            If action Is SpreadActions.ClipboardPasteValues Then
                PasteCells()
            ElseIf action Is SpreadActions.ClipboardCutDataOnly Then
                CopyCells()
                ClearCells(True)
            ElseIf action Is SpreadActions.ClipboardCopy Then
                CopyCells()
            ElseIf action Is SpreadActions.StartEditing Then
                StartEdit(Nothing)
            ElseIf action Is SpreadActions.MoveToNextRow Then
                MoveBy(1, 0)
            ElseIf action Is SpreadActions.MoveToNextColumn Then
                MoveBy(0, 1)
            End If
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim cell As Cell = s.Cells(s.ActiveRowIndex, s.ActiveColumnIndex)
            Dim bt As BaseCellType = TryCast(cell.CellType, BaseCellType)
            If bt IsNot Nothing AndAlso Not bt.AcceptsChar(e.KeyChar) Then Return
            StartEdit(e.KeyChar.ToString())
            e.Handled = True
        End Sub
#End Region

#Region "編集"
        ''' <summary>キー入力で編集できるセルか</summary>
        Private Function CanEdit(s As SheetView, r As Integer, c As Integer) As Boolean
            If r < 0 OrElse r >= s.RowCount OrElse c < 0 OrElse c >= s.ColumnCount Then Return False
            Dim cell As Cell = s.Cells(r, c)
            If cell.Locked Then Return False
            Dim bt As BaseCellType = TryCast(cell.CellType, BaseCellType)
            Return bt Is Nothing OrElse bt.IsTextEditable
        End Function

        ''' <summary>アクティブセルにテキストボックスを重ねて編集を始める（initial があれば置き換えで始める）</summary>
        Private Sub StartEdit(initial As String)
            Dim s As SheetView = Sheet()
            If s Is Nothing OrElse EditMode Then Return
            Dim r As Integer = s.ActiveRowIndex
            Dim c As Integer = s.ActiveColumnIndex
            If Not CanEdit(s, r, c) Then
                Dim cell0 As Cell = s.Cells(r, c)
                If initial Is Nothing AndAlso Not cell0.Locked AndAlso TypeOf cell0.CellType Is ComboBoxCellType Then OpenCombo(r, c)
                Return
            End If
            EnsureVisible(r, c)
            If _layoutDirty Then UpdateScrollBars()
            Dim cell As Cell = s.Cells(r, c)
            Dim sp As CellRange = s.GetSpanCell(r, c)
            Dim rect As Rectangle = If(sp Is Nothing, CellRect(s, r, c, 1, 1), CellRect(s, sp.Row, sp.Column, sp.RowCount, sp.ColumnCount))
            _editor = New TextBox()
            _editor.BorderStyle = System.Windows.Forms.BorderStyle.None
            _editor.Font = If(cell.Font, Font)
            _editor.ImeMode = cell.ImeMode
            Dim gc As GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType = TryCast(cell.CellType, GrapeCity.Win.Spread.InputMan.CellType.GcTextBoxCellType)
            Dim tc As TextCellType = TryCast(cell.CellType, TextCellType)
            If tc IsNot Nothing Then _editor.MaxLength = tc.MaxLength
            Dim ct As Object = cell.CellType
            If TypeOf ct Is NumberCellType OrElse TypeOf ct Is DateTimeCellType Then
                _editor.Text = If(cell.Value Is Nothing, String.Empty, cell.Text)
            Else
                _editor.Text = If(cell.Value Is Nothing, String.Empty, Convert.ToString(cell.Value))
            End If
            If initial IsNot Nothing Then _editor.Text = If(EditModeReplace, initial, _editor.Text & initial)
            _editor.Bounds = Rectangle.Inflate(rect, -2, -2)
            _editRow = r
            _editCol = c
            Controls.Add(_editor)
            _editor.Focus()
            _editor.SelectionStart = _editor.Text.Length
            _editor.SelectionLength = 0
        End Sub

        ''' <summary>編集を終える（commit なら値を確かめて書き込み Change を起こす）</summary>
        Private Sub EndEdit(commit As Boolean)
            If _editor Is Nothing OrElse _editRow < 0 Then Return
            Dim ed As TextBox = _editor
            Dim r As Integer = _editRow
            Dim c As Integer = _editCol
            _editor = Nothing
            _editRow = -1
            _editCol = -1
            Dim s As SheetView = Sheet()
            Dim hadFocus As Boolean = ed.Focused
            Controls.Remove(ed)
            ed.Dispose()
            If hadFocus Then Focus()
            Invalidate()
            If Not commit OrElse s Is Nothing Then Return
            Dim cell As Cell = s.Cells(r, c)
            Dim oldText As String = If(cell.Value Is Nothing, String.Empty, Convert.ToString(cell.Value))
            Dim newValue As Object = Nothing
            Dim bt As BaseCellType = TryCast(cell.CellType, BaseCellType)
            Dim text As String = ed.Text
            If bt IsNot Nothing Then
                If Not bt.Parse(text, newValue) Then
                    System.Media.SystemSounds.Beep.Play()
                    Return
                End If
            Else
                newValue = If(text = String.Empty, Nothing, CObj(text))
            End If
            Dim newText As String = If(newValue Is Nothing, String.Empty, Convert.ToString(newValue))
            If newText = oldText Then Return
            Try
                cell.Value = newValue
            Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                System.Media.SystemSounds.Beep.Play()
                Return
            End Try
            RaiseEvent Change(Me, New ChangeEventArgs(r, c))
        End Sub

        Private Sub _editor_KeyDown(sender As Object, e As KeyEventArgs) Handles _editor.KeyDown
            Select Case e.KeyCode
                Case Keys.Enter
                    e.SuppressKeyPress = True
                    EndEdit(True)
                    Dim a As SpreadActions = FindAction(Keys.Enter, e.Modifiers)
                    If a IsNot Nothing Then DoAction(a) Else MoveBy(If(e.Shift, -1, 1), 0)
                Case Keys.Escape
                    e.SuppressKeyPress = True
                    EndEdit(False)
                Case Keys.Tab
                    e.SuppressKeyPress = True
                    EndEdit(True)
                    MoveBy(0, If(e.Shift, -1, 1))
                Case Keys.Up, Keys.Down
                    e.SuppressKeyPress = True
                    EndEdit(True)
                    MoveBy(If(e.KeyCode = Keys.Up, -1, 1), 0)
            End Select
        End Sub

        Private Sub _editor_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles _editor.PreviewKeyDown
            If e.KeyCode = Keys.Tab OrElse e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down Then e.IsInputKey = True
        End Sub

        Private Sub _editor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles _editor.KeyPress
            If Char.IsControl(e.KeyChar) Then
                If e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(9) OrElse e.KeyChar = ChrW(27) Then e.Handled = True
                Return
            End If
            Dim s As SheetView = Sheet()
            If s Is Nothing OrElse _editRow < 0 Then Return
            Dim bt As BaseCellType = TryCast(s.Cells(_editRow, _editCol).CellType, BaseCellType)
            If bt IsNot Nothing AndAlso Not bt.AcceptsChar(e.KeyChar) Then e.Handled = True
        End Sub

        Private Sub _editor_LostFocus(sender As Object, e As EventArgs) Handles _editor.LostFocus
            If _editor IsNot Nothing AndAlso sender Is _editor Then EndEdit(True)
        End Sub

        ''' <summary>コンボボックスセルの一覧を開く</summary>
        Private Sub OpenCombo(r As Integer, c As Integer)
            Dim s As SheetView = Sheet()
            If s Is Nothing OrElse _combo IsNot Nothing Then Return
            Dim cell As Cell = s.Cells(r, c)
            Dim ct As ComboBoxCellType = TryCast(cell.CellType, ComboBoxCellType)
            If ct Is Nothing OrElse ct.Items Is Nothing Then Return
            EnsureVisible(r, c)
            If _layoutDirty Then UpdateScrollBars()
            Dim sp As CellRange = s.GetSpanCell(r, c)
            Dim rect As Rectangle = If(sp Is Nothing, CellRect(s, r, c, 1, 1), CellRect(s, sp.Row, sp.Column, sp.RowCount, sp.ColumnCount))
            _combo = New ComboBox()
            _combo.DropDownStyle = If(ct.Editable, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
            _combo.Font = If(cell.Font, Font)
            _combo.Items.AddRange(ct.Items)
            _comboOldIndex = ct.IndexOfValue(cell.Value)
            _combo.SelectedIndex = _comboOldIndex
            _combo.Bounds = New Rectangle(rect.X, rect.Y, Math.Max(rect.Width, 40), rect.Height)
            _editRow = r
            _editCol = c
            Controls.Add(_combo)
            _combo.Focus()
            _combo.DroppedDown = True
        End Sub

        Private Sub _combo_DropDownClosed(sender As Object, e As EventArgs) Handles _combo.DropDownClosed
            BeginInvoke(New MethodInvoker(AddressOf CloseCombo))
        End Sub

        Private Sub _combo_LostFocus(sender As Object, e As EventArgs) Handles _combo.LostFocus
            If _combo IsNot Nothing AndAlso Not _combo.DroppedDown Then CloseCombo()
        End Sub

        ''' <summary>選んだ項目をセルに入れ、ComboCloseUp と Change を起こす</summary>
        Private Sub CloseCombo()
            If _combo Is Nothing Then Return
            Dim cb As ComboBox = _combo
            Dim r As Integer = _editRow
            Dim c As Integer = _editCol
            _combo = Nothing
            _editRow = -1
            _editCol = -1
            Dim idx As Integer = cb.SelectedIndex
            Dim typed As String = cb.Text
            Controls.Remove(cb)
            cb.Dispose()
            Focus()
            Invalidate()
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim cell As Cell = s.Cells(r, c)
            Dim ct As ComboBoxCellType = TryCast(cell.CellType, ComboBoxCellType)
            If ct Is Nothing Then Return
            Dim changed As Boolean = False
            If idx >= 0 AndAlso idx <> _comboOldIndex Then
                cell.Value = ct.ValueOfIndex(idx)
                changed = True
            ElseIf idx < 0 AndAlso ct.Editable AndAlso typed <> cell.Text Then
                cell.Value = If(typed = String.Empty, Nothing, CObj(typed))
                changed = True
            End If
            If changed Then
                RaiseEvent ComboCloseUp(Me, New EditorNotifyEventArgs(r, c, cb))
                RaiseEvent Change(Me, New ChangeEventArgs(r, c))
            End If
        End Sub
#End Region

#Region "クリップボード"
        ''' <summary>選択範囲（なければアクティブセル）</summary>
        Private Function CurrentRange(s As SheetView) As CellRange
            Dim sels As CellRange() = s.GetSelections()
            If sels.Length > 0 Then Return sels(0)
            Return New CellRange(s.ActiveRowIndex, s.ActiveColumnIndex, 1, 1)
        End Function

        Private Sub CopyCells()
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim rg As CellRange = CurrentRange(s)
            Dim sb As New System.Text.StringBuilder()
            For r As Integer = rg.Row To Math.Min(rg.Row + rg.RowCount, s.RowCount) - 1
                Dim parts As New List(Of String)
                For c As Integer = rg.Column To Math.Min(rg.Column + rg.ColumnCount, s.ColumnCount) - 1
                    parts.Add(s.Cells(r, c).Text)
                Next
                sb.Append(String.Join(vbTab, parts)).Append(vbCrLf)
            Next
            Try
                If sb.Length > 0 Then Clipboard.SetText(sb.ToString())
            Catch ex As Runtime.InteropServices.ExternalException
                System.Media.SystemSounds.Beep.Play()
            End Try
        End Sub

        ''' <summary>範囲のロックされていないセルの値を消す</summary>
        Private Sub ClearCells(raiseChange As Boolean)
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim ranges As New List(Of CellRange)(s.GetSelections())
            If ranges.Count = 0 Then ranges.Add(New CellRange(s.ActiveRowIndex, s.ActiveColumnIndex, 1, 1))
            For Each rg As CellRange In ranges
                For r As Integer = Math.Max(0, rg.Row) To Math.Min(rg.Row + rg.RowCount, s.RowCount) - 1
                    For c As Integer = Math.Max(0, rg.Column) To Math.Min(rg.Column + rg.ColumnCount, s.ColumnCount) - 1
                        Dim cell As Cell = s.Cells(r, c)
                        If cell.Locked OrElse cell.Value Is Nothing Then Continue For
                        cell.Value = Nothing
                        If raiseChange Then RaiseEvent Change(Me, New ChangeEventArgs(r, c))
                    Next
                Next
            Next
        End Sub

        ''' <summary>クリップボードのタブ区切りの値をアクティブセルから貼り付ける（ロックされたセルは飛ばす）</summary>
        Private Sub PasteCells()
            Dim s As SheetView = Sheet()
            If s Is Nothing Then Return
            Dim data As String = Nothing
            Try
                If Clipboard.ContainsText() Then data = Clipboard.GetText()
            Catch ex As Runtime.InteropServices.ExternalException
                data = Nothing
            End Try
            If String.IsNullOrEmpty(data) Then Return
            Dim lines As New List(Of String)(data.Replace(vbCrLf, vbLf).Split(ChrW(10)))
            If lines.Count > 1 AndAlso lines(lines.Count - 1) = String.Empty Then lines.RemoveAt(lines.Count - 1)
            Dim rg As CellRange = CurrentRange(s)
            Dim maxCols As Integer = 0
            For i As Integer = 0 To lines.Count - 1
                Dim r As Integer = rg.Row + i
                Dim parts As String() = lines(i).Split(ChrW(9))
                maxCols = Math.Max(maxCols, parts.Length)
                If r >= s.RowCount Then Continue For
                For j As Integer = 0 To parts.Length - 1
                    Dim c As Integer = rg.Column + j
                    If c >= s.ColumnCount Then Exit For
                    Dim cell As Cell = s.Cells(r, c)
                    If cell.Locked Then Continue For
                    Try
                        cell.Text = parts(j)
                    Catch ex As Exception When TypeOf ex Is ArgumentException OrElse TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException
                        System.Media.SystemSounds.Beep.Play()
                    End Try
                Next
            Next
            RaiseEvent ClipboardPasted(Me, New ClipboardPastedEventArgs(New CellRange(rg.Row, rg.Column, lines.Count, maxCols)))
        End Sub
#End Region

    End Class

End Namespace
