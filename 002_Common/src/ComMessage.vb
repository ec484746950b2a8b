''' <summary>
''' メッセージID定数（値はIDそのもの。文言は言語ファイルの[MESSAGE]セクション）
''' </summary>
Public Class ComMessage

#Region "エラー"
    ''' <summary>
    ''' Each value equals its constant's name, so ComMessage.AE00198 and the literal "AE00198" that
    ''' the forms pass to P_FuncMsgDisp name the same message.
    ''' </summary>
    Public Const AE00044 As String = "AE00044"
    Public Const AE00046 As String = "AE00046"
    Public Const AE00081 As String = "AE00081"
    Public Const AE00198 As String = "AE00198"
    Public Const AE00233 As String = "AE00233"
    Public Const AE00237 As String = "AE00237"
    Public Const AE10020 As String = "AE10020"
#End Region

#Region "情報"
    ''' <summary>
    ''' The forms also pass IDs as plain literals, some not listed here, such as AI00010. Listing an
    ''' ID here adds no message text.
    ''' </summary>
    Public Const AI00002 As String = "AI00002"
    Public Const AI00011 As String = "AI00011"
#End Region

#Region "ワーニング"
    Public Const AW00002 As String = "AW00002"
    Public Const AW00005 As String = "AW00005"
    Public Const AW00006 As String = "AW00006"
    Public Const AW00007 As String = "AW00007"
    Public Const AW00016 As String = "AW00016"
    Public Const AW00019 As String = "AW00019"
    Public Const AW00029 As String = "AW00029"
    Public Const AW10026 As String = "AW10026"
    Public Const AW10040 As String = "AW10040"
    Public Const AW10053 As String = "AW10053"
#End Region

End Class
