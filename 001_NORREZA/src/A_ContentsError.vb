' Shows a list of error records in a fixed-size window. A caller first passes in a typed error
' table through subSetErrorDt. The Load handler then translates the captions, copies that table
' into the grid and applies the shared control font. The grid is filled only once, during Load, so
' subSetErrorDt must be called before the form is shown or the grid stays empty. The helper
' methods log and rethrow, so any failure ends up in the Load handler, which logs it, stores it in
' CommonUtils.errorContent and shows system error message AE00198.
Option Strict On
Imports Common
Imports Common.CommonLog
Imports Common.CommonDataSet
''' -----------------------------------------------------------------------------
''' <summary>
''' エラー一覧画面クラス
''' </summary>
''' <remarks></remarks>
''' -----------------------------------------------------------------------------
Public Class A_ContentsError

    ''' <summary>
    ''' Created in subSetLanguage and used right after by subSetOthersLan, so translation must run
    ''' before the title is set.
    ''' </summary>
    Private comLanguage As CommonLanguageManager
    ''' <summary>
    ''' Holds the rows given to subSetErrorDt and stays Nothing until then, in which case
    ''' subSetDataGrid adds no rows.
    ''' </summary>
    Dim errorDataTable As ErrorDataTableDataTable

#Region "フォームロード "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' フォームロード
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub A_ContentsError_Load() Handles Me.Load

        Loggers.Out().Info("A_ContentsError_Load() start")

        Try

            ' With a fixed border and maximize turned off, the window keeps its designed size but
            ' can still be minimized.
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            Me.MaximizeBox = False
            Me.MinimizeBox = True

            ' 言語設定処理（共通）
            subSetLanguage()
            subSetDataGrid()
            ' コントロールのフォント設定
            CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            ' Stores the exception where the shared message routine can reach it, then the generic
            ' system error is shown.
            CommonUtils.errorContent = ex
            ' システムエラーメッセージ
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("A_ContentsError_Load() end")
        End Try

    End Sub

#End Region


#Region "「閉じる」ボタンクリックをクリック"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 「閉じる」ボタンクリックをクリック
    ''' </summary>
    ''' <param name="sender">コントロール</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub btn_Closes_Click(sender As Object, e As EventArgs) Handles btn_Closes.Click

        Loggers.Out().Info("btn_Closes_Click() start")

        Try

            ' A failure while closing is logged and reported the same way as a failure during
            ' load.
            Me.Close()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            ' システムエラーメッセージ
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("btn_Closes_Click() end")
        End Try

    End Sub

#End Region

#Region "言語設定処理（共通）"
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 言語設定処理（共通）
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub subSetLanguage()
        Loggers.Out().Info("subSetLanguage() start")
        Try

            comLanguage = New CommonLanguageManager()

            '言語設定(デフォルトはメニューで設定された言語）
            comLanguage.subTranslateForm(Me)

            ' 言語設定処理（個別）
            subSetOthersLan()
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub

#End Region

#Region "init dataGrid"

    Public Sub subSetDataGrid()

        Loggers.Out().Info("subSetDataGrid() start")

        Try

            If Not IsNothing(errorDataTable) Then
                If errorDataTable.Rows.Count > 0 Then
                    Dim i As Integer
                    ' Table row i is written to grid row i, which is the row just added only if
                    ' the grid starts with no data rows.
                    For i = 0 To errorDataTable.Rows.Count - 1
                        dataGridView.Rows.Add()
                        ' The first column is a 1-based sequence number, so a two-row table shows
                        ' 1 and 2.
                        dataGridView.Rows(i).Cells(0).Value = i + 1
                        dataGridView.Rows(i).Cells(1).Value = errorDataTable(i).種別
                        dataGridView.Rows(i).Cells(2).Value = errorDataTable(i).画面名
                        dataGridView.Rows(i).Cells(3).Value = errorDataTable(i).行番号
                        dataGridView.Rows(i).Cells(4).Value = errorDataTable(i).項目名
                        dataGridView.Rows(i).Cells(5).Value = errorDataTable(i).エラー内容

                    Next
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetDataGrid() end")
        End Try
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 言語設定処理（各フォーム）
    ''' </summary>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------
    Private Sub subSetOthersLan()

        Loggers.Out().Info("subSetOthersLan() start")
        Dim CommonName As String = ""
        Try
            ' The window title comes from the translation entry keyed by this form's name and
            ' lbl_Title1, not from any control's text.
            CommonName = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = CommonName
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetOthersLan() end")
        End Try
    End Sub


#End Region

#Region "エラー内容設定ロジック "

    Public Sub subSetErrorDt(sourceDataTable As DataTable)
        Loggers.Out().Info("subSetErrorDt() start")

        Try
            ' The cast works only for an ErrorDataTableDataTable instance or Nothing; any other
            ' DataTable throws InvalidCastException back to the caller.
            errorDataTable = CType(sourceDataTable, ErrorDataTableDataTable)
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetErrorDt() end")
        End Try
    End Sub

#End Region

End Class
