' Handles the action buttons of the ingredient-information form. These buttons finalize or release
' finalization, save temporarily, delete or clear grid rows, raise the substance version, and move
' to the regulation or basic-information form. Every handler logs its start and end and maps
' exceptions to message codes. All handlers except the temporary save disable the form on entry
' and re-enable it in Finally. Saving, finalizing, releasing and clearing all copy the grid rows
' whose NewFlg is empty into a fresh table and write that table to the XML file at _strTempPath.
' The navigation handlers run the temporary save first when no decision time is shown, then read
' intErrorState to decide whether to leave.
Imports Common
Imports Common.CommonDataSet.ErrorDataTableDataTable
Imports Common.CommonDataSet.IngredientInfoDataTableDataTable
Imports Common.CommonXMLFileNORREZA

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "定数宣言"

#End Region

#Region "フィールド定義"

#End Region

#Region "イベント"

    ''' <summary>
    ''' 確定ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnDecisionClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Decision.Click
        ' Toggles between finalizing and releasing, depending on blnFinalizeFlg; each path asks
        ' for confirmation and ends by writing the XML file and switching the button caption and
        ' tab enabling.
        CommonLog.Loggers.Out().Info("subBtnDecisionClick(Object,EventArgs) start")

        Try
            ' Paired with P_SubEnable in Finally, so every early Exit Sub below still re-enables
            ' the form.
            CommonUtils.P_SubDisable(Me)

            '確定処理に失敗する場合のエラー情報を設定する
            Dim strErrD As String = String.Empty

            subRestoreDataGridView()

            ' True means the grid was already finalized, so this press releases finalization
            ' instead of finalizing again.
            If blnFinalizeFlg = True Then
                'すでに一度確定処理が行われている場合、すなわち、操作中に「確定解除」が押下された場合

                '確定解除の確認
                If CommonUtils.P_FuncMsgDisp("AW10056", 1, "") = DialogResult.Cancel Then

                    Exit Sub

                End If

                ' A history update runs only when the current version lags the maximum; for
                ' example, current "2" and maximum "3" sets current to "3" and records it.
                If CommonUtils.P_strSubStanceMaxVersion.Equals(CommonUtils.P_strSubStanceCurVersion) Then
                Else
                    'バージョンアップ
                    CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
                    '履歴テーブルへの登録を行う
                    CommonUtils.P_blnSubUpdateFlg = True
                    ' P_blnSubUpdateFlg is raised only around this call and lowered right after,
                    ' so the flag is set only while the update runs.
                    subUpdateSubstanceInfo(True, False)
                    CommonUtils.P_blnSubUpdateFlg = False
                End If

                ' Cleared before the decision time is blanked and the XML is written, so the form
                ' is no longer treated as finalized.
                blnFinalizeFlg = False

                '確定解除時にXMLファイルの更新を行う
                txt_DecisionTime.Text = String.Empty

                'Tempから読み込む
                Dim tmpDataTable As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable

                ' Only rows with no NewFlg are written. With 5 grid rows, 2 of them flagged, the
                ' XML gets 3 rows. Rows.Add() creates an empty row and the ItemArray assignment
                ' then copies every column value into it.
                For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1 Step 1
                    If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable(i).NewFlg) Then
                        tmpDataTable.Rows.Add()
                        tmpDataTable.Rows.Item(tmpDataTable.Rows.Count - 1).ItemArray = DetailDataSet.IngredientInfoDataTable(i).ItemArray()
                    End If
                Next

                'XMLファイル更新
                If funcblnSetElementInfo(_strTempPath, tmpDataTable, strErrD) = False Then
                    ' strErrD is filled by funcblnSetElementInfo with the message code to show
                    ' when the write fails; the release still continues.
                    CommonUtils.P_FuncMsgDisp(strErrD, 0, "")
                End If

                ' After a release the state is "2", the same value the temporary save sets after
                ' writing rows.
                _strInputState = "2"

                ' The caption goes back to the finalize label so the next press takes the finalize
                ' path.
                btn_Decision.Text = strFinalize

                'ノンアクティブタブの活性化処理
                subSetPageEnable(blnFinalizeFlg)

            Else
                '確定の確認
                If CommonUtils.P_FuncMsgDisp("AW00010", 1, "") = DialogResult.Cancel Then

                    Exit Sub

                End If

                ' The substance information is updated before the blank and error checks, so it
                ' runs even if those checks later stop the finalization.
                CommonUtils.P_blnSubUpdateFlg = True
                subUpdateSubstanceInfo(True, False)
                CommonUtils.P_blnSubUpdateFlg = False

                ' Called before the blank check, which relies on NewFlg holding C_ALLNULL for rows
                ' where no level is entered.
                subSetAllNullFlg(-1)

                'データグリッドが全て空白であることを示すフラグ
                Dim blnAllFlg As Boolean = True

                ' The loop stops at the first row not marked C_ALLNULL. If every row is marked, or
                ' the table has no rows, blnAllFlg stays True and finalization is refused.
                If DetailDataSet.IngredientInfoDataTable.Rows.Count > 0 Then

                    Dim iRowInde As Integer
                    For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1

                        iRowInde = i

                        Dim r_ingredientRecord As CommonDataSet.IngredientInfoDataTableRow = DetailDataSet.IngredientInfoDataTable.Rows(iRowInde)

                        '階層レベル全てが未入力でない場合
                        If Not C_ALLNULL.Equals(r_ingredientRecord.NewFlg) Then

                            blnAllFlg = False

                            Exit For

                        End If

                    Next

                End If

                If blnAllFlg Then
                    CommonUtils.P_FuncMsgDisp("AE00260", 0, "")
                    Exit Sub
                End If

                ' funcblnErrorCheck's Boolean result is ignored; the row count of this table
                ' decides what happens next.
                Dim dtbErrorTable As DataTable = New CommonDataSet.ErrorDataTableDataTable

                'エラーチェック OK:True、NG:False
                funcblnErrorCheck(dtbErrorTable)

                'エラー内容が格納されたDataTableからエラー件数を取得し、1件以上の場合、エラー内容画面を表示する
                If dtbErrorTable.Rows.Count > 0 Then
                    ' intErrorState is form-level, so other handlers can see that the last check
                    ' found problems.
                    intErrorState = 1
                    ' Any earlier error window is closed and disposed before a new one is opened,
                    ' so only one is shown at a time.
                    If Not IsNothing(aContentsError) AndAlso Not aContentsError.IsDisposed Then
                        aContentsError.Close()
                        aContentsError.Dispose()
                    End If
                    aContentsError = New A_ContentsError
                    aContentsError.subSetErrorDt(dtbErrorTable)
                    aContentsError.Show()

                    ' Entries may remain without blocking. Only when funcHasError reports a real
                    ' error does finalization stop; otherwise the error window stays open and the
                    ' user is asked to continue.
                    If (funcHasError(dtbErrorTable) = True) Then
                        Exit Sub
                    End If
                End If

                If CommonUtils.P_FuncMsgDisp("AW10017", 1, "") = DialogResult.Cancel Then

                    Exit Sub

                End If

                ' Level cells are merged only after every confirmation, so a cancelled
                ' finalization leaves the grid layout untouched.
                mergeCellOfLevel()

                ' The timestamp marks the grid as decided; the navigation handlers skip the
                ' temporary save whenever this box is not blank.
                txt_DecisionTime.Text = Now.ToString(C_DATETIME_FORMAT)

                'Tempから読み込む
                Dim tmpDataTable As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable

                For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1 Step 1
                    If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable(i).NewFlg) Then
                        tmpDataTable.Rows.Add()
                        tmpDataTable.Rows.Item(tmpDataTable.Rows.Count - 1).ItemArray = DetailDataSet.IngredientInfoDataTable(i).ItemArray()
                    End If
                Next

                'XMLファイル更新
                If funcblnSetElementInfo(_strTempPath, tmpDataTable, strErrD) = False Then
                    CommonUtils.P_FuncMsgDisp(strErrD, 0, "")
                End If

                ' The finalized state is "1", and the error flag is cleared because the checks
                ' passed.
                _strInputState = "1"
                intErrorState = 0

                CommonUtils.P_FuncMsgDisp("AI00006", 0, "")

                If Me.blnFinalizeFlg = False Then
                    'タブ活性制御
                    Me.blnFinalizeFlg = True
                    ' The caption switches to the release label so the next press takes the
                    ' release path.
                    btn_Decision.Text = strReleaseFinalize
                    'ノンアクティブタブの活性化処理
                    subSetPageEnable(blnFinalizeFlg)

                    'The other button enable
                    btn_Decision.Enabled = True
                    ' Re-enabled here; otherwise they would stay as the earlier enabling code left
                    ' them.
                    btn_BasicInfo.Enabled = True
                    btn_RegulationInfo.Enabled = True
                End If

            End If

        Catch ex As OutOfMemoryException
            ' Out-of-memory failures get their own message code AE00238; every other exception
            ' shows AE00198. In both cases the exception is stored in CommonUtils.errorContent.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out().Info("subBtnDecisionClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 一時保存処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnSaveReturnClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_SaveReturn.Click
        ' Validates with the lighter temporary check, writes the XML, and clears any decision
        ' time. The navigation handlers call it directly, and it reports failure to them through
        ' intErrorState.
        CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(Object,EventArgs) start")

        Try

            '一時保存処理に失敗する場合のエラー情報を設定する
            subSetAllNullFlg(-1)

            Dim strErrD As String = String.Empty
            ' Reset first so a caller reading intErrorState afterwards sees 1 only if this run
            ' found errors.
            intErrorState = 0

            subRestoreDataGridView()

            subSetAllNullFlg(-1)

            Dim dtbErrorTable As DataTable = New CommonDataSet.ErrorDataTableDataTable

            ' Any returned row blocks the save, unlike finalization, which can continue past
            ' non-blocking entries.
            funcblnTempErrorCheck(dtbErrorTable)

            'エラー内容が格納されたDataTableからエラー件数を取得し、1件以上の場合、エラー内容画面を表示する
            If dtbErrorTable.Rows.Count > 0 Then
                intErrorState = 1
                If Not IsNothing(aContentsError) AndAlso Not aContentsError.IsDisposed Then
                    aContentsError.Close()
                    aContentsError.Dispose()
                End If
                aContentsError = New A_ContentsError
                aContentsError.subSetErrorDt(dtbErrorTable)
                aContentsError.Show()

                ' intErrorState stays 1 here, which makes the regulation and basic-info handlers
                ' stop without leaving the form.
                Exit Sub
            End If

            ' Saving a finalized grid needs confirmation and then blanks the decision time, so the
            ' saved data is no longer treated as decided.
            If Not String.IsNullOrWhiteSpace(txt_DecisionTime.Text) Then
                If CommonUtils.P_FuncMsgDisp("AW10023", 1, "") = DialogResult.Cancel Then
                    Exit Sub
                End If

                txt_DecisionTime.Text = String.Empty

            End If

            Dim tmpDataTable As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable

            For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1 Step 1
                If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable(i).NewFlg) Then
                    tmpDataTable.Rows.Add()
                    tmpDataTable.Rows.Item(tmpDataTable.Rows.Count - 1).ItemArray = DetailDataSet.IngredientInfoDataTable(i).ItemArray()
                End If
            Next

            'XMLファイル更新
            If funcblnSetElementInfo(_strTempPath, tmpDataTable, strErrD) = False Then
                CommonUtils.P_FuncMsgDisp(strErrD, 0, "")
            End If

            '入力状態を入力済に更新
            If tmpDataTable.Count > 0 Then
                _strInputState = "2"
            End If

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out().Info("subBtnSaveReturnClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 「法規制」ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnRegulationInfoClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_RegulationInfo.Click

        ' Leaves this form for the regulation form. Unless the grid is finalized, it saves first,
        ' and it passes along the product, area, weight and status values.
        CommonLog.Loggers.Out().Info("subBtnRegulationInfoClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            'エリアが入力されていない
            If String.IsNullOrWhiteSpace(txt_ObjectEria.Text) Then
                CommonUtils.P_FuncMsgDisp("AW10037", 0, "")
                Exit Sub
            End If

            ' An undecided grid is saved first; if that save found errors the user stays here to
            ' correct them.
            If String.IsNullOrWhiteSpace(txt_DecisionTime.Text) Then
                subBtnSaveReturnClick(sender, e)
                If intErrorState = 1 Then
                    Exit Sub
                End If
            End If

            'メッセージ表示
            subDispMsgDialog()

            Dim Obj As New A_Regulation

            'バージョン情報
            Obj.P_strVer = _strVer

            '呼び出し元PageId
            Obj.P_strPageId = Me.Name

            'TempフォルダのXMLパス
            Obj.P_strXMLpath = P_strTempPath

            '製品番号
            Obj.P_strProductNo = P_strProductNo

            '製品名称
            Obj.P_strProductName = P_strProductName

            Obj.P_strProductWeight = P_decWeight

            '製品質量
            Obj.P_strProductMass = P_strProductMass

            ''質量単位
            If P_blnCompounding Then
                ' For compounding products the weight unit passed on is always "g" instead of the
                ' stored unit.
                Obj.P_strWeightUnit = "g"
            Else
                Obj.P_strWeightUnit = P_strWeightUnit
            End If

            'エリア
            Obj.P_dtbArea = P_dtbArea

            '物品情報の状態を渡す
            Obj.P_strIngredientInfoStatus = P_strInputState

            '物品情報入力の決定日時を渡す
            Obj.P_strIngredientDecisionTime = txt_DecisionTime.Text

            '法規制情報の決定日時
            Obj.P_strDecisionTime = P_strRegulationDecisionTime

            '法規制情報のステータスを渡す
            Obj.P_streRegulationStatus = P_strRegulationInfo

            Obj.P_blnCompounding = P_blnCompounding

            '呼出し元オーナー
            Obj.Owner = A_BasicInfo

            blnBack = True

            ' The new form takes its size from the shared CommonUtils height and width, and it
            ' copies this form's maximized state.
            setFromSize()
            Obj.Height = CommonUtils.P_intHeigth
            Obj.Width = CommonUtils.P_intWidth

            If Me.WindowState = FormWindowState.Maximized Then
                Obj.WindowState = FormWindowState.Maximized
            Else
                Obj.WindowState = FormWindowState.Normal
            End If

            Obj.Show(A_BasicInfo)
            ' This form is closed and disposed after the next form is shown; nothing below may use
            ' its controls.
            Me.Close()
            Me.Dispose()

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnRegulationInfoClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 「基本事項 」ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnBasicInfoClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_BasicInfo.Click

        ' Returns to the owning basic-info form after saving if needed, and hands back the input
        ' state, decision time, area, weight, path and regulation values.
        CommonLog.Loggers.Out().Info("subBtnBasicInfoClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            '一時保存処理へ
            If String.IsNullOrWhiteSpace(txt_DecisionTime.Text) Then
                subBtnSaveReturnClick(sender, e)
                If intErrorState = 1 Then
                    Exit Sub
                End If
            End If

            'メッセージ表示
            subDispMsgDialog()

            '前画面呼出し判定用フラグON
            blnBack = True

            '各画面の大きさと位置を合わせる処理
            setFromSize()

            '幅・高さを設定
            DirectCast(Me.Owner, A_BasicInfo).Height = CommonUtils.P_intHeigth
            ' The owner must be an A_BasicInfo instance; any other owner raises an
            ' InvalidCastException, which the general handler catches.
            DirectCast(Me.Owner, A_BasicInfo).Width = CommonUtils.P_intWidth
            DirectCast(Me.Owner, A_BasicInfo).StartPosition = FormStartPosition.CenterScreen
            ' The current ingredient and regulation state is pushed to the owner before it is
            ' shown, so its display reflects this form's latest values.
            DirectCast(Me.Owner, A_BasicInfo).subSetIngredientInfo(_strInputState, txt_DecisionTime.Text, _
                                             txt_ObjectEria.Text, P_decWeight, P_strTempPath, _
                                             P_strRegulationInfo, P_strRegulationDecisionTime, P_strRegulationContentJudge, P_blnCompounding)
            DirectCast(Me.Owner, A_BasicInfo).Show()

            DirectCast(Me.Owner, A_BasicInfo).Refresh()

            If Me.WindowState = FormWindowState.Maximized Then
                DirectCast(Me.Owner, A_BasicInfo).WindowState = FormWindowState.Maximized
            Else
                DirectCast(Me.Owner, A_BasicInfo).WindowState = FormWindowState.Normal
            End If

            ' Closing and disposing come after the owner is shown and refreshed, so the user
            ' returns to a visible form.
            Me.Close()
            Me.Dispose()

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnBasicInfoClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 更新ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnUpdateClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_UpdateSubstance.Click
        ' Raises the current substance version to the maximum without comparing the two first,
        ' unlike the release path, and records the history update.
        CommonLog.Loggers.Out().Info("subBtnUpdateClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            '確定の確認
            If CommonUtils.P_FuncMsgDisp("AW00010", 1, "") = DialogResult.Cancel Then

                Exit Sub

            End If

            CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
            '履歴テーブルへの登録を行う
            CommonUtils.P_blnSubUpdateFlg = True
            ' The flag is set only for the duration of this history update.
            subUpdateSubstanceInfo(True, False)
            CommonUtils.P_blnSubUpdateFlg = False

            CommonUtils.P_FuncMsgDisp("AI00008", 0, "")

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally

            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnUpdateClick(Object,EventArgs) end")

        End Try

    End Sub


    ''' <summary>
    ''' 削除ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnDeleteClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Delete.Click

        ' Removes the active grid row. When only one row remains, that row is kept and all its
        ' fields are blanked instead, so the grid never becomes empty.
        CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            '「削除します。よろしいですか。」の確認ダイアログを表示
            If CommonUtils.P_FuncMsgDisp("AW10030", 1, "") = DialogResult.Cancel Then

                Exit Sub

            End If

            ''行数=1の場合、行を削除せず、セルをクリアする
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 1 Then

                ' Every text column is set to an empty string and the optional-report flag to
                ' False, leaving the one row blank but present.
                Dim drCurrent As CommonDataSet.IngredientInfoDataTableRow = _
                    DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(0), CommonDataSet.IngredientInfoDataTableRow)

                drCurrent.階層名称 = String.Empty
                drCurrent.階層員数 = String.Empty
                drCurrent.部品名称 = String.Empty
                drCurrent.部品員数 = String.Empty
                drCurrent.材質用途 = String.Empty
                drCurrent.材質分類ID = String.Empty
                drCurrent.材質分類記号 = String.Empty
                drCurrent.材質名称 = String.Empty
                drCurrent.材質質量 = String.Empty
                drCurrent.材質単位 = String.Empty
                drCurrent.材質公的規格 = String.Empty
                drCurrent.材質コメント = String.Empty
                drCurrent.物質群 = String.Empty
                drCurrent.CAS番号 = String.Empty
                drCurrent.含有率 = String.Empty
                drCurrent.物質コメント = String.Empty
                drCurrent.任意報告物質該当 = False
                drCurrent.LR01 = String.Empty
                drCurrent.LR02 = String.Empty
                drCurrent.LR03 = String.Empty
                drCurrent.ELV_Inapplicability = String.Empty
                drCurrent.LR04 = String.Empty
                drCurrent.RoHS_Inapplicability = String.Empty
                drCurrent.LR05 = String.Empty
                drCurrent.LR06 = String.Empty
                drCurrent.LR07 = String.Empty
                drCurrent.IC01 = String.Empty
                drCurrent.IC02 = String.Empty

            Else

                'セルをクリアする
                Dim iSelectRowInde As Integer = IngredientSpread_Sheet.ActiveRowIndex
                ' The row's data is reset first, then the row at the same active index is removed
                ' from the table.
                subSetDataReset(iSelectRowInde)

                '行削除する
                DetailDataSet.IngredientInfoDataTable.Rows.RemoveAt(IngredientSpread_Sheet.ActiveRowIndex)

            End If

            ' Row numbers and level display are rebuilt after either path, because deleting shifts
            ' the indexes below.
            subPaintNo()

            subSetKaiSou()

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnDeleteClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 全行クリア
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnAllClearClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_AllClear.Click

        ' Replaces all rows with four fresh blank rows, writes them to the XML, resets the input
        ' state and decision time, and aligns the version.
        CommonLog.Loggers.Out().Info("subBtnAllClearClick(Object,EventArgs) start")

        Try
            CommonUtils.P_SubDisable(Me)

            If CommonUtils.P_FuncMsgDisp("AW10044", 1, "") = DialogResult.Cancel Then

                Exit Sub

            End If

            '全行をクリア
            DetailDataSet.IngredientInfoDataTable.Rows.Clear()

            ' The counters are form-level and keep growing, so new rows never reuse earlier
            ' numbers; if each counter is 10, the four rows get 11 to 14.
            subSetWidth()

            'レコードを表示する
            For i As Integer = 0 To 3

                Dim r_ingredientDataRow As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()

                intNewClassNo = intNewClassNo + 1
                r_ingredientDataRow.NewClassNo = intNewClassNo

                intNewPartsNo = intNewPartsNo + 1
                r_ingredientDataRow.NewPartsNo = intNewPartsNo

                intNewQualiNo = intNewQualiNo + 1
                r_ingredientDataRow.NewQualiNo = intNewQualiNo

                '行を追加
                DetailDataSet.IngredientInfoDataTable.Rows.Add(r_ingredientDataRow)

            Next i

            subPaintNo()

            subSetKaiSou()

            'XMLファイル更新
            Dim tmpDataTable As CommonDataSet.IngredientInfoDataTableDataTable = New CommonDataSet.IngredientInfoDataTableDataTable

            Dim strErrString As String = String.Empty

            For i As Integer = 0 To DetailDataSet.IngredientInfoDataTable.Rows.Count - 1 Step 1
                If String.IsNullOrEmpty(DetailDataSet.IngredientInfoDataTable(i).NewFlg) Then
                    tmpDataTable.Rows.Add()
                    tmpDataTable.Rows.Item(tmpDataTable.Rows.Count - 1).ItemArray = DetailDataSet.IngredientInfoDataTable(i).ItemArray()
                End If
            Next

            If funcblnSetElementInfo(_strTempPath, tmpDataTable, strErrString) = False Then
                CommonUtils.P_FuncMsgDisp(strErrString, 0, "")
            End If

            'XMLファイルの入力状態を初期化する
            _strInputState = "3"

            ' With the decision time cleared, the navigation handlers will save this cleared grid
            ' before leaving.
            txt_DecisionTime.Clear()

            ' Clearing adopts the maximum substance version without writing a history update.
            CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion

            CommonUtils.P_FuncMsgDisp("AI00007", 0, "")

        Catch ex As Exception
            ' Only the general handler exists here, so out-of-memory failures show AE00198 rather
            ' than AE00238.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subBtnAllClearClick(Object,EventArgs) end")
        End Try

    End Sub

#End Region

End Class
