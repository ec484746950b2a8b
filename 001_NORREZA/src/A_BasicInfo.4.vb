' Handles the main form's menu and button events: saving checked spreadsheet rows as one
' compressed package, loading a package or a single XML file back into the spreadsheet, showing
' the version and system dialogs, opening the publisher, client and compounding screens, and
' confirming before the form closes. Save validates the rows and writes one XML file per checked
' row. A new row's file is created under the temp path, while a row that already has one is
' updated in place. Each file is copied into a timestamped work folder, and that folder is
' compressed to the chosen file. Open reads files through the shared XML reader helpers, fills the
' rows and stores each row's temp copy path in column 21, which a later Save reuses. Both paths
' gather messages in an error DataTable shown in A_ContentsError, and the save, open and
' compounding handlers disable the form while running and re-enable it in Finally.
Option Strict Off
Option Explicit On

Imports System.IO
Imports Common
Imports Common.CommonXMLFileNORREZA

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "Const"
    'BasicSpread の列番号（名前の末尾の数字）
    Private Const c_intCol_CheckData_0 As Integer = 0
    ''' <summary>
    ''' Column roles used below: column 0 is read with CBool to decide whether a row is saved,
    ''' column 4 holds the product name used to build file names, column 21 holds the temp XML path
    ''' that ties a row to its file on disk, columns 27, 22 and 17 receive status values during
    ''' save, and column 20 is where load warnings are coloured.
    ''' </summary>
    Private Const c_intCol_ProductNm_4 As Integer = 4
    Private Const c_intCol_STATUS_17 As Integer = 17
    Private Const c_intCol_Warinig_20 As Integer = 20
    Private Const c_intCol_TempFullNm_21 As Integer = 21
    Private Const c_intCol_PreviousStatus_22 As Integer = 22
    Private Const c_intCol_RFStatus_27 As Integer = 27
    'ステータス値
    Private Const c_strRFSTATUS_2 As String = "2"
    ''' <summary>
    ''' During save, "2" goes into column 27 when a row starts being written and "3" into column 22
    ''' once its file is in the package. "0" and "1" are compared with strIniData and with a file's
    ''' import status flag when loading.
    ''' </summary>
    Private Const c_strPSTATUS_3 As String = "3"
    Private Const c_STR_ZERO As String = "0"
    Private Const c_STR_ONE As String = "1"
#End Region

#Region "フォーム関連"

#End Region

#Region "変数宣言"

#End Region

#Region "コントロール"
#End Region

#Region "新規保存処理"
    '/*********************************************************************/
    '/*【関数名】    Private Sub 新規保存_Click                            */
    '/*【機能】      新規保存ボタンクリック時処理                        */
    '/*【備考】      なし                                                 */
    '/*【引数】      なし                                                 */
    '/*【戻り値】    なし                                                 */
    '/*********************************************************************/

    ''' <summary>チェックない場合、エラーメッセージに表示する</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemNewRPreservationClick(sender As System.Object, e As System.EventArgs) Handles btn_saveClient.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemNewRPreservationClick(Object, EventArgs) start")
            ' The form stays disabled for the whole save, and the Finally block re-enables it on
            ' every exit path, including each early Exit Sub below.
            CommonUtils.P_SubDisable(Me)

            ''# get time
            Dim strSaveTime As String = String.Empty
            ''# 時間
            strSaveTime = Now.ToString(C_FORMART_DATE_SS)

            Dim objCompressFile As Common.CommonCompressFiles = New Common.CommonCompressFiles()
            '/******項目【行数】************************************************************/
            '/*項目：行数のチェック処理*/
            '/******************************************************************************/
            If Me.funcSelectRowsCnt() = 0 Then
                ' With no selected rows there is nothing to save, so the handler stops before any
                ' folder or file is touched.
                CommonUtils.P_FuncMsgDisp("AE00081")
                Exit Sub
            End If

            'Excel勝手にデータ追加場合、エラーメッセージが表示する
            If Not funcProNoChk() Then
                ' A failing funcProNoChk stops the save before the confirmation prompt or any
                ' field validation runs.
                CommonUtils.P_FuncMsgDisp("AE00237")
                Exit Sub
            End If

            'エラーデータテーブル設定
            Dim objCommon As CommonDataSet = New Common.CommonDataSet
            ' This table collects every validation message from the header, format and row checks
            ' below, and its row count decides whether the save goes on.
            Dim CheckDataTable As DataTable = objCommon.ErrorDataTable
            '/******************************全エラー　色解除*************************************/
            '/*全エラー　色解除*/
            '/**********************************************************************************/
            Call subClearColor()

            ' Highlighting from an earlier attempt is cleared first, so only problems found in
            ' this run stay coloured.
            Call subProductClearColor()

            '/*******************************チェックをガードする********************************/
            '/*チェックをガードする*/
            '/**********************************************************************************/
            Dim strTempAW10033 As String = ""
            Dim strTempAW00016 As String = ""

            Dim intSelectRowCount As Integer = 0
            Dim strAllRowCount As Integer = 0

            ' Fills the selected and total row counts by reference. They feed the AW00016 text,
            ' which is appended to the confirmation only when they differ. For example, 3 selected
            ' of 5 shows both numbers under the AW10033 text.
            Call Me.subGetSelectRowsCntOfProduct(intSelectRowCount, strAllRowCount)
            CommonUtils.P_FuncMsgGet("AW10033", strTempAW10033)
            CommonUtils.P_FuncMsgGet("AW00016", intSelectRowCount.ToString(), strAllRowCount.ToString(), "", strTempAW00016)
            If intSelectRowCount <> strAllRowCount Then
                strTempAW10033 = strTempAW10033 & vbCrLf & strTempAW00016
            End If

            ' The combined warning is shown with Yes/No buttons. A result of 2 ends the save
            ' before anything is validated or written.
            Dim intResult As Integer = Common.CommonUtils.P_FuncMsgDisp_MessageSpecified(strTempAW10033, _
                 "W", CommonUtils.eFncButton.YesNo)
            If intResult = 2 Then
                Exit Sub
            End If

            ' funcDetailVersionsChk yields two message codes, and either may be empty. Each
            ' non-empty code is turned into its text. If either text exists, both are shown
            ' together as one error and the save stops.
            Dim strarrVersions() As String = funcDetailVersionsChk()
            Dim str最新計算書バージョン As String = String.Empty
            Dim str統合最新計算書バージョン As String = String.Empty

            If Not String.IsNullOrEmpty(strarrVersions(0)) Then
                CommonUtils.P_FuncMsgGet(strarrVersions(0), str最新計算書バージョン)
            End If

            If Not String.IsNullOrEmpty(strarrVersions(1)) Then
                CommonUtils.P_FuncMsgGet(strarrVersions(1), str統合最新計算書バージョン)
            End If

            If Not String.IsNullOrEmpty(str最新計算書バージョン) Or Not String.IsNullOrEmpty(str統合最新計算書バージョン) Then
                CommonUtils.P_FuncMsgDisp_MessageSpecified(str最新計算書バージョン & vbCrLf & str統合最新計算書バージョン, "E", 0)
                Exit Sub
            End If

            '/******************************項目【読込】****************************************/
            '/*項目：チェック処理*/
            '/**********************************************************************************/
            Call subCHeadChk(CheckDataTable, False)

            '/******************************形式無効化******************************************/
            '/*形式無効化*/

            Call subCFormChk(CheckDataTable)

            '/*****************************項目【行】***** ************************************/
            '*項目：行
            '/**********************************************************************************/

            Dim intLoop As Integer
            Dim strRevision As String

            ' Only rows with a value in column 2 are checked. Columns 1 and 2 must each pass
            ' P_FuncTrussNumChk with the limit 128, and column 2 must also pass
            ' P_FuncCheckDabbuluAllHalf. Each failure records a message with the 1-based row
            ' number (intLoop + 1) and the column's header text, and colours the cell.
            For intLoop = 0 To BasicSpread_Sheet.RowCount - 1
                If CommonUtils.P_FuncNullChk(BasicSpread_Sheet.Cells(intLoop, 2).Value) Then
                    'エラーチェック　a-ブロックナンバー
                    If Not CommonUtils.P_FuncTrussNumChk(BasicSpread_Sheet.Cells(intLoop, 1).Value, 128) Then
                        CommonUtils.P_SubSetMsg("AE00144", Me.strFormName, (intLoop + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 1).Text, CheckDataTable)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intLoop, 1, False)
                    End If
                    strRevision = BasicSpread_Sheet.Cells(intLoop, 2).Value

                    If Not CommonUtils.P_FuncTrussNumChk(strRevision, 128) Then
                        CommonUtils.P_SubSetMsg("AE00145", Me.strFormName, (intLoop + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Text, CheckDataTable)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intLoop, 2, False)
                    End If

                    If Not CommonUtils.P_FuncCheckDabbuluAllHalf(BasicSpread_Sheet.Cells(intLoop, 2).Value) Then
                        CommonUtils.P_SubSetMsg("AE00194", Me.strFormName, (intLoop + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Text, CheckDataTable)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intLoop, 2, False)
                    End If
                End If
            Next

            ' Any collected message aborts the save. The errors go to a new A_ContentsError
            ' window, and an instance left from an earlier run is closed first so its old rows are
            ' not shown alongside the new ones.
            If CheckDataTable.Rows.Count > 0 Then
                If IsNothing(aContentsError) Then
                    aContentsError = New A_ContentsError()
                Else
                    aContentsError.Close()
                    aContentsError = Nothing
                    aContentsError = New A_ContentsError()
                End If
                aContentsError.subSetErrorDt(CheckDataTable)
                aContentsError.Show()
                aContentsError.BringToFront()
                Exit Sub
            End If

            '/***********************************作業用フォルダ設定*******************************/
            '/*作業用フォルダ設定します*/
            '/************************************************************************************/
            'ファイル名：参照番号（セット）_日時(西暦・年・月・時・分・秒を記載）
            Dim strFileName As String = CommonUtils.P_StrRequestFileNm(Me.txt_C_ReferenceNo.Text, strSaveTime)
            'TEMP+文字列チェック
            Dim strFolderName As String = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strFileName)
            ' The work folder name combines the reference number with the save time, so separate
            ' saves use separate folders. It is created and cleared with the False argument here,
            ' and the same helper is called with True once the package has been written.
            comFileIo.funcBoolCreateFolder(strFolderName)
            comFileIo.funcBoolRemoveAll(strFolderName, False)

            '/***********************************保存ダイアログオープン***************************/
            '/*保存ダイアログオープン*/
            '/************************************************************************************/
            'ファイル名：参照番号（セット）
            Dim strSaveFromFullFileNm As String = Common.CommonFileIo.funcStrSaveDialog(ComCConstNORREZA.C_SAVE_PATH, strFileName & C_SHAI, String.Empty, "*.shai|*.shai")

            ' An empty path from the save dialog ends the handler before any XML is written.
            If String.IsNullOrEmpty(strSaveFromFullFileNm) Then
                Exit Sub
            End If

            Dim struBaseInfo As struBaseInfo
            ' The base info is built once and shared by every row: the language flag, plus the
            ' client-info flag, which is "1" when the checkbox is ticked and "0" otherwise.
            struBaseInfo = New struBaseInfo
            '言語
            struBaseInfo.言語フラグ = CommonUtils.P_strLanName

            '基本情報
            ''依頼者情報入力フラグ
            If Me.chk_ClientInfoInputted.Checked Then
                struBaseInfo.依頼者情報入力フラグ = "1"
            Else
                struBaseInfo.依頼者情報入力フラグ = "0"
            End If

            '公開担当者情報をSet
            Dim struPublishInfo As struPublisherInfo
            struPublishInfo = New struPublisherInfo
            ' The publisher, confirmer and client structures are filled once from the form and
            ' passed unchanged to the write helpers for every row below.
            Call subSetPublishXML(struPublishInfo)

            '確認者情報をSet
            Dim struConfirmInfo As struConfirmerInfo
            struConfirmInfo = New struConfirmerInfo
            Call subSetAuthorizerXML(struConfirmInfo)

            '依頼者情報をSet
            Dim struClientInfo As struClientInfo
            struClientInfo = New struClientInfo
            Call subSetClientXML(struClientInfo)

            ' Whichever write helper fails puts its message code into strEff, and that code is
            ' displayed as is before the save stops.
            Dim strEff As String = String.Empty
            Dim structProductInfo As CommonDataSet.ProductDataTableDataTable
            Dim structProductInfoRow As CommonDataSet.ProductDataTableRow
            Dim strProuductFullNm As String

            Dim strTempFullNm As String

            Dim intRowIdx As Integer
            ' Only rows whose column 0 converts to True are written, and each gets its own product
            ' row. The package file name is built from the product name, the save time and the row
            ' index, so two rows with the same product name still get distinct names.
            For intRowIdx = 0 To BasicSpread_Sheet.RowCount - 1

                If CBool(BasicSpread_Sheet.Cells(intRowIdx, c_intCol_CheckData_0).Value) Then
                    structProductInfo = New CommonDataSet.ProductDataTableDataTable()
                    structProductInfoRow = structProductInfo.NewProductDataTableRow()

                    strTempFullNm = BasicSpread_Sheet.Cells(intRowIdx, c_intCol_TempFullNm_21).Value

                    strProuductFullNm = BasicSpread_Sheet.Cells(intRowIdx, c_intCol_ProductNm_4).Value
                    strFileName = CommonUtils.P_StrRequestFilesNm(CommonUtils.P_StrProductAfterNm(strProuductFullNm), strSaveTime, intRowIdx)

                    ' Column 27 is set to "2" for the row before subSetProductXML fills
                    ' structProductInfoRow from sheet row intRowIdx.
                    BasicSpread_Sheet.Cells(intRowIdx, c_intCol_RFStatus_27).Value = c_strRFSTATUS_2
                    subSetProductXML(structProductInfoRow, intRowIdx)

                    ' An empty column 21 means the row has no file yet. A file is then created
                    ' under the temp path with the package name, its path is stored in column 21,
                    ' and all sections are written in one funcblnWriteXml call.
                    If String.IsNullOrEmpty(strTempFullNm) Then

                        strTempFullNm = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strFileName)

                        If Not comFileIo.funcBoolExistsFile(strTempFullNm) Then
                            ' File.Create returns an open stream, which is closed at once so that
                            ' funcblnWriteXml can open the file itself.
                            IO.File.Create(strTempFullNm).Close()
                            BasicSpread_Sheet.Cells(intRowIdx, c_intCol_TempFullNm_21).Value = strTempFullNm
                        End If

                        If Not funcblnWriteXml(strTempFullNm, struBaseInfo, struClientInfo, struConfirmInfo, _
                                               struPublishInfo, structProductInfoRow, Nothing, Nothing, strEff) Then
                            CommonUtils.P_FuncMsgDisp(strEff)
                            Exit Sub
                        End If

                    Else
                        '基本情報
                        If Not funcblnSetBaseInfo(strTempFullNm, strEff) Then
                            CommonUtils.P_FuncMsgDisp(strEff)
                            Exit Sub
                        End If

                        '公開者・確認者
                        If Not funcblnSetConfirmerInfo(strTempFullNm, struPublishInfo, struConfirmInfo, strEff) Then
                            CommonUtils.P_FuncMsgDisp(strEff)
                            Exit Sub
                        End If

                        'INFO Client情報Set
                        If Not funcblnSetClientInfo(strTempFullNm, struBaseInfo, struClientInfo, struPublishInfo, strEff) Then
                            CommonUtils.P_FuncMsgDisp(strEff)
                            Exit Sub
                        End If

                        '製品情報Set
                        If Not funcblnSetProductInfo(strTempFullNm, structProductInfoRow, strEff) Then
                            CommonUtils.P_FuncMsgDisp(strEff)
                            Exit Sub
                        End If
                    End If
                    ' The finished XML is copied into the work folder under strFileName rather
                    ' than its temp name. Column 22 then gets "3", and column 17 gets the display
                    ' text funcOutputInfo returns for that status.
                    comFileIo.funcCopyFile(strTempFullNm, IO.Path.Combine(strFolderName, strFileName))
                    BasicSpread_Sheet.Cells(intRowIdx, c_intCol_PreviousStatus_22).Value = c_strPSTATUS_3
                    BasicSpread_Sheet.Cells(intRowIdx, c_intCol_STATUS_17).Value = funcOutputInfo(c_strPSTATUS_3)
                End If
            Next
            ' After every selected row is written, the work folder is compressed into the chosen
            ' file, then removed, and AI00002 reports success.
            Common.CommonCompressFiles.subCompressed(strFolderName, strSaveFromFullFileNm)

            comFileIo.funcBoolRemoveAll(strFolderName, True)
            CommonUtils.P_FuncMsgDisp("AI00002")
            Exit Sub

        Catch ex As Exception
            ' Any unexpected exception is logged, kept in CommonUtils.errorContent and reported
            ' with the generic AE00198 code. The Finally block still re-enables the form.
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemNewRPreservationClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "ファイル開く"
    '/*********************************************************************/
    '/*【関数名】    Private Sub ファイル開く_Click                            */
    '/*【機能】      ファイル開くボタンクリック時処理                        */
    '/*【備考】      なし                                                 */
    '/*【引数】      なし                                                 */
    '/*【戻り値】    なし                                                 */
    '/*********************************************************************/

    ''' <summary>ファイル読込, </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemOpenNewSchemeClick(sender As System.Object, e As System.EventArgs) Handles mem_OpenNewScheme.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemOpenNewSchemeClick(Object, EventArgs) start")
            CommonUtils.P_SubDisable(Me)
            '/******************************処理中　保存NO　Star********************************/
            '/*処理中　保存NO*/
            '/**********************************************************************************/
            '# 保存する場合
            Dim intAns As Integer = CommonUtils.P_FuncMsgDisp("AW10013", CommonUtils.eFncButton.YesNo)
            If intAns.Equals(2) Then
                Exit Sub
            End If

            Dim strOpenFullFileNm As String
            '/***********************************ダイアログオープン*******************************/
            '/*ダイアログオープン*/
            '/**********************************************************************************/
            strOpenFullFileNm = Common.CommonFileIo.funcStrOpenDialog(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.shai|*.shai|*.xml|*.xml")

            If String.IsNullOrEmpty(strOpenFullFileNm) Then
                Exit Sub
            End If

            Dim struBaseInfo As struBaseInfo
            struBaseInfo = New struBaseInfo

            '/************************************構造データーを読み込み********************************************/
            '/*構造データーを読み込む*/
            '/**********************************************************************************/
            Dim dtProductDataTable As CommonDataSet.ProductDataTableDataTable
            ' This single product row is passed to every funcblnGetProductInfo call below, so it
            ' always holds the data of the file read most recently.
            dtProductDataTable = New CommonDataSet.ProductDataTableDataTable()
            Dim ProductDataTable As CommonDataSet.ProductDataTableRow
            ProductDataTable = dtProductDataTable.NewProductDataTableRow()

            Dim struPublisherInfo As struPublisherInfo
            struPublisherInfo = New struPublisherInfo
            Dim struConfirmerInfo As struConfirmerInfo
            struConfirmerInfo = New struConfirmerInfo
            Dim struClientInfo As struClientInfo
            struClientInfo = New struClientInfo

            Dim cstrError As String = String.Empty

            Dim dataset As CommonDataSet
            dataset = New CommonDataSet()
            ' Warnings gathered while loading go into this table and are shown after loading
            ' finishes. Unlike during Save, they do not stop the load.
            Dim dt As DataTable = dataset.ErrorDataTable

            ' A file whose extension equals C_IEC (compared without case) is read directly as one
            ' product. Any other extension is treated as a compressed package of such files.
            If String.Compare(C_IEC, IO.Path.GetExtension(strOpenFullFileNm), True) = 0 Then

                '基本情報
                If Not funcblnGetBaseInfo(strOpenFullFileNm, struBaseInfo, cstrError) Then
                    ' For a single file, a reader's generic AE00198 code is replaced with AE00044
                    ' before display. Any other code is shown unchanged, and the same mapping
                    ' follows each reader call in this branch.
                    If "AE00198".Equals(cstrError) Then
                        cstrError = "AE00044"
                    End If
                    CommonUtils.P_FuncMsgDisp(cstrError)
                    Exit Sub
                End If

                '公開者・確認者
                If Not funcblnGetPubAndConInfo(strOpenFullFileNm, struPublisherInfo, struConfirmerInfo, cstrError) Then
                    If "AE00198".Equals(cstrError) Then
                        cstrError = "AE00044"
                    End If
                    CommonUtils.P_FuncMsgDisp(cstrError)
                    Exit Sub
                End If

                '/*************************************************************************************************************/
                '/*Client情報*/
                '/*************************************************************************************************************/

                If Not funcblnGetClientInfo(strOpenFullFileNm, struClientInfo, cstrError) Then
                    If "AE00198".Equals(cstrError) Then
                        cstrError = "AE00044"
                    End If
                    CommonUtils.P_FuncMsgDisp(cstrError)
                    Exit Sub
                End If
                '/*********************************Product*******************************************/
                '/*Product*/
                '/***********************************************************************************/

                If Not funcblnGetProductInfo(strOpenFullFileNm, ProductDataTable, cstrError) Then
                    If "AE00198".Equals(cstrError) Then
                        cstrError = "AE00044"
                    End If
                    CommonUtils.P_FuncMsgDisp(cstrError)
                    Exit Sub
                End If

                '# ツールバージョンID 先頭文字12桁はchemSHERPA-Aではない場合エラー
                If String.IsNullOrEmpty(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 _
                    OrElse struBaseInfo.ツールバージョンID.Substring(0, 12) <> "chemSHERPA-A" Then
                    ' The tool version ID must be at least 12 characters long and begin with a
                    ' fixed 12-character prefix. A single file that fails is rejected here,
                    ' whereas inside a package the same failure only adds an AW00005 warning to
                    ' that row.
                    CommonUtils.P_FuncMsgDisp("AW00005")
                    Exit Sub
                End If

                ' Schema validation runs only when strIniData is "0" and the file's import status
                ' is "1". In any other combination the file is accepted without it.
                If c_STR_ZERO.Equals(Me.strIniData) AndAlso c_STR_ONE.Equals(ProductDataTable.取込XMLステータス) _
                    AndAlso Not funcblnSchemaCheck(strOpenFullFileNm) Then
                    CommonUtils.P_FuncMsgDisp("AE00233")
                    Exit Sub
                End If

                ' funcVerChk compares the file's integrated version with strVer. A result of 1
                ' rejects the file with AE00046 before the sheet is touched. A result of -1 with
                ' import status "1" only adds the AW00029 warning further below.
                If funcVerChk(ProductDataTable.統合バージョン, strVer) = 1 Then
                    CommonUtils.P_FuncMsgDisp("AE00046")
                    Exit Sub
                End If

                '/*********************************初期化*******************************************/
                '/*初期化*/
                '/***********************************************************************************/
                Call subClear()
                ' The sheet is cleared and sized for one row only after every check has passed, so
                ' a rejected file leaves the current data in place.
                Call subDataGridView(1)

                If funcVerChk(ProductDataTable.統合バージョン, strVer) = -1 _
                    AndAlso c_STR_ONE.Equals(ProductDataTable.取込XMLステータス) Then

                    ' The warning is recorded against row 1 with the header text of column 20, and
                    ' that cell in row 0 is coloured.
                    CommonUtils.P_SubSetMsg("AW00029", Me.strFormName, _
                                           1.ToString(), BasicSpread_Sheet.ColumnHeader.Cells(0, c_intCol_Warinig_20).Text, dt)
                    CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, 0, c_intCol_Warinig_20, False)
                End If

                '/********************************ProductDataをSpread********************************************/
                '/*ProductDataをSpread*/
                '/**********************************************************************************************/

                '公開者・確認者
                Call subSetPublishFromXML(struPublisherInfo)
                Call subSetAuthorizerFromXML(struConfirmerInfo)
                Call subSetClientFromXML(struClientInfo)

                ' The product is written into row 0. The opened file is then copied to the temp
                ' path under a name built from the column 4 product name and row number 1. That
                ' path is stored in column 21, so a later save updates this copy instead of
                ' creating a new file.
                Call subSetProductFromXML(ProductDataTable, 0, True)
                Dim strExcelProductNm As String = BasicSpread_Sheet.Cells(0, c_intCol_ProductNm_4).Value
                Dim strTempFileName As String = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strExcelProductNm), 1)

                Dim strTempFullNm As String = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName)
                comFileIo.funcCopyFile(strOpenFullFileNm, strTempFullNm)
                BasicSpread_Sheet.Cells(0, c_intCol_TempFullNm_21).Value = strTempFullNm
            Else
                '/*********************************TempPathのファイル削除*********************************************/
                '/*TempPathのファイル削除*/
                '/****************************************************************************************************/

                Dim strExtractFolder As String = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK)
                '/****************************************************************************************************/
                comFileIo.funcBoolCreateFolder(strExtractFolder)
                ' Packages are extracted into one fixed work folder under the temp path. It is
                ' created and cleared first so that files left from a previous load are not read
                ' again.
                comFileIo.funcBoolRemoveAll(strExtractFolder, False)


                'XML解凍
                Try
                    Common.CommonCompressFiles.subUnCompressed(strExtractFolder, strOpenFullFileNm)
                Catch ex As Exception
                    ' A failed extraction is treated as an unreadable file: the work folder is
                    ' removed and AE00044 is shown.
                    comFileIo.funcBoolRemoveAll(strExtractFolder, True)
                    CommonUtils.P_FuncMsgDisp("AE00044")
                    Exit Sub
                End Try

                ' An extraction with no files, or one that fails funcBoolChkExtension for C_IEC,
                ' is rejected in the same way as a failed extraction.
                If comFileIo.funcIntGetFilesCnt(strExtractFolder) = 0 OrElse Not comFileIo.funcBoolChkExtension(strExtractFolder, C_IEC) Then
                    comFileIo.funcBoolRemoveAll(strExtractFolder, True)
                    CommonUtils.P_FuncMsgDisp("AE00044")
                    Exit Sub
                End If
                '/********************************chemSHERPA読み出し********************************************/
                '/*chemSHERPA読み出し*/
                '/**********************************************************************************************/

                Dim intRowCount As Integer = 0

                Dim strExcelProductNm As String
                Dim strTempFileName As String

                ' In the first pass, every extracted file, taken in name order, must pass the
                ' product read, the schema condition and the version check. One failure rejects
                ' the whole package before the sheet changes.
                For Each strFile As String In Directory.GetFiles(strExtractFolder).OrderBy(Function(f) f)
                    If Not funcblnGetProductInfo(strFile, ProductDataTable, cstrError) Then
                        CommonUtils.P_FuncMsgDisp(cstrError)
                        Exit Sub
                    End If

                    If c_STR_ZERO.Equals(Me.strIniData) AndAlso c_STR_ONE.Equals(ProductDataTable.取込XMLステータス) _
                        AndAlso Not funcblnSchemaCheck(strFile) Then
                        CommonUtils.P_FuncMsgDisp("AE00233")
                        Exit Sub
                    End If

                    If funcVerChk(ProductDataTable.統合バージョン, strVer) = 1 Then
                        CommonUtils.P_FuncMsgDisp("AE00046")
                        Exit Sub
                    End If
                Next

                ' The second pass loads the files in the same sorted order, so file n fills row n
                ' - 1. The publisher, confirmer and client setters run for every file, so whatever
                ' they set reflects the last file read.
                For Each strFile As String In Directory.GetFiles(strExtractFolder).OrderBy(Function(f) f)
                    If Not funcblnGetBaseInfo(strFile, struBaseInfo, cstrError) Then
                        CommonUtils.P_FuncMsgDisp(cstrError)
                        Exit Sub
                    End If

                    '公開者・確認者
                    If Not funcblnGetPubAndConInfo(strFile, struPublisherInfo, struConfirmerInfo, cstrError) Then
                        CommonUtils.P_FuncMsgDisp(cstrError)
                        Exit Sub
                    End If

                    '/*************************************************************************************************************/
                    '/*Client情報*/
                    '/*************************************************************************************************************/

                    If Not funcblnGetClientInfo(strFile, struClientInfo, cstrError) Then
                        CommonUtils.P_FuncMsgDisp(cstrError)
                        Exit Sub
                    End If
                    '/*********************************Product*******************************************/
                    '/*Product*/
                    '/***********************************************************************************/

                    If Not funcblnGetProductInfo(strFile, ProductDataTable, cstrError) Then
                        CommonUtils.P_FuncMsgDisp(cstrError)
                        Exit Sub
                    End If
                    '/*********************************初期化*******************************************/

                    '/*初期化*/
                    '/***********************************************************************************/
                    If intRowCount = 0 Then
                        ' The sheet is cleared and sized to the number of extracted files only
                        ' once, on the first file, after the validation pass has succeeded.
                        Call subClear()
                        Call subDataGridView(Directory.GetFiles(strExtractFolder).Count)
                    End If

                    '公開者・確認者
                    Call subSetPublishFromXML(struPublisherInfo)
                    Call subSetAuthorizerFromXML(struConfirmerInfo)
                    Call subSetClientFromXML(struClientInfo)

                    Call subSetProductFromXML(ProductDataTable, intRowCount, True)
                    ' intRowCount is incremented before names and paths are built. Sheet cells
                    ' therefore use intRowCount - 1, while the temp name and messages use the
                    ' 1-based intRowCount. For example, the third file fills row 2 and is reported
                    ' as row 3.
                    intRowCount = intRowCount + 1

                    'コピー
                    strExcelProductNm = BasicSpread_Sheet.Cells(intRowCount - 1, c_intCol_ProductNm_4).Value

                    'Temp のファイル名はExcel Rowの４Col(製品名XMLから読む) +Excel Row数　重ねることを避ける
                    strTempFileName = CommonUtils.P_StrRealTempFileNm(CommonUtils.P_StrProductAfterNm(strExcelProductNm), intRowCount)

                    ' Each file is copied to the temp path under a name derived from its product
                    ' name and row number, which keeps products with the same name apart. The
                    ' copy's path goes into column 21 for a later save.
                    comFileIo.funcCopyFile(strFile, IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName))

                    'Excel RowのTemp path + ファイル名
                    BasicSpread_Sheet.Cells(intRowCount - 1, c_intCol_TempFullNm_21).Value = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, strTempFileName)


                    '/*********************************checkData*******************************************/

                    '/*checkData*/

                    '/***********************************************************************************/
                    If funcVerChk(ProductDataTable.統合バージョン, strVer) = -1 _
                        AndAlso c_STR_ONE.Equals(ProductDataTable.取込XMLステータス) Then

                        ' A version result of -1 with import status "1" adds a warning to this
                        ' row's column 20 but does not stop the load.
                        CommonUtils.P_SubSetMsg("AW00029", Me.strFormName, _
                                               intRowCount.ToString(), _
                                               BasicSpread_Sheet.ColumnHeader.Cells(0, c_intCol_Warinig_20).Text, _
                                               dt)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intRowCount - 1, c_intCol_Warinig_20, False)
                    End If
                    If String.IsNullOrEmpty(struBaseInfo.ツールバージョンID) OrElse struBaseInfo.ツールバージョンID.Length < 12 _
                    OrElse struBaseInfo.ツールバージョンID.Substring(0, 12) <> "chemSHERPA-A" Then
                        CommonUtils.P_SubSetMsg("AW00005", Me.strFormName, _
                                               intRowCount.ToString(), _
                                               BasicSpread_Sheet.ColumnHeader.Cells(0, c_intCol_Warinig_20).Text, _
                                               dt)
                        CommonUtils.P_SubSetErrorColor(BasicSpread_Sheet, intRowCount - 1, c_intCol_Warinig_20, False)
                    End If
                Next

                ' The extraction folder is removed once every file has been copied out under its
                ' temp name.
                comFileIo.funcBoolRemoveAll(strExtractFolder, True)

            End If

            ' Warnings from either branch are shown in a new A_ContentsError window, replacing any
            ' earlier one. The load still completes, and AI00002 follows.
            If dt.Rows.Count > 0 Then
                If IsNothing(aContentsError) Then
                    aContentsError = New A_ContentsError()
                Else
                    aContentsError.Close()
                    aContentsError = Nothing
                    aContentsError = New A_ContentsError()
                End If
                aContentsError.subSetErrorDt(dt)
                aContentsError.Show()
                aContentsError.BringToFront()
            End If
            CommonUtils.P_FuncMsgDisp("AI00002")

        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemOpenNewSchemeClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "バージョン情報"
    '/*********************************************************************/
    '/*【関数名】    Private Sub バージョン情報_Click                            */
    '/*【機能】      バージョン情報ボタンクリック時処理                        */
    '/*【備考】      なし                                                 */
    '/*【引数】      なし                                                 */
    '/*【戻り値】    なし                                                 */
    '/*********************************************************************/

    ''' <summary>バージョン情報</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemVersionClick(sender As System.Object, e As System.EventArgs) Handles mem_Version.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemVersionClick(Object, EventArgs) start")
            '/*********************************バージョン情報表示********************************************/
            '/*バージョン情報表示します*/
            '/**********************************************************************************/
            aVersion = New A_Version
            ' A new version dialog is created on each click, given the current language and
            ' strHardCodingVer, and shown modally. BringToFront runs only after it has been
            ' closed.
            aVersion.subSetLanguage()
            aVersion.P_strVer = strHardCodingVer
            aVersion.ShowDialog()
            aVersion.BringToFront()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("subMemVersionClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "システム情報"

    ''' <summary>システム情報</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub mem_SystemInfo_Click(sender As System.Object, e As System.EventArgs) Handles mem_SystemInfo.Click
        Try
            Common.CommonLog.Loggers.Out.Info("mem_SystemInfo_Click(Object, EventArgs) start")
            ' A new system-information dialog is created on each click and shown modally after its
            ' language is set.
            aSystem = New A_System()
            aSystem.subSetLanguage()
            aSystem.ShowDialog()
            aSystem.BringToFront()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("mem_SystemInfo_Click(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "終了処理"
    '/*********************************************************************/
    '/*【関数名】  Private Sub 終了_Click                            */
    '/*【機能】    終了ボタンクリック時処理                        */
    '/*【備考】      なし                                                 */
    '/*【引数】    なし                                         */
    '/*【戻り値】  なし                                                 */
    '/*********************************************************************/

    ''' <summary>終了処理</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemEndClick(sender As System.Object, e As System.EventArgs) Handles mem_End.Click
        ' Closing goes through Me.Close, so the FormClosing handler below still asks about rows
        ' that have not been exported.
        Try
            Common.CommonLog.Loggers.Out.Info("subMemEndClick(Object, EventArgs) start")
            '/*********************************終了処理********************************************/
            '/*終了処理です*/
            '/**********************************************************************************/
            Me.Close()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("subMemEndClick(Object, EventArgs) end")
        End Try
    End Sub

#End Region

#Region "フォームクローイング"
    ''' <summary>フォームクローイング</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subABasicInfoFormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            Common.CommonLog.Loggers.Out.Info("subABasicInfoFormClosing(Object, EventArgs) start")
            Dim intResult As Integer

            Dim intRowCount As Integer = 0
            Dim strRowNos As String = String.Empty
            ' funcNoDataExportedRowsCnt returns the number of unexported rows and fills strRowNos
            ' with their numbers for the AW00017 prompt. A result of 2 cancels the close, and any
            ' other answer lets it proceed.
            intRowCount = Me.funcNoDataExportedRowsCnt(strRowNos)
            If intRowCount > 0 Then
                intResult = Common.CommonUtils.P_FuncMsgDisp("AW00017", strRowNos, , , _
                                                           CommonUtils.eFncButton.YesNo)
                If intResult.Equals(2) Then
                    e.Cancel = True
                    Exit Sub
                End If
                e.Cancel = False
            Else
                e.Cancel = False
            End If
            ' subBasicClosing runs only when the close is allowed, because the cancel path exits
            ' before reaching it.
            Call subBasicClosing()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("subABasicInfoFormClosing(Object, EventArgs) end")
        End Try
    End Sub

#End Region

#Region "公開担当者情報"
    '/*【備考】      なし                                                 */
    '/*【引数】    なし                                         */
    '/*【戻り値】  なし                                                 */
    '/*********************************************************************/

    ''' <summary>公開担当者情報</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemPublishAuthorizerInfoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mem_PublishAuthorizerInfo.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemPublishAuthorizerInfoClick(Object, EventArgs) start")
            ' The publisher/authorizer form is an existing instance that is not created here, so
            ' it is reused across clicks. This form is disabled and made its owner, and after Show
            ' its two country lists are set from strPCountry and strACountry.
            aPublishAuthorizerInfo.subSetLanguage()
            '/*公開担当者情報ScreenをOpen*/
            '/**************************************************************************************/
            Me.Enabled = False
            aPublishAuthorizerInfo.Owner = Me
            aPublishAuthorizerInfo.Show()

            'INFO読込担当者画面country
            aPublishAuthorizerInfo.P_pul_P_Country.SelectedValue = strPCountry
            aPublishAuthorizerInfo.P_pul_A_Country.SelectedValue = strACountry

            aPublishAuthorizerInfo.Focus()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("subMemPublishAuthorizerInfoClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "依頼者情報"
    '/*********************************************************************/
    '/*【関数名】    Private Sub 新規依頼者登録_Click               */
    '/*【機能】      新規依頼者登録ボタンクリック時処理                        */
    '/*【備考】      なし                                                 */
    '/*【引数】    なし                                         */
    '/*【戻り値】  なし                                                 */
    '/*********************************************************************/

    ''' <summary>依頼者情報</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemClientInfoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mem_ClientInfo.Click
        Try
            Common.CommonLog.Loggers.Out.Info("subMemClientInfoClick(Object, EventArgs) start")
            ' The client form is also an existing instance. This form is disabled while it is
            ' open, and its country list is set from strCCountry after Show.
            aClientInfo.subSetLanguage()
            Me.Enabled = False
            '/*新規依頼者情報 ScreenをOpen*/
            '/**************************************************************************************/
            aClientInfo.Owner = Me
            aClientInfo.Show()
            aClientInfo.P_pul_C_Country.SelectedValue = strCCountry
            aClientInfo.Focus()
        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("subMemClientInfoClick(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "Compounding "

    ''' <summary>製品登録</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subMemCompoundingClick(sender As System.Object, e As System.EventArgs) Handles mem_Compounding.Click

        Try
            Common.CommonLog.Loggers.Out.Info("subMemCompoundingClick(Object, EventArgs) start")
            CommonUtils.P_SubDisable(Me)

            ' A new compounding form is created on each click and given the area table and
            ' version. setFromSize runs before it is sized from CommonUtils.P_intHeigth and
            ' P_intWidth, and it is shown as an owned, topmost window while this form is hidden.
            aCompounding = New A_Compounding
            aCompounding.P_dtbArea = dtbAreaChk
            aCompounding.P_strVer = strHardCodingVer

            Call setFromSize()
            Me.Hide()
            aCompounding.Owner = Me
            aCompounding.TopMost = True
            aCompounding.Height = CommonUtils.P_intHeigth
            aCompounding.Width = CommonUtils.P_intWidth
            ' When P_boolFlg is set, this form's WindowState is set to Maximized while it stays
            ' hidden.
            If (CommonUtils.P_boolFlg) Then
                Me.WindowState = FormWindowState.Maximized
            End If

            aCompounding.Show(Me)

        Catch ex As Exception
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            ' The Finally block re-enables this form even though it is now hidden behind the
            ' compounding window.
            CommonUtils.P_SubEnable(Me)
            Common.CommonLog.Loggers.Out.Info("subMemCompoundingClick(Object, EventArgs) end")
        End Try

    End Sub
#End Region

End Class
