' Stand-in for the FarPoint Spread / GrapeCity InputMan grid controls: FarPoint.Win.Spread sheet model (sheet, cells, rows, columns, headers, styles, events).
Imports System.ComponentModel
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Namespace FarPoint.Win.Spread

#Region "列挙"
    Public Enum CellHorizontalAlignment
        General = 0
        Left = 1
        Center = 2
        Right = 3
    End Enum

    Public Enum CellVerticalAlignment
        General = 0
        Top = 1
        Center = 2
        Bottom = 3
    End Enum

    Public Enum ScrollBarPolicy
        AsNeeded = 0
        Always = 1
    End Enum

    Public Enum ScrollBarTrackPolicy
        Off = 0
        Both = 3
    End Enum

    Public Enum TextTipPolicy
        Off = 0
        Floating = 1
        Fixed = 2
    End Enum

    <Flags>
    Public Enum SelectionBlockOptions
        None = 0
        Cells = 1
    End Enum

    Public Enum BorderCollapse
        Separate = 0
        Collapse = 1
    End Enum

    Public Enum GridLines
        None = 0
        Both = 3
    End Enum

    Public Enum HeaderAutoText
        Blank = 0
        Numbers = 1
        Letters = 2
    End Enum

    Public Enum NoteIndicatorPosition
        TopRight = 0
    End Enum

    Public Enum InputMapMode
        WhenFocused = 0
        WhenAncestorOfFocused = 1
    End Enum

    Public Enum HitTestType
        None = 0
        Viewport = 1
        ColumnHeader = 2
        RowHeader = 3
        SheetCorner = 4
    End Enum
#End Region

