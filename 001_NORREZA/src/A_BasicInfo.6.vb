' Handles the toolbar buttons of the basic-information grid form: opening the ingredient or
' regulation screen for one checked row, importing a packed file into a checked row, deleting
' checked rows and opening the add-row dialog. Rows are selected through the check value in column
' 0. Every handler disables the form at the start and re-enables it in Finally, so early returns
' still restore input. The two screen-opening handlers first push the row's substance, IEC
' relation and IEC list versions into shared CommonUtils properties, then copy row cells into a
' new child form and hide this form while the child is shown. Column 21 holds each row's working
' XML path: opening a screen for a row without one creates an empty file in the temp folder and
' writes blank XML to it, and delete removes that file.
Imports System.IO
Imports FarPoint
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Common

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "定数宣言"


#End Region

#Region "変数"



#End Region

#Region "イベント定義"

    ''' <summary>
    ''' 成分情報ボタンPUSH処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnIngredientInfoClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_IngredientInfo.Click

        ' Opens the ingredient screen for exactly one checked row. The order is fixed: selection
        ' and product-number checks, then shared version setup, then filling the child from the
        ' row, and only then hiding this form. Any exception is logged, kept in
        ' CommonUtils.errorContent and reported as AE00198.
        Try

            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnIngredientInfoClick(Object, EventArgs) start")

            ' フォームの入力を無効
            CommonUtils.P_SubDisable(Me)

            '行が選択されていない場合
            If funcSelectRowsCnt() = 0 Then
                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00081", 0, "")
                ' Returning inside Try still runs Finally, so the form is re-enabled on every
                ' early exit.
                Return
            End If

            '行が2行以上選択されている場合
            If funcSelectRowsCnt() > 1 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00203", 0, "")
                Return
            End If

            '製品番号チェック
            If funcProNoChk() = False Then
                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00237", 0, "")
                Return
            End If

            '1.IEC物質一覧、IEC一覧対物質リストがNULL場合
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1


                ' A cell value of Nothing converts to False, so unchecked and blank rows are
                ' skipped. Because the checks above allow exactly one checked row, the shared
                ' versions end up taken from that row.
                If BasicSpread_Sheet.Cells(i, 0).Value Then

                    CommonUtils.P_IECSubStanceListCurVersion = CType(BasicSpread_Sheet.Cells(i, 28).Value, String)

                    ' The returned array is read at indexes 0 and 1 below, as the substance
                    ' version and the IEC relation version.
                    Dim strArray() As String = CommonUtils.P_getSubStanceAndIECReleationVersion(CType(BasicSpread_Sheet.Cells(i, 20).Value, String))


                    'IEC一覧対物質リスト、IEC一覧対物質リストの履歴
                    If String.IsNullOrEmpty(CommonUtils.P_IECSubStanceListCurVersion) Then
                        CommonUtils.P_IECSubStanceListCurVersion = CommonUtils.P_IECSubStanceListMaxVersion
                    End If

                    ' Both versions fall back to their maximum together when either part is empty,
                    ' so a half-filled pair is never used; for example, a result of (value, empty)
                    ' leaves both at their maxima.
                    If String.IsNullOrEmpty(strArray(0)) Or (String.IsNullOrEmpty(strArray(1))) Then
                        CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
                        CommonUtils.P_MIECRelationCurVersion = CommonUtils.P_MIECRelationMaxVersion
                    Else
                        CommonUtils.P_strSubStanceCurVersion = strArray(0)
                        CommonUtils.P_MIECRelationCurVersion = strArray(1)
                    End If

                    '物質規制入力状態
                    If "3".Equals(CType(BasicSpread_Sheet.Cells(i, 24).Value, String)) Or String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 24).Value, String)) Then
                        ' These overrides run after the array assignment, so they win: a status of
                        ' "3" or an empty status in column 24 forces the relation version back to
                        ' the maximum, even when column 20 supplied one.
                        CommonUtils.P_MIECRelationCurVersion = CommonUtils.P_MIECRelationMaxVersion
                    End If
                    '成分情報入力状態
                    If "3".Equals(CType(BasicSpread_Sheet.Cells(i, 23).Value, String)) Or String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 23).Value, String)) Then
                        ' Column 23 does the same for the substance version, independently of
                        ' column 24.
                        CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
                    End If

                End If

            Next

            ' A new child instance is created on every click and kept in aIngredientInfo.
            aIngredientInfo = New A_IngredientInfo()
            '地域データテーブル
            aIngredientInfo.P_dtbArea = dtbAreaChk
            '統合バージョン
            aIngredientInfo.P_strVer = strHardCodingVer


            '成分情報画面に値を渡し
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                ' Second pass over the rows; Exit For stops it at the first checked row, so only
                ' one row's data is copied.
                If BasicSpread_Sheet.Cells(i, 0).Value Then

                    '行番号
                    intRowNo = i

                    Dim strJudge As String

                    '規制情報判定更新日時
                    strJudge = CType(BasicSpread_Sheet.Cells(i, 24).Value, String)

                    '物質規制入力状態
                    If "3".Equals(strJudge) Then
                        ' For status "3" only the status is passed. Otherwise the decision time
                        ' from column 26 is passed as well, so for "3" that property is never set
                        ' on the new child.
                        aIngredientInfo.P_strRegulationInfo = "3"
                    Else
                        aIngredientInfo.P_strRegulationInfo = strJudge
                        '規制情報更新日時
                        aIngredientInfo.P_strRegulationDecisionTime = CType(BasicSpread_Sheet.Cells(i, 26).Value, String)
                    End If

                    Dim strProductNo As String

                    '製品番号
                    strProductNo = CType(BasicSpread_Sheet.Cells(i, 4).Value, String)
                    aIngredientInfo.P_strProductNo = strProductNo

                    Dim strProductName As String

                    '製品名
                    strProductName = CType(BasicSpread_Sheet.Cells(i, 3).Value, String)
                    aIngredientInfo.P_strProductName = strProductName


                    Dim strIngredientInfoSampleDate As String

                    '判定時刻
                    strIngredientInfoSampleDate = CType(BasicSpread_Sheet.Cells(i, 25).Value, String)
                    aIngredientInfo.P_strDecisionTime = strIngredientInfoSampleDate


                    Dim strRegulationContentJudge As String

                    '状態3(規制含金有)のデータ判定の為に渡す
                    strRegulationContentJudge = CType(BasicSpread_Sheet.Cells(i, 11).Value, String)
                    aIngredientInfo.P_strRegulationContentJudge = strRegulationContentJudge

                    Dim strProductMass As String = String.Empty
                    '製品重量
                    If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 6).Value, String)) Then
                        ' ToString("0.####") keeps at most four decimals and drops trailing zeros
                        ' before convertDecimalNumber is applied, e.g. 12.345678 becomes "12.3457"
                        ' and 5.0 becomes "5". A cell value that cannot convert to Decimal throws
                        ' and ends in the outer Catch.
                        strProductMass = CommonUtils.convertDecimalNumber(CType(BasicSpread_Sheet.Cells(i, 6).Value, Decimal).ToString("0.####"), 1)
                    End If
                    '単位
                    Dim strWeightUnit As String = BasicSpread_Sheet.Cells(i, 7).Text
                    aIngredientInfo.P_strWeightUnit = strWeightUnit

                    '製品重量に変換する。
                    If String.IsNullOrEmpty(strProductMass) OrElse CommonUtils.P_FunCheckNum(strProductMass) = False Then
                        ' An empty or non-numeric mass clears both the numeric weight and the
                        ' displayed mass.
                        aIngredientInfo.P_decWeight = String.Empty
                        aIngredientInfo.P_strProductMass = String.Empty
                    Else
                        ' The numeric weight is scaled by unit: C_MG divides by 1000 (2500 becomes
                        ' 2.5), C_KG multiplies by 1000 (1.5 becomes 1500) and the literal "g"
                        ' keeps the number. Any other unit leaves P_decWeight unassigned, while
                        ' the display mass is still set.
                        If C_MG.Equals(strWeightUnit) Then
                            aIngredientInfo.P_decWeight = CType(strProductMass, Decimal) / 1000
                        ElseIf C_KG.Equals(strWeightUnit) Then
                            aIngredientInfo.P_decWeight = CType(strProductMass, Decimal) * 1000
                        ElseIf "g".Equals(strWeightUnit) Then
                            aIngredientInfo.P_decWeight = CType(strProductMass, Decimal)
                        End If

                        '画面表示製品重量
                        aIngredientInfo.P_strProductMass = strProductMass
                    End If


                    Dim strXMLPath As String
                    ' An empty path means the row has no working file yet; a non-empty path is
                    ' handed to the child unchanged.
                    strXMLPath = CType(BasicSpread_Sheet.Cells(i, 21).Value, String)


                    '成分入力画面の中に「IEC一覧対物質リスト」選択のため。
                    aIngredientInfo.P_strInputState = CType(BasicSpread_Sheet.Cells(i, 23).Value, String)

                    '新規ファイル作成時
                    If String.IsNullOrEmpty(strXMLPath) Then

                        ' The name joins "Article_", the converted product number, the one-based
                        ' row number formatted with C_FORMART_NO and the C_IEC suffix, so row
                        ' index 0 yields number 1.
                        Dim strFilename As String = String.Concat("Article_", CommonUtils.P_StrProductAfterNm(strProductNo), "_", (i + 1).ToString(C_FORMART_NO), C_IEC)
                        strXMLPath = Path.Combine(ComCConstNORREZA.P_strTempPath, strFilename)

                        '存在しない場合新規作成
                        If comFileIo.funcBoolExistsFile(strXMLPath) = False Then
                            'bug 1112 2015-12-18 start
                            File.Create(strXMLPath).Close()
                            'bug 1112 2015-12-18 end
                        End If

                        ' XML向け出力を行う
                        Dim struBaseInfo As New CommonXMLFileNORREZA.struBaseInfo()
                        Dim struClientInfo As New CommonXMLFileNORREZA.struClientInfo()
                        Dim struConfirmerInfo As New CommonXMLFileNORREZA.struConfirmerInfo()
                        Dim struPublisherInfo As New CommonXMLFileNORREZA.struPublisherInfo()
                        Dim strMessageID As String = String.Empty
                        Dim dtProduct As New CommonDataSet.ProductDataTableDataTable()
                        Dim pDR As CommonDataSet.ProductDataTableRow = dtProduct.NewProductDataTableRow()

                        ' The structures and product row were just created and are empty, so the
                        ' file receives a skeleton document. On failure, the message ID returned
                        ' through strMessageID is shown and the handler ends before the child form
                        ' is shown.
                        If CommonXMLFileNORREZA.funcblnWriteXml(strXMLPath, struBaseInfo, struClientInfo, struConfirmerInfo, struPublisherInfo, pDR, Nothing, Nothing, strMessageID) = False Then
                            CommonUtils.P_FuncMsgDisp(strMessageID, 0, "")
                            Return
                        End If

                        aIngredientInfo.P_strTempPath = strXMLPath
                        ' Writing the new path back into column 21 makes later clicks reuse this
                        ' file and lets the delete button remove it.
                        BasicSpread_Sheet.Cells(i, 21).Value = strXMLPath
                        Exit For
                    End If

                    aIngredientInfo.P_strTempPath = strXMLPath
                    Exit For

                End If
            Next

            '大きさ取得
            setFromSize()

            '自画面を隠す
            Me.Hide()

            '親画面設定
            aIngredientInfo.Owner = Me

            '常時表示
            aIngredientInfo.TopMost = True

            ' Size comes from shared CommonUtils values, read after setFromSize has run. Show is
            ' non-modal and returns at once, so Finally re-enables this hidden form right after
            ' the child opens.
            aIngredientInfo.Height = CommonUtils.P_intHeigth
            aIngredientInfo.Width = CommonUtils.P_intWidth

            '画面表示
            aIngredientInfo.Show(Me)

        Catch ex As Exception

            '例外エラー出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            ' The exception is stored in a shared field before the generic AE00198 message is
            ' displayed.
            CommonUtils.errorContent = ex
            'メッセージ表示
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'フォームの入力を有効
            CommonUtils.P_SubEnable(Me)

            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnIngredientInfoClick(Object, EventArgs) end")

        End Try

    End Sub


    ''' <summary>
    ''' 規制情報ボタンPUSH処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnRegulationInfoClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RegulationInfo.Click

        ' Opens the regulation screen for one checked row, using the same selection checks and
        ' version setup as the ingredient button. It first requires at least one of the six area
        ' boxes to be ticked. It passes both regulation and ingredient statuses and times, this
        ' form's name and the row's working XML path.
        Try

            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnRegulationInfoClick(Object, EventArgs) start")

            'フォームの入力を無効
            CommonUtils.P_SubDisable(Me)

            'エリアーが全部選択されていない場合、メッセージ出力し、処理は中断
            If chk_P_Eria_1.Checked = False AndAlso chk_P_Eria_2.Checked = False AndAlso chk_P_Eria_3.Checked = False _
                AndAlso chk_P_Eria_4.Checked = False AndAlso chk_P_Eria_5.Checked = False AndAlso chk_P_Eria_6.Checked = False Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AW10037", 0, "")
                Return

            End If

            '行が選択されていない場合
            If funcSelectRowsCnt() = 0 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00081", 0, "")
                Return
            End If

            '行が2行以上選択されている場合
            If funcSelectRowsCnt() > 1 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00203", 0, "")
                Return
            End If

            '製品番号チェック
            If funcProNoChk() = False Then
                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00237", 0, "")
                Return
            End If


            '1.IEC物質一覧、IEC一覧対物質リストがNULL場合
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                ' This block repeats the ingredient handler's version logic step for step,
                ' including the "3"/empty status overrides.
                If BasicSpread_Sheet.Cells(i, 0).Value Then

                    CommonUtils.P_IECSubStanceListCurVersion = CType(BasicSpread_Sheet.Cells(i, 28).Value, String)

                    Dim strArray() As String = CommonUtils.P_getSubStanceAndIECReleationVersion(CType(BasicSpread_Sheet.Cells(i, 20).Value, String))


                    'IEC一覧対物質リスト、IEC一覧対物質リストの履歴
                    If String.IsNullOrEmpty(CommonUtils.P_IECSubStanceListCurVersion) Then
                        CommonUtils.P_IECSubStanceListCurVersion = CommonUtils.P_IECSubStanceListMaxVersion
                    End If

                    If String.IsNullOrEmpty(strArray(0)) Or (String.IsNullOrEmpty(strArray(1))) Then
                        CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
                        CommonUtils.P_MIECRelationCurVersion = CommonUtils.P_MIECRelationMaxVersion
                    Else
                        CommonUtils.P_strSubStanceCurVersion = strArray(0)
                        CommonUtils.P_MIECRelationCurVersion = strArray(1)
                    End If

                    '物質規制入力状態
                    If "3".Equals(CType(BasicSpread_Sheet.Cells(i, 24).Value, String)) Or String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 24).Value, String)) Then
                        CommonUtils.P_MIECRelationCurVersion = CommonUtils.P_MIECRelationMaxVersion
                    End If
                    '成分情報入力状態
                    If "3".Equals(CType(BasicSpread_Sheet.Cells(i, 23).Value, String)) Or String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 23).Value, String)) Then
                        CommonUtils.P_strSubStanceCurVersion = CommonUtils.P_strSubStanceMaxVersion
                    End If

                End If

            Next

            aRegulation = New A_Regulation()

            '地域データテーブル
            aRegulation.P_dtbArea = dtbAreaChk
            '統合バージョン
            aRegulation.P_strVer = strHardCodingVer

            ' The child receives this form's Name as its page ID.
            aRegulation.P_strPageId = Me.Name


            '規制情報画面に値を渡し
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

                ' Stops at the first checked row. Unlike the ingredient path, the decision time
                ' from column 26 is passed whatever the status is.
                If BasicSpread_Sheet.Cells(i, 0).Value Then

                    '行番号
                    intRowNo = i

                    Dim strProductNo As String

                    '製品番号
                    strProductNo = CType(BasicSpread_Sheet.Cells(i, 4).Value, String)
                    aRegulation.P_strProductNo = strProductNo

                    Dim strProductName As String

                    '製品名
                    strProductName = CType(BasicSpread_Sheet.Cells(i, 3).Value, String)
                    aRegulation.P_strProductName = strProductName


                    Dim strRegulationInfoSampleDate As String

                    '規制情報判断時刻
                    strRegulationInfoSampleDate = CType(BasicSpread_Sheet.Cells(i, 26).Value, String)
                    aRegulation.P_strDecisionTime = strRegulationInfoSampleDate


                    Dim streRegulationStatus As String

                    '規制情報入力状態
                    streRegulationStatus = CType(BasicSpread_Sheet.Cells(i, 24).Value, String)
                    aRegulation.P_streRegulationStatus = streRegulationStatus


                    Dim strIngredientInfoSampleDate As String

                    '成分情報判定時刻
                    strIngredientInfoSampleDate = CType(BasicSpread_Sheet.Cells(i, 25).Value, String)
                    aRegulation.P_strIngredientDecisionTime = strIngredientInfoSampleDate


                    Dim strstrIngredientInfoStatus As String

                    '成分情報入力状態
                    strstrIngredientInfoStatus = CType(BasicSpread_Sheet.Cells(i, 23).Value, String)
                    aRegulation.P_strIngredientInfoStatus = strstrIngredientInfoStatus


                    'XMLPath取得
                    Dim strXMLPath As String
                    strXMLPath = CType(BasicSpread_Sheet.Cells(i, 21).Value, String)

                    Dim strProductMass As String = String.Empty
                    '製品重量
                    If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 6).Value, String)) Then
                        strProductMass = CommonUtils.convertDecimalNumber(CType(BasicSpread_Sheet.Cells(i, 6).Value, Decimal).ToString("0.####"), 1)
                    End If

                    '単位
                    Dim strWeightUnit As String = BasicSpread_Sheet.Cells(i, 7).Text
                    aRegulation.P_strWeightUnit = strWeightUnit

                    '製品重量に変換する。
                    If String.IsNullOrEmpty(strProductMass) OrElse CommonUtils.P_FunCheckNum(strProductMass) = False Then
                        aRegulation.P_strProductWeight = String.Empty
                        aRegulation.P_strProductMass = String.Empty
                    Else
                        ' Unlike the ingredient handler, any unit matching neither C_MG nor C_KG
                        ' falls to Else and keeps its number, e.g. 750 stays 750. The Decimal
                        ' result is stored into the property through implicit conversion.
                        If C_MG.Equals(strWeightUnit) Then
                            aRegulation.P_strProductWeight = CType(strProductMass, Decimal) / 1000
                        ElseIf C_KG.Equals(strWeightUnit) Then
                            aRegulation.P_strProductWeight = CType(strProductMass, Decimal) * 1000
                        Else
                            aRegulation.P_strProductWeight = CType(strProductMass, Decimal)
                        End If

                        aRegulation.P_strProductMass = strProductMass
                    End If


                    '新規ファイル作成時
                    If String.IsNullOrEmpty(strXMLPath) Then

                        '取得した新ファイル名
                        Dim strFilename As String = String.Concat("Article_", CommonUtils.P_StrProductAfterNm(strProductNo), "_", (i + 1).ToString(C_FORMART_NO), C_IEC)
                        ' Same naming expression and empty-file creation as the ingredient
                        ' handler, so both buttons produce the identical file name for a given row
                        ' and product number.
                        strXMLPath = Path.Combine(ComCConstNORREZA.P_strTempPath, strFilename)

                        '存在チェック
                        If comFileIo.funcBoolExistsFile(strXMLPath) = False Then
                            'bug 1112 2015-12-18 start
                            File.Create(strXMLPath).Close()
                            'bug 1112 2015-12-18 end
                        End If

                        ' XML向け出力を行う
                        Dim struBaseInfo As New CommonXMLFileNORREZA.struBaseInfo()
                        Dim struClientInfo As New CommonXMLFileNORREZA.struClientInfo()
                        Dim struConfirmerInfo As New CommonXMLFileNORREZA.struConfirmerInfo()
                        Dim struPublisherInfo As New CommonXMLFileNORREZA.struPublisherInfo()
                        Dim strMessageID As String = String.Empty
                        Dim did As New CommonDataSet.ProductDataTableDataTable()
                        Dim pDR As CommonDataSet.ProductDataTableRow = did.NewProductDataTableRow()

                        If CommonXMLFileNORREZA.funcblnWriteXml(strXMLPath, struBaseInfo, struClientInfo, struConfirmerInfo, struPublisherInfo, pDR, Nothing, Nothing, strMessageID) = False Then
                            CommonUtils.P_FuncMsgDisp(strMessageID, 0, "")
                            Return
                        End If

                        aRegulation.P_strXMLpath = strXMLPath
                        'XMLPath設定
                        BasicSpread_Sheet.Cells(i, 21).Value = strXMLPath
                        Exit For

                    End If

                    aRegulation.P_strXMLpath = strXMLPath
                    Exit For
                End If

            Next

            '大きさ取得
            setFromSize()

            '自画面を隠す
            Me.Hide()

            '親画面設定
            aRegulation.Owner = Me

            '常時表示
            aRegulation.TopMost = True


            aRegulation.Height = CommonUtils.P_intHeigth
            aRegulation.Width = CommonUtils.P_intWidth

            '画面表示
            aRegulation.Show(Me)


        Catch ex As Exception

            '例外エラー出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            'メッセージ表示
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'フォームの入力を有効
            CommonUtils.P_SubEnable(Me)

            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnRegulationInfoClick(Object, EventArgs) end")

        End Try
    End Sub


    ''' <summary>
    ''' データ取込みボタンPUSH処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnCreatedDataQuotaClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_CreatedDataQuota.Click
        ' Imports a user-chosen packed file into the single checked row. The archive is unpacked
        ' into a work folder and must yield exactly one file with the C_IEC extension, which is
        ' parsed and version-checked. That file is then copied into the temp folder under a
        ' timestamped name stored in column 21. Warnings collected afterwards open an error
        ' window.
        Dim strXMLPath As String
        Dim strDirPath As String
        Dim dtProduct As CommonDataSet.ProductDataTableDataTable
        Try

            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnCreatedDataQuotaClick(Object, EventArgs) start")

            'フォームの入力を無効
            CommonUtils.P_SubDisable(Me)


            ' 現在時刻取得
            Dim strDate As String = String.Empty
            ' Taken once before any prompt, so the temp name built later carries the time of the
            ' click.
            strDate = Now().ToString(C_FORMART_DATE_SS)

            '行が選択されていない場合
            If funcSelectRowsCnt() = 0 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00081", 0, "")
                Return
            End If

            '行が2行以上選択されている場合
            If funcSelectRowsCnt() > 1 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00203", 0, "")
                Return
            End If

            '製品番号チェックは不要


            '確認メッセージPOP：更新ボタンが押下されたタイミングでPOP
            If CommonUtils.P_FuncMsgDisp("AW10013", 1, "") = 2 Then
                ' A dialog result of 2 ends the handler before the file dialog opens.
                Return
            End If

            ' Declared outside the loop so that after Exit For, i keeps the index of the checked
            ' row; it is used for the grid row, the warning rows and the temp name.
            Dim i As Integer = 0
            For i = 0 To BasicSpread_Sheet.RowCount - 1
                If BasicSpread_Sheet.Cells(i, 0).Value Then
                    Exit For
                End If
            Next

            'ファイルパス取得
            strXMLPath = CommonFileIo.funcStrOpenDialog(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.shai|*.shai")

            ' An empty path from the dialog ends the handler with nothing changed.
            If String.IsNullOrEmpty(strXMLPath) Then
                Return
            End If

            dtProduct = New CommonDataSet.ProductDataTableDataTable()
            ' One product row and one base-info structure act as output targets for the parsing
            ' calls below.
            Dim drProduct As CommonDataSet.ProductDataTableRow = dtProduct.NewProductDataTableRow()
            Dim struBaseInfo As New CommonXMLFileNORREZA.struBaseInfo()
            Dim strMessage As String = String.Empty

            '作業フォルダ
            strDirPath = Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK)

            'フォルダーを作成
            comFileIo.funcBoolCreateFolder(strDirPath)

            '空きにする
            comFileIo.funcBoolRemoveAll(strDirPath, False)

            '解凍
            Try
                ' An unpack failure cleans the work folder and reports AE00044, the same message
                ' used for an empty or wrong-extension result below.
                CommonCompressFiles.subUnCompressed(strDirPath, strXMLPath)
            Catch ex As Exception
                comFileIo.funcBoolRemoveAll(strDirPath, True)
                CommonUtils.P_FuncMsgDisp("AE00044", 0, "")
                Return
            End Try

            'ファイル存在チェック
            If comFileIo.funcIntGetFilesCnt(strDirPath) = 0 OrElse comFileIo.funcBoolChkExtension(strDirPath, C_IEC) = False Then
                comFileIo.funcBoolRemoveAll(strDirPath, True)
                CommonUtils.P_FuncMsgDisp("AE00044", 0, "")
                Return
            End If

            'XMLファイル数は2個以上チェック
            If System.IO.Directory.GetFiles(strDirPath).Count > 1 Then
                'メッセージ出力（取込みは単一のXMLファイルのみ可能）
                CommonUtils.P_FuncMsgDisp("AE00075", 0, "")
                Exit Sub
            End If

            ' The checks above leave exactly one file, so this loop runs once, and afterwards
            ' drProduct and struBaseInfo hold that file's data.
            For Each strFilePath As String In Directory.GetFiles(strDirPath)

                'XML基本情報取得はErrorCheck
                If CommonXMLFileNORREZA.funcblnGetBaseInfo(strFilePath, struBaseInfo, strMessage) = False Then
                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                    Return
                End If

                If CommonXMLFileNORREZA.funcblnGetProductInfo(strFilePath, drProduct, strMessage) = False Then
                    CommonUtils.P_FuncMsgDisp(strMessage, 0, "")
                    Return
                End If

                'XMLSchemaチェックの確認
                If "0".Equals(strIniData) Then
                    ' The schema is validated only when strIniData is "0" and the file's import
                    ' status is "1"; every other combination skips it.
                    If "1".Equals(drProduct.取込XMLステータス) Then
                        If CommonXMLFileNORREZA.funcblnSchemaCheck(strFilePath) = False Then
                            CommonUtils.P_FuncMsgDisp("AE00233", 0, "")
                            Return
                        End If
                    End If
                End If

                ' A funcVerChk result of 1 rejects the file before any grid cell changes. A result
                ' of -1 is still imported and is only reported as a warning after the loop.
                If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                    CommonUtils.P_FuncMsgDisp("AE00046", 0, "")
                    Return
                End If

                '基本画面情報設定
                subSetProductFromXML(drProduct, i, False)

                'BasicSpreadの製品番号をtemp名称の前半部に使用
                Dim strHinban As String = BasicSpread_Sheet.Cells(i, 4).Value
                ' The product number is read back from column 4 after subSetProductFromXML has
                ' filled the row, then combined with the click timestamp and row index into the
                ' temp name.
                Dim strTempFileName As String = CommonUtils.P_StrTempFilesNm(CommonUtils.P_StrProductAfterNm(strHinban), strDate, i)
                comFileIo.funcCopyFile(strFilePath, Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName))
                ' Column 21 now points to the copy in the temp folder rather than to the unpacked
                ' file.
                BasicSpread_Sheet.Cells(i, 21).Value = Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName)
            Next

            ' The work folder is cleaned once the copy has been made.
            comFileIo.funcBoolRemoveAll(strDirPath, True)


            ' A new CommonDataSet supplies an empty ErrorDataTable that P_SubSetMsg fills; its row
            ' count decides whether the error window opens.
            Dim cmc As New CommonDataSet
            Dim dta As DataTable = cmc.ErrorDataTable

            '内部バージョンの判定
            If funcVerChk(drProduct.統合バージョン, strVer) = -1 Then
                '他システムのデータが取り込まれた場合、エラーメッセージを出力
                CommonUtils.P_SubSetMsg("AW00029", strFormName, (i + 1).ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 20).Text, dta)
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 20, False)
            End If

            'ツールバージョンID 対象XMLの code space に空白や、chemSHERPA-Aの文字列がない場合、エラーメッセージを出力
            If (String.IsNullOrEmpty(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 OrElse struBaseInfo.ツールバージョンID.Substring(0, 12) <> "chemSHERPA-A") Then
                ' The ID fails when it is null, shorter than 12 characters, or when its first 12
                ' characters differ from the fixed prefix. The length test comes first and OrElse
                ' short-circuits, so Substring never receives a short string. Both warnings mark
                ' column 20 of the imported row.
                CommonUtils.P_SubSetMsg("AW00005", strFormName, (i + 1).ToString, BasicSpread_Sheet.ColumnHeader.Cells(0, 20).Text, dta)
                CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, i, 20, False)
            End If

            'エラー画面開く
            If dta.Rows.Count > 0 Then
                ' Any existing error window is closed and replaced, so only the latest warnings
                ' are listed.
                If IsNothing(aContentsError) Then
                    aContentsError = New A_ContentsError
                Else
                    aContentsError.Close()
                    aContentsError = Nothing
                    aContentsError = New A_ContentsError
                End If

                ' マスタ相関チェックエラー表示
                aContentsError.subSetErrorDt(dta)
                ' The window is non-modal, so the AI00002 completion message below appears
                ' alongside it, whether or not warnings were listed.
                aContentsError.Show()
                aContentsError.BringToFront()
            End If

            'メッセージ出力
            CommonUtils.P_FuncMsgDisp("AI00002", 0, "")

        Catch ex As Exception

            '例外エラー出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            'メッセージ表示
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'フォームの入力を有効
            CommonUtils.P_SubEnable(Me)

            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnCreatedDataQuotaClick(Object, EventArgs) end")

        End Try
    End Sub

    ''' <summary>
    ''' 行削除ボタンPUSH処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnDeleteClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Delete.Click

        ' Deletes every checked row after one confirmation. Unlike the other buttons, several
        ' checked rows are allowed, and each row's working file named in column 21 is removed
        ' along with it.
        Try

            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnDeleteClick(Object, EventArgs) start")

            'フォームの入力を無効
            CommonUtils.P_SubDisable(Me)

            '行が選択されていない場合
            If funcSelectRowsCnt() = 0 Then

                'メッセージ呼び
                CommonUtils.P_FuncMsgDisp("AE00081", 0, "")
                Return
            End If

            '確認メッセージPOP：更新ボタンが押下されたタイミングでPOP
            If CommonUtils.P_FuncMsgDisp("AW10018", 1, "") = 2 Then
                Return
            End If

            'INDEX
            Dim intC As Integer
            ' Walking from the last row to the first keeps indexes valid while rows are removed:
            ' with rows 1 and 3 checked, removing 3 first leaves row 1 at the same index.
            For intC = BasicSpread_Sheet.RowCount - 1 To 0 Step -1

                If (Not BasicSpread_Sheet.Cells(intC, 0).Value) Then
                    Continue For
                End If

                ' The file is removed before its row, while column 21 can still be read; an empty
                ' path skips the file step.
                If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(intC, 21).Value) Then
                    comFileIo.SubRemoveFile(BasicSpread_Sheet.Cells(intC, 21).Value)
                End If

                '行削除
                BasicSpread_Sheet.RemoveRows(intC, 1)

            Next

            'メッセージ出力
            CommonUtils.P_FuncMsgDisp("AI00002", 0, "")


        Catch ex As Exception

            '例外エラー出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            'メッセージ表示
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'フォームの入力を有効
            CommonUtils.P_SubEnable(Me)

            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnDeleteClick(Object, EventArgs) end")

        End Try


    End Sub

    ''' <summary>
    ''' 行追加ボタンPUSH処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnAddRowClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AddRow.Click
        ' Opens the add-row dialog modally, passing the current row count. ShowDialog blocks, so
        ' Finally re-enables this form only after the dialog closes.
        Try

            ' 開始ログ
            CommonLog.Loggers.Out.Info("subBtnAddRowClick(Object, EventArgs) start")

            'フォームの入力を無効
            CommonUtils.P_SubDisable(Me)

            aInputAddRowCount = New A_InputAddRowCount()

            'パランメーター算出
            '親画面
            aInputAddRowCount.Owner = Me

            '現在の行数
            aInputAddRowCount.subSetRowCount(BasicSpread_Sheet.RowCount)

            '画面表示
            aInputAddRowCount.ShowDialog()
            aInputAddRowCount.Focus()

        Catch ex As Exception

            '例外エラー出力
            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            'メッセージ表示
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'フォームの入力を有効
            CommonUtils.P_SubEnable(Me)

            ' 終了ログ
            CommonLog.Loggers.Out.Info("subBtnAddRowClick(Object, EventArgs) end")

        End Try
    End Sub

#End Region


End Class
