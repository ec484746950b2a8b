Imports Common

''' <summary>
''' システム情報画面。
''' プログラムが保持している動作環境(フォルダ、表示言語、データベースのバージョン、OS、ランタイム)を表示する。
''' </summary>
Public Class A_System
    ''' <summary>
    ''' Set only by subSetLanguage. This form's Load handler calls subSetSystemValue alone, so the
    ''' form is translated only if subSetLanguage is called.
    ''' </summary>
    Private comLanguage As CommonLanguageManager

#Region "A_System_Load"
    ''' <summary>
    ''' A_System_Load()
    ''' </summary>
    Private Sub A_System_Load() Handles MyBase.Load
        CommonLog.Loggers.Out.Info("A_System_Load() start")

        Try
            'システム情報設定
            subSetSystemValue()

        Catch ex As Exception
            ' Errors while filling values are not rethrown. They are logged, kept in
            ' CommonUtils.errorContent and shown as AE00198, and the dialog stays open with any
            ' fields filled before the failure.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            CommonLog.Loggers.Out.Info("A_System_Load() end")
        End Try
    End Sub
#End Region

#Region "Window 閉じる"
    ''' <summary>
    ''' OKボタン: 閉じる
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        CommonLog.Loggers.Out.Info("btn_OK_Click() start")

        Try
            ' Closing has no other effect, because this screen only displays values and writes
            ' nothing back.
            Me.Close()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            CommonLog.Loggers.Out.Info("btn_OK_Click() end")
        End Try
    End Sub
#End Region

#Region "システム情報設定"
    ''' <summary>
    ''' 保持しているシステム情報を画面にセットする
    ''' </summary>
    Private Sub subSetSystemValue()
        ' Every value comes from state already held in CommonUtils or from Environment, and
        ' nothing is queried here. The text boxes are filled once, so later changes to those
        ' values do not show while the dialog is open.
        CommonLog.Loggers.Out.Info("subSetSystemValue() start")

        Try
            'フォルダ
            Me.txt_HomePath.Text = CommonUtils.P_strIecArticleHomePath
            ' Data path and database name are shown separately. The substance dialog joins them by
            ' plain concatenation to open the database file.
            Me.txt_DataPath.Text = CommonUtils.P_strDataPath
            Me.txt_DbName.Text = CommonUtils.P_strDbName

            '表示言語
            Me.txt_Language.Text = CommonUtils.P_strLanName

            'データベースのバージョン(起動時に M_VERSION から読み込んだ値)
            Me.txt_ConsolidatedVer.Text = CommonUtils.P_strConsolidatedVersion
            ' Each version box shows its CommonUtils value as text without formatting. A value of
            ' Nothing shows as an empty box.
            Me.txt_AreaVer.Text = CommonUtils.P_strAreaVersion
            Me.txt_SubstanceVer.Text = CommonUtils.P_strSubStanceMaxVersion
            Me.txt_IECSubstanceListVer.Text = CommonUtils.P_IECSubStanceListMaxVersion
            Me.txt_MaterialListVer.Text = CommonUtils.P_MaterialMaxVersion
            Me.txt_IECRelationVer.Text = CommonUtils.P_MIECRelationMaxVersion

            'OS・ランタイム
            Me.txt_OSVersion.Text = Environment.OSVersion.VersionString
            ' Environment.Version is the version of the common language runtime the program runs
            ' on, not the program's own version.
            Me.txt_RuntimeVersion.Text = Environment.Version.ToString()

        Catch ex As Exception
            ' Goes to the Load handler, which reports it as AE00198.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetSystemValue() end")
        End Try
    End Sub
#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            ' Same pattern as the substance dialog: a new manager per call, control texts
            ' translated first, then the title from key lbl_Title1 with the current title as the
            ' third argument.
            comLanguage = New CommonLanguageManager
            comLanguage.subTranslateForm(Me)

            'タイトル
            Me.Text = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", Me.Text)

            ' Fonts are applied last, after the texts have been replaced.
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

End Class