#Region "スタイル・スキン"
    ''' <summary>既定のスタイル（ヘッダ、データ領域、角など）</summary>
    Public Class StyleInfo
        Public Property BackColor As Color = Color.Empty
        Public Property NoteIndicatorColor As Color = Color.Red
        Public Property Parent As String = String.Empty
        Public Property Border As FarPoint.Win.Border
    End Class

    ''' <summary>シートの外観</summary>
    Public Class SheetSkin
        Public Property BackColor As Color
        Public Property GridLineColor As Color

        ''' <summary>
        ''' Only backColor and gridLineColor are kept; the name, the cell, header and selection
        ''' colors, the grid line setting, the flags and the style names are all ignored. A Spread
        ''' SheetSkin, by contrast, stores these settings and applies them to the sheet it skins.
        ''' </summary>
        Public Sub New(name As String, backColor As Color, cellBackColor As Color, cellForeColor As Color, gridLineColor As Color,
                       gridLines As GridLines, headerBackColor As Color, headerForeColor As Color, selectionBackColor As Color,
                       selectionForeColor As Color, color9 As Color, color10 As Color, color11 As Color, color12 As Color,
                       flag1 As Boolean, flag2 As Boolean, flag3 As Boolean, flag4 As Boolean,
                       flag5 As Boolean, flag6 As Boolean, flag7 As Boolean, flag8 As Boolean,
                       rowHeaderStyle As String, columnFooterStyle As String, columnHeaderStyle As String,
                       dataAreaStyle As String, cornerStyle As String)
            Me.BackColor = backColor
            Me.GridLineColor = gridLineColor
        End Sub
    End Class
#End Region

#Region "キー割り当て"
    ''' <summary>キーの組み合わせ</summary>
    Public Class Keystroke
        Public ReadOnly Property KeyCode As Keys
        Public ReadOnly Property Modifiers As Keys

        Public Sub New(keyCode As Keys, modifiers As Keys)
            Me.KeyCode = keyCode
            Me.Modifiers = modifiers
        End Sub

        Public Overrides Function Equals(obj As Object) As Boolean
            Dim k As Keystroke = TryCast(obj, Keystroke)
            Return k IsNot Nothing AndAlso k.KeyCode = KeyCode AndAlso k.Modifiers = Modifiers
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return CInt(KeyCode) Xor (CInt(Modifiers) >> 8)
        End Function
    End Class

    ''' <summary>キーに割り当てる操作</summary>
    Public NotInheritable Class SpreadActions
        Public Shared ReadOnly ClipboardPasteValues As New SpreadActions("ClipboardPasteValues")
        Public Shared ReadOnly ClipboardCutDataOnly As New SpreadActions("ClipboardCutDataOnly")
        Public Shared ReadOnly ClipboardCopy As New SpreadActions("ClipboardCopy")
        Public Shared ReadOnly StartEditing As New SpreadActions("StartEditing")
        Public Shared ReadOnly MoveToNextRow As New SpreadActions("MoveToNextRow")
        Public Shared ReadOnly MoveToNextColumn As New SpreadActions("MoveToNextColumn")

        Public ReadOnly Property Name As String

        Private Sub New(name As String)
            Me.Name = name
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>キーと操作の対応表</summary>
    Public Class InputMap
        Private ReadOnly _map As New Dictionary(Of Keystroke, SpreadActions)

        Public Sub Put(keystroke As Keystroke, action As SpreadActions)
            _map(keystroke) = action
        End Sub

        Public Function [Get](keystroke As Keystroke) As SpreadActions
            Dim a As SpreadActions = Nothing
            If _map.TryGetValue(keystroke, a) Then Return a
            Return Nothing
        End Function
    End Class
#End Region

#Region "イベント引数"
    Public Class CellClickEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property ColumnHeader As Boolean
        Public Property Cancel As Boolean

        ''' <summary>
        ''' The x, y, button and rowHeader arguments are dropped, so this stub has no X, Y, Button
        ''' or RowHeader properties. Spread's CellClickEventArgs, by contrast, carries the click
        ''' position, the mouse button and whether the row header was clicked.
        ''' </summary>
        Public Sub New(row As Integer, column As Integer, x As Integer, y As Integer, button As MouseButtons, columnHeader As Boolean, rowHeader As Boolean)
            Me.Row = row
            Me.Column = column
            Me.ColumnHeader = columnHeader
        End Sub
    End Class

    Public Class ChangeEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class EnterCellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class EditorNotifyEventArgs
        Inherits EventArgs

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        ''' <summary>
        ''' The editingControl argument is ignored, and this stub has no EditingControl property,
        ''' unlike Spread, whose EditorNotifyEventArgs exposes the control doing the editing.
        ''' </summary>
        Public Sub New(row As Integer, column As Integer, editingControl As Control)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class SubEditorOpeningEventArgs
        Inherits EventArgs

        Public Property Cancel As Boolean
    End Class

    Public Class ClipboardPastedEventArgs
        Inherits EventArgs

        Public ReadOnly Property CellRange As CellRange

        Public Sub New(range As CellRange)
            CellRange = range
        End Sub
    End Class

    ''' <summary>HitTest の結果</summary>
    Public Class HitTestInformation
        Public ReadOnly Property Type As HitTestType
        Public ReadOnly Property HeaderInfo As HeaderHitTestInformation
        Public ReadOnly Property ViewportInfo As ViewportHitTestInformation

        Public Sub New(type As HitTestType, headerInfo As HeaderHitTestInformation, viewportInfo As ViewportHitTestInformation)
            Me.Type = type
            Me.HeaderInfo = headerInfo
            Me.ViewportInfo = viewportInfo
        End Sub
    End Class

    Public Class HeaderHitTestInformation
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class

    Public Class ViewportHitTestInformation
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer

        Public Sub New(row As Integer, column As Integer)
            Me.Row = row
            Me.Column = column
        End Sub
    End Class
#End Region

#Region "セル・行・列"
    ''' <summary>セル（データ領域・ヘッダ）。未設定の書式は列・行から引き継ぐ</summary>
    Public Class Cell
        Private ReadOnly _sheet As SheetView
        Friend ReadOnly OwnerRow As Row
        Friend ReadOnly ColumnIndex As Integer
        Friend ReadOnly Header As SheetHeader

        Private _value As Object
        Private _locked As Boolean?
        Private _backColor As Color?
        Private _foreColor As Color?
        Private _hAlign As CellHorizontalAlignment?
        Private _vAlign As CellVerticalAlignment?
        Private _imeMode As ImeMode?
        Private _font As Font
        Private _cellType As ICellType
        Private _rowSpan As Integer = 1
        Private _columnSpan As Integer = 1

        Friend Sub New(sheet As SheetView, header As SheetHeader, ownerRow As Row, columnIndex As Integer)
            _sheet = sheet
            Me.Header = header
            Me.OwnerRow = ownerRow
            Me.ColumnIndex = columnIndex
        End Sub

        Private ReadOnly Property OwnerColumn As Column
            Get
                If Header IsNot Nothing Then Return Nothing
                Return _sheet.ColumnAt(ColumnIndex)
            End Get
        End Property

        Private ReadOnly Property BoundRow As DataRow
            Get
                If Header IsNot Nothing OrElse OwnerRow Is Nothing Then Return Nothing
                Dim dr As DataRow = OwnerRow.BoundRow
                If dr Is Nothing OrElse Not _sheet.IsBoundColumn(ColumnIndex) Then Return Nothing
                If dr.RowState = DataRowState.Deleted OrElse dr.RowState = DataRowState.Detached Then Return Nothing
                Return dr
            End Get
        End Property

        Public Property Value As Object
            Get
                Dim dr As DataRow = BoundRow
                If dr IsNot Nothing Then
                    Dim v As Object = dr(ColumnIndex)
                    Return If(IsDBNull(v), Nothing, v)
                End If
                Return _value
            End Get
            Set(value As Object)
                Dim dr As DataRow = BoundRow
                If dr IsNot Nothing Then
                    _sheet.WriteBound(dr, ColumnIndex, value)
                Else
                    _value = value
                End If
                _sheet.Repaint()
            End Set
        End Property

        ''' <summary>表示文字列</summary>
        Public Property Text As String
            Get
                Dim ct As BaseCellType = TryCast(CellType, BaseCellType)
                If ct Is Nothing OrElse TypeOf ct Is CheckBoxCellType Then
                    Dim v As Object = Value
                    Return If(v Is Nothing, String.Empty, Convert.ToString(v))
                End If
                Return ct.Format(Value)
            End Get
            Set(value As String)
                Dim ct As BaseCellType = TryCast(CellType, BaseCellType)
                Dim v As Object = Nothing
                If ct IsNot Nothing AndAlso ct.Parse(value, v) Then
                    Me.Value = v
                Else
                    Me.Value = value
                End If
            End Set
        End Property

        ''' <summary>値（と書式）を消す</summary>
        Friend Sub Clear(dataOnly As Boolean)
            Value = Nothing
            If Not dataOnly Then
                _locked = Nothing
                _backColor = Nothing
                _foreColor = Nothing
                _hAlign = Nothing
                _vAlign = Nothing
                _imeMode = Nothing
                _font = Nothing
                _cellType = Nothing
            End If
        End Sub

        Public Property Locked As Boolean
            Get
                If _locked.HasValue Then Return _locked.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso c.Locked Then Return True
                Return OwnerRow IsNot Nothing AndAlso Header Is Nothing AndAlso OwnerRow.Locked
            End Get
            Set(value As Boolean)
                _locked = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                If _backColor.HasValue Then Return _backColor.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso Not c.BackColor.IsEmpty Then Return c.BackColor
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.BackColor
                Return Color.Empty
            End Get
            Set(value As Color)
                _backColor = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                If _foreColor.HasValue Then Return _foreColor.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso Not c.ForeColor.IsEmpty Then Return c.ForeColor
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.ForeColor
                Return Color.Empty
            End Get
            Set(value As Color)
                _foreColor = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property HorizontalAlignment As CellHorizontalAlignment
            Get
                If _hAlign.HasValue Then Return _hAlign.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso c.HorizontalAlignment <> CellHorizontalAlignment.General Then Return c.HorizontalAlignment
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.HorizontalAlignment
                Return CellHorizontalAlignment.General
            End Get
            Set(value As CellHorizontalAlignment)
                _hAlign = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property VerticalAlignment As CellVerticalAlignment
            Get
                If _vAlign.HasValue Then Return _vAlign.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso c.VerticalAlignment <> CellVerticalAlignment.General Then Return c.VerticalAlignment
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.VerticalAlignment
                Return CellVerticalAlignment.General
            End Get
            Set(value As CellVerticalAlignment)
                _vAlign = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property ImeMode As ImeMode
            Get
                If _imeMode.HasValue Then Return _imeMode.Value
                Dim c As Column = OwnerColumn
                If c IsNot Nothing Then Return c.ImeMode
                Return ImeMode.NoControl
            End Get
            Set(value As ImeMode)
                _imeMode = value
            End Set
        End Property

        Public Property Font As Font
            Get
                If _font IsNot Nothing Then Return _font
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso c.Font IsNot Nothing Then Return c.Font
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.Font
                Return Nothing
            End Get
            Set(value As Font)
                _font = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property CellType As ICellType
            Get
                If _cellType IsNot Nothing Then Return _cellType
                Dim c As Column = OwnerColumn
                If c IsNot Nothing AndAlso c.CellType IsNot Nothing Then Return c.CellType
                If OwnerRow IsNot Nothing AndAlso Header Is Nothing Then Return OwnerRow.CellType
                Return Nothing
            End Get
            Set(value As ICellType)
                _cellType = value
                _sheet.Repaint()
            End Set
        End Property

        Public Property RowSpan As Integer
            Get
                Return _rowSpan
            End Get
            Set(value As Integer)
                _rowSpan = Math.Max(1, value)
                _sheet.RegisterSpan(Me)
            End Set
        End Property

        Public Property ColumnSpan As Integer
            Get
                Return _columnSpan
            End Get
            Set(value As Integer)
                _columnSpan = Math.Max(1, value)
                _sheet.RegisterSpan(Me)
            End Set
        End Property

        Public Property Border As FarPoint.Win.Border
        Public Property NoteIndicatorPosition As NoteIndicatorPosition
        Public Property TabStop As Boolean = True
        Public Property VisualStyles As FarPoint.Win.VisualStyles
    End Class

    ''' <summary>行（データ行・ヘッダ行）</summary>
    Public Class Row
        Friend Sheet As SheetView
        Friend Index As Integer = -1
        Friend ReadOnly CellMap As New Dictionary(Of Integer, Cell)
        Friend BoundRow As DataRow

        Public Property Height As Single = 20.0!
        Public Property Visible As Boolean = True
        Public Property Resizable As Boolean = True
        Public Property Locked As Boolean
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property CellType As ICellType
        Public Property Font As Font
        Public Property VisualStyles As FarPoint.Win.VisualStyles

        Friend Sub New(sheet As SheetView, height As Single)
            Me.Sheet = sheet
            Me.Height = height
        End Sub

        ''' <summary>文字が全部見える高さ</summary>
        Public Function GetPreferredHeight() As Single
            Dim h As Single = 20.0!
            If Sheet Is Nothing OrElse Index < 0 Then Return h
            For c As Integer = 0 To Sheet.ColumnCount - 1
                Dim col As Column = Sheet.ColumnAt(c)
                If Not col.Visible Then Continue For
                Dim cell As Cell = Sheet.Cells(Index, c)
                Dim s As String = cell.Text
                If s = String.Empty Then Continue For
                Dim f As Font = If(cell.Font, Sheet.DefaultFont)
                Dim sz As Size = TextRenderer.MeasureText(s, f, New Size(Math.Max(1, CInt(col.Width) - 4), 0), TextFormatFlags.WordBreak)
                h = Math.Max(h, sz.Height + 4)
            Next
            Return h
        End Function
    End Class

    ''' <summary>列</summary>
    Public Class Column
        Friend Sheet As SheetView
        Friend Header As SheetHeader
        Private _label As String

        Public Property Width As Single = 60.0!
        Public Property Visible As Boolean = True
        Public Property Locked As Boolean
        Public Property CellType As ICellType
        Public Property BackColor As Color = Color.Empty
        Public Property ForeColor As Color = Color.Empty
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property ImeMode As ImeMode = ImeMode.NoControl
        Public Property Font As Font
        Public Property Border As FarPoint.Win.Border
        Public Property SortIndicator As SortIndicator
        Public Property ShowSortIndicator As Boolean
        Public Property AllowAutoSort As Boolean
        Public Property Resizable As Boolean = True
        Public Property VisualStyles As FarPoint.Win.VisualStyles

        Friend Sub New(sheet As SheetView, header As SheetHeader)
            Me.Sheet = sheet
            Me.Header = header
        End Sub

        ''' <summary>列の位置（シートに無い列は -1）</summary>
        Public ReadOnly Property Index As Integer
            Get
                If Sheet Is Nothing OrElse Header IsNot Nothing Then Return -1
                Return Sheet.ColList.IndexOf(Me)
            End Get
        End Property

        ''' <summary>列見出し（列ヘッダの最終行の文字）</summary>
        Public Property Label As String
            Get
                Dim i As Integer = Index
                If i >= 0 AndAlso Sheet.ColumnHeader.RowCount > 0 Then
                    Return Sheet.ColumnHeader.Cells(Sheet.ColumnHeader.RowCount - 1, i).Text
                End If
                Return _label
            End Get
            Set(value As String)
                _label = value
                Dim i As Integer = Index
                If i >= 0 AndAlso Sheet.ColumnHeader.RowCount > 0 Then
                    Sheet.ColumnHeader.Cells(Sheet.ColumnHeader.RowCount - 1, i).Value = value
                End If
            End Set
        End Property
    End Class
#End Region

#Region "コレクション"
    Public Class CellCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _header As SheetHeader

        Friend Sub New(sheet As SheetView, header As SheetHeader)
            _sheet = sheet
            _header = header
        End Sub

        Default Public ReadOnly Property Item(row As Integer, column As Integer) As Cell
            Get
                Return _sheet.GetCell(_header, row, column)
            End Get
        End Property

        Public Function [Get](row As Integer, column As Integer) As Cell
            Return _sheet.GetCell(_header, row, column)
        End Function
    End Class

    Public Class ColumnCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _header As SheetHeader
        Private ReadOnly _list As List(Of Column)
        Private ReadOnly _default As Column

        Friend Sub New(sheet As SheetView, header As SheetHeader, list As List(Of Column))
            _sheet = sheet
            _header = header
            _list = list
            _default = New Column(Nothing, header)
        End Sub

        Public ReadOnly Property [Default] As Column
            Get
                Return _default
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                If index >= 0 AndAlso index < _list.Count Then Return _list(index)
                Return New Column(Nothing, _header)
            End Get
        End Property

        Public Function [Get](index As Integer) As Column
            Return Item(index)
        End Function
    End Class

    Public Class RowCollection
        Private ReadOnly _sheet As SheetView
        Private ReadOnly _header As SheetHeader
        Private ReadOnly _default As Row

        Friend Sub New(sheet As SheetView, header As SheetHeader)
            _sheet = sheet
            _header = header
            _default = New Row(Nothing, 20.0!)
        End Sub

        Private ReadOnly Property List As List(Of Row)
            Get
                If _header Is Nothing Then
                    _sheet.EnsureBound()
                    Return _sheet.RowList
                End If
                Return _header.RowList
            End Get
        End Property

        Public ReadOnly Property [Default] As Row
            Get
                Return _default
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Dim l As List(Of Row) = List
                If index >= 0 AndAlso index < l.Count Then Return l(index)
                Return New Row(Nothing, _default.Height)
            End Get
        End Property

        Public Function [Get](index As Integer) As Row
            Return Item(index)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        ''' <summary>行を挿入する</summary>
        Public Sub Add(row As Integer, count As Integer)
            If _header Is Nothing Then
                _sheet.AddRows(row, count)
            Else
                _header.InsertRows(row, count)
            End If
        End Sub

        ''' <summary>行を削除する</summary>
        Public Sub Remove(row As Integer, count As Integer)
            If _header Is Nothing Then
                _sheet.RemoveRows(row, count)
            Else
                _header.RemoveRowsAt(row, count)
            End If
        End Sub

        ''' <summary>全行を削除する</summary>
        Public Sub Clear()
            Remove(0, Count)
        End Sub
    End Class
