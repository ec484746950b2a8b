''' <summary>
''' メニュー項目。選択中（マウスが乗った・開いた）ときの背景色を ActiveColor で持つ。
''' </summary>
Public Class CustomToolStripMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>
    ''' 選択中の背景色（Color.Empty ならレンダラの既定の色）
    ''' </summary>
    Public Property ActiveColor As Color = Color.Empty

End Class
