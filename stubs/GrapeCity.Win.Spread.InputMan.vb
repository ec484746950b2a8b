' Stand-in for the FarPoint Spread / GrapeCity InputMan grid controls: GrapeCity.Win.Spread.InputMan.CellType (the InputMan text cell).
Namespace GrapeCity.Win.Spread.InputMan.CellType

    ''' <summary>はみ出した文字の省略方法</summary>
    Public Enum EllipsisMode
        None = 0
        EllipsisEnd = 1
    End Enum

    ''' <summary>折り返し方法</summary>
    Public Enum WrapMode
        NoWrap = 0
        WordWrap = 1
        CharWrap = 2
    End Enum

    ''' <summary>InputMan の文字列セル（Spread の列・セルの CellType に入る）</summary>
    Public Class GcTextBoxCellType
        Inherits FarPoint.Win.Spread.CellType.BaseCellType

        Public Property Ellipsis As EllipsisMode = EllipsisMode.None
        Public Property EllipsisString As String = String.Empty
        Public Property WrapMode As WrapMode = WrapMode.NoWrap
        Public Property Multiline As Boolean
        ''' <summary>入力できる文字の種類（A:英大文字 a:英小文字 9:数字 #:数字と記号 @:記号 など）</summary>
        Public Property FormatString As String = String.Empty

        ''' <summary>FormatString が許す文字か（空なら全て）</summary>
        Public Overrides Function AcceptsChar(ch As Char) As Boolean
            If String.IsNullOrEmpty(FormatString) Then Return True
            For Each f As Char In FormatString
                Select Case f
                    Case "A"c
                        If ch >= "A"c AndAlso ch <= "Z"c Then Return True
                    Case "a"c
                        If ch >= "a"c AndAlso ch <= "z"c Then Return True
                    Case "9"c
                        If Char.IsDigit(ch) AndAlso AscW(ch) < 128 Then Return True
                    Case "#"c
                        If (Char.IsDigit(ch) AndAlso AscW(ch) < 128) OrElse "+-.,".IndexOf(ch) >= 0 Then Return True
                    Case "@"c
                        If AscW(ch) < 128 AndAlso (Char.IsPunctuation(ch) OrElse Char.IsSymbol(ch) OrElse ch = " "c) Then Return True
                    Case Else
                        If ch = f Then Return True
                End Select
            Next
            Return False
        End Function
    End Class

End Namespace