#End Region

#Region "ヘッダ"
    Friend Enum HeaderKind
        ColumnHeader
        RowHeader
        ColumnFooter
        FilterBar
    End Enum

    ''' <summary>列ヘッダ・行ヘッダ・列フッタ・フィルタバー</summary>
    Public Class SheetHeader
        Friend ReadOnly Sheet As SheetView
        Friend ReadOnly Kind As HeaderKind
        Friend ReadOnly RowList As New List(Of Row)
        Friend ReadOnly ColList As New List(Of Column)
        Private ReadOnly _rows As RowCollection
        Private ReadOnly _columns As ColumnCollection

        Public Property AutoText As HeaderAutoText = HeaderAutoText.Numbers
        Public Property DefaultStyle As New StyleInfo()
        Public Property Visible As Boolean = True

        Friend Sub New(sheet As SheetView, kind As HeaderKind)
            Me.Sheet = sheet
            Me.Kind = kind
            Select Case kind
                Case HeaderKind.ColumnHeader
                    _rows = New RowCollection(sheet, Me)
                    _columns = sheet.Columns
                    AutoText = HeaderAutoText.Letters
                    InsertRows(0, 1)
                Case HeaderKind.RowHeader
                    _rows = sheet.Rows
                    _columns = New ColumnCollection(sheet, Me, ColList)
                    ColumnCount = 1
                Case Else
                    _rows = New RowCollection(sheet, Me)
                    _columns = New ColumnCollection(sheet, Me, ColList)
                    Visible = False
            End Select
        End Sub

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Cells As CellCollection
            Get
                Return New CellCollection(Sheet, Me)
            End Get
        End Property

        Public Property RowCount As Integer
            Get
                If Kind = HeaderKind.RowHeader Then Return Sheet.RowCount
                Return RowList.Count
            End Get
            Set(value As Integer)
                If Kind = HeaderKind.RowHeader Then Return
                If value > RowList.Count Then
                    InsertRows(RowList.Count, value - RowList.Count)
                ElseIf value < RowList.Count Then
                    RemoveRowsAt(value, RowList.Count - value)
                End If
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                If Kind = HeaderKind.ColumnHeader Then Return Sheet.ColumnCount
                Return ColList.Count
            End Get
            Set(value As Integer)
                If Kind = HeaderKind.ColumnHeader Then Return
                While ColList.Count < value
                    ColList.Add(New Column(Sheet, Me) With {.Width = 40.0!})
                End While
                If ColList.Count > value Then ColList.RemoveRange(value, ColList.Count - value)
                Sheet.Repaint()
            End Set
        End Property

        Friend Sub InsertRows(row As Integer, count As Integer)
            row = Math.Max(0, Math.Min(row, RowList.Count))
            For i As Integer = 0 To count - 1
                RowList.Insert(row, New Row(Sheet, 20.0!))
            Next
            SheetView.Renumber(RowList)
            Sheet.Repaint()
        End Sub

        Friend Sub RemoveRowsAt(row As Integer, count As Integer)
            If row < 0 OrElse row >= RowList.Count Then Return
            count = Math.Min(count, RowList.Count - row)
            For i As Integer = row To row + count - 1
                RowList(i).Index = -1
            Next
            RowList.RemoveRange(row, count)
            SheetView.Renumber(RowList)
            Sheet.Repaint()
        End Sub
    End Class
#End Region

#Region "シート"
    ''' <summary>シート：セル、行、列、ヘッダ、結合、選択、アクティブセル、データ連結</summary>
    Public Class SheetView
        Inherits Component
        Implements ISupportInitialize

        Friend Owner As FpSpread
        Friend ReadOnly RowList As New List(Of Row)
        Friend ReadOnly ColList As New List(Of Column)
        Private ReadOnly _spans As New HashSet(Of Cell)
        Private ReadOnly _selections As New List(Of CellRange)
        Private _rows As RowCollection
        Private _columns As ColumnCollection
        Private _columnHeader As SheetHeader
        Private _rowHeader As SheetHeader
        Private _columnFooter As SheetHeader
        Private _filterBar As SheetHeader
        Private _activeRow As Integer
        Private _activeColumn As Integer

        ' データ連結
        Private _dataSource As Object
        Private _table As DataTable
        Private _bindDirty As Boolean

        Public Sub New()
            Init()
        End Sub

        Private Sub Init()
            _rows = New RowCollection(Me, Nothing)
            _columns = New ColumnCollection(Me, Nothing, ColList)
            _columnHeader = New SheetHeader(Me, HeaderKind.ColumnHeader)
            _rowHeader = New SheetHeader(Me, HeaderKind.RowHeader)
            _columnFooter = New SheetHeader(Me, HeaderKind.ColumnFooter)
            _filterBar = New SheetHeader(Me, HeaderKind.FilterBar)
            DefaultStyle = New StyleInfo()
            SheetCornerStyle = New StyleInfo()
            ColumnFooterSheetCornerStyle = New StyleInfo()
            FilterBarHeaderStyle = New StyleInfo()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Repaint()
        End Sub

        ''' <summary>シートを初期状態に戻す</summary>
        Public Sub Reset()
            DataSource = Nothing
            RowList.Clear()
            ColList.Clear()
            _spans.Clear()
            _selections.Clear()
            _activeRow = 0
            _activeColumn = 0
            FrozenColumnCount = 0
            Init()
            Repaint()
        End Sub

#Region "プロパティ（外観）"
        Public Property SheetName As String = "Sheet1"
        Public Property ReferenceStyle As ReferenceStyle
        Public Property ActiveSkin As SheetSkin
        Public Property DefaultStyle As StyleInfo
        Public Property SheetCornerStyle As StyleInfo
        Public Property ColumnFooterSheetCornerStyle As StyleInfo
        Public Property FilterBarHeaderStyle As StyleInfo
        Public Property FrozenColumnCount As Integer
        Public Property ColumnHeaderAutoSortIndex As Integer
        Public Property DataAutoHeadings As Boolean = True

        Public ReadOnly Property ColumnHeader As SheetHeader
            Get
                Return _columnHeader
            End Get
        End Property

        Public ReadOnly Property RowHeader As SheetHeader
            Get
                Return _rowHeader
            End Get
        End Property

        Public ReadOnly Property ColumnFooter As SheetHeader
            Get
                Return _columnFooter
            End Get
        End Property

        Public ReadOnly Property FilterBar As SheetHeader
            Get
                Return _filterBar
            End Get
        End Property

        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Columns As ColumnCollection
            Get
                Return _columns
            End Get
        End Property

        Public ReadOnly Property Cells As CellCollection
            Get
                Return New CellCollection(Me, Nothing)
            End Get
        End Property
#End Region

        ''' <summary>描き直しを頼む</summary>
        Friend Sub Repaint()
            If Owner IsNot Nothing Then Owner.SheetChanged(Me)
        End Sub

        Friend ReadOnly Property DefaultFont As Font
            Get
                If Owner IsNot Nothing Then Return Owner.Font
                Return Control.DefaultFont
            End Get
        End Property

        Friend Shared Sub Renumber(list As List(Of Row))
            For i As Integer = 0 To list.Count - 1
                list(i).Index = i
            Next
        End Sub

