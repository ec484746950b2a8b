Imports Common

''' <summary>
''' スプレッド検索画面(Ctrl+F)。
''' 呼び出し元スプレッドのアクティブシートから入力文字列を含むセルを探し、アクティブセルを移動する。
''' </summary>
Public Class A_SpreadSearch
    Private comLanguage As CommonLanguageManager

    '検索対象のスプレッド
    Private spdTarget As FarPoint.Win.Spread.FpSpread

#Region " New(Constructor)"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pSpread">検索対象のスプレッド</param>
    ''' <param name="pstrText">検索文字列の初期値</param>
    Public Sub New(ByVal pSpread As FarPoint.Win.Spread.FpSpread, ByVal pstrText As String)
        CommonLog.Loggers.Out.Info("New(FpSpread,String) start")

        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            ' Keeps the spread rather than a sheet, so each search uses whichever sheet is active
            ' at that moment.
            spdTarget = pSpread
            ' The initial text is selected on Load, so anything the user types replaces it.
            Me.txt_SearchText.Text = pstrText

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("New(FpSpread,String) end")
        End Try
    End Sub
#End Region

#Region "A_SpreadSearch_Load"
    ''' <summary>
    ''' A_SpreadSearch_Load()
    ''' </summary>
    Private Sub A_SpreadSearch_Load() Handles MyBase.Load
        CommonLog.Loggers.Out.Info("A_SpreadSearch_Load() start")

        Try
            '言語設定
            subSetLanguage()

            Me.ActiveControl = Me.txt_SearchText
            Me.txt_SearchText.SelectAll()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("A_SpreadSearch_Load() end")
        End Try
    End Sub
#End Region

#Region "次を検索"
    ''' <summary>
    ''' 次を検索ボタン
    ''' </summary>
    Private Sub btn_SearchNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SearchNext.Click
        CommonLog.Loggers.Out.Info("btn_SearchNext_Click() start")

        Try
            ' An empty search text does nothing and shows no message.
            If String.IsNullOrEmpty(Me.txt_SearchText.Text) Then
                Exit Sub
            End If

            ' Each press continues from the current active cell, so repeated presses step through
            ' the matches in turn.
            If Not funcblnSearchNext(Me.txt_SearchText.Text) Then
                '該当するデータが見つかりません。
                CommonUtils.P_FuncMsgDisp("AI00010", 0, "")
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("btn_SearchNext_Click() end")
        End Try
    End Sub

    ''' <summary>
    ''' アクティブセルの次のセルから(最後まで行ったら先頭に戻って)文字列を含むセルを探し、
    ''' 見つかったセルをアクティブにする。非表示の行・列は対象外。
    ''' </summary>
    ''' <param name="pstrText">検索文字列</param>
    ''' <returns>True:見つかった False:見つからない</returns>
    Private Function funcblnSearchNext(ByVal pstrText As String) As Boolean
        CommonLog.Loggers.Out.Info("funcblnSearchNext(String) start")

        ' Declared outside the Try so that the Finally block can log the result.
        Dim blnFound As Boolean = False

        Try
            Dim sheet As FarPoint.Win.Spread.SheetView = spdTarget.ActiveSheet
            Dim intRowCount As Integer = sheet.RowCount
            Dim intColCount As Integer = sheet.ColumnCount

            ' A sheet with no rows or no columns returns False without scanning.
            If intRowCount <= 0 OrElse intColCount <= 0 Then
                Return False
            End If

            '検索開始位置(アクティブセル、無い場合は先頭の手前)
            Dim intStart As Integer
            ' Cells are numbered row by row as row × column count + column; with no active cell
            ' the start is -1, so the first cell checked is index 0.
            If sheet.ActiveRowIndex < 0 OrElse sheet.ActiveColumnIndex < 0 Then
                intStart = -1
            Else
                intStart = sheet.ActiveRowIndex * intColCount + sheet.ActiveColumnIndex
            End If

            ' Checks every cell exactly once and wraps past the last cell. For 3 rows × 4 columns
            ' with the active cell at row 1, column 3, the start is 7, so the first index checked
            ' is 8 (row 2, column 0), index 12 wraps to 0, and the active cell itself is checked
            ' last when i = 12.
            Dim intTotal As Integer = intRowCount * intColCount
            For i As Integer = 1 To intTotal
                Dim intPos As Integer = (intStart + i) Mod intTotal
                Dim intRow As Integer = intPos \ intColCount
                Dim intCol As Integer = intPos Mod intColCount

                ' Hidden rows and columns are skipped but still count toward the total.
                If Not sheet.Rows(intRow).Visible OrElse Not sheet.Columns(intCol).Visible Then
                    Continue For
                End If

                ' Matches against the cell's displayed Text with an ordinal, case-insensitive
                ' comparison, so a formatted value is searched as it is shown.
                Dim strCellText As String = sheet.Cells(intRow, intCol).Text
                If Not String.IsNullOrEmpty(strCellText) AndAlso
                   strCellText.IndexOf(pstrText, StringComparison.OrdinalIgnoreCase) >= 0 Then
                    'アクティブセルを移動して表示
                    sheet.SetActiveCell(intRow, intCol)
                    ' Scrolls only as far as needed to bring the found cell into view.
                    spdTarget.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                    blnFound = True
                    Exit For
                End If
            Next

            Return blnFound

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcblnSearchNext(String) end RETURN=" & blnFound.ToString)
        End Try
    End Function
#End Region

#Region "Window 閉じる"
    ''' <summary>
    ''' 閉じるボタン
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
