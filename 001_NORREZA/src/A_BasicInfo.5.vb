' Imports products into the basic-info form's product grid (BasicSpread_Sheet) and saves checked
' grid rows into one compressed file. Three import handlers read a single XML file, an archive of
' XML files, or a converted AIS or JGP/SSI file. They check each product's version and, when
' required, its schema, fill grid rows, copy each source XML into the temp path and store that
' copy's path in column 21. The output handler checks the form and grid, writes or updates the XML
' file of every checked row, copies it into a staging folder and compresses that folder into the
' file the user picks. Every handler disables the form first and re-enables it in Finally, so each
' early Exit Sub still restores it; errors and warnings go into a CommonDataSet error table and
' are shown in an A_ContentsError window.
Imports log4net
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports Common
Imports Common.CommonUtils
Imports Common.CommonFileIo
Imports Common.CommonXMLFileNORREZA

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region " 定数定義(共通) "
#End Region

#Region " メンバー定義(共通) "
    '公表依頼者フォーム

    '依頼者情報フォーム


    '本バージョン（統合ツール用）
    ' フォーム名称

#End Region

#Region "メソッド "

#Region "起動時初期化処理"
    ''' **********************************************************************
    ''' <summary>
    ''' 新規起動ボタン押下時の処理をする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>20160512</remarks>
    ''' **********************************************************************
    Private Sub subMemAddNewSchemeClick(ByVal sender As Object, ByVal e As EventArgs) Handles mem_AddNewScheme.Click
        ' Everything runs inside one Try: an unexpected exception is logged, stored in
        ' CommonUtils.errorContent and reported as AE00198. The Finally block re-enables the form
        ' even after the early Exit Sub returns below.
        Try
            CommonLog.Loggers.Out().Info("subMemAddNewSchemeClick(Object, EventArgs) start")

            ' Paired with P_SubEnable in Finally; disabling first keeps the user from starting a
            ' second action while files are being read and copied.
            P_SubDisable(Me)

            ' 行カウンタ
            Dim intNewSchemeRowCnt As Integer = 0
            ' Scans upward from the last grid row and stops at the first row whose product-number
            ' column (4) has a value, so intNewSchemeRowCnt ends as the index of the last filled
            ' row. If column 4 is empty in every row, the loop runs out and leaves -1, so new data
            ' starts at row 0. Example: 10 rows with rows 0 to 6 filled gives 6, and the import
            ' starts at row 7.
            For intNewSchemeRowCnt = BasicSpread_Sheet.RowCount - 1 To 0 Step -1
                If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(intNewSchemeRowCnt, 4).Value, String)) Then
                    Exit For
                End If
            Next

            ' ファイルオープンダイアログを表示
            Dim strFolderXMLPath As String = funcStrOpenDialog(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.shai|*.shai|*.xml|*.xml")
            ' Cancelling the dialog yields an empty path and ends the import before anything is
            ' read or changed.
            If String.IsNullOrEmpty(strFolderXMLPath) Then
                Exit Sub
            End If

            ' struBase, drProduct and strErrorId are filled by the CommonXMLFileNORREZA readers
            ' below. The same drProduct row object is reused for every file read in the archive
            ' branch.
            Dim struBase As New CommonXMLFileNORREZA.struBaseInfo
            Dim dtProduct As New CommonDataSet.ProductDataTableDataTable
            Dim drProduct As CommonDataSet.ProductDataTableRow = dtProduct.NewProductDataTableRow
            Dim strErrorId As String = String.Empty
            Dim comData As New CommonDataSet

            ' ワークアラートメッセージテーブル
            Dim dtError As DataTable = comData.ErrorDataTable

            ' XMLファイルから読込
            If String.Compare(C_IEC, System.IO.Path.GetExtension(strFolderXMLPath), True) = 0 Then
                '読み込んだXMLファイルをバリデーションする
                If Not CommonXMLFileNORREZA.funcblnGetBaseInfo(strFolderXMLPath, struBase, strErrorId) Then
                    ' The generic AE00198 from the reader is replaced by AE00044, the message the
                    ' archive branch shows when its contents cannot be used, so a broken single
                    ' file and a broken archive are reported alike.
                    If Common.ComMessage.AE00198.Equals(strErrorId) Then
                        strErrorId = Common.ComMessage.AE00044
                    End If
                    Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                    Exit Sub
                End If

                'グリッドに行追加
                If intNewSchemeRowCnt + 1 >= BasicSpread_Sheet.RowCount Then
                    ' When the target row (last filled + 1) would be at or beyond RowCount, one
                    ' row is appended first so the product has a place. Example: RowCount 7 with
                    ' row 6 filled gives 7 >= 7, so a row is added.
                    subAddBasicSpreadRow(1)
                End If

                '◆新規製品情報読込み
                If Not CommonXMLFileNORREZA.funcblnGetProductInfo(strFolderXMLPath, drProduct, strErrorId) Then
                    If Common.ComMessage.AE00198.Equals(strErrorId) Then
                        strErrorId = Common.ComMessage.AE00044
                    End If
                    Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                    Exit Sub
                End If

                'バージョンも確認する
                If "0".Equals(strIniData) Then
                    ' The schema check runs only when strIniData is "0" and the product's import
                    ' status is "1"; in every other combination the file goes on without it. A
                    ' failed check stops the import with AE00233.
                    If "1".Equals(drProduct.取込XMLステータス) Then
                        If Not CommonXMLFileNORREZA.funcblnSchemaCheck(strFolderXMLPath) Then
                            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00233)
                            Exit Sub
                        End If
                    End If
                End If

                ' funcVerChk compares the file's 統合バージョン with strVer. A result of 1 aborts the
                ' import here, -1 only produces the AW00029 warning further down, and any other
                ' result passes silently. The same call is made twice with the same arguments,
                ' once to block and once to warn.
                If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                    'バージョンチェックエラーの場合、エラーメッセージ"AE00046"を表示し、分類シートへの出力は中断
                    Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00046)
                    Exit Sub
                End If

                ' The new row index must be 99 or less; a file whose target row would be 100 is
                ' refused with AE10020 in the Else branch, and nothing is written to the grid.
                If (intNewSchemeRowCnt + 1) <= 99 Then
                    subSetProductFromXML(drProduct, intNewSchemeRowCnt + 1, True)

                    ' The temp copy's name is built from the product number in row 0, not from the
                    ' row being filled, passed through P_StrProductAfterNm and P_StrRealTempFileNm
                    ' with index 1. The copy's full path is stored in column 21 so a later output
                    ' can find and update that file.
                    Dim strProdNm_First As String = CType(BasicSpread_Sheet.Cells(0, 4).Value, String)
                    Dim strTempFile As String = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strProdNm_First), 1)
                    Dim strNewTemp As String = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFile)
                    comFileIo.funcCopyFile(strFolderXMLPath, strNewTemp)
                    BasicSpread_Sheet.Cells(intNewSchemeRowCnt + 1, 21).Value = strNewTemp

                    ' Message row numbers are 1-based: the product lands at index
                    ' intNewSchemeRowCnt + 1, so messages get intNewSchemeRowCnt + 2. Example:
                    ' last filled row 6 puts the product at index 7 and reports row 8. Column 20's
                    ' header text names the field in the message, and the cell in column 20 is
                    ' colored.
                    If funcVerChk(drProduct.統合バージョン, strVer) = -1 Then
                        'ワーニング"AW00029"
                        CommonUtils.P_SubSetMsg(ComMessage.AW00029, strFormName, (intNewSchemeRowCnt + 2).ToString,
                                                BasicSpread_sheet.ColumnHeader.Cells(0, 20).Text, dtError)

                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intNewSchemeRowCnt + 1, 20, False)
                    End If
                    ' OrElse short-circuits, so Substring(0, 12) is reached only when the ID is
                    ' non-empty and at least 12 characters long; without the length test a shorter
                    ' ID would throw and end up as AE00198. Any ID that does not start with the
                    ' fixed 12-character literal gets warning AW00005.
                    If String.IsNullOrEmpty(struBase.ツールバージョンID) OrElse
                       struBase.ツールバージョンID.Length < 12 OrElse
                       Not struBase.ツールバージョンID.Substring(0, 12) = "chemSHERPA-A" Then
                        'ワーニング"AW00005"
                        CommonUtils.P_SubSetMsg(ComMessage.AW00005, strFormName, (intNewSchemeRowCnt + 2).ToString, BasicSpread_sheet.ColumnHeader.Cells(0, 20).Text, dtError)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intNewSchemeRowCnt + 1, 20, False)
                    End If
                Else
                    Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE10020)
                    Exit Sub
                End If
            Else
                ' Any other extension is treated as a compressed archive. A work folder under the
                ' temp path is created and cleared, then the archive is unpacked into it; if
                ' unpacking fails, the folder is removed and AE00044 is shown.
                Dim strFolderWork As String = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK)
                comFileIo.funcBoolCreateFolder(strFolderWork)
                comFileIo.funcBoolRemoveAll(strFolderWork, False)
                Try
                    'フォルダパスを解凍する
                    CommonCompressFiles.subUnCompressed(strFolderWork, strFolderXMLPath)
                Catch ex As Exception
                    comFileIo.funcBoolRemoveAll(strFolderWork, True)
                    CommonUtils.P_FuncMsgDisp(ComMessage.AE00044)
                    Exit Sub
                End Try
                ' The archive must yield at least one file, and funcBoolChkExtension must accept
                ' the folder's files against C_IEC; otherwise the folder is removed and AE00044 is
                ' shown.
                If comFileIo.funcIntGetFilesCnt(strFolderWork) = 0 OrElse Not comFileIo.funcBoolChkExtension(strFolderWork, C_IEC) Then ' 0ファイル、拡張子チェックNG
                    comFileIo.funcBoolRemoveAll(strFolderWork, True)
                    CommonUtils.P_FuncMsgDisp(ComMessage.AE00044)
                    Exit Sub
                End If

                ' Capacity check for all unpacked files at once: the last filled row plus the file
                ' count must not exceed 99. Example: last filled row 95 with 4 files gives 99, so
                ' rows 96 to 99 are used; with 5 files it gives 100, and nothing is imported.
                If (intNewSchemeRowCnt + comFileIo.funcIntGetFilesCnt(strFolderWork)) > 99 Then
                    Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE10020)
                    comFileIo.funcBoolRemoveAll(strFolderWork, True)
                    Exit Sub
                End If

                '読み込んだXMLファイルをバリデーションする
                Dim wkNewSchemeRowCnt As Integer = intNewSchemeRowCnt + 1 'Work配下の1件ごとに格納する行番号を採番する
                ' First pass only validates: every file is read and version-checked before any
                ' grid row is touched, so one bad file stops the import with the grid unchanged.
                ' Both passes order the files by name, so validation and placement see the same
                ' sequence.
                For Each strXml As String In System.IO.Directory.GetFiles(strFolderWork).OrderBy(Function(f) f)
                    If Not CommonXMLFileNORREZA.funcblnGetProductInfo(strXml, drProduct, strErrorId) Then
                        Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                        Exit Sub
                    End If

                    'バージョンも確認する
                    If "0".Equals(strIniData) Then
                        If "1".Equals(drProduct.取込XMLステータス) Then
                            If Not CommonXMLFileNORREZA.funcblnSchemaCheck(strXml) Then '20170319バージョン互換対応
                                Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00233)
                                Exit Sub
                            End If
                        End If
                    End If

                    If funcVerChk(drProduct.統合バージョン, strVer) = 1 Then
                        'バージョンチェックエラーの場合、エラーメッセージ"AE00046"を表示し、分類シートへの出力は中断
                        Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00046)
                        Exit Sub
                    End If
                Next
                ' Free rows below the last filled one number RowCount - (last + 1), and only the
                ' shortfall is appended. Example: RowCount 10 with last filled row 6 gives 3 free
                ' rows, so 5 files add 2 rows.
                Dim intNewRowCount As Integer = BasicSpread_Sheet.RowCount - (intNewSchemeRowCnt + 1)
                Dim intAddRowCount As Integer = System.IO.Directory.GetFiles(strFolderWork).Count - intNewRowCount
                If intAddRowCount > 0 Then
                    subAddBasicSpreadRow(intAddRowCount)
                End If

                ' Second pass re-reads base and product info for each file and fills consecutive
                ' rows starting at wkNewSchemeRowCnt.
                For Each strXml As String In System.IO.Directory.GetFiles(strFolderWork).OrderBy(Function(f) f)

                    If Not CommonXMLFileNORREZA.funcblnGetBaseInfo(strXml, struBase, strErrorId) Then
                        Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                        Exit Sub
                    End If

                    '◆新規製品情報読込み
                    If Not CommonXMLFileNORREZA.funcblnGetProductInfo(strXml, drProduct, strErrorId) Then
                        Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                        Exit Sub
                    End If

                    'グリッドに全件入れる
                    subSetProductFromXML(drProduct, wkNewSchemeRowCnt, True)
                    ' After this increment, wkNewSchemeRowCnt is the 1-based number of the row
                    ' just filled. That is why it is passed as the temp-file index and as the
                    ' message row, while wkNewSchemeRowCnt - 1 addresses the cell. Example: a
                    ' product placed at index 7 yields 8 for the name and messages, and 7 for
                    ' column 21.
                    wkNewSchemeRowCnt += 1
                    ' As in the single-file branch, the name comes from row 0's product number;
                    ' the row-number index keeps the files of one archive apart.
                    Dim strProdNm As String = CType(BasicSpread_Sheet.Cells(0, 4).Value, String)
                    Dim strTempFile As String = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strProdNm), wkNewSchemeRowCnt)
                    comFileIo.funcCopyFile(strXml, System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFile))
                    BasicSpread_Sheet.Cells(wkNewSchemeRowCnt - 1, 21).Value = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFile)

                    If funcVerChk(drProduct.統合バージョン, strVer) = -1 Then
                        'ワーニング"AW00029"
                        CommonUtils.P_SubSetMsg(ComMessage.AW00029, strFormName, wkNewSchemeRowCnt.ToString,
                                                BasicSpread_sheet.ColumnHeader.Cells(0, 20).Text, dtError)

                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, wkNewSchemeRowCnt - 1, 20, False)
                    End If
                    If String.IsNullOrEmpty(struBase.ツールバージョンID) OrElse
                       struBase.ツールバージョンID.Length < 12 OrElse
                       Not struBase.ツールバージョンID.Substring(0, 12) = "chemSHERPA-A" Then
                        'ワーニング"AW00005"
                        CommonUtils.P_SubSetMsg(ComMessage.AW00005, strFormName, wkNewSchemeRowCnt.ToString, BasicSpread_sheet.ColumnHeader.Cells(0, 20).Text, dtError)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, wkNewSchemeRowCnt - 1, 20, False)
                    End If
                Next
                '終了処理
                comFileIo.funcBoolRemoveAll(strFolderWork, True)
            End If

            ' Warnings collected in dtError by either branch are shown after the import ends. An
            ' existing A_ContentsError window is closed and replaced, so the list holds only this
            ' run's rows; the success message that follows is shown whether or not warnings exist.
            If dtError.Rows.Count > 0 Then
                'エラーがある時、Workテーブルをエラーリストへ
                If IsNothing(aContentsError) Then
                    aContentsError = New A_ContentsError
                Else
                    aContentsError.Close()
                    aContentsError = Nothing
                    aContentsError = New A_ContentsError
                End If

                aContentsError.subSetErrorDt(dtError)

                aContentsError.Show()
                aContentsError.BringToFront()
            End If

            'XMLファイルよりバリデーションがOKの場合、メッセージ"AI00002"（正常に取り込みました。（次へボタンを押してください。））を表示
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AI00002)
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00198)
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subMemAddNewSchemeClick(Object, EventArgs) end")
        End Try
    End Sub


    ''' **********************************************************************
    ''' <summary>
    ''' AIS新規ボタン押下時の処理をする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>20180824</remarks>
    ''' **********************************************************************
    Private Sub subMemAddAISSchemeClick(ByVal sender As Object, ByVal e As EventArgs) Handles mem_AddAISScheme.Click
        ' Converts one AIS XML file and replaces the screen's contents with it. After confirmation
        ' the file is converted, the screen is cleared, the grid is reset to one row and the
        ' product is placed at row 0.
        Try
            CommonLog.Loggers.Out().Info("subMemOpenNewSchemeClick(Object, EventArgs) start")

            P_SubDisable(Me)

            ' With mode 1, P_FuncMsgDisp returns the user's choice; 2 means the user declined, and
            ' Finally re-enables the form.
            If P_FuncMsgDisp(ComMessage.AW00006, 1) = 2 Then
                Exit Sub
            End If

            ' ファイルオープンダイアログを表示
            Dim strFolderXMLPath As String = funcStrOpenDialog(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.xml|*.xml")
            If String.IsNullOrEmpty(strFolderXMLPath) Then
                Exit Sub
            End If

            Dim comData As New CommonDataSet
            Dim struPublisher As New CommonXMLFileNORREZA.struPublisherInfo
            struPublisher.subNew()
            Dim strErrorId As String = String.Empty
            ' Starts as Nothing. The code relies on funcblnAISConvert supplying the converted row,
            ' since its XMLパス is read right after a successful conversion. Problems that do not
            ' stop the conversion are added to comData.ErrorDataTable.
            Dim drProductAIS As CommonDataSet.ProductDataTableRow = Nothing

            'AISをIECに変換
            If Not CommonXMLFileNORREZA.funcblnAISConvert(strFolderXMLPath, struPublisher, drProductAIS, comData.ErrorDataTable, strErrorId) Then
                'エラーはあるがメッセージ表示していない
                Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                Exit Sub
            End If

            '画面上情報クリア
            subClear()

            ' The grid is reset to a single row before the product is placed at row 0 further
            ' down.
            subDataGridView(1)

            '変換されたXMLファイルをプロジェクト直下にコピー
            comFileIo.funcCopyFile(drProductAIS.XMLパス, System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, System.IO.Path.GetFileName(drProductAIS.XMLパス)))
            '作業用フォルダを削除
            comFileIo.funcBoolRemoveAll(System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK), True)

            ' Conversion problems are listed in a new A_ContentsError window; the same rows drive
            ' the coloring below.
            If comData.ErrorDataTable.Rows.Count > 0 Then
                'エラーがある時、Workテーブルをエラーリストへ
                aContentsError = New A_ContentsError
                aContentsError.subSetErrorDt(comData.ErrorDataTable)
                aContentsError.Show()
            End If

            '取り込んだXMLから基本情報を画面に表示する
            subSetPublishFromXML(struPublisher)

            ' Each error row is routed by FormID. Rows for this form color the control named by
            ' 項目ID and, when ColumnNo is set, the grid cell at RowNo - 1; RowNo is 1-based, so
            ' RowNo 3 colors index 2. Rows for the publisher/authorizer form color that form's
            ' control, and other FormIDs are ignored.
            For Each drError As CommonDataSet.ErrorDataTableRow In comData.ErrorDataTable
                If drError.FormID = Me.Name Then
                    CommonUtils.P_SubSetErrorColor(Me.Controls(drError.項目ID))
                    If Not drError.IsColumnNoNull Then
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, drError.RowNo - 1, drError.ColumnNo)
                    End If
                ElseIf drError.FormID = aPublishAuthorizerInfo.Name Then
                    CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.Controls(drError.項目ID))
                End If
            Next

            '集合取込メッセージ表示
            drProductAIS.XMLパス = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, System.IO.Path.GetFileName(drProductAIS.XMLパス))
            ' The row's path is switched to the copy in the temp path before the row is placed,
            ' because the work folder has already been removed.
            subSetProductFromXML(drProductAIS, 0, True)
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AI00002)

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00198)
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subMemAddAISSchemeClick(Object, EventArgs) end")
        End Try
    End Sub


    ''' **********************************************************************
    ''' <summary>
    ''' JGP新規起動ボタン押下時の処理をする。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>20181113</remarks>
    ''' **********************************************************************
    Private Sub subMemAddJGPSSISchemeClick(ByVal sender As Object, ByVal e As EventArgs) Handles mem_AddJGPSSIScheme.Click
        ' Imports a .jgp4 package as a whole screen: client, publisher and product data come from
        ' funcblnJGPSSIConvert. The screen is then cleared and refilled, and chk_C_Eria_1 is
        ' checked at the end.
        Try
            CommonLog.Loggers.Out().Info("subMemAddJGPSSISchemeClick(Object, EventArgs) start")

            P_SubDisable(Me)

            ' チェック
            If chk_P_Eria_1.Checked OrElse
                chk_P_Eria_2.Checked OrElse
                chk_P_Eria_3.Checked OrElse
                chk_P_Eria_4.Checked OrElse
                chk_P_Eria_5.Checked OrElse
                chk_P_Eria_6.Checked Then

                ' If any of the six chk_P_Eria boxes is checked, the import is blocked with
                ' AW10026 before the user is even asked to confirm.
                Common.CommonUtils.P_FuncMsgDisp(Common.ComMessage.AW10026)
                Exit Sub
            End If

            If P_FuncMsgDisp(ComMessage.AW00007, 1) = 2 Then
                Exit Sub
            End If

            ' ファイルオープンダイアログを表示
            Dim strFolderXMLPath As String = funcStrOpenDialog(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.jgp4|*.jgp4")
            If String.IsNullOrEmpty(strFolderXMLPath) Then
                Exit Sub
            End If

            Dim comData As New CommonDataSet
            Dim struPublisher As New CommonXMLFileNORREZA.struPublisherInfo
            struPublisher.subNew()
            Dim dtProduct As New CommonDataSet.ProductDataTableDataTable
            Dim struClient As New CommonXMLFileNORREZA.struClientInfo
            struClient.subNew()
            Dim strErrorId As String = String.Empty

            'JGP/SSIをIECに変換
            If Not CommonXMLFileNORREZA.funcblnJGPSSIConvert(strFolderXMLPath, struClient, struPublisher, dtProduct, comData.ErrorDataTable, strErrorId) Then
                'エラーはあるがメッセージ表示していない
                Common.CommonUtils.P_FuncMsgDisp(strErrorId)
                Exit Sub
            End If

            ' Set to False before subClear runs, so anything that reads this flag during the clear
            ' sees False.
            blnAreaCleaeFlg = False

            '画面上情報クリア
            subClear()

            ' The grid is sized to the number of converted products, and the loop below fills rows
            ' 0 to Count - 1 in table order. Example: three products fill rows 0, 1 and 2.
            subDataGridView(dtProduct.Count)

            If comData.ErrorDataTable.Rows.Count > 0 Then
                'エラーがある時、Workテーブルをエラーリストへ
                aContentsError = New A_ContentsError
                aContentsError.subSetErrorDt(comData.ErrorDataTable)
                aContentsError.Show()
            End If

            '取り込んだXMLから基本情報を画面に表示する
            subSetPublishFromXML(struPublisher)

            subSetClientFromXML(struClient)

            Dim intMaxRowNumber As Integer = 0

            ' Each converted XML is copied to the temp path under its own file name. The row's
            ' XMLパス is switched to that copy before the row is placed, since the work folder is
            ' deleted further down.
            For Each drProduct As CommonDataSet.ProductDataTableRow In dtProduct
                '変換されたXMLファイルをプロジェクト直下にコピー
                comFileIo.funcCopyFile(drProduct.XMLパス, System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, System.IO.Path.GetFileName(drProduct.XMLパス)))
                drProduct.XMLパス = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, System.IO.Path.GetFileName(drProduct.XMLパス))
                subSetProductFromXML(drProduct, intMaxRowNumber, True)
                intMaxRowNumber = intMaxRowNumber + 1
            Next

            ' Same routing as in the AIS import, with a third branch for rows that belong to the
            ' client info form.
            For Each drError As CommonDataSet.ErrorDataTableRow In comData.ErrorDataTable
                If drError.FormID = Me.Name Then
                    CommonUtils.P_SubSetErrorColor(Me.Controls(drError.項目ID))
                    If Not drError.IsColumnNoNull Then
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, drError.RowNo - 1, drError.ColumnNo)
                    End If
                ElseIf drError.FormID = aPublishAuthorizerInfo.Name Then
                    CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.Controls(drError.項目ID))
                ElseIf drError.FormID = aClientInfo.Name Then
                    CommonUtils.P_SubSetErrorColor(aClientInfo.Controls(drError.項目ID))
                End If
            Next

            '作業用フォルダを削除
            comFileIo.funcBoolRemoveAll(System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK), True)

            chk_C_Eria_1.Checked = True
            Common.CommonUtils.P_FuncMsgDisp(Common.ComMessage.AI00011)

            'IEC変換時に上限件数をこえたメッセージ表示
            If CommonUtils.P_blnConvMaxFlg = True Then
                ' P_blnConvMaxFlg is shared state set outside this method. It is reset after
                ' AW10053 is shown, so a later import does not repeat the message.
                Common.CommonUtils.P_FuncMsgDisp(ComMessage.AW10053)
                CommonUtils.P_blnConvMaxFlg = False
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00198)
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subMemAddJGPSSISchemeClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Saves the checked grid rows into one compressed file. Selection, product coverage, duplicate
    ''' product numbers and detail versions are checked first, then header, form, client and detail
    ''' checks fill an error table. When funcHasError reports true, the user may still choose to
    ''' output; otherwise only the listed rows are handled and the recognition check dialog opens
    ''' instead.
    ''' </summary>
    Private Sub subMemOutputNewSchemeClick(ByVal sender As Object, ByVal e As EventArgs) Handles btn_saveAdmit.Click
        Try
            CommonLog.Loggers.Out().Info("subMemOutputNewSchemeClick(Object, EventArgs) start")

            P_SubDisable(Me)

            '選択されている行がない場合、メッセージ"AE00081"（出力する行にチェックを入れてください。）を表示し、分類シートへの出力は中断
            If funcSelectRowsCnt() = 0 Then
                Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00081)
                Exit Sub
            End If

            '製品の選択数チェック
            Dim intProductAllRowsCnt As Integer = 0
            Dim intProductSeleRowsCnt As Integer = 0
            subGetSelectRowsCntOfProduct(intProductAllRowsCnt, intProductSeleRowsCnt)
            ' When not every product row is selected, AW00016 shows the total and selected counts,
            ' and result 2 stops. Example: 5 product rows with 3 checked passes "5" and "3".
            If intProductAllRowsCnt <> intProductSeleRowsCnt Then
                'ワーニング"AW00016"
                If P_FuncMsgDisp(ComMessage.AW00016, intProductAllRowsCnt.ToString, intProductSeleRowsCnt.ToString, "", 1) = 2 Then
                    Exit Sub
                End If
            End If

            '製品情報シートの製品番号が重複している場合、エラーメッセージ"AE00237"（重複している製品番号が含みます。）を表示し、分類シートへの出力は中断
            If funcProNoChk() = False Then
                'メッセージAE00237を表示
                Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00237)
                Exit Sub
            End If

            '新規ICT登録番号の作成
            Dim strIctId As String = String.Empty
            ' The ID is the current time formatted with C_FORMART_DATE_SS. It goes into the
            ' staging folder name and every per-row file name, so runs whose formatted times
            ' differ get different names.
            strIctId = Now.ToString(C_FORMART_DATE_SS)


            'エラーリストを全てクリア
            If IsNothing(aContentsError) Then
                ' The error window is recreated so it lists only this run's results. subClearColor
                ' and subProductClearColor then remove error colors left by earlier checks before
                ' new ones are applied.
                aContentsError = New A_ContentsError
            Else
                aContentsError.Close()
                aContentsError = Nothing
                aContentsError = New A_ContentsError
            End If

            'エラークリア
            subClearColor()
            'エラークリア
            subProductClearColor()

            ' funcDetailVersionsChk returns an array read at indexes 0 and 1. Each non-empty ID is
            ' turned into message text by P_FuncMsgGet; if either text is non-empty, both are
            ' shown together, joined by a line break, as one "E" message, and the output stops.
            Dim strErrorId() As String = funcDetailVersionsChk()
            Dim wkerrId1 As String = String.Empty
            Dim wkerrId2 As String = String.Empty
            If Not String.IsNullOrEmpty(strErrorId(0)) Then
                P_FuncMsgGet(strErrorId(0), wkerrId1)
            End If
            If Not String.IsNullOrEmpty(strErrorId(1)) Then
                P_FuncMsgGet(strErrorId(1), wkerrId2)
            End If
            If Not String.IsNullOrEmpty(wkerrId1) Or Not String.IsNullOrEmpty(wkerrId2) Then
                'メッセージ表示"AE00045" "AE00115"
                Common.CommonUtils.P_FuncMsgDisp_MessageSpecified(wkerrId1 & vbCrLf & wkerrId2, "E")
                Exit Sub
            End If

            Dim comData As New CommonDataSet

            ' 出力時エラーチェック
            Dim dtError As DataTable = comData.ErrorDataTable
            ' All checks append to the same dtError. The two client checks run only when
            ' chk_ClientInfoInputted is checked, and subDetailsChk is called with 2.
            subPHeadChk(dtError, True)
            subPFormChk(dtError, True)
            If chk_ClientInfoInputted.Checked Then
                '依頼者基本情報チェック
                subCHeadChk(dtError, True)
                '依頼者個別情報チェック
                subCFormChk(dtError)
            End If

            '詳細情報チェック
            subDetailsChk(dtError, 2)

            aContentsError.subSetErrorDt(dtError)

            If funcHasError(dtError) Then

                aContentsError.Show()
                aContentsError.BringToFront()
                ' With errors present, the list is shown first and AW10040 asks whether to output
                ' anyway. Only result 1 continues; any other answer ends without writing.
                Dim intResult As Integer = P_FuncMsgDisp(ComMessage.AW10040, 1)
                If intResult = 1 Then
                    '出力処理に進み
                    Dim strTempFileName As String = String.Empty
                    ' The base name comes from the publisher reference number, or from the client
                    ' reference number when that is empty, combined with strIctId. It names the
                    ' staging folder under the temp path and, with C_SHAI added, the default file
                    ' name in the save dialog.
                    If String.IsNullOrEmpty(CType(txt_P_ReferenceNo, TextBox).Text) Then
                        strTempFileName = CommonUtils.P_StrTempFileNm(CType(txt_C_ReferenceNo, TextBox).Text, strIctId)
                    Else
                        strTempFileName = CommonUtils.P_StrTempFileNm(CType(txt_P_ReferenceNo, TextBox).Text, strIctId)
                    End If
                    Dim strFileName As String = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName)
                    ' The staging folder is created and then cleared, so it holds only the files
                    ' copied in this run when it is compressed.
                    comFileIo.funcBoolCreateFolder(strFileName)

                    comFileIo.funcBoolRemoveAll(strFileName, False)

                    ' 依頼者基本情報の保存先フォルダパスと名前付き保存するファイル名を付加
                    Dim strFolderXMLPath As String = funcStrSaveDialog(ComCConstNORREZA.C_SAVE_PATH, strTempFileName & C_SHAI, String.Empty, "*" & C_SHAI & "|*" & C_SHAI)
                    ' Cancelling the save dialog writes no file at all.
                    If Not String.IsNullOrEmpty(strFolderXMLPath) Then

                        Dim struBase As New CommonXMLFileNORREZA.struBaseInfo

                        ' struBase carries only the language and the client-input flag ("1" when
                        ' chk_ClientInfoInputted is checked, else "0"). It is passed to the full
                        ' write and to the client-info update.
                        struBase.言語フラグ = CommonUtils.P_strLanName

                        If chk_ClientInfoInputted.Checked Then
                            struBase.依頼者情報入力フラグ = "1"
                        Else
                            struBase.依頼者情報入力フラグ = "0"
                        End If

                        Dim struPublisher As New CommonXMLFileNORREZA.struPublisherInfo
                        Dim struAuthorizer As New CommonXMLFileNORREZA.struConfirmerInfo

                        ' Publisher, authorizer and client structures are filled once from the
                        ' screen and shared by every selected row.
                        subSetPublishXML(struPublisher)
                        subSetAuthorizerXML(struAuthorizer)

                        ' 依頼者基本情報の保存
                        Dim struClient As New CommonXMLFileNORREZA.struClientInfo
                        subSetClientXML(struClient)

                        '製品情報出力
                        '製品情報の保存先フォルダパスと名前付き保存するファイル名を付加
                        Dim dtProduct As New CommonDataSet.ProductDataTableDataTable
                        Dim drProduct As CommonDataSet.ProductDataTableRow = dtProduct.NewProductDataTableRow
                        Dim strXmlErrorId As String = String.Empty

                        Dim strOutFileNm As String = String.Empty
                        Dim strProductNo As String = String.Empty
                        Dim strXMLPath As String = String.Empty

                        ' Only rows whose column 0 value converts to True are written. drProduct
                        ' is one row object, refilled for each grid row by subSetProductXML.
                        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                            If CType(BasicSpread_Sheet.Cells(i, 0).Value, Boolean) Then
                                strXMLPath = CType(BasicSpread_Sheet.Cells(i, 21).Value, String)
                                strProductNo = CType(BasicSpread_Sheet.Cells(i, 4).Value, String)
                                ' The per-row output name combines the product number, strIctId
                                ' and the row index i; the file is copied into the staging folder
                                ' under this name.
                                strOutFileNm = CommonUtils.P_StrTempFilesNm(CommonUtils.P_StrProductAfterNm(strProductNo), strIctId, i)
                                '出力状況に「2」をセット
                                BasicSpread_Sheet.Cells(i, 27).Value = "2"

                                'シートより製品情報を取得
                                subSetProductXML(drProduct, i)
                                '保存先のフルパスを作成（選択製品毎にループする)
                                If String.IsNullOrEmpty(strXMLPath) Then
                                    ' A row with no stored path gets a new file in the temp path:
                                    ' an empty file is created if missing, its path goes into
                                    ' column 21 so the next output takes the update branch, and
                                    ' funcblnWriteXml writes the whole XML. A row that already has
                                    ' a path keeps its file and has the base, publisher/confirmer,
                                    ' client and product sections rewritten, in that order. Any
                                    ' write failure shows its ID and ends the output before
                                    ' compression.
                                    strXMLPath = System.IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strOutFileNm)
                                    '製品情報のxlmファイルが存在しない→作成する
                                    If Not comFileIo.funcBoolExistsFile(strXMLPath) Then
                                        System.IO.File.Create(strXMLPath).Close()
                                        BasicSpread_Sheet.Cells(i, 21).Value = strXMLPath
                                    End If
                                    '取得した情報をxmlファイルに書込
                                    If Not CommonXMLFileNORREZA.funcblnWriteXml(strXMLPath, struBase, struClient, struAuthorizer, struPublisher, drProduct, Nothing, Nothing, strXmlErrorId) Then
                                        Common.CommonUtils.P_FuncMsgDisp(strXmlErrorId)
                                        Exit Sub
                                    End If
                                Else
                                    '基本情報をxmlファイルに書込
                                    If Not CommonXMLFileNORREZA.funcblnSetBaseInfo(strXMLPath, strXmlErrorId) Then
                                        Common.CommonUtils.P_FuncMsgDisp(strXmlErrorId)
                                        Exit Sub
                                    End If
                                    '発行者情報・確認者情報をxmlファイルに書込
                                    If Not CommonXMLFileNORREZA.funcblnSetConfirmerInfo(strXMLPath, struPublisher, struAuthorizer, strXmlErrorId) Then
                                        Common.CommonUtils.P_FuncMsgDisp(strXmlErrorId)
                                        Exit Sub
                                    End If

                                    ' 依頼者情報xmlファイルに書込
                                    If Not CommonXMLFileNORREZA.funcblnSetClientInfo(strXMLPath, struBase, struClient, struPublisher, strXmlErrorId) Then
                                        Common.CommonUtils.P_FuncMsgDisp(strXmlErrorId)
                                        Exit Sub
                                    End If

                                    ' 製品情報xmlファイルに書込
                                    If Not CommonXMLFileNORREZA.funcblnSetProductInfo(strXMLPath, drProduct, strXmlErrorId) Then
                                        Common.CommonUtils.P_FuncMsgDisp(strXmlErrorId)
                                        Exit Sub
                                    End If
                                End If

                                '新規プロジェクトのzipパスにファイルをコピー
                                comFileIo.funcCopyFile(strXMLPath, System.IO.Path.Combine(strFileName, strOutFileNm))

                                ' Column 22 is set to "2" only after the row's file has been
                                ' written and copied, so a row whose write failed keeps its
                                ' previous value.
                                BasicSpread_Sheet.Cells(i, 22).Value = "2"

                                'CAS数自動計算
                                BasicSpread_Sheet.Cells(i, 17).Value = funcOutputInfo("2")

                            End If
                        Next

                        ' zip圧縮　OK
                        CommonCompressFiles.subCompressed(strFileName, strFolderXMLPath)

                        'フォルダ削除
                        comFileIo.funcBoolRemoveAll(strFileName, True)

                    End If
                End If
            Else

                ' No file is written in this branch; any rows in dtError are listed before the
                ' recognition check.
                If dtError.Rows.Count > 0 Then
                    aContentsError.subSetErrorDt(dtError)

                    aContentsError.Show()
                    aContentsError.BringToFront()
                End If

                Dim dtErrorList As CommonDataSet.ErrorDataTableDataTable = CType(dtError, CommonDataSet.ErrorDataTableDataTable)

                'ワーニングの確認 20170328ワーニングの時の対応を追加
                For intErrorCount As Integer = 0 To dtErrorList.Rows.Count - 1
                    ' The first AW00002 row triggers a single AW00019 confirmation. Result 2
                    ' stops; any other answer leaves the loop, so the question is asked at most
                    ' once.
                    If dtErrorList(intErrorCount).エラーID.Equals(ComMessage.AW00002) Then
                        Dim res As Integer = P_FuncMsgDisp(ComMessage.AW00019, 1)
                        '「キャンセル」がクリックされた場合、制御終了
                        If res = 2 Then
                            Exit Sub
                        Else
                            '警告箇所を色分け
                            Exit For
                        End If
                    End If
                Next

                For intErrorCount As Integer = 0 To dtErrorList.Rows.Count - 1
                    '警告対象が存在する場合は色付け
                    If dtErrorList(intErrorCount).エラーID.Equals(ComMessage.AW00002) Then
                        ' 行番号 is 1-based, so subtracting 1 gives the grid index. Example: 行番号 4
                        ' resets row 3. The column 20 cell of each AW00002 row gets the column's
                        ' own BackColor back.
                        Dim irowCount As Integer = CInt(dtErrorList(intErrorCount).行番号.ToString) - 1
                        BasicSpread_Sheet.Cells(irowCount, 20).BackColor = BasicSpread_Sheet.Columns(20).BackColor
                    End If
                Next

                '認定チェックフォーム起動
                aRecognitionChk = New A_RecognitionChk
                ' A new A_RecognitionChk is created each time and given the language and the two
                ' authorizer name fields (_E and _L). It is owned by this form and shown modally,
                ' so this handler does not return until it closes.
                aRecognitionChk.subSetLanguage()

                aRecognitionChk.P_lbl_Authorizer_Name_E = CType(txt_AuthorizerName_E, TextBox).Text
                aRecognitionChk.P_lbl_Authorizer_Name_L = CType(txt_AuthorizerName_L, TextBox).Text
                aRecognitionChk.Owner = Me
                aRecognitionChk.ShowDialog()
            End If

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp(ComMessage.AE00198)
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out().Info("subMemOutputNewSchemeClick(Object, EventArgs) end")
        End Try
    End Sub


#End Region

End Class
