' Lets the user open or save an Excel workbook that is built from a template and filled with data
' the caller has prepared. The caller first passes the template folder and name, the output file
' name, a form ID, a DataSet and three version strings through the public setters, which only
' store them in fields. On load the form translates its labels and title. Open and Save run the
' same fill logic through one shared CommonExcel instance and pick the sheet layout from the form
' ID. Open writes into the system temp folder and then shows the workbook; Save writes to a path
' chosen in a dialog and then closes Excel.
Imports System.Data
Imports System.Linq
Imports Common

Public Class IMH01
#Region "変数定義"
    Private language As CommonLanguageManager                           '言語クラス
    ''' <summary>
    ''' One CommonExcel instance serves both buttons. Each click sets the template and file names on
    ''' it again before starting Excel, so those values always come from the current fields. The
    ''' folder path is set only by Open.
    ''' </summary>
    Private comExcel As New CommonExcel                                 'Excel文書クラス
    Private strExcelTemplateFolder As String                            'Excelテンプレートフォルダパス
    Private strExcelExcelTemFileName As String                          'Excelテンプレートファイル名
    Private strExcelFolderPath As String                                'ExcelFolderパス
    Private strExcelFileName As String                                  'Excelファイル名
    Private strExcelCellPostion As String                               'Excel設定位置
    Private strExFormId As String                                       'フォームＩＤ
    ''' <summary>
    ''' Only the button handlers read this. It must hold the named tables the selected form ID
    ''' expects. If it is Nothing, the first Tables access throws and the handler's Catch shows
    ''' message AE00198.
    ''' </summary>
    Private dsExcelOutput As DataSet                                    '出力Dataset

    ''' <summary>
    ''' These three version strings are written into row 3 of every layout, in columns that depend
    ''' on the form ID.
    ''' </summary>
    Private strExConsolidatedVer As String                              '成形品連結Ver
    Private strExSubstanceVer As String                                 '物質群Ver
    Private strExToolVer As String                                      'ツールVer
    ''' <summary>
    ''' These three form IDs are compared with strExFormId to choose the layout. With any other ID,
    ''' no data is written, but the template is still opened or saved as it is.
    ''' </summary>
    Private strA_BasicInfo As String = "A_BasicInfo"                    'A_BasicInfo
    Private strA_IngredientInfo As String = "A_IngredientInfo"          'A_IngredientInfo
    Private strA_Regulation As String = "A_Regulation"                  'A_Regulation
#End Region

    Private Declare Function GetTempPath _
    Lib "kernel32" _
    Alias "GetTempPathA" ( _
    ByVal nBufferLength As Long, _
    ByVal lpBuffer As String) As Long
#Region "公開関数"
    ''' <summary>
    ''' ｴｸｾﾙテンプレートパスを設定する
    ''' </summary>
    ''' <param name="strFolder"></param>
    ''' <remarks></remarks>
    Public Sub subSetExcelTemplateFolder(ByVal strFolder As String)
        ' Like every setter here, this only stores the value and checks nothing. All setters must
        ' run before the user presses Open or Save, because the handlers read the fields directly.
        strExcelTemplateFolder = strFolder
    End Sub
    ''' <summary>
    ''' ｴｸｾﾙテンプレートファイル名を設定する
    ''' </summary>
    ''' <param name="strFileName"></param>
    ''' <remarks></remarks>
    Public Sub subSetExcelTemFileName(ByVal strFileName As String)
        strExcelExcelTemFileName = strFileName
    End Sub
    ''' <summary>
    ''' ｴｸｾﾙ文書保存パスを設定する
    ''' </summary>
    ''' <param name="strFolderPath"></param>
    ''' <remarks></remarks>
    Public Sub subSetExcelFolderPath(ByVal strFolderPath As String)
        strExcelFolderPath = strFolderPath
    End Sub
    ''' <summary>
    ''' ｴｸｾﾙ文書名を設定する
    ''' </summary>
    ''' <param name="strFileName"></param>
    ''' <remarks></remarks>
    Public Sub subSetExcelFileName(ByVal strFileName As String)
        strExcelFileName = strFileName
    End Sub
    ''' <summary>
    ''' 設定開始位置を設定する
    ''' </summary>
    ''' <param name="strCellPostion"></param>
    ''' <remarks></remarks>
    Public Sub subSetCellPostion(ByVal strCellPostion As String)
        strExcelCellPostion = strCellPostion
    End Sub
    ''' <summary>
    ''' フォームＩＤを設定する
    ''' </summary>
    ''' <param name="strFormID"></param>
    ''' <remarks></remarks>
    Public Sub subSetFormID(ByVal strFormID As String)
        strExFormId = strFormID
    End Sub
    ''' <summary>
    ''' 出力Datasetを設定する
    ''' </summary>
    ''' <param name="dsOutput"></param>
    ''' <remarks></remarks>
    Public Sub subSetOutputDt(ByVal dsOutput As DataSet)
        dsExcelOutput = dsOutput
    End Sub
    ''' <summary>
    ''' 成形品連結Verを設定する
    ''' </summary>
    ''' <param name="strConsolidatedVer"></param>
    ''' <remarks></remarks>
    Public Sub subSetConsolidatedVer(ByVal strConsolidatedVer As String)
        strExConsolidatedVer = strConsolidatedVer
    End Sub
    ''' <summary>
    ''' 物質群Verを設定する
    ''' </summary>
    ''' <param name="strSubstanceVer"></param>
    ''' <remarks></remarks>
    Public Sub subSetSubstanceVer(ByVal strSubstanceVer As String)
        strExSubstanceVer = strSubstanceVer
    End Sub

    ''' <summary>
    ''' ツールVer
    ''' </summary>
    ''' <param name="strToolVer"></param>
    ''' <remarks></remarks>
    Public Sub subSetToolVer(ByVal strToolVer As String)
        strExToolVer = strToolVer
    End Sub
