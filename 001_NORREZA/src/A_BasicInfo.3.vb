' Provides the event handlers of the A_BasicInfo form that switch the screen to Chinese, turn the
' client-information inputs on or off, export the basic information to Excel, run the error checks
' into an A_ContentsError window, and save the checked product rows into a .shai archive. Most
' handlers lock the form with P_SubDisable at the start and unlock it in Finally, so it is
' unlocked again even when a step throws. Every handler logs its start and end, and on an
' exception it logs it, stores it in CommonUtils.errorContent and shows a message.
' BasicSpread_Sheet is the state they share: column 0 marks selected rows, columns 1 and 2 belong
' to the client section, column 21 holds each row's ira file path, and saving writes status back
' into columns 17, 22 and 27. Saving runs in a fixed order: validate, confirm, check versions,
' prepare a temp folder, write or update each ira file and copy it there, compress, then delete
' the folder.
Imports System.IO

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    '子窗口定义

    Private Sub subMemDispChnClick(sender As Object, e As EventArgs) Handles mem_DispChn.Click
        ' Locking comes before the language steps and unlocking sits in Finally, so the form stays
        ' locked for the whole switch, including when one of the translation calls throws part way
        ' through.
        Try
            Common.CommonLog.Loggers.Out.Info("subMemDispChnClick(Object, EventArgs) start")
            Common.CommonUtils.P_SubDisable(Me)
            '言語切り替え
            language.funcSelectLanguage("Chinese")
            language.subSetSelectLanguage("CN")
            '全フォーム名をフォーム上張り付けた中国語に翻訳
            language.subTranslateForm(Me)
            'NORREZA01_出版者情報確認・管理書記官情報入力_基本情報
            aPublishAuthorizerInfo.subSetLanguage()
            'NORREZA02_依頼者情報管理
            aClientInfo.subSetLanguage()
            '手動フォーム上スプレッドシートの多言語対応
            subSetOthersLan()
            'フォント切り替え
            Common.CommonUtils.P_SubSetControlFont(Me)
            '多言語対応
            comboCellTypeReportingUnit.Items(0) = language.funcstrTranslatestr(Me.Name, "lbl_Com_Entries", "")
            '手動設定区画手続きコンボボックス
            BasicSpread_Sheet.Columns(9).CellType = comboCellTypeReportingUnit
            ' Column 9 has just been given the combo cell type whose first item was replaced with
            ' the translated lbl_Com_Entries text, and its centre alignment is set again along
            ' with it.
            BasicSpread_Sheet.Columns(9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
            'Iraファイルを開く
            subGetIra(False)


        Catch ex As Exception
            ' The exception is stored in errorContent before the message is shown; the other
            ' handlers in this class end the same way.
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemDispChnClick(Object, EventArgs) end")
        End Try
    End Sub
    '依頼者情報活性化設定
    Private Sub subChkClientInfoInputtedCheckedChanged(sender As Object, e As EventArgs) Handles chk_ClientInfoInputted.CheckedChanged
        ' Checked makes the client fields editable with black labels and white backgrounds and
        ' shows sheet columns 1 and 2. Unchecked asks for confirmation, clears the client data,
        ' uses C_COLOR_100 for text and C_COLOR_219 for backgrounds, disables the inputs, and
        ' hides and empties those two columns. The company and client name boxes get C_COLOR_219
        ' in both states, and their Enabled value is not touched here.
        Try
            Common.CommonLog.Loggers.Out.Info("subChkClientInfoInputtedCheckedChanged(Object, EventArgs) start")

            'System Color
            Dim color100 As Color = Common.ComCConstNORREZA.C_COLOR_100
            Dim color219 As Color = Common.ComCConstNORREZA.C_COLOR_219
            Dim intRloop As Integer
            '依頼者情報入力ある場合
            If chk_ClientInfoInputted.Checked = True Then
                btn_saveClient.Enabled = True
                mem_ClientInfo.Enabled = True
                lbl_C_ReferenceNo.ForeColor = Color.Black
                txt_C_ReferenceNo.Enabled = True
                txt_C_ReferenceNo.BackColor = Color.White
                lbl_RequestDate.ForeColor = Color.Black
                txt_RequestDate.Enabled = True
                txt_RequestDate.BackColor = Color.White
                lbl_ReplyDeadLine.ForeColor = Color.Black
                txt_ReplyDeadLine.Enabled = True
                txt_ReplyDeadLine.BackColor = Color.White

                lbl_C_Message.ForeColor = Color.Black
                txt_C_Message.Enabled = True
                txt_C_Message.ForeColor = Color.Black
                txt_C_Message.BackColor = Color.White
                lbl_C_Message_Null.BackColor = Color.White

                lbl_C_Item.ForeColor = Color.Black
                lbl_C_E.ForeColor = Color.Black
                lbl_C_L.ForeColor = Color.Black

                lbl_C_CompanyName.ForeColor = Color.Black
                txt_C_CompanyName_E.BackColor = color219
                txt_C_CompanyName_L.BackColor = color219

                lbl_ClientName.ForeColor = Color.Black
                txt_ClientName_E.BackColor = color219
                txt_ClientName_L.BackColor = color219

                lbl_ClientComment.ForeColor = Color.Black
                txt_ClientComment_E.Enabled = True
                txt_ClientComment_E.BackColor = Color.White
                txt_ClientComment_L.Enabled = True
                txt_ClientComment_L.BackColor = Color.White

                lbl_C_Eria.ForeColor = Color.Black
                lbl_C_Eria_Group.BackColor = Color.White
                chk_C_Eria_1.BackColor = Color.White
                chk_C_Eria_1.Enabled = True
                chk_C_Eria_2.BackColor = Color.White
                chk_C_Eria_2.Enabled = True
                chk_C_Eria_3.BackColor = Color.White
                chk_C_Eria_3.Enabled = True
                chk_C_Eria_4.BackColor = Color.White
                chk_C_Eria_4.Enabled = True
                chk_C_Eria_5.BackColor = Color.White
                chk_C_Eria_5.Enabled = True
                chk_C_Eria_6.BackColor = Color.White
                chk_C_Eria_6.Enabled = True
                ' Columns 1 and 2 of the sheet are the client part of each row; the unchecked
                ' branch hides them and blanks their values.
                BasicSpread_Sheet.Columns(1).Visible = True
                BasicSpread_Sheet.Columns(2).Visible = True

            Else
                '依頼者情報入力なしの場合　確認メッセージ
                If chk_ClientInfoInputted.Focused = True Then
                    ' On Cancel, setting Checked back to True raises CheckedChanged again and runs
                    ' the enabling branch; Exit Sub then leaves this outer call before anything is
                    ' cleared.
                    If Common.CommonUtils.P_FuncMsgDispWithDefaultNo("AW00014", 1, 256, "") = Windows.Forms.DialogResult.Cancel Then
                        chk_ClientInfoInputted.Checked = True
                        Exit Sub
                    End If
                End If
                '非活性の場合

                '依頼者情報クリア処理
                subCClear()
                'clear Color
                subCClearColor()
                btn_saveClient.Enabled = False
                mem_ClientInfo.Enabled = False

                lbl_C_ReferenceNo.ForeColor = color100
                txt_C_ReferenceNo.Enabled = False
                txt_C_ReferenceNo.BackColor = color219
                lbl_RequestDate.ForeColor = color100
                txt_RequestDate.Enabled = False
                txt_RequestDate.BackColor = color219
                lbl_ReplyDeadLine.ForeColor = color100
                txt_ReplyDeadLine.Enabled = False
                txt_ReplyDeadLine.BackColor = color219

                lbl_C_Message.ForeColor = color100
                txt_C_Message.Enabled = False
                txt_C_Message.ForeColor = color100
                txt_C_Message.BackColor = color219
                lbl_C_Message_Null.BackColor = color219

                lbl_C_Item.ForeColor = color100
                lbl_C_E.ForeColor = color100
                lbl_C_L.ForeColor = color100

                lbl_C_CompanyName.ForeColor = color100
                txt_C_CompanyName_E.BackColor = color219
                txt_C_CompanyName_L.BackColor = color219

                lbl_ClientName.ForeColor = color100
                txt_ClientName_E.BackColor = color219
                txt_ClientName_L.BackColor = color219

                lbl_ClientComment.ForeColor = color100
                txt_ClientComment_E.Enabled = False
                txt_ClientComment_E.BackColor = color219
                txt_ClientComment_L.Enabled = False
                txt_ClientComment_L.BackColor = color219

                lbl_C_Eria.ForeColor = color100
                chk_C_Eria_1.Enabled = False
                chk_C_Eria_2.Enabled = False
                chk_C_Eria_3.Enabled = False
                chk_C_Eria_4.Enabled = False
                chk_C_Eria_5.Enabled = False
                chk_C_Eria_6.Enabled = False

                lbl_C_Eria_Group.BackColor = color219
                chk_C_Eria_1.BackColor = color219
                chk_C_Eria_2.BackColor = color219
                chk_C_Eria_3.BackColor = color219
                chk_C_Eria_4.BackColor = color219
                chk_C_Eria_5.BackColor = color219
                chk_C_Eria_6.BackColor = color219
                BasicSpread_Sheet.Columns(1).Visible = False
                BasicSpread_Sheet.Columns(2).Visible = False
                ' Each row's cells in columns 1 and 2 are set to an empty string; with RowCount 3
                ' rows 0, 1 and 2 are blanked, and with no rows the loop body does not run.
                For intRloop = 0 To BasicSpread_Sheet.RowCount - 1 Step 1
                    BasicSpread_Sheet.Cells(intRloop, 1).Value = String.Empty
                    BasicSpread_Sheet.Cells(intRloop, 2).Value = String.Empty
                Next intRloop
            End If
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Common.CommonLog.Loggers.Out.Info("subChkClientInfoInputtedCheckedChanged(Object, EventArgs) end")
        End Try
    End Sub
    '出版者・管理書記官基本情報出力
    Private Sub subMemBasicInfoOutputClick(sender As Object, e As EventArgs) Handles mem_BasicInfoOutput.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemBasicInfoOutputClick(Object, EventArgs) start")

            Common.CommonUtils.P_SubDisable(Me)

            ' One CommonDataSet carries the publisher, authorizer, client and product tables; each
            ' subSet…OutPut helper fills its own table, and the whole set is then passed to
            ' subExcelOutput.
            Dim ds As New Common.CommonDataSet
            Dim pDt As Common.CommonDataSet.Norreza01PublishDataTableDataTable
            Dim athD As Common.CommonDataSet.Norreza01AuthorizerDataTableDataTable
            Dim clientDT As Common.CommonDataSet.Norreza01ClientDataTableDataTable
            Dim prdDT As Common.CommonDataSet.Norreza01ProductDataTableDataTable
            Dim nowString As String

            pDt = ds.Norreza01PublishDataTable
            athD = ds.Norreza01AuthorizerDataTable
            clientDT = ds.Norreza01ClientDataTable
            prdDT = ds.Norreza01ProductDataTable
            '出版者情報
            subSetPublishOutPut(pDt)
            '管理書記官情報
            subSetAuthorizerOutPut(athD)
            '依頼者情報
            subSetClientOutPut(clientDT)
            '医薬品情報
            subSetProductOutPut(prdDT)

            nowString = String.Empty

            ' The current time, formatted with C_FORMART_DATE_SS, is set on NowTime before
            ' subExcelOutput runs.
            nowString = Now.ToString(C_FORMART_DATE_SS)
            NORREZA01Print.NowTime = nowString
            'エクセル出力
            NORREZA01Print.subExcelOutput(ds)

        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemBasicInfoOutputClick(Object, EventArgs) end")
        End Try
    End Sub
    'エラーチェックボタンクリック
    Private Sub subBtnErrChkClick(sender As Object, e As EventArgs) Handles btn_ErrChk.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object, EventArgs) start")
            Common.CommonUtils.P_SubDisable(Me)

            'メニューエラーチェックと同一処理
            'エラーチェック窓口の開く、初期化
            If IsNothing(aContentsError) Then
                aContentsError = New A_ContentsError()
            Else
                ' A window left open by an earlier check is closed and a new instance is created,
                ' so only the errors from this check are shown.
                aContentsError.Close()
                aContentsError = Nothing
                aContentsError = New A_ContentsError()
            End If
            '窓口を二つままで開くできますから、二回まで開くの場合おかしいところ不可能が、

            subClearColor()
            ' Colour marks left by an earlier check on the form and on the product rows are
            ' cleared before the checks run.
            subProductClearColor()

            '入力チェックデータテーブル定義
            Dim ds As New Common.CommonDataSet
            ' Every check adds its rows to this one ErrorDataTable. The client header and form
            ' checks run only while client information is checked, and the detail check runs last
            ' with the argument 1.
            Dim errTable As Data.DataTable
            errTable = ds.ErrorDataTable

            'ヘッダー部チェックと出力
            subPHeadChk(errTable, False)
            'フォーム情報チェックと出力
            subPFormChk(errTable, False)
            '依頼者があるとき依頼者情報チェックをする
            If chk_ClientInfoInputted.Checked = True Then
                'ヘッダー部チェックと出力
                subCHeadChk(errTable, True)
                'フォーム情報チェックと出力
                subCFormChk(errTable)
            End If
            '明細情報且つ一般要件チェックと出力
            subDetailsChk(errTable, 1)

            ' If any check added a row, the table goes to the error window, which is shown and
            ' brought to the front; with no rows, message AI00003 is shown instead.
            If errTable.Rows.Count > 0 Then
                'メッセージ出力
                'output file
                aContentsError.subSetErrorDt(errTable)
                aContentsError.Show()
                aContentsError.BringToFront()
            Else
                Common.CommonUtils.P_FuncMsgDisp("AI00003", 0, "")
            End If


        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object, EventArgs) end")
        End Try
    End Sub
    '新規作成_保存
    Private Sub subMemNewSPreservationClick(sender As Object, e As EventArgs) Handles btn_save.Click
        ' Declared outside Try so that Finally can delete the temp folder even when a later step
        ' throws.
        Dim strTempFolder As String = String.Empty
        Try
            Common.CommonLog.Loggers.Out.Info("subMemNewSPreservationClick(Object, EventArgs) start")
            Common.CommonUtils.P_SubDisable(Me)

            '保存時間
            Dim strNowTime As String = String.Empty
            ' One timestamp is taken at the start and used for the temp folder name and for every
            ' product file name, so all files from one save share it.
            strNowTime = Now.ToString(C_FORMART_DATE_SS)
            'データがないの場合
            If funcSelectRowsCnt() = 0 Then
                ' With no rows returned by funcSelectRowsCnt, the save ends here before any dialog
                ' or file work; funcProNoChk is checked next.
                Common.CommonUtils.P_FuncMsgDisp("AE00081", 0, "")
                Exit Sub
            End If
            'データ確認チェック
            'データがあるの場合データチェックする
            If Not funcProNoChk() Then
                Common.CommonUtils.P_FuncMsgDisp("AE00237", 0, "")
                Exit Sub
            End If

            '選択されたレコードの情報をとります。
            '選択されたレコードは医薬品情報だけ
            Dim strMsg As String = ""
            Dim strMsgDetail As String = ""
            Dim selRowsCnt As Integer = 0
            Dim proSelRowsCnt As Integer = 0

            ' Both counts are filled by subGetSelectRowsCntOfProduct. When they differ, the
            ' AW00016 text built from them is added on a new line under the AW10032 confirmation;
            ' for example, counts of 5 and 3 add that detail, while 4 and 4 show the confirmation
            ' alone.
            subGetSelectRowsCntOfProduct(selRowsCnt, proSelRowsCnt)

            '確認メッセージの発生
            Common.CommonUtils.P_FuncMsgGet("AW10032", strMsg)
            Common.CommonUtils.P_FuncMsgGet("AW00016", selRowsCnt.ToString, proSelRowsCnt.ToString, "", strMsgDetail)

            '選択する件数と　チェックある件数と異なる場合　メッセージ出力
            If selRowsCnt <> proSelRowsCnt Then
                strMsg = strMsg & vbNewLine & strMsgDetail
            End If

            ' Cancel ends the save before the temp folder is named, so strTempFolder is still
            ' empty and Finally deletes nothing.
            If Common.CommonUtils.P_FuncMsgDisp_MessageSpecified(strMsg, "W", 1, "") = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            '内容バージョンチェック
            Dim strVerChks() As String
            ' The result is read at index 0 for the version message key and at index 1 for any
            ' other message key. A non-empty key at either index makes the save show both texts
            ' joined by a new line and stop.
            strVerChks = funcDetailVersionsChk()
            Dim strVerChkMsg As String = String.Empty
            Dim strOtherErrMsg As String = String.Empty

            If Not String.IsNullOrEmpty(strVerChks(0)) Then
                Common.CommonUtils.P_FuncMsgGet(strVerChks(0), strVerChkMsg)

            End If
            If Not String.IsNullOrEmpty(strVerChks(1)) Then
                Common.CommonUtils.P_FuncMsgGet(strVerChks(1), strOtherErrMsg)
            End If
            'None version check message
            If Not String.IsNullOrEmpty(strVerChkMsg) Or Not String.IsNullOrEmpty(strOtherErrMsg) Then
                Common.CommonUtils.P_FuncMsgDisp_MessageSpecified(strVerChkMsg & vbNewLine & strOtherErrMsg, "E", 0, "")
                Exit Sub
            End If
            '一時的フォルダー作成
            Dim strTempFileNm As String = String.Empty

            ' The temp name comes from the publisher reference number, or from the client
            ' reference number when that is empty. The same name, with C_SHAI added, is the
            ' default file name in the save dialog.
            If String.IsNullOrEmpty(txt_P_ReferenceNo.Text) Then
                strTempFileNm = Common.CommonUtils.P_StrTempFileNm(txt_C_ReferenceNo.Text, strNowTime)
            Else
                strTempFileNm = Common.CommonUtils.P_StrTempFileNm(txt_P_ReferenceNo.Text, strNowTime)
            End If

            ' The folder is created and then emptied, so files left from an earlier run under the
            ' same name are not packed into this archive.
            strTempFolder = Path.Combine(Common.ComCConstNORREZA.P_strTempPath, strTempFileNm)
            comFileIo.funcBoolCreateFolder(strTempFolder)
            comFileIo.funcBoolRemoveAll(strTempFolder, False)
            '任意の場所にシャイあるファイルを保存する
            '任意場所が「システムフォルダー＋ファイル名」
            '対応として　１．シャイファイル名は　参照番号、２．既存のiraファイルのフォルダーを保存する場所とする
            Dim strZipFileName As String = Common.CommonFileIo.funcStrSaveDialog(Common.ComCConstNORREZA.C_SAVE_PATH, strTempFileNm & C_SHAI, String.Empty, "*.shai|*.shai")
            ' An empty name from the save dialog skips all writing; Finally still deletes the temp
            ' folder.
            If Not String.IsNullOrEmpty(strZipFileName) Then
                'シャイファイルが存在しまない場合
                'iraファイルが既存しない場合、基本情報を一時的ファイル作成
                'NORREZA01基本情報
                Dim stBaseInfo As New Common.CommonXMLFileNORREZA.struBaseInfo
                'NORREZA02依頼者情報
                Dim stClientInfo As Common.CommonXMLFileNORREZA.struClientInfo
                'NORREZA03管理書記官情報
                Dim stAuthorizerInfo As Common.CommonXMLFileNORREZA.struConfirmerInfo
                'NORREZA01出版者情報
                Dim stPublishInfo As Common.CommonXMLFileNORREZA.struPublisherInfo

                ' The base info holds the current language name and a client flag of "1" or "0"
                ' taken from the checkbox.
                stBaseInfo.言語フラグ = Common.CommonUtils.P_strLanName

                If chk_ClientInfoInputted.Checked Then
                    stBaseInfo.依頼者情報入力フラグ = "1"
                Else
                    stBaseInfo.依頼者情報入力フラグ = "0"
                End If

                'データ設定
                '出版者情報
                stPublishInfo = New Common.CommonXMLFileNORREZA.struPublisherInfo
                ' The publisher, authorizer and client structures are filled once here and reused
                ' for every selected row below.
                subSetPublishXML(stPublishInfo)
                '管理書記官情報
                stAuthorizerInfo = New Common.CommonXMLFileNORREZA.struConfirmerInfo
                subSetAuthorizerXML(stAuthorizerInfo)
                '依頼者情報
                stClientInfo = New Common.CommonXMLFileNORREZA.struClientInfo
                subSetClientXML(stClientInfo)

                '一時的フォルダーにファイル作成
                'ファイル反映の後の医薬品情報をシャイファイルを移動する
                'error message
                Dim strErrMsg As String = String.Empty

                '処理したSpreadRowNo
                Dim irowsCnt As Integer

                ' Only rows whose column 0 converts to True are processed; an empty cell gives
                ' False through CBool and is skipped.
                For irowsCnt = 0 To BasicSpread_Sheet.RowCount - 1 Step 1
                    If CBool(BasicSpread_Sheet.Cells(irowsCnt, 0).Value) = True Then
                        '医薬品情報
                        Dim proDt As New Common.CommonDataSet.ProductDataTableDataTable()
                        Dim prdRow As Common.CommonDataSet.ProductDataTableRow = proDt.NewProductDataTableRow()

                        Dim strIraFilePath As String = CStr(BasicSpread_Sheet.Cells(irowsCnt, 21).Value)
                        Dim strProductName As String = CStr(BasicSpread_Sheet.Cells(irowsCnt, 4).Value)
                        Dim strTempProFileNm As String

                        ' The temp file name is built from the product name in column 4, the save
                        ' timestamp and the row index, so two rows with the same product name
                        ' still get different names.
                        strTempProFileNm = Common.CommonUtils.P_StrTempFilesNm(Common.CommonUtils.P_StrProductAfterNm(strProductName), strNowTime, irowsCnt)

                        ' Column 27 is set to "2" before the row's data is written, and it keeps
                        ' that value if a later step in this row stops the save.
                        BasicSpread_Sheet.Cells(irowsCnt, 27).Value = "2"
                        'データ設定
                        subSetProductXML(prdRow, irowsCnt)

                        'ファイルが既存しない場合
                        If String.IsNullOrEmpty(strIraFilePath) Then
                            ' A row with no path in column 21 gets a new empty file under
                            ' P_strTempPath, created only if it does not already exist, and the
                            ' whole record is written into it with funcblnWriteXml.
                            strIraFilePath = Path.Combine(Common.ComCConstNORREZA.P_strTempPath, strTempProFileNm)
                            If Not comFileIo.funcBoolExistsFile(strIraFilePath) Then
                                'iraファイル作成
                                File.Create(strIraFilePath).Close()

                                ' With the path now in column 21, the next save of this row takes
                                ' the update branch.
                                BasicSpread_Sheet.Cells(irowsCnt, 21).Value = strIraFilePath

                            End If
                            'XML操作
                            '各医薬品情報をirairファイルへ　書込む
                            If Not Common.CommonXMLFileNORREZA.funcblnWriteXml(strIraFilePath, stBaseInfo, stClientInfo, stAuthorizerInfo, stPublishInfo, prdRow, Nothing, Nothing, strErrMsg) Then
                                '修正があった時ファイル操作失敗の場合、処理終了
                                Common.CommonUtils.P_FuncMsgDisp(strErrMsg, 0, "")
                                ' A write failure shows the returned message and ends the save.
                                ' Rows already handled keep their new status values, no archive is
                                ' made, and Finally removes the temp folder.
                                Exit Sub
                            End If
                        Else
                            '既存するの場合
                            '更新処理
                            '基本情報更新
                            If Not Common.CommonXMLFileNORREZA.funcblnSetBaseInfo(strIraFilePath, strErrMsg) Then
                                Common.CommonUtils.P_FuncMsgDisp(strErrMsg, 0, "")
                                Exit Sub
                            End If
                            ' An existing file is updated in four steps, in this order: base info,
                            ' publisher and authorizer, client, product. The first failing step
                            ' shows its message and ends the save.
                            If Not Common.CommonXMLFileNORREZA.funcblnSetConfirmerInfo(strIraFilePath, stPublishInfo, stAuthorizerInfo, strErrMsg) Then
                                Common.CommonUtils.P_FuncMsgDisp(strErrMsg, 0, "")
                                Exit Sub
                            End If
                            If Not Common.CommonXMLFileNORREZA.funcblnSetClientInfo(strIraFilePath, stBaseInfo, stClientInfo, stPublishInfo, strErrMsg) Then
                                Common.CommonUtils.P_FuncMsgDisp(strErrMsg, 0, "")
                                Exit Sub
                            End If
                            '医薬品情報更新
                            If Not Common.CommonXMLFileNORREZA.funcblnSetProductInfo(strIraFilePath, prdRow, strErrMsg) Then
                                Common.CommonUtils.P_FuncMsgDisp(strErrMsg, 0, "")
                                Exit Sub
                            End If

                        End If
                        'ファイル反映の後の医薬品情報をシャイファイルを移動する
                        'iraファイルを一時的ファイルに格納する
                        '一時的ファイル名はiraファイル名と同一として且つ格納フォルダーは参照番号にする
                        comFileIo.funcCopyFile(strIraFilePath, Path.Combine(strTempFolder, strTempProFileNm))
                        'データ設定の後、設定成功場合「2」
                        BasicSpread_Sheet.Cells(irowsCnt, 22).Value = "2"
                        '処理済の場合、「処理日時と結果」更新
                        BasicSpread_Sheet.Cells(irowsCnt, 17).Value = funcOutputInfo("2")

                    End If

                Next
                '一時的ファイルをシャイファイル圧縮して任意ファイルに保存する
                Common.CommonCompressFiles.subCompressed(strTempFolder, strZipFileName)

                '一時的フォルダーとその下の情報を削除
                comFileIo.funcBoolRemoveAll(strTempFolder, True)

                ' This is reached only after every selected row was written and copied, the folder
                ' was compressed into the chosen .shai file, and the folder was deleted.
                Common.CommonUtils.P_FuncMsgDisp("AI00002", 0, "")
            End If

        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            '一時的フォルダーとその下の情報を削除
            If Not String.IsNullOrEmpty(strTempFolder) AndAlso Directory.Exists(strTempFolder) Then
                ' After a successful save the folder is already gone, so the existence check skips
                ' this; it deletes the folder only after an early exit or an exception.
                comFileIo.funcBoolRemoveAll(strTempFolder, True)
            End If
            Common.CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemNewSPreservationClick(Object, EventArgs) end")
        End Try
    End Sub

End Class