#Region "行数・列数"
        Public Property RowCount As Integer
            Get
                EnsureBound()
                Return RowList.Count
            End Get
            Set(value As Integer)
                If _table IsNot Nothing Then Return
                If value > RowList.Count Then
                    InsertRowObjects(RowList.Count, value - RowList.Count)
                ElseIf value < RowList.Count Then
                    RemoveRowObjects(Math.Max(0, value), RowList.Count - Math.Max(0, value))
                End If
            End Set
        End Property

        Public Property ColumnCount As Integer
            Get
                Return ColList.Count
            End Get
            Set(value As Integer)
                While ColList.Count < value
                    ColList.Add(New Column(Me, Nothing))
                End While
                If ColList.Count > value Then
                    For Each r As Row In RowList
                        For Each k As Integer In r.CellMap.Keys.Where(Function(x) x >= value).ToList()
                            _spans.Remove(r.CellMap(k))
                            r.CellMap.Remove(k)
                        Next
                    Next
                    ColList.RemoveRange(value, ColList.Count - value)
                End If
                If _activeColumn >= ColList.Count Then _activeColumn = ColList.Count - 1
                Repaint()
            End Set
        End Property

        Friend Function ColumnAt(index As Integer) As Column
            If index >= 0 AndAlso index < ColList.Count Then Return ColList(index)
            Return Nothing
        End Function

        ''' <summary>行を挿入する（連結中は表に行を挿入する）</summary>
        Public Sub AddRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            If _table IsNot Nothing Then
                EnsureBound()
                For i As Integer = 0 To count - 1
                    Dim dr As DataRow = _table.NewRow()
                    If row + i >= _table.Rows.Count Then
                        _table.Rows.Add(dr)
                    Else
                        _table.Rows.InsertAt(dr, row + i)
                    End If
                Next
                EnsureBound()
                Return
            End If
            InsertRowObjects(row, count)
        End Sub

        ''' <summary>行を削除する（連結中は表の行を削除する）</summary>
        Public Sub RemoveRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            If _table IsNot Nothing Then
                EnsureBound()
                Dim targets As New List(Of DataRow)
                For i As Integer = row To Math.Min(row + count, RowList.Count) - 1
                    If RowList(i).BoundRow IsNot Nothing Then targets.Add(RowList(i).BoundRow)
                Next
                For Each dr As DataRow In targets
                    _table.Rows.Remove(dr)
                Next
                EnsureBound()
                Return
            End If
            RemoveRowObjects(row, count)
        End Sub

        Private Sub InsertRowObjects(row As Integer, count As Integer)
            row = Math.Max(0, Math.Min(row, RowList.Count))
            For i As Integer = 0 To count - 1
                RowList.Insert(row, New Row(Me, Rows.Default.Height))
            Next
            Renumber(RowList)
            Repaint()
        End Sub

        Private Sub RemoveRowObjects(row As Integer, count As Integer)
            If row < 0 OrElse row >= RowList.Count Then Return
            count = Math.Min(count, RowList.Count - row)
            For i As Integer = row To row + count - 1
                RowList(i).Index = -1
                For Each c As Cell In RowList(i).CellMap.Values
                    _spans.Remove(c)
                Next
            Next
            RowList.RemoveRange(row, count)
            Renumber(RowList)
            AfterRowsChanged()
        End Sub

        Private Sub AfterRowsChanged()
            If _activeRow >= RowList.Count Then _activeRow = RowList.Count - 1
            If _activeRow < 0 AndAlso RowList.Count > 0 AndAlso _activeColumn >= 0 Then _activeRow = 0
            For i As Integer = _selections.Count - 1 To 0 Step -1
                If _selections(i).Row >= RowList.Count Then _selections.RemoveAt(i)
            Next
            Repaint()
        End Sub

        Public Sub SetRowHeight(row As Integer, height As Integer)
            Rows(row).Height = height
            Repaint()
        End Sub

        ''' <summary>範囲のセルを消す（dataOnly なら値だけ）</summary>
        Public Sub ClearRange(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer, dataOnly As Boolean)
            EnsureBound()
            Dim r1 As Integer = Math.Max(0, row)
            Dim c1 As Integer = Math.Max(0, column)
            Dim r2 As Integer = Math.Min(RowList.Count, row + rowCount) - 1
            Dim c2 As Integer = Math.Min(ColList.Count, column + columnCount) - 1
            For r As Integer = r1 To r2
                For c As Integer = c1 To c2
                    GetCell(Nothing, r, c).Clear(dataOnly)
                Next
            Next
            Repaint()
        End Sub
#End Region

#Region "セル"
        ''' <summary>セルを得る（範囲外はどこにも属さないセル）</summary>
        Friend Function GetCell(header As SheetHeader, row As Integer, column As Integer) As Cell
            Dim rows As List(Of Row)
            Dim colCount As Integer
            Dim key As Integer = column
            If header Is Nothing OrElse header.Kind = HeaderKind.RowHeader Then
                EnsureBound()
                rows = RowList
            Else
                rows = header.RowList
            End If
            If header IsNot Nothing AndAlso header.Kind <> HeaderKind.ColumnHeader Then
                colCount = header.ColList.Count
                If header.Kind = HeaderKind.RowHeader Then key = -(column + 1)
            Else
                colCount = ColList.Count
            End If
            If row < 0 OrElse row >= rows.Count OrElse column < 0 OrElse column >= colCount Then
                Return New Cell(Me, header, Nothing, column)
            End If
            Dim r As Row = rows(row)
            Dim cell As Cell = Nothing
            If Not r.CellMap.TryGetValue(key, cell) Then
                cell = New Cell(Me, header, r, column)
                r.CellMap(key) = cell
            End If
            Return cell
        End Function

        Friend Sub RegisterSpan(cell As Cell)
            If cell.OwnerRow Is Nothing Then Return
            If cell.RowSpan > 1 OrElse cell.ColumnSpan > 1 Then
                _spans.Add(cell)
            Else
                _spans.Remove(cell)
            End If
            Repaint()
        End Sub

        ''' <summary>セルを含む結合範囲（結合していなければ Nothing）</summary>
        Public Function GetSpanCell(row As Integer, column As Integer) As CellRange
            Return FindSpan(Nothing, row, column)
        End Function

        ''' <summary>データ領域（header=Nothing）または列ヘッダの結合範囲を探す</summary>
        Friend Function FindSpan(header As SheetHeader, row As Integer, column As Integer) As CellRange
            EnsureBound()
            For Each c As Cell In _spans
                If c.Header IsNot header OrElse c.OwnerRow Is Nothing OrElse c.OwnerRow.Index < 0 Then Continue For
                Dim rg As New CellRange(c.OwnerRow.Index, c.ColumnIndex, c.RowSpan, c.ColumnSpan)
                If rg.Contains(row, column) Then Return rg
            Next
            Return Nothing
        End Function

        ''' <summary>結合範囲の一覧（描画用）</summary>
        Friend Function SpanRanges(header As SheetHeader) As List(Of CellRange)
            Dim list As New List(Of CellRange)
            For Each c As Cell In _spans
                If c.Header IsNot header OrElse c.OwnerRow Is Nothing OrElse c.OwnerRow.Index < 0 Then Continue For
                list.Add(New CellRange(c.OwnerRow.Index, c.ColumnIndex, c.RowSpan, c.ColumnSpan))
            Next
            Return list
        End Function
#End Region

#Region "アクティブセル・選択"
        Public Property ActiveRowIndex As Integer
            Get
                Return _activeRow
            End Get
            Set(value As Integer)
                _activeRow = value
                ActiveMoved()
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return _activeColumn
            End Get
            Set(value As Integer)
                _activeColumn = value
                ActiveMoved()
            End Set
        End Property

        Public Sub SetActiveCell(row As Integer, column As Integer)
            _activeRow = row
            _activeColumn = column
            ActiveMoved()
        End Sub

        ''' <summary>アクティブセルが変わった：次の描画で見える位置までスクロールさせる</summary>
        Private Sub ActiveMoved()
            If Owner IsNot Nothing Then Owner.ActiveCellMoved(Me)
        End Sub

        Public ReadOnly Property ActiveRow As Row
            Get
                Return Rows(_activeRow)
            End Get
        End Property

        Public Function GetSelections() As CellRange()
            Return _selections.ToArray()
        End Function

        Public ReadOnly Property SelectionCount As Integer
            Get
                Return _selections.Count
            End Get
        End Property

        Public Sub AddSelection(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            _selections.Add(New CellRange(row, column, rowCount, columnCount))
            Repaint()
        End Sub

        Public Sub ClearSelection()
            _selections.Clear()
            Repaint()
        End Sub
#End Region

#Region "データ連結"
        ''' <summary>連結する DataTable（行とセルの値が表に従い、セルの編集は表に書き込む）</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                Unbind()
                _dataSource = value
                Dim t As DataTable = TryCast(value, DataTable)
                ' A DataView is reduced to its underlying Table, so the view's sort and row filter
                ' have no effect on which rows appear or in what order. Spread, by contrast, binds
                ' through the view and follows both.
                If t Is Nothing AndAlso TypeOf value Is DataView Then t = DirectCast(value, DataView).Table
                If t Is Nothing AndAlso TypeOf value Is DataSet AndAlso DirectCast(value, DataSet).Tables.Count > 0 Then t = DirectCast(value, DataSet).Tables(0)
                If t IsNot Nothing Then
                    _table = t
                    AddHandler _table.RowChanged, AddressOf Table_RowChanged
                    AddHandler _table.RowDeleted, AddressOf Table_Changed
                    AddHandler _table.TableCleared, AddressOf Table_Changed
                    If ColList.Count < t.Columns.Count Then ColumnCount = t.Columns.Count
                    For Each r As Row In RowList
                        r.BoundRow = Nothing
                    Next
                    _bindDirty = True
                    EnsureBound()
                End If
                Repaint()
            End Set
        End Property

        ''' <summary>連結を外す。表示中の値はシートに残す</summary>
        Private Sub Unbind()
            If _table Is Nothing Then Return
            EnsureBound()
            RemoveHandler _table.RowChanged, AddressOf Table_RowChanged
            RemoveHandler _table.RowDeleted, AddressOf Table_Changed
            RemoveHandler _table.TableCleared, AddressOf Table_Changed
            Dim n As Integer = Math.Min(_table.Columns.Count, ColList.Count)
            Dim keep As New List(Of Object())
            For Each r As Row In RowList
                Dim vals(n - 1) As Object
                For c As Integer = 0 To n - 1
                    vals(c) = GetCell(Nothing, r.Index, c).Value
                Next
                keep.Add(vals)
            Next
            _table = Nothing
            For i As Integer = 0 To RowList.Count - 1
                RowList(i).BoundRow = Nothing
                For c As Integer = 0 To n - 1
                    GetCell(Nothing, i, c).Value = keep(i)(c)
                Next
            Next
        End Sub

        Friend Function IsBoundColumn(column As Integer) As Boolean
            Return _table IsNot Nothing AndAlso column >= 0 AndAlso column < _table.Columns.Count
        End Function

        Friend Sub WriteBound(dr As DataRow, column As Integer, value As Object)
            Dim dc As DataColumn = _table.Columns(column)
            If value Is Nothing OrElse IsDBNull(value) Then
                dr(column) = DBNull.Value
            ElseIf dc.DataType Is GetType(String) Then
                dr(column) = Convert.ToString(value)
            ElseIf TypeOf value Is String AndAlso CStr(value).Trim() = String.Empty Then
                dr(column) = DBNull.Value
            Else
                dr(column) = value
            End If
        End Sub

        Private Sub Table_RowChanged(sender As Object, e As DataRowChangeEventArgs)
            If e.Action <> DataRowAction.Change Then
                _bindDirty = True
                Repaint()
            End If
        End Sub

        Private Sub Table_Changed(sender As Object, e As EventArgs)
            _bindDirty = True
            Repaint()
        End Sub

        ''' <summary>行の並びを表に合わせる。同じ DataRow の行は書式ごと残し、残りの行は位置で使い回す</summary>
        Friend Sub EnsureBound()
            If _table Is Nothing OrElse Not _bindDirty Then Return
            _bindDirty = False
            Dim byData As New Dictionary(Of DataRow, Row)
            Dim spare As New Queue(Of Row)
            For Each r As Row In RowList
                If r.BoundRow IsNot Nothing AndAlso Not byData.ContainsKey(r.BoundRow) Then
                    byData(r.BoundRow) = r
                Else
                    spare.Enqueue(r)
                End If
            Next
            Dim live As New List(Of DataRow)
            For Each dr As DataRow In _table.Rows
                If dr.RowState <> DataRowState.Deleted AndAlso dr.RowState <> DataRowState.Detached Then live.Add(dr)
            Next
            Dim liveSet As New HashSet(Of DataRow)(live)
            For Each kv As KeyValuePair(Of DataRow, Row) In byData.ToList()
                If Not liveSet.Contains(kv.Key) Then
                    byData.Remove(kv.Key)
                    spare.Enqueue(kv.Value)
                End If
            Next
            Dim newList As New List(Of Row)
            For Each dr As DataRow In live
                Dim r As Row = Nothing
                If Not byData.TryGetValue(dr, r) Then
                    r = If(spare.Count > 0, spare.Dequeue(), New Row(Me, Rows.Default.Height))
                End If
                r.BoundRow = dr
                newList.Add(r)
            Next
            For Each r As Row In spare
                r.Index = -1
                r.BoundRow = Nothing
                For Each c As Cell In r.CellMap.Values
                    _spans.Remove(c)
                Next
            Next
            RowList.Clear()
            RowList.AddRange(newList)
            Renumber(RowList)
            AfterRowsChanged()
        End Sub
#End Region

    End Class

    ''' <summary>コントロールのシートの集まり</summary>
    Public Class SheetViewCollection
        Inherits System.Collections.ObjectModel.Collection(Of SheetView)

        Private ReadOnly _owner As FpSpread

        Friend Sub New(owner As FpSpread)
            _owner = owner
        End Sub

        Public Sub AddRange(sheets As SheetView())
            For Each s As SheetView In sheets
                Add(s)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As SheetView)
            MyBase.InsertItem(index, item)
            item.Owner = _owner
            _owner.SheetChanged(item)
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            _owner.SheetChanged(Nothing)
        End Sub
    End Class
#End Region

End Namespace
