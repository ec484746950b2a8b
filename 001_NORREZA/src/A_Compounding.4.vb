' Validates, fills and lays out the compounding spreadsheet of the A_Compounding form.
' subSetXmlCoump reads client, publisher/confirmer and product data from one XML file into shared
' fields, copies the file into a temp folder under a new numbered name, and appends one row to
' DetailDataSet.CompoundingDataTable. funcBlnCompCheck and subBlnFileErrorCheck write problems
' into an error table with P_SubSetMsg, and funcBlnCompCheck shows any errors together in an
' A_ContentsError window. subSpreadDisplay sets cell types, locking, keys and fonts, then lets the
' checkbox routines decide which column groups are visible. The routines share
' CompoundSpread_Sheet, strUnit, drProductData and the struct fields, and they address sheet
' columns by fixed index.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.IO
Imports Common
Imports Common.CommonXMLFileNORREZA
Imports GrapeCity.Win.Spread.InputMan.CellType

Partial Public Class A_Compounding
    Inherits System.Windows.Forms.Form

#Region "　含有物質情報　論理チェック"
    ''' <summary>
    ''' 統合バージョン と現在のバージョンの比較
    ''' </summary>
    ''' <retruns>True：エラー有り</retruns>
    Private Function funcBlnCompCheck() As Boolean

        CommonLog.Loggers.Out.Info("funcBlnCompCheck() start")

        Dim blnErrorFlg As Boolean = False
        Try
            ' Every error found below is added to this table and the checking goes on, so the user
            ' sees all problems at once instead of only the first one.
            Dim dtError As DataTable = New CommonDataSet.ErrorDataTableDataTable
            Dim strColName As String = String.Empty
            'データ0件の場合
            If DetailDataSet.CompoundingDataTable.Rows.Count = 0 Then
                ' An empty table gets a message and returns True before any sheet cell is read.
                CommonUtils.P_FuncMsgDisp("AE10013", 0, "")
                blnErrorFlg = True
                Return blnErrorFlg
            End If

            Dim strwork As String = String.Empty
            ' Column 8 of each row is compared with the consolidated version, and any funcVerChk
            ' result other than 0 counts as a mismatch. Only the first mismatching row prompts the
            ' user.
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                strwork = CStr(CompoundSpread_Sheet.Cells(i, 8).Value)
                If Not funcVerChk(strwork, CommonUtils.P_strConsolidatedVersion) = 0 Then

                    ' Cancel ends validation with True. Any other answer leaves the loop, so the
                    ' prompt appears at most once and the remaining rows are not version-checked.
                    If CommonUtils.P_FuncMsgDisp("AW10025", 1, "") = MsgBoxResult.Cancel Then
                        blnErrorFlg = True
                        Return blnErrorFlg
                    Else
                        Exit For
                    End If
                End If
            Next

            ' Per-row checks of usage (column 1) and count (column 3); each failure adds a message
            ' with the 1-based row number and colours the cell.
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                Dim strwork_Compoun As String = String.Empty
                strwork_Compoun = CStr(CompoundSpread_Sheet.Cells(i, 1).Value)

                ' Usage is required only when the unit in column 2 differs from strUnit. Rows with
                ' that unit have column 1 cleared and locked by subRestoreDataGridView, so they
                ' are not asked for usage.
                If Not strUnit.Equals(CompoundSpread_Sheet.Cells(i, 2).Value) Then
                    strColName = String.Empty
                    strColName = funcstrGetHeaderCellText(0, 1)
                    ' In this file a False result from P_FuncNullChk is treated as "no value
                    ' entered", so Not means the required usage is missing.
                    If Not CommonUtils.P_FuncNullChk(strwork_Compoun) Then
                        CommonUtils.P_SubSetMsg("AE10017", strFormName, (i + 1).ToString, strColName, dtError)
                        CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 1, False)
                    End If
                End If

                ' The format check runs for any non-blank usage, whatever the unit, and it is
                ' separate from the required check above.
                If Not String.IsNullOrWhiteSpace(strwork_Compoun) Then
                    If Not CommonUtils.P_FunCheckNum(strwork_Compoun) Then
                        'エラーメッセージの作成
                        strColName = String.Empty
                        strColName = funcstrGetHeaderCellText(0, 1)
                        CommonUtils.P_SubSetMsg("AE10031", strFormName, (i + 1).ToString, strColName, dtError)
                        CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 1, False)
                    Else
                        ' The conversion runs only after P_FunCheckNum accepted the text. "0" or
                        ' "-1" fails the <= 0 test, and "1.23456" (five decimals) fails
                        ' P_FuncNumCntChk. Both give AE10032.
                        Dim dcmtLargeZero As Decimal = Convert.ToDecimal(strwork_Compoun)
                        '使用量が0以下の数または，小数部4桁を越える数字の場合
                        If dcmtLargeZero <= 0 OrElse Not CommonUtils.P_FuncNumCntChk(strwork_Compoun, 8, 4) Then
                            'エラーメッセージの作成
                            strColName = String.Empty
                            strColName = funcstrGetHeaderCellText(0, 1)
                            CommonUtils.P_SubSetMsg("AE10032", strFormName, (i + 1).ToString, strColName, dtError)
                            CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 1, False)
                        End If
                    End If
                End If

                ' The count in column 3 is required on every row, regardless of unit.
                Dim strwork_Num As String = String.Empty
                strwork_Num = CStr(CompoundSpread_Sheet.Cells(i, 3).Value)
                'エラーメッセージの作成
                strColName = String.Empty
                ' The header text is read once and reused by all three count messages below.
                strColName = funcstrGetHeaderCellText(0, 3)
                '員数の入力必須チェック
                If Not CommonUtils.P_FuncNullChk(strwork_Num) Then
                    CommonUtils.P_SubSetMsg("AE10014", strFormName, (i + 1).ToString, strColName, dtError)
                    CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 3, False)
                ElseIf CommonUtils.P_FuncNullChk(strwork_Num) Then
                    '員数の半角数値チェック
                    If Not CommonUtils.P_FunCheckNum(strwork_Num) Then
                        'エラーメッセージの作成
                        CommonUtils.P_SubSetMsg("AE10015", strFormName, (i + 1).ToString, strColName, dtError)
                        CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 3, False)
                        '員数の入力が0以下の数または，小数部4桁を越える数字の場合
                    Else
                        ' Same rules as usage: "2" passes, "0" or "0.00001" gives AE10016. The 8
                        ' and 4 passed to P_FuncNumCntChk match the number cell limit
                        ' 99999999.9999 set in subSpreadDisplay.
                        Dim dcmLargeZero As Decimal = Convert.ToDecimal(strwork_Num)
                        If dcmLargeZero <= 0 OrElse Not CommonUtils.P_FuncNumCntChk(strwork_Num, 8, 4) Then
                            CommonUtils.P_SubSetMsg("AE10016", strFormName, (i + 1).ToString, strColName, dtError)
                            CommonUtils.P_SubSetErrorColor(CompoundSpread_Sheet, i, 3, False)
                        End If
                    End If
                End If
            Next

            ' A new window is created for each failing check and stored in aContentsError. Show
            ' does not wait, so the method returns True while the error list stays open.
            If dtError.Rows.Count > 0 Then
                aContentsError = New A_ContentsError()

                aContentsError.subSetErrorDt(dtError)
                aContentsError.Show()
                blnErrorFlg = True
            End If

            Return blnErrorFlg

        Catch ex As Exception
            Throw ex
            'キャッチした例外をスロー
        Finally
            ' The result flag is appended to the end-of-method log entry.
            CommonLog.Loggers.Out.Info("funcBlnCompCheck() end" & blnErrorFlg)
        End Try

    End Function
