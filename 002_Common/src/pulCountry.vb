''' <summary>
''' 国の選択リスト。DataSource は国の表（Code, Name_Jp, Name_En, Name_Ch）で、
''' 値は Code、表示は LanguageFlg の言語の名称。
''' </summary>
Public Class pulCountry
    Inherits ComboBox

    ''' <summary>
    ''' 表示言語
    ''' </summary>
    Public Enum enmLanguageFlg
        ''' <summary>
        ''' These values are the 0/1/2 described for LanguageFlg.
        ''' </summary>
        Japanese = 0
        English = 1
        Chinese = 2
    End Enum

    ''' <summary>
    ''' These names are both the table's column names and the DisplayMember/ValueMember strings, so
    ''' each pair must match exactly.
    ''' </summary>
    Private Const C_CODE As String = "Code"
    Private Const C_NAME_JP As String = "Name_Jp"
    Private Const C_NAME_EN As String = "Name_En"
    Private Const C_NAME_CH As String = "Name_Ch"

    ''' <summary>
    ''' Japanese by default, matching the DisplayMember the constructor sets.
    ''' </summary>
    Private enmLanguage As enmLanguageFlg = enmLanguageFlg.Japanese

    Public Sub New()
        MyBase.New()
        ' Display and value members are set before DataSource, so the binding uses them from the
        ' start.
        Me.DisplayMember = C_NAME_JP
        Me.ValueMember = C_CODE
        ' Each instance builds its own table. The blank first row is what a new box shows.
        Me.DataSource = funcdtbCountry()
    End Sub

    ''' <summary>
    ''' 表示言語（0:日本語 1:英語 2:中国語）。表示に反映するのは subRefresh
    ''' </summary>
    Public Property LanguageFlg As enmLanguageFlg
        Get
            Return enmLanguage
        End Get
        Set(value As enmLanguageFlg)
            ' Only stores the language; the list keeps its old names until subRefresh is called.
            enmLanguage = value
        End Set
    End Property

    ''' <summary>
    ''' 国の表を作る
    ''' </summary>
    Private Shared Function funcdtbCountry() As DataTable
        Dim dtb As New DataTable("Country")
        dtb.Columns.Add(C_CODE, GetType(String))
        dtb.Columns.Add(C_NAME_JP, GetType(String))
        dtb.Columns.Add(C_NAME_EN, GetType(String))
        dtb.Columns.Add(C_NAME_CH, GetType(String))
        ' 空欄（国が未設定の場合に選択される）
        dtb.Rows.Add("", "", "", "")
        ' Code becomes SelectedValue. Any new country needs all four columns, in this order.
        dtb.Rows.Add("JP", "日本", "Japan", "日本")
        dtb.Rows.Add("CN", "中国", "China", "中国")
        dtb.Rows.Add("TW", "台湾", "Taiwan", "台湾")
        dtb.Rows.Add("HK", "香港", "Hong Kong", "香港")
        dtb.Rows.Add("KR", "韓国", "Korea, Republic of", "韩国")
        dtb.Rows.Add("SG", "シンガポール", "Singapore", "新加坡")
        dtb.Rows.Add("TH", "タイ", "Thailand", "泰国")
        dtb.Rows.Add("MY", "マレーシア", "Malaysia", "马来西亚")
        dtb.Rows.Add("VN", "ベトナム", "Viet Nam", "越南")
        dtb.Rows.Add("PH", "フィリピン", "Philippines", "菲律宾")
        dtb.Rows.Add("ID", "インドネシア", "Indonesia", "印度尼西亚")
        dtb.Rows.Add("IN", "インド", "India", "印度")
        dtb.Rows.Add("US", "アメリカ合衆国", "United States", "美国")
        dtb.Rows.Add("CA", "カナダ", "Canada", "加拿大")
        dtb.Rows.Add("MX", "メキシコ", "Mexico", "墨西哥")
        dtb.Rows.Add("BR", "ブラジル", "Brazil", "巴西")
        dtb.Rows.Add("GB", "イギリス", "United Kingdom", "英国")
        dtb.Rows.Add("DE", "ドイツ", "Germany", "德国")
        dtb.Rows.Add("FR", "フランス", "France", "法国")
        dtb.Rows.Add("IT", "イタリア", "Italy", "意大利")
        dtb.Rows.Add("NL", "オランダ", "Netherlands", "荷兰")
        dtb.Rows.Add("AU", "オーストラリア", "Australia", "澳大利亚")
        Return dtb
    End Function

    ''' <summary>
    ''' LanguageFlg の言語で名称を表示し直す（選択中の国はそのまま）
    ''' </summary>
    Public Sub subRefresh()
        ' The selected Code is saved first and set back after DisplayMember changes, so the same
        ' country stays chosen.
        Dim objValue As Object = Me.SelectedValue
        Select Case enmLanguage
            Case enmLanguageFlg.English
                Me.DisplayMember = C_NAME_EN
            Case enmLanguageFlg.Chinese
                Me.DisplayMember = C_NAME_CH
            ' Japanese and any value outside the enum both show Name_Jp.
            Case Else
                Me.DisplayMember = C_NAME_JP
        End Select
        ' SelectedValue is Nothing when no item is selected; the selection is then left as it is.
        If objValue IsNot Nothing Then
            Me.SelectedValue = objValue
        End If
        ' Invalidate repaints the box so the new names show at once.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' 項目の高さをフォントに合わせる
    ''' </summary>
    Public Sub subSetItemHeight()
        ' The sample text mixes a CJK glyph with an ascender and a descender. For a measured
        ' height of 16, items become at least 18. Max means the height is never reduced.
        Me.ItemHeight = Math.Max(Me.ItemHeight, TextRenderer.MeasureText("国Ag", Me.Font).Height + 2)
    End Sub

    ''' <summary>
    ''' オーナードロー時の項目の描画（表示名を描く）
    ''' </summary>
    Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
        e.DrawBackground()
        ' e.Index can be -1, for example while nothing is selected; only valid indexes draw text.
        If e.Index >= 0 AndAlso e.Index < Me.Items.Count Then
            ' GetItemText follows DisplayMember, so the current language is drawn. NoPrefix keeps
            ' an ampersand from becoming an underline.
            TextRenderer.DrawText(e.Graphics, Me.GetItemText(Me.Items(e.Index)), e.Font, e.Bounds, e.ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
        End If
        e.DrawFocusRectangle()
        ' The base call raises DrawItem after this drawing, so outside handlers can still paint on
        ' top.
        MyBase.OnDrawItem(e)
    End Sub

End Class
