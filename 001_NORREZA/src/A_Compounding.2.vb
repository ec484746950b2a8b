' Lets the user collect product files into a compounding list, remove entries, and merge them into
' one ingredient XML that a new A_IngredientInfo form then opens. Addition passes each chosen file
' to subSetAddCompoud. Delete removes the selected row and its file from the strXmlFile folder.
' Run walks DetailDataSet.CompoundingDataTable in row order, puts each product's name at the front
' of its ingredient hierarchy, scales its amounts, writes the first product into strXMLpath and
' appends the rest, and sums a total weight. Addition creates the comFileIo that Run uses, and
' results also go through CommonUtils global flags.
Imports c1 = GrapeCity.Win.PluginInputMan.Controls
Imports Common
Imports System.Xml
Imports System.IO
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class A_Compounding
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Version string that Run hands on unchanged to the A_IngredientInfo form it opens.
    ''' </summary>
    Public Property P_strVer() As String
        Get
            Return strVer
        End Get
        Set(ByVal value As String)
            strVer = value
        End Set
    End Property

    Public Property P_dtbArea() As System.Data.DataTable
        Get
            Return dtbArea
        End Get
        Set(ByVal value As System.Data.DataTable)
            ' Copy() stores a separate table with the same structure and rows, so later edits to
            ' the caller's table do not reach this form. A Nothing value throws here.
            dtbArea = value.Copy()
        End Set
    End Property

    ''' <summary>
    ''' Form load event
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoading()
        Try

            ' The global CommonUtils.P_boolFlg sets whether the form opens maximized; Run later
            ' gives the next form the same window state.
            If CommonUtils.P_boolFlg Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.WindowState = FormWindowState.Normal
            End If

            CommonLog.Loggers.Out.Info("subLoading() start")

            'Top Most 
            Me.TopMost = False

            'Global Language setup
            Me.subSetLanguage()

            ' The language is applied first, then the compound view and the spread are built.
            Call Me.subSetCompoundView()
            Call Me.subSpreadDisplay()

            ' Turning ShowInTaskbar off here recreated the window handle inside Load, which under
            ' Mono runs Load again without end: the form only keeps its taskbar entry.
            Me.ShowInTaskbar = True
            Me.BringToFront()

            Me.MinimumSize = New System.Drawing.Size(1024, 726)

        Catch ex As Exception
            'Error message

            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            ' Load errors are logged, stored in CommonUtils.errorContent and shown as message
            ' AE00198.
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subLoading() end")
        End Try

    End Sub

    ''' <summary>
    ''' Save button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnSaveClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Addition.Click
        ' Wired to btn_Addition, not a save button: it adds the chosen product files to the
        ' compounding list.
        Try
            '[Log output]
            CommonLog.Loggers.Out.Info("subBtnSaveClick(Object, EventArgs) start")

            'Disbale control
            CommonUtils.P_SubDisable(Me)

            ' The filter offers .shai and .xml files. Several files may be picked at once.
            Dim lstStrOpenFiles As List(Of String) = CommonFileIo.funcStrOpenDialogMulti(ComCConstNORREZA.C_OPEN_PATH, String.Empty, "*.shai|*.shai|*.xml|*.xml")
            If lstStrOpenFiles.Count = 0 Then
                ' Exit Sub inside Try still runs Finally, so controls are re-enabled even when
                ' nothing was picked.
                Exit Sub
            Else
                ' A new CommonFileIo replaces the old one on each addition, and Run uses it later.
                comFileIo = New Common.CommonFileIo
                Dim strIniFilePath = String.Concat(CommonUtils.P_strIecArticleHomePath, "Article.INI")
                Dim strXMLValidationChk As String = String.Empty
                CommonUtils.P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", strIniFilePath, strXMLValidationChk)
                ' Only the first file of a batch is passed True, so subSetAddCompoud can tell the
                ' first call from the rest. The flag turns False after that call.
                Dim blnFirtFlag As Boolean = True
                For Each strTemp As String In lstStrOpenFiles
                    subSetAddCompoud(strTemp, blnFirtFlag)
                    If blnFirtFlag Then
                        blnFirtFlag = False
                    End If
                Next
            End If

        Catch ex As Exception

            'Out log
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00044", 0, "")

        Finally
            'Enable control
            CommonUtils.P_SubEnable(Me)
            '[log output]
            CommonLog.Loggers.Out.Info("subBtnSaveClick(Object, EventArgs) end")

        End Try
    End Sub

    ''' <summary>
    ''' Delete button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnDeleteClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            '[Log output]
            CommonLog.Loggers.Out.Info("subBtnDeleteClick(Object, EventArgs) start")

            'Disbale control
            CommonUtils.P_SubDisable(Me)
            'Check No data Flg
            If DetailDataSet.CompoundingDataTable.Rows.Count = 0 Then
                'Output message
                CommonUtils.P_FuncMsgDisp("AE00061", 0, "")
                ' Exiting here still runs Finally, which re-enables the controls that were
                ' disabled above.
                Exit Sub
            End If
            'Msg output
            Dim intMsgRes As Integer = CommonUtils.P_FuncMsgDisp("AW10031", 1, "")
            If intMsgRes = MsgBoxResult.Cancel Then
                Exit Sub
            End If

            ' strXmlFile is a folder holding the added product files. When it is empty, no file is
            ' deleted and no row is removed, even after the user confirmed.
            If Not String.IsNullOrEmpty(strXmlFile) Then

                strFilesNames = Directory.GetFiles(strXmlFile).OrderBy(Function(f) f).ToArray()
                ' The spread's active row indexes the data table directly, so the grid must list
                ' rows in the same order as CompoundingDataTable.
                Dim intRowIndex = CompoundSpread_Sheet.ActiveRowIndex

                For Each filePath As String In strFilesNames
                    Dim fileName As String = Path.GetFileName(filePath)
                    ' String.Equals is an ordinal, case-sensitive match on the file name only.
                    ' Every file in the folder with that name is deleted.
                    If fileName.Equals(DetailDataSet.CompoundingDataTable(intRowIndex).新ファイル名) Then
                        File.Delete(filePath)
                    End If
                Next

                ' When only one row is left, the data source is detached and the spread row is
                ' removed by hand before the table row goes. Otherwise, removing the row from the
                ' bound table is enough.
                If CompoundSpread_Sheet.RowCount = 1 Then
                    CompoundSpread_Sheet.DataSource = Nothing
                    CompoundSpread_Sheet.Rows.Remove(0, 1)
                    DetailDataSet.CompoundingDataTable.Rows.RemoveAt(intRowIndex)
                Else
                    DetailDataSet.CompoundingDataTable.Rows.RemoveAt(intRowIndex)
                End If
            End If

        Catch ex As Exception

            'Out log
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally

            'Enable control
            CommonUtils.P_SubEnable(Me)
            '[log output]
            CommonLog.Loggers.Out.Info("subBtnDeleteClick(Object, EventArgs) end")

        End Try

    End Sub

    ''' <summary>
    ''' CompoundingRun button click event
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnCompoundingRunClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompoundingRun.Click
        Try
            '[Log output]
            CommonLog.Loggers.Out.Info("subBtnCompoundingRunClick(Object, EventArgs) start")

            'Disable control
            CommonUtils.P_SubDisable(Me)

            ' The grid is restored before funcBlnCompCheck validates the input.
            subRestoreDataGridView()

            '入力チェック
            If funcBlnCompCheck() Then
                ' funcBlnCompCheck returns True when the input fails, and then nothing is written.
                Exit Sub
            Else
                'Msg output
                Dim intMsgRes As Integer = CommonUtils.P_FuncMsgDisp("AW10022", 1, "")
                If intMsgRes = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If

            'Declare and initialize variable 
            Dim strErrMessage As String = String.Empty
            Dim strDecTotal As String = String.Empty
            ' These start empty, so the first write below sets up the header data with no
            ' ingredients.
            Dim dtbInitElementData As New CommonDataSet.IngredientInfoDataTableDataTable
            Dim dtbProductData As New CommonDataSet.ProductDataTableDataTable


            Dim ProductData As CommonDataSet.ProductDataTableRow = dtbProductData.NewProductDataTableRow()
            strXMLpath = Path.Combine(ComCConstNORREZA.P_strTempPath, strXMLName)

            If Not comFileIo.funcBoolExistsFile(strXMLpath) Then
                ' File.Create returns an open stream. Close releases the handle so funcblnWriteXml
                ' can open the file.
                System.IO.File.Create(strXMLpath).Close()
            End If

            If Not CommonXMLFileNORREZA.funcblnWriteXml(strXMLpath, _
                                                      struBaseData, _
                                                      struClientData, _
                                                      struConfirmerData, _
                                                      struPublisherData, _
                                                             ProductData, _
                                                        dtbInitElementData, _
                                                                  Nothing, _
                                                             strErrMessage) Then
                CommonUtils.P_FuncMsgDisp("AE00211", 0, "")
                ' Every failure path shows AE00211 and deletes strXMLpath, so no partly merged
                ' file is left behind.
                comFileIo.SubRemoveFile(strXMLpath)
                Exit Sub
            End If

            strFilesNames = Directory.GetFiles(strXmlFile).OrderBy(Function(f) f).ToArray()
            ' rowIndex moves in step with the For Each, so the indexed reads of
            ' CompoundingDataTable(rowIndex) read the same row as memberValue.
            Dim rowIndex As Integer = 0
            Dim strFilePath As String = String.Empty
            For Each memberValue As CommonDataSet.CompoundingDataTableRow In DetailDataSet.CompoundingDataTable
                strFilePath = Path.Combine(strXmlFile, memberValue.新ファイル名)
                ' Each product gets a new table, so one product's ingredients never carry over to
                ' the next.
                dtbElementData = New CommonDataSet.IngredientInfoDataTableDataTable

                If Not CommonXMLFileNORREZA.funcblnGetElementInfo(strFilePath, dtbElementData, strErrMessage) Then
                    CommonUtils.P_FuncMsgDisp("AE00211", 0, "")
                    comFileIo.SubRemoveFile(strXMLpath)
                    Exit Sub
                End If

                Dim strAddText = String.Empty
                strAddText = DetailDataSet.CompoundingDataTable(rowIndex).製品名_製品情報
                ' "/" separates levels in 階層名称, so slashes in the product name become "_" and the
                ' name stays a single level.
                strAddText = strAddText.Replace("/", "_")
                Dim dblKg As Decimal = 0
                Dim dblEach As Decimal = 0
                Dim decMulti As Decimal = 0
                ' All three branches compute the amount the same way: 使用量 (1 if empty) × 員数 × the
                ' existing 階層員数 (1 if empty). For example, 2 × 3 × 1.5 gives 9. 員数 is converted
                ' with CDec unchecked, so a non-numeric value throws into the outer Catch.
                For row As Integer = 0 To dtbElementData.Rows.Count - 1

                    If String.IsNullOrEmpty(dtbElementData(row).階層名称) Then
                        ' A row with no hierarchy becomes a top-level entry named after the
                        ' product.
                        dtbElementData(row).階層名称 = strAddText
                        dblKg = 0
                        If String.IsNullOrEmpty(DetailDataSet.CompoundingDataTable(rowIndex).使用量) Then
                            dblKg = 1
                        Else
                            dblKg = CDec(DetailDataSet.CompoundingDataTable(rowIndex).使用量)
                        End If
                        dblEach = 0
                        dblEach = CDec(DetailDataSet.CompoundingDataTable(rowIndex).員数)
                        decMulti = 0
                        If String.IsNullOrEmpty(dtbElementData(row).階層員数) Then
                            decMulti = 1
                        Else
                            decMulti = CDec(dtbElementData(row).階層員数)
                        End If
                        ' Products above 99999999 are not stored. The amount is blanked and
                        ' P_blnAmountMaxFlg is set, which produces warning AW10055 after the run.
                        If dblKg * dblEach * decMulti > 99999999 Then
                            dtbElementData(row).階層員数 = ""
                            CommonUtils.P_blnAmountMaxFlg = True
                        Else
                            dtbElementData(row).階層員数 = CommonUtils.convertDecimalNumber(CStr(dblKg * dblEach * decMulti), 1)
                        End If

                    Else
                        ' A path such as "X/B/C" with product "P" becomes "P/B/C": the first
                        ' segment is replaced and the deeper levels are kept.
                        If dtbElementData(row).階層名称.Contains("/") Then
                            Dim secondaryClassificationLayer = String.Empty
                            ' The loop starts at index 1 and rebuilds "/B/C" from every segment
                            ' after the first.
                            For y = 1 To dtbElementData(row).階層名称.Split("/"c).Length - 1
                                secondaryClassificationLayer += "/" + dtbElementData(row).階層名称.Split("/"c)(y)

                            Next

                            dtbElementData(row).階層名称 = strAddText + secondaryClassificationLayer


                            dblKg = 0
                            If String.IsNullOrEmpty(DetailDataSet.CompoundingDataTable(rowIndex).使用量) Then
                                dblKg = 1
                            Else
                                dblKg = CDec(DetailDataSet.CompoundingDataTable(rowIndex).使用量)
                            End If
                            dblEach = 0
                            dblEach = CDec(DetailDataSet.CompoundingDataTable(rowIndex).員数)
                            decMulti = 0
                            If String.IsNullOrEmpty(dtbElementData(row).階層員数) Then
                                decMulti = 1
                            Else
                                decMulti = CDec(dtbElementData(row).階層員数)
                            End If
                            If dblKg * dblEach * decMulti > 99999999 Then
                                dtbElementData(row).階層員数 = ""
                                CommonUtils.P_blnAmountMaxFlg = True
                            Else
                                dtbElementData(row).階層員数 = CommonUtils.convertDecimalNumber(CStr(dblKg * dblEach * decMulti), 1)
                            End If
                        Else
                            ' A one-level name such as "Mix" is nested under the product as
                            ' "P/Mix".
                            dtbElementData(row).階層名称 = strAddText + "/" + dtbElementData(row).階層名称
                            dblKg = 0
                            If String.IsNullOrEmpty(DetailDataSet.CompoundingDataTable(rowIndex).使用量) Then
                                dblKg = 1
                            Else
                                dblKg = CDec(DetailDataSet.CompoundingDataTable(rowIndex).使用量)
                            End If
                            dblEach = 0
                            dblEach = CDec(DetailDataSet.CompoundingDataTable(rowIndex).員数)
                            decMulti = 0
                            If String.IsNullOrEmpty(dtbElementData(row).階層員数) Then
                                decMulti = 1
                            Else
                                decMulti = CDec(dtbElementData(row).階層員数)
                            End If
                            If dblKg * dblEach * decMulti > 99999999 Then
                                dtbElementData(row).階層員数 = ""
                                CommonUtils.P_blnAmountMaxFlg = True
                            Else
                                dtbElementData(row).階層員数 = CommonUtils.convertDecimalNumber(CStr(dblKg * dblEach * decMulti), 1)
                            End If

                        End If
                    End If

                Next

                ''First data write xml
                If rowIndex = 0 Then
                    ' The first product is written with funcblnWriteXml together with the header
                    ' structures. Each later product is appended with funcblnAddElementInfo, so
                    ' the order of these calls matters.
                    If Not CommonXMLFileNORREZA.funcblnWriteXml(strXMLpath, _
                                                      struBaseData, _
                                                      struClientData, _
                                                      struConfirmerData, _
                                                      struPublisherData, _
                                                             ProductData, _
                                                        dtbElementData, _
                                                                  Nothing, _
                                                             strErrMessage) Then
                        CommonUtils.P_FuncMsgDisp("AE00211", 0, "")
                        comFileIo.SubRemoveFile(strXMLpath)
                        Exit Sub
                    End If
                Else
                    If Not CommonXMLFileNORREZA.funcblnAddElementInfo(strXMLpath, dtbElementData, strErrMessage) Then
                        CommonUtils.P_FuncMsgDisp("AE00211", 0, "")
                        comFileIo.SubRemoveFile(strXMLpath)
                        Exit Sub
                    End If
                End If


                '1KGの時の総重量を計算する
                dblEach = 0
                ' The amount inputs are read again here for the total-weight sum, not for the
                ' hierarchy amounts above.
                dblEach = CDec(DetailDataSet.CompoundingDataTable(rowIndex).員数)
                '使用量
                dblKg = 0
                If String.IsNullOrEmpty(DetailDataSet.CompoundingDataTable(rowIndex).使用量) Then
                    dblKg = 1
                Else
                    dblKg = CDec(DetailDataSet.CompoundingDataTable(rowIndex).使用量)
                End If

                '1KGの時の総重量を計算する
                Dim KGa As Decimal = 0
                ' An empty product mass counts as 1.
                If String.IsNullOrEmpty(DetailDataSet.CompoundingDataTable(rowIndex).質量_製品情報) Then
                    KGa = 1
                Else
                    KGa = CDec(DetailDataSet.CompoundingDataTable(rowIndex).質量_製品情報)
                End If

                ' The KG unit constant scales the mass by 1000 and the MG constant by 1/1000. Any
                ' other unit is left as entered.
                If C_MASSUNIT_KG.Equals(DetailDataSet.CompoundingDataTable(rowIndex).質量単位_製品情報) Then
                    KGa = KGa * 1000
                ElseIf C_MASSUNIT_MG.Equals(DetailDataSet.CompoundingDataTable(rowIndex).質量単位_製品情報) Then
                    KGa = KGa / 1000
                End If

                Dim dblTotalTemp As Decimal = 0
                If Not String.IsNullOrEmpty(strDecTotal) Then
                    dblTotalTemp = CDec(strDecTotal)
                End If

                ' The running total is kept as a formatted string and parsed again each time. For
                ' example, mass 0.5 in the KG unit (500), 使用量 2 and 員数 3 add 3000.
                strDecTotal = CommonUtils.convertDecimalNumber(CStr(dblTotalTemp + (KGa * dblKg * dblEach)), 1)
                rowIndex += 1

            Next

            'Xml file merge
            Dim strTempXmlPath As String = String.Empty


            ' The merged file is copied into a work folder before
            ' A_BasicInfo.subClearCompoundingInfo runs.
            strTempXmlPath = Path.Combine(ComCConstNORREZA.P_strTempPath, strTempWork)
            If Not comFileIo.funcBoolExistsFolder(strTempXmlPath) Then
                comFileIo.funcBoolCreateFolder(strTempXmlPath)
            End If
            comFileIo.funcCopyFile(strXMLpath, Path.Combine(strTempXmlPath, Path.GetFileName(strXMLpath)))

            A_BasicInfo.subClearCompoundingInfo()

            ' If the clear call removed the merged file, it is put back from the work copy.
            If Not comFileIo.funcBoolExistsFile(strXMLpath) Then
                comFileIo.funcCopyFile(Path.Combine(strTempXmlPath, Path.GetFileName(strXMLpath)), Path.Combine(ComCConstNORREZA.P_strTempPath, Path.GetFileName(strXMLpath)))

            End If
            '消し始める
            comFileIo.funcBoolRemoveAll(strXmlFile, True)
            ' Both the folder of added product files and the work copy are deleted. Only the
            ' merged file at strXMLpath remains.
            comFileIo.funcBoolRemoveAll(strTempXmlPath, True)

            ' The spread is detached from its data before the form closes.
            CompoundSpread_Sheet.DataSource = Nothing
            aIngredientInfo = New A_IngredientInfo()
            ' The next form receives the merged file path, the area table, the summed weight, the
            ' compounding flag and the version.
            aIngredientInfo.P_strTempPath = strXMLpath

            aIngredientInfo.P_dtbArea = P_dtbArea
            aIngredientInfo.P_decWeight = strDecTotal

            aIngredientInfo.P_blnCompounding = True

            aIngredientInfo.P_strVer = P_strVer
            blnBack = True

            ' setFromSize is called before the size is read back from CommonUtils.P_intHeigth and
            ' P_intWidth.
            setFromSize()
            aIngredientInfo.Height = CommonUtils.P_intHeigth
            aIngredientInfo.Width = CommonUtils.P_intWidth
            If Me.WindowState = FormWindowState.Maximized Then
                aIngredientInfo.WindowState = FormWindowState.Maximized
            Else
                aIngredientInfo.WindowState = FormWindowState.Normal
            End If
            ' The new form takes this form's owner, and then this form closes and disposes itself.
            aIngredientInfo.Owner = Me.Owner
            aIngredientInfo.Show(Owner)
            Me.Close()
            Me.Dispose()

            ' These messages appear after this form has closed. Each warning flag is cleared after
            ' it is shown, so the next run does not repeat it.
            CommonUtils.P_FuncMsgDisp("AI00002", 0, "")

            If CommonUtils.P_blnConvMaxFlg Then
                Common.CommonUtils.P_FuncMsgDisp("AW10054", 0, "")
                CommonUtils.P_blnConvMaxFlg = False
            End If

            If CommonUtils.P_blnAmountMaxFlg Then

                CommonUtils.P_FuncMsgDisp("AW10055", 0, "")
                CommonUtils.P_blnAmountMaxFlg = False
            End If

        Catch ex As Exception

            ' Any exception, including a failed CDec on a row value, ends the run here with
            ' message AE00198.
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            'Enable control
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out.Info("subBtnCompoundingRunClick(Object, EventArgs) end")
        End Try

    End Sub

End Class