#End Region

#Region "　含有物質情報　ファイル単位エラーチェック"
    ''' <summary>
    ''' ファイル単位エラーチェック
    ''' </summary>
    Private Sub subBlnFileErrorCheck(ByVal strFileName As String, ByVal intFileCnt As Integer, ByRef dtError As DataTable)

        ' Checks the import status of one file, with intFileCnt as a 0-based file index, and adds
        ' at most one message to the caller's dtError.
        CommonLog.Loggers.Out.Info("subBlnFileErrorCheck(String, Integer, DataTable) start")

        Try
            Dim strInfo As String = String.Empty
            ' The product data is read into the shared drProductData field, and a failed read
            ' shows the returned message. The status checks below then use whatever drProductData
            ' holds.
            If funcblnGetProductInfo(strFileName, drProductData, strInfo) = False Then
                CommonUtils.P_FuncMsgDisp(strInfo, 0, "")
            End If

            ' An empty status and "2" both give AE10018, and "3" gives AE10019. Any other status
            ' adds nothing. The message carries intFileCnt + 1 and the bare file name.
            If String.IsNullOrEmpty(drProductData.取込XMLステータス) Then
                CommonUtils.P_SubSetMsg("AE10018", strFormName, (intFileCnt + 1).ToString, Path.GetFileName(strFileName), dtError)
            ElseIf "2".Equals(drProductData.取込XMLステータス) Then
                CommonUtils.P_SubSetMsg("AE10018", strFormName, (intFileCnt + 1).ToString, Path.GetFileName(strFileName), dtError)
            ElseIf "3".Equals(drProductData.取込XMLステータス) Then
                CommonUtils.P_SubSetMsg("AE10019", strFormName, (intFileCnt + 1).ToString, Path.GetFileName(strFileName), dtError)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subBlnFileErrorCheck(String, Integer, DataTable) end")
        End Try

    End Sub

#End Region

#Region "　含有物質情報の表示　SQL発行"
    ''' <summary>
    ''' 含有物質情報　コンボ　SQL発行
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetXmlCoump(ByVal strFileName As String)

        ' Appends one spreadsheet row for an XML file. The three reads run in order: client,
        ' publisher/confirmer, product. If any read fails, a message is shown and the method
        ' leaves before the counter, the copy or the row change.
        CommonLog.Loggers.Out.Info("subSetXmlCoump(String) start")

        Try
            Dim strInfo As String = String.Empty
            If funcblnGetClientInfo(strFileName, struClientData, strInfo) = False Then
                CommonUtils.P_FuncMsgDisp(strInfo, 0, "")
                Exit Sub
            End If
            If funcblnGetPubAndConInfo(strFileName, struPublisherData, struConfirmerData, strInfo) = False Then
                CommonUtils.P_FuncMsgDisp(strInfo, 0, "")
                Exit Sub
            End If
            If funcblnGetProductInfo(strFileName, drProductData, strInfo) = False Then
                CommonUtils.P_FuncMsgDisp(strInfo, 0, "")
                Exit Sub
            End If

            ' intNo is incremented only after all reads succeed, so the counter advances only for
            ' files that reach the copy and row steps.
            intNo = intNo + 1

            Dim strWork As String = drProductData.製品品番
            ' The new name is strARTICLEA, the product part-number text from P_StrProductAfterNm,
            ' "_", intNo formatted with strLastCd, and then strFile_IEC.
            Dim strNewName As String = strARTICLEA + CommonUtils.P_StrProductAfterNm(strWork) + "_" + intNo.ToString(strLastCd) + strFile_IEC
            ' strXmlFile is a shared field that is overwritten here with the temp folder path, and
            ' the folder is created before the copy.
            strXmlFile = Path.Combine(ComCConstNORREZA.P_strTempPath, strTempIec)
            comFileIo.funcBoolCreateFolder(strXmlFile)
            comFileIo.funcCopyFile(strFileName, Path.Combine(strXmlFile, strNewName))
            ''''' タブの追加
            With DetailDataSet.CompoundingDataTable
                ' Usage and count are left empty for the user to fill in columns 1 and 3. The
                ' other fields come from the structures just read.
                Dim drNewRow As CommonDataSet.CompoundingDataTableRow = DetailDataSet.CompoundingDataTable.NewCompoundingDataTableRow
                drNewRow.BeginEdit()
                drNewRow.ファイル名 = Path.GetFileName(strFileName)

                '##### EXCELのデータシートに存在しないデータ
                drNewRow.使用量 = String.Empty

                drNewRow.報告単位 = drProductData.報告単位
                drNewRow.員数 = String.Empty
                '##### 管理者情報

                drNewRow.対象エリア_管理者 = struPublisherData.エリア
                ' Confirmed date, a space, and the status text from funcInputInfo. An unknown
                ' status leaves only the date followed by a trailing space.
                drNewRow.成分情報_管理者 = drProductData.成分情報確定日時 + Space(1) + funcInputInfo(drProductData.成分情報入力状況)
                drNewRow.規制情報_管理者 = drProductData.規制情報確定日時 + Space(1) + funcInputInfo(drProductData.規制情報入力状況)
                ' funcBlnCompCheck later compares this consolidated version, shown in sheet column
                ' 8, with the current version.
                drNewRow.統合バージョン_管理者 = drProductData.統合バージョン

                '##### 発行者情報
                drNewRow.整理番号_発行者 = struPublisherData.整理番号
                drNewRow.作成日_発行者 = struPublisherData.作成日
                drNewRow.機関ID_発行者 = struPublisherData.機関ID
                drNewRow.会社ID_発行者 = struPublisherData.会社ID
                drNewRow.会社名_英_発行者 = struPublisherData.会社名英
                drNewRow.会社名_ローカル_発行者 = struPublisherData.会社名ローカル
                drNewRow.部署名_英_発行者 = struPublisherData.部署名英
                drNewRow.部署名_ローカル_発行者 = struPublisherData.部署名ローカル
                drNewRow.役職_英_発行者 = struPublisherData.役職英
                drNewRow.役職_ローカル_発行者 = struPublisherData.役職ローカル
                drNewRow.発行者名_英_発行者 = struPublisherData.発行者英
                drNewRow.発行者名_ローカル_発行者 = struPublisherData.発行者名ローカル
                drNewRow.emailアドレス_発行者 = struPublisherData.emailアドレス
                drNewRow.電話番号_発行者 = struPublisherData.電話番号
                drNewRow.内線番号_発行者 = struPublisherData.内線番号
                drNewRow.郵便番号_発行者 = struPublisherData.郵便番号
                ' Country codes are turned into names in the current UI language by
                ' funcCountryInfo. A code that is not found becomes an empty string.
                drNewRow.国_発行者 = funcCountryInfo(struPublisherData.国)
                drNewRow.都道府県_英_発行者 = struPublisherData.都道府県英
                drNewRow.都道府県_ローカル_発行者 = struPublisherData.都道府県ローカル
                drNewRow.市町村_英_発行者 = struPublisherData.市町村英
                drNewRow.市町村_ローカル_発行者 = struPublisherData.市町村ローカル
                drNewRow.番地_英_発行者 = struPublisherData.番地英
                drNewRow.番地_ローカル_発行者 = struPublisherData.番地ローカル
                drNewRow.発行者コメント_英_発行者 = struPublisherData.コメント英
                drNewRow.発行者コメント_ローカル_発行者 = struPublisherData.コメントローカル

                '##### 承認者情報
                drNewRow.承認日_承認者 = struConfirmerData.承認日
                drNewRow.部署名_英_承認者 = struConfirmerData.部署名英
                drNewRow.部署名_ローカル_承認者 = struConfirmerData.部署名ローカル
                drNewRow.役職_英_承認者 = struConfirmerData.役職英
                drNewRow.役職_ローカル_承認者 = struConfirmerData.役職ローカル
                drNewRow.承認者名_英_承認者 = struConfirmerData.承認者名英
                drNewRow.承認者名_ローカル_承認者 = struConfirmerData.承認者名ローカル
                drNewRow.emailアドレス_承認者 = struConfirmerData.emailアドレス
                drNewRow.電話番号_承認者 = struConfirmerData.電話番号
                drNewRow.内線番号_承認者 = struConfirmerData.内線番号
                drNewRow.郵便番号_承認者 = struConfirmerData.郵便番号
                drNewRow.国_承認者 = funcCountryInfo(struConfirmerData.国)
                drNewRow.都道府県_英_承認者 = struConfirmerData.都道府県英
                drNewRow.都道府県_ローカル_承認者 = struConfirmerData.都道府県ローカル
                drNewRow.市町村_英_承認者 = struConfirmerData.市町村英
                drNewRow.市町村_ローカル_承認者 = struConfirmerData.市町村ローカル
                drNewRow.番地_英_承認者 = struConfirmerData.番地英
                drNewRow.番地_ローカル_承認者 = struConfirmerData.番地ローカル
                drNewRow.承認者コメント_英_承認者 = struConfirmerData.コメント英
                drNewRow.承認者コメント_ローカル_承認者 = struConfirmerData.コメントローカル
                '##### 依頼者情報
                drNewRow.整理番号_依頼者 = struClientData.整理番号
                drNewRow.依頼日_依頼者 = struClientData.依頼日
                drNewRow.回答期限_依頼者 = struClientData.回答期限
                ' Only flag "1" yields text here; see funcTransmitInfo.
                drNewRow.伝達事項_依頼者 = funcTransmitInfo(struClientData.伝達事項)
                drNewRow.機関ID_依頼者 = struClientData.機関ID
                drNewRow.会社ID_依頼者 = struClientData.会社ID
                drNewRow.会社名_英_依頼者 = struClientData.会社名英
                drNewRow.会社名_ローカル_依頼者 = struClientData.会社名ローカル
                drNewRow.部署名_英_依頼者 = struClientData.部署名英
                drNewRow.部署名_ローカル_依頼者 = struClientData.部署名ローカル
                drNewRow.役職_英_依頼者 = struClientData.役職英
                drNewRow.役職_ローカル_依頼者 = struClientData.役職ローカル
                drNewRow.依頼者名_英_依頼者 = struClientData.依頼者名英
                drNewRow.依頼者名_ローカル_依頼者 = struClientData.依頼者名ローカル
                drNewRow.emailアドレス_依頼者 = struClientData.emailアドレス
                drNewRow.電話番号_依頼者 = struClientData.電話番号
                drNewRow.内線番号_依頼者 = struClientData.内線番号
                drNewRow.郵便番号_依頼者 = struClientData.郵便番号
                drNewRow.国_依頼者 = funcCountryInfo(struClientData.国)
                drNewRow.都道府県_英_依頼者 = struClientData.都道府県英
                drNewRow.都道府県_ローカル_依頼者 = struClientData.都道府県ローカル
                drNewRow.市町村_英_依頼者 = struClientData.市町村英
                drNewRow.市町村_ローカル_依頼者 = struClientData.市町村ローカル
                drNewRow.番地_英_依頼者 = struClientData.番地英
                drNewRow.番地_ローカル_依頼者 = struClientData.番地ローカル
                drNewRow.依頼者コメント_英_依頼者 = struClientData.コメント英
                drNewRow.依頼者コメント_ローカル_依頼者 = struClientData.コメントローカル
                '##### 製品情報
                drNewRow.製品名_製品情報 = drProductData.製品名
                drNewRow.製品品番_製品情報 = drProductData.製品品番
                drNewRow.メーカ名_製品情報 = drProductData.メーカ名
                drNewRow.質量_製品情報 = drProductData.質量
                drNewRow.質量単位_製品情報 = drProductData.質量単位
                drNewRow.シリーズ品名_製品情報 = drProductData.シリーズ品名
                drNewRow.コメント_製品情報 = drProductData.コメント
                drNewRow.含有総合判定_製品情報 = drProductData.含有判定
                drNewRow.発行日_製品情報 = drProductData.発行日
                drNewRow.改定日_製品情報 = drProductData.改訂日
                drNewRow.改定履歴_製品情報 = drProductData.改訂履歴
                ' Keeps the copied temp file's name with the row, next to the original name in
                ' ファイル名.
                drNewRow.新ファイル名 = strNewName
                '##### タブ追加
                .AddCompoundingDataTableRow(drNewRow)
                drNewRow.EndEdit()
                .AcceptChanges()
            End With
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetXmlCoump(String) end")
        End Try
    End Sub