#End Region
#Region "内部関数"
    ''' <summary>
    ''' Form起動処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoading() Handles Me.Load
        ' If translating or setting fonts fails, the form is closed rather than left partly set
        ' up. Exit Sub inside the Catch still runs the Finally block, so the end log line is
        ' written on both paths.
        Try
            ' 開始ログ
            CommonLog.Loggers.Out.Info("subLoading() start")

            '言語マスタ作成
            language = New CommonLanguageManager()
            '言語マスタからラベルテキストを取得して設定
            Call language.subTranslateForm(Me)

            '共通処理(FONT制御)
            Call CommonUtils.P_SubSetControlFont(Me)

            'ヘッダー制御
            Text = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "")

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
            ' The form closes only on a load failure; the user sees message AE00198 first.
            Me.Close()
            Exit Sub
        Finally
            ' 終了ログ
            CommonLog.Loggers.Out.Info("subLoading() end")
        End Try

    End Sub


#End Region

#Region "イベント"

    ''' <summary>
    ''' 開くボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnOpenClick(sender As System.Object, e As System.EventArgs) Handles btn_Open.Click

        Try
            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnOpenClick(Object, EventArgs) start")
            ' The form stays disabled while Excel is filled, so a second click cannot start
            ' another run. The Finally block re-enables it on every path, including the early Exit
            ' Sub when Excel fails to start.
            Call CommonUtils.P_SubDisable(Me)

            ' The workbook is written under the system temp folder using the configured file name,
            ' so Open never writes to the user's save location.
            Dim fPath As String = System.IO.Path.GetTempPath

            comExcel.subSetExcelTemplateFolder(strExcelTemplateFolder)
            comExcel.subSetExcelTemFileName(strExcelExcelTemFileName)
            comExcel.subSetExcelFolderPath(fPath)
            comExcel.subSetExcelFileName(strExcelFileName)
            'Excel起動
            If comExcel.funcBoolOpenExcelApp(True) = False Then
                ' If Excel cannot be started, nothing is filled. Leaving through Exit Sub still
                ' runs Finally, which re-enables the form and logs the end.
                Exit Sub
            End If
            ' Basic info layout: four tables go to blocks starting at A3, A6, A9 and A12, and the
            ' versions go to AB3–AD3. With a DataSet that has no tables, the template opens
            ' unfilled.
            If strA_BasicInfo = strExFormId Then
                If dsExcelOutput.Tables.Count > 0 Then
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01PublishDataTable"), "A3")
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01AuthorizerDataTable"), "A6")
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01ClientDataTable"), "A9")
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01ProductDataTable"), "A12")
                    comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "AB3")
                    comExcel.funcBoolSetExcelCell(strExSubstanceVer, "AC3")
                    comExcel.funcBoolSetExcelCell(strExToolVer, "AD3")
                End If
            ElseIf strA_IngredientInfo = strExFormId Then
                Dim iRowCnt As Integer

                If dsExcelOutput.Tables.Count > 0 Then
                    ' IAB01Header must have a first row with at least seven columns. Values 0–3 go
                    ' to A3–D3 and values 4–6 go to F3–H3, so E3 keeps whatever the template has.
                    ' A missing row or column throws and ends up in the Catch.
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(0), "A3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(1), "B3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(2), "C3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(3), "D3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(4), "F3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(5), "G3")
                    comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(6), "H3")
                    comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "J3")
                    comExcel.funcBoolSetExcelCell(strExSubstanceVer, "K3")
                    comExcel.funcBoolSetExcelCell(strExToolVer, "L3")

                    ' The ingredient row count decides how far the material and substance blocks
                    ' are shifted down.
                    iRowCnt = dsExcelOutput.Tables.Item("IngredientInfoDataTable").Rows.Count
                    Dim iNewRow As Integer = 0
                    iNewRow = 1
                    ' The third argument is 1 here, 2 for the mass table, and 3 or 0 for
                    ' materials. It is interpreted inside comExcel, and these values must stay as
                    ' they are for each table.
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IngredientInfoDataTable"), "A6", iNewRow)
                    iNewRow = 2
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01MassTotail"), "AH6", iNewRow)

                    Dim iMaterialDTRCnt As Integer = dsExcelOutput.Tables.Item("IAB01MaterialTotail").Rows.Count
                    iNewRow = 0
                    ' If there is more than one material row, 3 is passed as the third argument;
                    ' otherwise 0 is passed. An empty material table is counted as one row, so the
                    ' substance offset below never sees zero.
                    If iMaterialDTRCnt > 1 Then
                        iNewRow = 3
                    ElseIf iMaterialDTRCnt < 1 Then
                        iMaterialDTRCnt = 1
                    End If

                    ' The material block starts at row 13 when there are at most four ingredient
                    ' rows, and each extra ingredient row moves it down by one. Example: 7
                    ' ingredient rows give 13 + 7 - 4 = 16, so the block starts at A16.
                    Dim iRowCount As Integer = 13
                    If iRowCnt > 4 Then
                        iRowCount = iRowCount + iRowCnt - 4
                    End If
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01MaterialTotail"), "A" & iRowCount, iNewRow)

                    ' The substance block starts three rows below the end of the material block,
                    ' but never above row 17. Whenever iRowCount + iMaterialDTRCnt + 3 exceeds 17,
                    ' the formula gives exactly that sum. Examples: row 13 with 1 material row
                    ' stays at A17; row 13 with 2 rows gives 18; row 16 with 2 rows gives 16 + 2 +
                    ' 3 = 21, so A21.
                    Dim iSubStanceDTCnt As Integer = 17
                    If iRowCount + iMaterialDTRCnt + 3 > 17 Then
                        iSubStanceDTCnt = iSubStanceDTCnt + iRowCount - 13 + iMaterialDTRCnt - 1
                    End If
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01SubstanceTotail"), "A" & iSubStanceDTCnt)
                End If
            ElseIf strA_Regulation = strExFormId Then
                ' Regulation layout: the header table goes at A3, the regulation rows at A6, and
                ' the versions in G3–I3.
                If dsExcelOutput.Tables.Count > 0 Then
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAC01Header"), "A3")
                    comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("RegulationDataTable"), "A6")
                    comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "G3")
                    comExcel.funcBoolSetExcelCell(strExSubstanceVer, "H3")
                    comExcel.funcBoolSetExcelCell(strExToolVer, "I3")
                End If
            End If

            ' The filled workbook is handed to the user through comExcel. The form is closed only
            ' after this returns without an exception.
            comExcel.subOpenExcel()

            ' A disabled form does not close under Mono: enabled first.
            Call CommonUtils.P_SubEnable(Me)
            Me.Close()
        Catch ex As Exception
            ' Errors are reported and logged, but the form stays open, so the user can try again
            ' or cancel. Finally still re-enables it.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
            CommonLog.Loggers.Out.Error(ex.ToString())
            Exit Sub
        Finally
            Call CommonUtils.P_SubEnable(Me)
            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnOpenClick(Object, EventArgs) end")
        End Try

    End Sub
    ''' <summary>
    ''' 保存ボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnSaveClick(sender As System.Object, e As System.EventArgs) Handles btn_Save.Click

        Try
            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnSaveClick(Object, EventArgs) start")
            ' Uses the same disable and re-enable pattern as Open, with re-enabling done in
            ' Finally.
            Call CommonUtils.P_SubDisable(Me)

            Dim strSavePath As String = CommonFileIo.funcStrSaveDialog(ComCConstNORREZA.C_SAVE_PATH, strExcelFileName, String.Empty, "*.xlsx|*.xlsx")

            ' An empty result means no path was chosen. The empty Then branch then does nothing,
            ' and Finally re-enables the form.
            If String.IsNullOrEmpty(strSavePath) = True Then
            Else
                comExcel.subSetExcelTemplateFolder(strExcelTemplateFolder)
                comExcel.subSetExcelTemFileName(strExcelExcelTemFileName)
                ' Unlike Open, no folder path is set here; the path returned by the dialog is
                ' passed as the file name.
                comExcel.subSetExcelFileName(strSavePath)
                If comExcel.funcBoolOpenExcelApp(True) = False Then
                    Exit Sub
                End If

                ' The fill steps, cell addresses and row offsets are the same as in the Open
                ' handler, so any layout change must be made in both places to keep them matching.
                If strA_BasicInfo = strExFormId Then
                    If dsExcelOutput.Tables.Count > 0 Then
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01PublishDataTable"), "A3")
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01AuthorizerDataTable"), "A6")
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01ClientDataTable"), "A9")
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("Norreza01ProductDataTable"), "A12")
                        comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "AB3")
                        comExcel.funcBoolSetExcelCell(strExSubstanceVer, "AC3")
                        comExcel.funcBoolSetExcelCell(strExToolVer, "AD3")
                    End If
                ElseIf strA_IngredientInfo = strExFormId Then
                    Dim iRowCnt As Integer

                    If dsExcelOutput.Tables.Count > 0 Then
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(0), "A3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(1), "B3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(2), "C3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(3), "D3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(4), "F3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(5), "G3")
                        comExcel.funcBoolSetExcelCell(dsExcelOutput.Tables.Item("IAB01Header").Rows(0).Item(6), "H3")
                        comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "J3")
                        comExcel.funcBoolSetExcelCell(strExSubstanceVer, "K3")
                        comExcel.funcBoolSetExcelCell(strExToolVer, "L3")

                        iRowCnt = dsExcelOutput.Tables.Item("IngredientInfoDataTable").Rows.Count
                        Dim iNewRow As Integer = 0
                        iNewRow = 1
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IngredientInfoDataTable"), "A6", iNewRow)
                        iNewRow = 2
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01MassTotail"), "AH6", iNewRow)

                        Dim iMaterialDTRCnt As Integer = dsExcelOutput.Tables.Item("IAB01MaterialTotail").Rows.Count
                        iNewRow = 0
                        If iMaterialDTRCnt > 1 Then
                            iNewRow = 3
                        ElseIf iMaterialDTRCnt < 1 Then
                            iMaterialDTRCnt = 1
                        End If

                        Dim iRowCount As Integer = 13
                        If iRowCnt > 4 Then
                            iRowCount = iRowCount + iRowCnt - 4
                        End If
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01MaterialTotail"), "A" & iRowCount, iNewRow)

                        Dim iSubStanceDTCnt As Integer = 17
                        If iRowCount + iMaterialDTRCnt + 3 > 17 Then
                            iSubStanceDTCnt = iSubStanceDTCnt + iRowCount - 13 + iMaterialDTRCnt - 1
                        End If
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAB01SubstanceTotail"), "A" & iSubStanceDTCnt)
                    End If
                ElseIf strA_Regulation = strExFormId Then
                    If dsExcelOutput.Tables.Count > 0 Then
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("IAC01Header"), "A3")
                        comExcel.funcBoolSetExcelRange(dsExcelOutput.Tables.Item("RegulationDataTable"), "A6")
                        comExcel.funcBoolSetExcelCell(strExConsolidatedVer, "G3")
                        comExcel.funcBoolSetExcelCell(strExSubstanceVer, "H3")
                        comExcel.funcBoolSetExcelCell(strExToolVer, "I3")
                    End If
                End If

                ' Excel is closed instead of shown, and then the form closes. Message AI00002
                ' appears only after every step above has finished without an exception.
                comExcel.subCloseExcel()
                Call CommonUtils.P_SubEnable(Me)
                Me.Close()
                CommonUtils.P_FuncMsgDisp("AI00002")
            End If

        Catch ex As Exception
            ' As in Open, an error leaves the form open and is reported with AE00198 before it is
            ' logged.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
            CommonLog.Loggers.Out.Error(ex.ToString())
            Exit Sub
        Finally
            Call CommonUtils.P_SubEnable(Me)
            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnSaveClick(Object, EventArgs) end")
        End Try

    End Sub
    ''' <summary>
    ''' キャンセルボタン押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnCancelClick(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click

        ' Only closes the form; no Excel work is started, and none of the stored settings are
        ' used.
        Try
            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) start")

            '画面を閉じる
            Me.Close()

        Catch ex As Exception
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
            CommonLog.Loggers.Out.Error(ex.ToString())
            Exit Sub
        Finally
            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) end")
        End Try

    End Sub
#End Region

End Class
