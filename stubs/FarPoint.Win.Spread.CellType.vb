' Stand-in for the FarPoint Spread / GrapeCity InputMan grid controls: cell types (FarPoint.Win.Spread.CellType) and the model (FarPoint.Win.Spread.Model).
Namespace FarPoint.Win.Spread.CellType

    ''' <summary>セル型（列・セルの CellType に入るもの）</summary>
    Public Interface ICellType
    End Interface

    ''' <summary>セル型の共通の基底：値の表示文字列と、入力文字列から値への変換</summary>
    Public MustInherit Class BaseCellType
        Implements ICellType

        ''' <summary>値を表示用の文字列にする</summary>
        Public Overridable Function Format(value As Object) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            Return Convert.ToString(value)
        End Function

        ''' <summary>編集された文字列を値にする（変換できないときは False）</summary>
        Public Overridable Function Parse(text As String, ByRef value As Object) As Boolean
            value = If(String.IsNullOrEmpty(text), Nothing, CObj(text))
            Return True
        End Function

        ''' <summary>編集中に入力できる文字か</summary>
        Public Overridable Function AcceptsChar(ch As Char) As Boolean
            Return True
        End Function

        ''' <summary>キー入力で編集できる型か</summary>
        Public Overridable ReadOnly Property IsTextEditable As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>文字列セル</summary>
    Public Class TextCellType
        Inherits BaseCellType

        Public Property [ReadOnly] As Boolean
        Public Property StringTrim As StringTrimming = StringTrimming.None
        Public Property WordWrap As Boolean
        Public Property MaxLength As Integer = 255

        Public Overrides ReadOnly Property IsTextEditable As Boolean
            Get
                Return Not [ReadOnly]
            End Get
        End Property
    End Class

    ''' <summary>ボタンセル</summary>
    Public Class ButtonCellType
        Inherits BaseCellType

        Public Property Text As String = String.Empty
        ''' <summary>
        ''' ButtonColor2 is only stored, and the grid never paints with it. In Spread it is the
        ''' second color of the button's gradient.
        ''' </summary>
        Public Property ButtonColor2 As Color = SystemColors.ButtonFace

        Public Overrides ReadOnly Property IsTextEditable As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>チェックボックスセル（値は Boolean）</summary>
    Public Class CheckBoxCellType
        Inherits BaseCellType

        Public Property Caption As String = String.Empty
        Public Property FocusRectangle As FarPoint.Win.FocusRectangle
        Public Property TextAlign As FarPoint.Win.ButtonTextAlign

        ''' <summary>値がチェック状態か</summary>
        Public Shared Function IsChecked(value As Object) As Boolean
            If value Is Nothing OrElse IsDBNull(value) Then Return False
            If TypeOf value Is Boolean Then Return CBool(value)
            Dim s As String = Convert.ToString(value).Trim()
            If s = String.Empty Then Return False
            Dim b As Boolean
            If Boolean.TryParse(s, b) Then Return b
            Dim d As Double
            If Double.TryParse(s, d) Then Return d <> 0
            Return False
        End Function

        Public Overrides Function Format(value As Object) As String
            Return If(IsChecked(value), "True", "False")
        End Function

        Public Overrides ReadOnly Property IsTextEditable As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>数値セル（値は Double）</summary>
    Public Class NumberCellType
        Inherits BaseCellType

        Public Property DecimalPlaces As Integer = -1
        Public Property FixedPoint As Boolean
        Public Property MaximumValue As Double = 99999999999999.0
        Public Property MinimumValue As Double = -99999999999999.0
        ''' <summary>
        ''' EnableSubEditor is only stored, and no pop-up editor ever opens for a number cell here.
        ''' In Spread it turns the cell's calculator sub-editor on or off.
        ''' </summary>
        Public Property EnableSubEditor As Boolean = True

        Public Overrides Function Parse(text As String, ByRef value As Object) As Boolean
            If String.IsNullOrWhiteSpace(text) Then
                value = Nothing
                Return True
            End If
            Dim d As Double
            If Not Double.TryParse(text.Trim(), Globalization.NumberStyles.Float Or Globalization.NumberStyles.AllowThousands,
                                   Globalization.CultureInfo.CurrentCulture, d) Then Return False
            If d < MinimumValue OrElse d > MaximumValue Then Return False
            If DecimalPlaces >= 0 Then d = Math.Round(d, Math.Min(DecimalPlaces, 15))
            value = d
            Return True
        End Function
    End Class

    ''' <summary>コンボボックスセルの値として持つもの</summary>
    Public Enum EditorValue
        [String] = 0
        Index = 1
        ItemData = 2
    End Enum

    ''' <summary>コンボボックスセル</summary>
    Public Class ComboBoxCellType
        Inherits BaseCellType

        Private _items As String() = New String() {}
        Private _itemData As String() = New String() {}

        ''' <summary>表示項目（渡された配列の写しを持つ）</summary>
        Public Property Items As String()
            Get
                Return _items
            End Get
            Set(value As String())
                _items = If(value Is Nothing, Nothing, CType(value.Clone(), String()))
            End Set
        End Property

        ''' <summary>項目の値（渡された配列の写しを持つ）</summary>
        Public Property ItemData As String()
            Get
                Return _itemData
            End Get
            Set(value As String())
                _itemData = If(value Is Nothing, Nothing, CType(value.Clone(), String()))
            End Set
        End Property
        Public Property EditorValue As EditorValue = EditorValue.String
        Public Property Editable As Boolean

        ''' <summary>値から表示項目の位置を求める（なければ -1）</summary>
        Public Function IndexOfValue(value As Object) As Integer
            If value Is Nothing OrElse IsDBNull(value) OrElse Items Is Nothing Then Return -1
            Select Case EditorValue
                Case EditorValue.Index
                    Dim i As Integer
                    If Integer.TryParse(Convert.ToString(value), i) AndAlso i >= 0 AndAlso i < Items.Length Then Return i
                    Return -1
                Case EditorValue.ItemData
                    If ItemData Is Nothing Then Return -1
                    Return Array.IndexOf(ItemData, Convert.ToString(value))
                Case Else
                    Return Array.IndexOf(Items, Convert.ToString(value))
            End Select
        End Function

        ''' <summary>項目の位置から値を求める</summary>
        Public Function ValueOfIndex(index As Integer) As Object
            Select Case EditorValue
                Case EditorValue.Index
                    Return index
                Case EditorValue.ItemData
                    If ItemData IsNot Nothing AndAlso index < ItemData.Length Then Return ItemData(index)
                    Return Items(index)
                Case Else
                    Return Items(index)
            End Select
        End Function

        Public Overrides Function Format(value As Object) As String
            Dim i As Integer = IndexOfValue(value)
            If i >= 0 Then Return Items(i)
            Return MyBase.Format(value)
        End Function

        Public Overrides Function Parse(text As String, ByRef value As Object) As Boolean
            Dim i As Integer = If(Items Is Nothing, -1, Array.IndexOf(Items, text))
            If i >= 0 Then
                value = ValueOfIndex(i)
            Else
                value = If(String.IsNullOrEmpty(text), Nothing, CObj(text))
            End If
            Return True
        End Function

        Public Overrides ReadOnly Property IsTextEditable As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    ''' <summary>日付の表示形式</summary>
    Public Enum DateTimeFormat
        ShortDate = 0
        LongDate = 1
        TimeOnly = 2
        ShortDateWithTime = 3
        UserDefined = 4
    End Enum

    ''' <summary>日付セル（値は Date）</summary>
    Public Class DateTimeCellType
        Inherits BaseCellType

        Public Property UserDefinedFormat As String = String.Empty
        Public Property DateTimeFormat As DateTimeFormat = DateTimeFormat.ShortDate

        Private Function Pattern() As String
            Select Case DateTimeFormat
                Case DateTimeFormat.UserDefined
                    Return If(String.IsNullOrEmpty(UserDefinedFormat), "d", UserDefinedFormat)
                Case DateTimeFormat.LongDate
                    Return "D"
                Case DateTimeFormat.TimeOnly
                    Return "T"
                Case DateTimeFormat.ShortDateWithTime
                    Return "g"
                Case Else
                    Return "d"
            End Select
        End Function

        Public Overrides Function Format(value As Object) As String
            If TypeOf value Is Date Then Return CDate(value).ToString(Pattern())
            Return MyBase.Format(value)
        End Function

        Public Overrides Function Parse(text As String, ByRef value As Object) As Boolean
            If String.IsNullOrWhiteSpace(text) Then
                value = Nothing
                Return True
            End If
            Dim d As Date
            If Date.TryParseExact(text.Trim(), Pattern(), Globalization.CultureInfo.CurrentCulture, Globalization.DateTimeStyles.None, d) _
                OrElse Date.TryParse(text.Trim(), d) Then
                value = d
                Return True
            End If
            Return False
        End Function
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    ''' <summary>セル範囲</summary>
    Public Class CellRange
        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property RowCount As Integer
        Public ReadOnly Property ColumnCount As Integer

        Public Sub New(row As Integer, column As Integer, rowCount As Integer, columnCount As Integer)
            Me.Row = row
            Me.Column = column
            Me.RowCount = rowCount
            Me.ColumnCount = columnCount
        End Sub

        ''' <summary>範囲にセルが入るか</summary>
        Public Function Contains(r As Integer, c As Integer) As Boolean
            Return r >= Row AndAlso r < Row + RowCount AndAlso c >= Column AndAlso c < Column + ColumnCount
        End Function
    End Class

    ''' <summary>数式の参照形式</summary>
    Public Enum ReferenceStyle
        A1 = 0
        R1C1 = 1
    End Enum

    ''' <summary>ソートの印</summary>
    Public Enum SortIndicator
        ''' <summary>
        ''' Only None and Ascending exist here, while Spread's SortIndicator also has Descending.
        ''' </summary>
        None = 0
        Ascending = 1
    End Enum

End Namespace