#End Region

#Region "　ヘッダーセルのテキスト取得"
    ''' <summary>
    ''' ヘッダーセルのテキスト取得
    ''' </summary>
    Private Function funcstrGetHeaderCellText(ByVal pintRowIndex As Integer, ByVal pintColIndex As Integer) As String

        CommonLog.Loggers.Out.Info("funcstrGetHeadCellText(Integer) start")

        Dim strHeadText As String = String.Empty
        Try

            ' Reads the column-header cell text; callers pass header row 0, so the column's
            ' caption appears in error messages.
            strHeadText = CompoundSpread_Sheet.ColumnHeader.Cells(pintRowIndex, pintColIndex).Text

            Return strHeadText

        Catch ex As Exception
            Throw ex
            'キャッチした例外をスロー
        Finally
            CommonLog.Loggers.Out.Info("funcblnErrorCheck(Integer) end" & " RETURN = " & strHeadText)
        End Try

    End Function
#End Region

#Region "　共通コード取得"

    ''' <summary>
    ''' 派生情報（用途，適用除外）
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcInputInfo(ByVal strInputFlg As String) As String
        CommonLog.Loggers.Out.Info("funcInputInfo(String) start")

        Dim strInput As String
        strInput = String.Empty
        ' Maps "1", "2" and "3" to strDecision, strTempSave and strNoInput. Any other value,
        ' including Nothing, returns an empty string.
        If strInputFlg = "1" Then
            strInput = strDecision
        ElseIf strInputFlg = "2" Then
            strInput = strTempSave
        ElseIf strInputFlg = "3" Then
            strInput = strNoInput
        End If

        CommonLog.Loggers.Out.Info("funcInputInfo(String) end" & " RETURN = " & strInput)

        Return strInput

    End Function

    ''' <summary>
    ''' 伝達事項（依頼者）
    ''' </summary>
    ''' <remarks></remarks>
    Public Function funcTransmitInfo(ByVal strTransmitFlg As String) As String
        CommonLog.Loggers.Out.Info("funcTransmitInfo(String) start")

        Dim strtrans As String
        strtrans = String.Empty
        ' Only "1" returns strTransmit. "0" and every other value return an empty string, so the
        ' two branches give the same result.
        If strTransmitFlg = "1" Then
            strtrans = strTransmit
        ElseIf strTransmitFlg = "0" Then
            strtrans = String.Empty
        Else
            strtrans = String.Empty
        End If

        CommonLog.Loggers.Out.Info("funcTransmitInfo(String) end" & " RETURN = " & strtrans)

        Return strtrans

    End Function

    ''' <summary>
    ''' 国コード（発行者，承認者，依頼者）
    ''' </summary>
    ''' <remarks></remarks>
    Public Function funcCountryInfo(ByVal strCountryFlg As String) As String
        CommonLog.Loggers.Out.Info("funcCountryInfo(String) start")

        Dim strCountry As String
        strCountry = String.Empty
        Try
            ' A new pulCountry combo is constructed on each call just to reach its country
            ' DataTable through DataSource.
            Dim pulCount As New Common.pulCountry
            Dim cbo As ComboBox = pulCount
            Dim dtCountry As DataTable = CType(cbo.DataSource, DataTable)
            ' Single quotes are doubled so the code can sit inside the filter literal. For
            ' example, O'X becomes Code = 'O''X'.
            Dim drSelect As DataRow() = dtCountry.Select("Code = '" & Replace(strCountryFlg, "'", "''") & "'")
            If drSelect.Length > 0 Then
                ' The name column is picked by P_strLanName. A language other than Chinese,
                ' Japanese or English, or a code with no match, returns an empty string.
                If CommonUtils.P_strLanName.Equals("Chinese") Then
                    strCountry = CStr(drSelect(0).Item(C_NAME_CH))
                ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                    strCountry = CStr(drSelect(0).Item(C_NAME_JP))
                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    strCountry = CStr(drSelect(0).Item(C_NAME_EN))
                End If
            Else
                strCountry = String.Empty
            End If

            Return strCountry

        Catch ex As Exception
            Throw ex
            'キャッチした例外をスロー
        Finally
            CommonLog.Loggers.Out.Info("funcCountryInfo(String) end" & " RETURN = " & strCountry)
        End Try
    End Function
#End Region

#Region "スプレッド関連"
    ''' <summary>
    ''' スプレッド色戻す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subRestoreDataGridView()
        CommonLog.Loggers.Out.Info("subRestoreDataGridView() start")
        Try
            '列の背景色に戻す
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                For j As Integer = 0 To CompoundSpread_Sheet.ColumnCount - 1
                    CompoundSpread_Sheet.Cells(i, j).BackColor = CompoundSpread_Sheet.Columns(j).BackColor
                Next
            Next

            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                ' Rows whose unit equals strUnit get usage cleared, locked and shaded grey (216,
                ' 216, 216). This is the same condition under which funcBlnCompCheck skips the
                ' required-usage check.
                If strUnit.Equals(CompoundSpread_Sheet.Cells(i, 2).Value) Then
                    CompoundSpread_Sheet.Cells(i, 1).Value = String.Empty
                    CompoundSpread_Sheet.Cells(i, 1).Locked = True
                    CompoundSpread_Sheet.Cells(i, 1).BackColor = Color.FromArgb(216, 216, 216)
                Else
                    Dim strwork_Compoun As String = String.Empty
                    strwork_Compoun = CStr(CompoundSpread_Sheet.Cells(i, 1).Value)
                    ' A Nothing or empty usage is normalised to String.Empty. The row is then
                    ' unlocked and turned white so usage can be entered.
                    If String.IsNullOrEmpty(strwork_Compoun) Then
                        CompoundSpread_Sheet.Cells(i, 1).Value = String.Empty
                    End If

                    CompoundSpread_Sheet.Cells(i, 1).Locked = False
                    CompoundSpread_Sheet.Cells(i, 1).BackColor = Color.White
                End If
            Next


        Catch ex As Exception
            Throw ex
            'キャッチした例外をスロー
        Finally
            CommonLog.Loggers.Out.Info("subRestoreDataGridView(pintIndex) end")
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' スプレッド汎用設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSpreadDisplay()
        CommonLog.Loggers.Out.Info("subSpreadDisplay() start")
        Try
            'スプレッドのプロパティ設定
            CompoundSpread_Sheet.RowHeader.ColumnCount = 0
            CompoundSpread.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both

            'テキスト型を設定
            Dim cellText As New GcTextBoxCellType
            ' Text cells cut long values with "…" and wrap by character over several lines.
            cellText.Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd
            cellText.EllipsisString = "…"
            cellText.WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.CharWrap
            cellText.Multiline = True

            'NumericCellTypeを作成
            Dim DcmlCell As New NumberCellType
            '最大値を設定
            DcmlCell.MaximumValue = 99999999.9999
            '最小値を設定
            DcmlCell.MinimumValue = 0
            '小数制限
            DcmlCell.DecimalPlaces = 4
            '固定小数点表示指定
            DcmlCell.FixedPoint = False

            ' Initial pass: column 7 and columns from 9 on are hidden. The checkbox routines
            ' called after the loop then override visibility for columns 4 to 91.
            For j As Integer = 0 To CompoundSpread_Sheet.ColumnCount - 1

                'ＳＰカラムインデックスが7、9列目から先の制御項目を非表示にする
                If j >= 9 OrElse j = 7 Then
                    CompoundSpread_Sheet.Columns(j).Visible = False
                Else
                    CompoundSpread_Sheet.Columns(j).Visible = True
                End If

                'B列目から先を使用量以外を入力不可
                If j = 3 Then
                    CompoundSpread_Sheet.Columns(j).Locked = False '入力可
                ElseIf j = 1 Then
                    '使用量は個別制御
                Else
                    CompoundSpread_Sheet.Columns(j).Locked = True '入力不可
                End If

                ' Columns 1 and 3 take the number type, which allows 0 to 99999999.9999 with up to
                ' 4 decimals. All other columns get the text type, and columns after 7 are
                ' centred.
                If j = 1 Or j = 3 Then
                    CompoundSpread_Sheet.Columns(j).CellType = DcmlCell
                Else
                    CompoundSpread_Sheet.Columns(j).CellType = cellText
                    If j > 7 Then CompoundSpread_Sheet.Columns(j).HorizontalAlignment = CellHorizontalAlignment.Center
                End If

            Next

            '表示ボタンを制御
            subKanriDisplay() '管理者情報
            ' Each routine shows or hides one column group according to its checkbox. These calls
            ' must come after the loop, or the loop's visibility settings would replace theirs.
            subHakkoDisplay() '発効者情報
            subSyouninDisplay() '承認者情報
            subIraiDisplay() '依頼者情報
            subSeihinDisplay() '製品情報

            'テキストチップ表示
            CompoundSpread.TextTipPolicy = TextTipPolicy.Fixed

            'ペースト設定 キー割り当て
            Dim map As InputMap = CompoundSpread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            ' The same keys are mapped for both input-map modes. Ctrl+V pastes values only, Ctrl+X
            ' cuts data only, F2 starts editing and Enter moves to the next row.
            map.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
            map.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)
            map.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)
            map.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)

            Dim map1 As InputMap = CompoundSpread.GetInputMap(InputMapMode.WhenFocused)
            map1.Put(New Keystroke(Keys.V, Keys.Control), SpreadActions.ClipboardPasteValues)
            map1.Put(New Keystroke(Keys.X, Keys.Control), SpreadActions.ClipboardCutDataOnly)
            map1.Put(New Keystroke(Keys.Enter, Keys.None), SpreadActions.MoveToNextRow)
            map1.Put(New Keystroke(Keys.F2, Keys.None), SpreadActions.StartEditing)

            '文字フォント
            Dim fontAgency As New Font("メイリオ", CommonUtils.P_sinFont)

            'スプレッド汎用設定
            For i As Integer = 0 To CompoundSpread_Sheet.RowCount - 1
                For j As Integer = 0 To CompoundSpread_Sheet.ColumnCount - 1
                    '文字設定
                    CompoundSpread_Sheet.Cells(i, j).Font = fontAgency
                Next

                ' Every row gets the preferred height of the sheet's active row and is centred
                ' vertically.
                CompoundSpread_Sheet.Rows(i).Height = CompoundSpread_Sheet.ActiveRow.GetPreferredHeight()
                CompoundSpread_Sheet.Rows(i).VerticalAlignment = CellVerticalAlignment.Center
            Next

            '列幅制御
            subSetWidth()
            '色制御
            setLockColor()

            ' Applies the shared control font to the whole form after the sheet settings are done.
            CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSpreadDisplay() end")
        End Try

    End Sub

    ''' <summary>
    ''' 管理者情報ボタンで表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subKanriDisplay()
        'チェックがついている時
        If chk_AdminInformation.Checked Then
            ' Shows columns 4, 5, 6 and 8 and keeps column 7 hidden in both branches. This matches
            ' the four administrator fields set in subSetXmlCoump, with column 8 holding the
            ' version checked by funcBlnCompCheck.
            For i As Integer = 4 To 8
                If i <> 7 Then
                    CompoundSpread_Sheet.Columns(i).Visible = True
                Else
                    CompoundSpread_Sheet.Columns(i).Visible = False
                End If
            Next
        Else
            For i As Integer = 4 To 8
                CompoundSpread_Sheet.Columns(i).Visible = False
            Next

        End If
    End Sub

    ''' <summary>
    ''' 発行者情報ボタンで表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subHakkoDisplay()
        'チェックがついている時
        If chk_PublisherInformation.Checked Then
            ' Columns 9 to 33 make 25 columns, one for each of the 25 publisher fields set in
            ' subSetXmlCoump.
            For i As Integer = 9 To 33
                CompoundSpread_Sheet.Columns(i).Visible = True
            Next
        Else
            For i As Integer = 9 To 33
                CompoundSpread_Sheet.Columns(i).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' 承認者情報ボタンで表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSyouninDisplay()
        'チェックがついている時
        If chk_ApprovalInformation.Checked Then
            ' Columns 34 to 53 make 20 columns, matching the 20 confirmer fields set in
            ' subSetXmlCoump.
            For i As Integer = 34 To 53
                CompoundSpread_Sheet.Columns(i).Visible = True
            Next
        Else
            For i As Integer = 34 To 53
                CompoundSpread_Sheet.Columns(i).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' 依頼者情報ボタンで表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subIraiDisplay()
        'チェックがついている時
        If chk_ReplyInformation.Checked Then
            ' Columns 54 to 80 make 27 columns, matching the 27 client fields set in
            ' subSetXmlCoump.
            For i As Integer = 54 To 80
                CompoundSpread_Sheet.Columns(i).Visible = True
            Next
        Else
            For i As Integer = 54 To 80
                CompoundSpread_Sheet.Columns(i).Visible = False
            Next
        End If
    End Sub

    ''' <summary>
    ''' 製品情報ボタンで表示制御
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSeihinDisplay()
        'チェックがついている時
        If chk_ProductInformation.Checked Then
            ' Columns 81 to 91 make 11 columns, matching the 11 product fields set in
            ' subSetXmlCoump.
            For i As Integer = 81 To 91
                CompoundSpread_Sheet.Columns(i).Visible = True
            Next
        Else
            For i As Integer = 81 To 91
                CompoundSpread_Sheet.Columns(i).Visible = False
            Next
        End If
    End Sub

End Class
