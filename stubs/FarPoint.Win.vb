' Stand-in for the FarPoint Spread / GrapeCity InputMan grid controls: FarPoint.Win (borders and shared enums).
Namespace FarPoint.Win

    ''' <summary>境界線の種類</summary>
    Public Enum BevelBorderType
        Raised = 0
        Lowered = 1
    End Enum

    ''' <summary>ビジュアルスタイル</summary>
    Public Enum VisualStyles
        Auto = 0
        Off = 2
    End Enum

    ''' <summary>ボタン（チェックボックス）の文字と絵の配置</summary>
    Public Enum ButtonTextAlign
        TextLeftPictRight = 0
        TextRightPictLeft = 1
        TextBottomPictureTop = 3
    End Enum

    ''' <summary>フォーカス枠の表示</summary>
    Public Enum FocusRectangle
        None = 0
        Text = 1
    End Enum

    ''' <summary>セル境界線の共通の基底</summary>
    Public MustInherit Class Border
        Public Property Color As Color = Color.Gray
        Public Property Thickness As Integer = 1
        Public Property Left As Boolean = True
        Public Property Top As Boolean = True
        Public Property Right As Boolean = True
        Public Property Bottom As Boolean = True

        ''' <summary>境界線を矩形に描く</summary>
        Public Overridable Sub Paint(g As Graphics, r As Rectangle)
            Using p As New Pen(Color, Math.Max(1, Thickness))
                If Left Then g.DrawLine(p, r.Left, r.Top, r.Left, r.Bottom - 1)
                If Top Then g.DrawLine(p, r.Left, r.Top, r.Right - 1, r.Top)
                If Right Then g.DrawLine(p, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If Bottom Then g.DrawLine(p, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub
    End Class

    ''' <summary>立体（浮き出し／くぼみ）境界線</summary>
    Public Class BevelBorder
        Inherits Border

        Public Property Type As BevelBorderType
        Public Property HighlightColor As Color = SystemColors.ControlLightLight
        Public Property ShadowColor As Color = SystemColors.ControlDark

        Public Sub New(type As BevelBorderType)
            Me.Type = type
        End Sub

        Public Sub New(type As BevelBorderType, highlight As Color, shadow As Color, thickness As Integer)
            Me.New(type)
            HighlightColor = highlight
            ShadowColor = shadow
            Me.Thickness = thickness
        End Sub

        Public Sub New(type As BevelBorderType, highlight As Color, shadow As Color, thickness As Integer,
                       left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.New(type, highlight, shadow, thickness)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub

        Public Overrides Sub Paint(g As Graphics, r As Rectangle)
            Dim lt As Color = If(Type = BevelBorderType.Raised, HighlightColor, ShadowColor)
            Dim rb As Color = If(Type = BevelBorderType.Raised, ShadowColor, HighlightColor)
            ' This stub draws each bevel edge one pixel wide and ignores Thickness, unlike the
            ' FarPoint Spread BevelBorder, which draws its edges at the thickness passed to its
            ' constructor.
            Using pl As New Pen(lt), pr As New Pen(rb)
                If Left Then g.DrawLine(pl, r.Left, r.Top, r.Left, r.Bottom - 1)
                If Top Then g.DrawLine(pl, r.Left, r.Top, r.Right - 1, r.Top)
                If Right Then g.DrawLine(pr, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                If Bottom Then g.DrawLine(pr, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
            End Using
        End Sub
    End Class

    ''' <summary>単色の線の境界線</summary>
    Public Class LineBorder
        Inherits Border

        Public Sub New(color As Color)
            Me.Color = color
        End Sub

        Public Sub New(color As Color, thickness As Integer, left As Boolean, top As Boolean, right As Boolean, bottom As Boolean)
            Me.Color = color
            Me.Thickness = thickness
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Class

End Namespace
