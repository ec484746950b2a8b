Imports Common

''' <summary>
''' 行追加画面。
''' 追加する行数を入力させ、基本情報画面(Owner)の一覧に行を追加する。一覧は最大100行。
''' </summary>
Public Class A_InputAddRowCount
    Private comLanguage As CommonLanguageManager

    '一覧の最大行数
    Private Const C_MAX_ROW_COUNT As Integer = 100

    '一覧の現在の行数
    Private intRowCount As Integer = 0

#Region "現在の行数設定"
    ''' <summary>
    ''' 一覧の現在の行数を設定する
    ''' </summary>
    ''' <param name="pintRowCount">現在の行数</param>
    Public Sub subSetRowCount(ByVal pintRowCount As Integer)
        CommonLog.Loggers.Out.Info("subSetRowCount(Integer) start")

        ' Must be set before OK is pressed; otherwise the count stays 0 and only the 100-row limit
        ' on the added count itself applies.
        intRowCount = pintRowCount

        CommonLog.Loggers.Out.Info("subSetRowCount(Integer) end")
    End Sub
#End Region

#Region "A_InputAddRowCount_Load"
    ''' <summary>
    ''' A_InputAddRowCount_Load()
    ''' </summary>
    Private Sub A_InputAddRowCount_Load() Handles MyBase.Load
        CommonLog.Loggers.Out.Info("A_InputAddRowCount_Load() start")

        Try
            '言語設定
            subSetLanguage()

            ' The row count box has focus when the dialog opens.
            Me.ActiveControl = Me.txt_AddRowCount

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("A_InputAddRowCount_Load() end")
        End Try
    End Sub
#End Region

#Region "OK"
    ''' <summary>
    ''' OKボタン: 入力された行数を基本情報画面の一覧に追加する
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        CommonLog.Loggers.Out.Info("btn_OK_Click() start")

        Try
            Dim intAddRowCount As Integer = 0

            '未入力・数値以外・0行
            If Not Integer.TryParse(Me.txt_AddRowCount.Text.Trim, intAddRowCount) OrElse intAddRowCount <= 0 Then
                ' Blank input, non-numeric input, values outside the Integer range, zero and
                ' negatives all show AE00001 and keep the dialog open.
                CommonUtils.P_FuncMsgDisp("AE00001", 0, "")
                Me.txt_AddRowCount.Focus()
                Exit Sub
            End If

            '上限(100行)を超える
            If intRowCount + intAddRowCount > C_MAX_ROW_COUNT Then
                ' The total may reach exactly 100: with 95 rows, adding 5 is accepted, while
                ' adding 6 gives 101 and the AE10020 error.
                CommonUtils.P_FuncMsgDisp("AE10020", 0, "")
                Me.txt_AddRowCount.Focus()
                Exit Sub
            End If

            '一覧に行を追加
            CType(Me.Owner, A_BasicInfo).subAddBasicSpreadRow(intAddRowCount)

            ' Closes only after the owner has added the rows; an owner that is not A_BasicInfo
            ' fails the cast, and the dialog stays open with the error message.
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

#Region "Window 閉じる"
    ''' <summary>
    ''' キャンセルボタン
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        CommonLog.Loggers.Out.Info("btn_Cancel_Click() start")

        Try
            Me.Close()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("btn_Cancel_Click() end")
        End Try
    End Sub
#End Region

#Region "入力制御"
    ''' <summary>
    ''' KeyPress_Check半角数字
    ''' </summary>
    Private Sub txt_AddRowCount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_AddRowCount.KeyPress
        ' Typed characters are filtered here, and TryParse on OK still checks the final text.
        CommonUtils.P_SubCheckNum(e)
    End Sub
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

            ' Fonts are set after translation so that they apply to the translated captions.
            CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
#End Region

End Class
