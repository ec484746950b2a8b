''' <summary>
''' 画面のグリッド（Spread）。Spread コントロールをそのまま使う。
''' </summary>
Public Class CustomSpread
    Inherits FarPoint.Win.Spread.FpSpread

End Class
