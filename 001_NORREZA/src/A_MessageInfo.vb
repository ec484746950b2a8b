Imports Common

''' <summary>
''' お知らせ画面。
''' 成分情報・規制情報画面を未確定のまま離れる時に、一時保存のみで確定していないことを知らせる。
''' 「今後表示しない」のチェック状態は funcGetStatus で呼び出し元に返す。
''' </summary>
Public Class A_MessageInfo
    Private comLanguage As CommonLanguageManager

#Region "A_MessageInfo_Load"
    ''' <summary>
    ''' A_MessageInfo_Load()
    ''' </summary>
    Private Sub A_MessageInfo_Load() Handles MyBase.Load
        CommonLog.Loggers.Out.Info("A_MessageInfo_Load() start")

        ' Translation runs when the form loads, so the dialog shows the language that is set at
        ' that moment.
        Try
            '言語設定
            subSetLanguage()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("A_MessageInfo_Load() end")
        End Try
    End Sub
#End Region

#Region "OK"
    ''' <summary>
    ''' OKボタン: 閉じる
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        CommonLog.Loggers.Out.Info("btn_OK_Click() start")

        Try
            ' Closing is the only action here; the checkbox value is read afterwards through
            ' funcGetStatus.
            Me.Close()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("btn_OK_Click() end")
        End Try
    End Sub
#End Region

#Region "表示状態取得"
    ''' <summary>
    ''' 「今後表示しない」の状態を取得する
    ''' </summary>
    ''' <returns>True:今後表示しない</returns>
    Public Function funcGetStatus() As Boolean
        ' Reads the checkbox directly, so it reports the state at the moment of the call; the
        ' caller must call it after the dialog closes to get the user's choice.
        Return Me.chk_NoDisp.Checked
    End Function
#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            comLanguage = New CommonLanguageManager
            comLanguage.subTranslateForm(Me)

            'タイトル
            Me.Text = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", Me.Text)

            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

End Class
