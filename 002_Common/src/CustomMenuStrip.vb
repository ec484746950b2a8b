''' <summary>
''' メニューバーのレンダラ。メニューバーを指定の色で塗り、選択中の最上位項目は
''' 項目の ActiveColor（未指定ならバーの色を明るくした色）で塗る。
''' </summary>
Public Class CustomMenuStrip
    Inherits ToolStripProfessionalRenderer

    ''' <summary>
    ''' Color of the whole menu bar. It is also the base for the highlight fill when an item has no
    ''' ActiveColor (via ControlPaint.Light) and for the highlight border (via
    ''' ControlPaint.LightLight).
    ''' </summary>
    Private ReadOnly colBar As Color

    Public Sub New(ByVal c As Color)
        MyBase.New()
        colBar = c
    End Sub

    ''' <summary>
    ''' メニューバーの背景
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBackground(e As ToolStripRenderEventArgs)
        ' Only the MenuStrip itself is filled flat with colBar. Drop-downs and other tool strips
        ' keep the professional renderer's look.
        If TypeOf e.ToolStrip Is MenuStrip Then
            Using b As New SolidBrush(colBar)
                e.Graphics.FillRectangle(b, e.AffectedBounds)
            End Using
        Else
            MyBase.OnRenderToolStripBackground(e)
        End If
    End Sub

    ''' <summary>
    ''' メニューバーの下の線は描かない
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(e As ToolStripRenderEventArgs)
        ' Because the base call is skipped for a MenuStrip, no line is drawn under the bar.
        If Not TypeOf e.ToolStrip Is MenuStrip Then
            MyBase.OnRenderToolStripBorder(e)
        End If
    End Sub

    ''' <summary>
    ''' 項目の背景。選択中の最上位項目は ActiveColor（またはバーの色を明るくした色）で塗り、枠を描く
    ''' </summary>
    Protected Overrides Sub OnRenderMenuItemBackground(e As ToolStripItemRenderEventArgs)
        ' Drop-down entries and top-level items that are neither hovered nor open go to the base
        ' renderer. Only a highlighted top-level item gets the custom fill.
        If e.Item.IsOnDropDown OrElse Not (e.Item.Selected OrElse e.Item.Pressed) Then
            MyBase.OnRenderMenuItemBackground(e)
            Return
        End If
        Dim colActive As Color = Color.Empty
        ' A plain ToolStripMenuItem leaves colActive empty, so it falls through to the lightened
        ' bar color below.
        Dim item As CustomToolStripMenuItem = TryCast(e.Item, CustomToolStripMenuItem)
        If item IsNot Nothing Then
            colActive = item.ActiveColor
        End If
        If colActive.IsEmpty Then
            colActive = ControlPaint.Light(colBar)
        End If
        ' The rectangle starts at Point.Empty because the item is painted in its own coordinates.
        Dim rect As New Rectangle(Point.Empty, e.Item.Size)
        Using b As New SolidBrush(colActive)
            e.Graphics.FillRectangle(b, rect)
        End Using
        Using p As New Pen(ControlPaint.LightLight(colBar))
            ' The pen outline reaches x+width, so Width-1 and Height-1 keep the 1-pixel border
            ' inside the item.
            e.Graphics.DrawRectangle(p, 0, 0, rect.Width - 1, rect.Height - 1)
        End Using
    End Sub

End Class
