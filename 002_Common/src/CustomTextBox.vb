''' <summary>
''' 画面の入力テキストボックス
''' </summary>
Public Class CustomTextBox
    Inherits TextBox

    ''' <summary>
    ''' 高さをフォントに合わせて自動で決めるか（TextBox の AutoSize をデザイナで設定できるようにしたもの）。
    ''' False のときはデザイナの Size の高さのまま。
    ''' </summary>
    Public Property ConAutoSize As Boolean
        Get
            Return MyBase.AutoSize
        End Get
        Set(value As Boolean)
            MyBase.AutoSize = value
        End Set
    End Property

End Class
