' Configures the product list grid on the basic-information form and checks the judgement-criteria
' versions of the selected rows, then exports a dataset to an Excel workbook through the IMH01
' dialog. subSpreadDisplay sets each column's cell type, visibility, locking, key bindings, font
' and sorting. It ends by calling setLockColor, so locked columns are greyed only after their
' Locked flags are set. The two version checks read only rows whose selection checkbox is ticked
' and compare stored versions against the shared maximum versions. NORREZA01Print keeps the time
' and the reference number in shared fields, and these must be assigned before subExcelOutput
' because they form the output file name.
Imports System.Data.SQLite
Imports System.IO
Imports Common
Imports Common.CommonUtils
Imports Common.CommonLog
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win
Imports System.Runtime.InteropServices
Imports GrapeCity.Win.Spread.InputMan.CellType
Imports GrapeCity.Win.Spread.InputMan
Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are column indexes into BasicSpread_Sheet, so reordering members moves every column
    ''' setting and check below; No is -1 and refers to no column.
    ''' </summary>
    Public Enum enmDataGridCol    '2014/11/25
        No = -1      '選択
        DtlSelected = 0      '選択
        C_ProductName = 1    '製品の品名
        C_ProductNo = 2      '製品の型番
        P_ProductName = 3    '親階層製品の品名
        P_ProductNo = 4      '親階層製品の型番
        MakerName = 5        '製造事業者名
        Mass = 6              '質量（重量）
        MassUnit = 7           '質量単位
        SeriesName = 8       '品名シリーズ名
        ReportingUnit = 9    '報告単位
        Comment = 10         'コメント
        ContentSynthesisJudge = 11   '含有成分合算判断
        PublishDate = 12             '発行日
        ChangeDate = 13              '最終変更日
        AmendmentHistry = 14         '改訂履歴
        IngredientInfo = 15           '構成部材
        RegulationInfo = 16           '適用除外法令
        OutputSituation = 17      '出力状況
        TakingXML_Sts = 18             'XML取込状況
        CorrespondenceEria = 19
        AllVer = 20
        filePath = 21
        ''' <summary>
        ''' StatusFlg and the ID, decision-time and database-version columns below are hidden in
        ''' subSpreadDisplay, but the version checks still read them.
        ''' </summary>
        StatusFlg = 22

        IngredientID = 23
        RegulationID = 24
        I_DecisionTime = 25
        R_DecisionTime = 26
        TakingXML_Sts_ID = 27
        IEC62474DbVer = 28
    End Enum

    Private Sub A_BasicInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        subLoading()
    End Sub

    '''<summary>
    '''スプレッド表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSpreadDisplay()

        Loggers.Out().Info("subSpreadDisplay() start")

        Try
            ' The checkbox shows or hides indexes 1 and 2, C_ProductName and C_ProductNo,
            ' together.
            If chk_ClientInfoInputted.Checked Then
                Me.BasicSpread_Sheet.Columns(1).Visible = True
                Me.BasicSpread_Sheet.Columns(2).Visible = True
            Else
                Me.BasicSpread_Sheet.Columns(1).Visible = False
                Me.BasicSpread_Sheet.Columns(2).Visible = False
            End If


            ' These ID and version columns stay hidden but hold the values that
            ' funcIECSubtanceVerChk and funcDetailVersionsChk read.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.IngredientID).Visible = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.RegulationID).Visible = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.I_DecisionTime).Visible = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.R_DecisionTime).Visible = False

            Me.BasicSpread_Sheet.Columns(enmDataGridCol.StatusFlg).Visible = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.TakingXML_Sts_ID).Visible = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.IEC62474DbVer).Visible = False


            ' setLockColor paints every locked column grey at the end, so locking another column
            ' here also changes its colour.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.OutputSituation).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ChangeDate).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.IngredientInfo).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.RegulationInfo).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ContentSynthesisJudge).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.TakingXML_Sts).Locked = True
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.CorrespondenceEria).Locked = True

            ' Freezes indexes 0 to 4 (checkbox, child name and number, parent name and number), so
            ' they stay visible while scrolling right.
            Me.BasicSpread_Sheet.FrozenColumnCount = 5
            '----spreadのスクロールバーを常に表示する
            Me.BasicSpread.ScrollBarTrackPolicy = ScrollBarTrackPolicy.Both

            '単位
            Dim strComBoxItem() = {C_MG, "g", C_KG}
            ' The displayed items and the stored item data use the same three unit strings.
            comboCellTypeMassUnit.Items = strComBoxItem

            comboCellTypeMassUnit.ItemData = strComBoxItem
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.MassUnit).CellType = comboCellTypeMassUnit
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.MassUnit).HorizontalAlignment = CellHorizontalAlignment.Center

            Dim strComBoxItems() = {C_PIECE, "g", C_KG, C_CM2, C_M2, C_CM3, C_M3, C_CM, "m", "l"}
            comboCellTypeReportingUnit.Items = strComBoxItems
            comboCellTypeReportingUnit.ItemData = strComBoxItems
            ' Only the displayed text of the first reporting unit is replaced with the translated
            ' label; because EditorValue is ItemData, the cell value comes from ItemData rather
            ' than from the shown text.
            comboCellTypeReportingUnit.Items(0) = language.funcstrTranslatestr(Me.Name, "lbl_Com_Entries", "")
            comboCellTypeReportingUnit.EditorValue = EditorValue.ItemData
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ReportingUnit).CellType = comboCellTypeReportingUnit
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ReportingUnit).HorizontalAlignment = CellHorizontalAlignment.Center

            '数値前ゼロあり（文字列セルタイプ）
            Dim cellTypeText = New GcTextBoxCellType() With {
                .Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd,
                .EllipsisString = "…",
                .WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.WordWrap,
                .Multiline = True
            }

            ' One shared multiline, word-wrapping text type serves the free-text columns, and
            ' Hiragana IME starts them in Japanese input mode.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.C_ProductName).CellType = cellTypeText
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.C_ProductName).ImeMode = ImeMode.Hiragana
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.P_ProductName).CellType = cellTypeText
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.P_ProductName).ImeMode = ImeMode.Hiragana
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.MakerName).CellType = cellTypeText
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.MakerName).ImeMode = ImeMode.Hiragana
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.SeriesName).CellType = cellTypeText
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.SeriesName).ImeMode = ImeMode.Hiragana
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.Comment).CellType = cellTypeText
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.Comment).ImeMode = ImeMode.Hiragana


            '質量（重量）追加
            Dim cellTypeText_inputman = New GcTextBoxCellType() With {
                                    .Ellipsis = GrapeCity.Win.Spread.InputMan.CellType.EllipsisMode.EllipsisEnd,
                                    .EllipsisString = "…",
                                    .WrapMode = GrapeCity.Win.Spread.InputMan.CellType.WrapMode.WordWrap
                                    }

            'Mass Column
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.Mass).CellType = cellTypeText_inputman
            ' The NumberCell assignment further down replaces this cell type for Mass, so only the
            ' centre alignment set here remains.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.Mass).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.C_ProductNo).CellType = cellTypeText_inputman
            ' Product number columns use Alpha IME, so codes are typed in single-byte alphanumeric
            ' mode.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.C_ProductNo).ImeMode = ImeMode.Alpha
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.P_ProductNo).CellType = cellTypeText_inputman
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.P_ProductNo).ImeMode = ImeMode.Alpha

            '改訂履歴
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.AmendmentHistry).CellType = cellTypeText_inputman
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.AmendmentHistry).ImeMode = ImeMode.Alpha
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.AmendmentHistry).HorizontalAlignment = CellHorizontalAlignment.Center


            '-----------------------------------------------------------------
            '日付のセルタイプを作成
            dateCellType.UserDefinedFormat = "yyyy-MM-dd"
            ' UserDefined makes the yyyy-MM-dd pattern above take effect; ChangeDate is also
            ' locked, so it only displays.
            dateCellType.DateTimeFormat = DateTimeFormat.UserDefined
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.PublishDate).CellType = dateCellType
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ChangeDate).CellType = dateCellType
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.PublishDate).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.ChangeDate).HorizontalAlignment = CellHorizontalAlignment.Center

            Dim NumberCell As New NumberCellType '数値セルタイプを指定
            ' Mass accepts 0 to 99999.9999 with up to four decimals; with FixedPoint False, for
            ' example, 12.5 is not padded to 12.5000.
            NumberCell.MaximumValue = 99999.9999
            NumberCell.MinimumValue = 0
            NumberCell.DecimalPlaces = 4
            NumberCell.FixedPoint = False
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.Mass).CellType = NumberCell

            'Check Box
            ChkBoxCellType.TextAlign = ButtonTextAlign.TextBottomPictureTop
            ' The ticked state of this checkbox column is what CBool reads in both version checks
            ' to pick rows.
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.DtlSelected).CellType = ChkBoxCellType
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.DtlSelected).HorizontalAlignment = CellHorizontalAlignment.Center
            Me.BasicSpread_Sheet.Columns(enmDataGridCol.DtlSelected).VerticalAlignment = CellVerticalAlignment.Center

            '属性表シート上で各セルの設定を表示
            Me.BasicSpread.TextTipPolicy = TextTipPolicy.Fixed

            Dim strInputMap As InputMap
            ' Bindings go on both the ancestor-of-focused and focused maps, so Ctrl+V, Ctrl+X, F2
            ' and Enter act the same whether a cell editor or the grid has focus; pasting values
            ' only keeps the column formatting set above.
            strInputMap = Me.BasicSpread.GetInputMap(InputMapMode.WhenAncestorOfFocused)
            '値貼り付け
            strInputMap.Put(New Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            '切り取り
            strInputMap.Put(New Keystroke(Keys.X, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            '編集モードに入る（最後のカーソル位置）
            strInputMap.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)
            'Enterキーを下移動に変更
            strInputMap.Put(New Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)


            Dim strInputMap2 As InputMap
            ' The same four bindings are repeated for when the grid itself has focus, and Enter
            ' moves down one row.
            strInputMap2 = Me.BasicSpread.GetInputMap(InputMapMode.WhenFocused)
            '値貼り付け
            strInputMap2.Put(New Keystroke(Keys.V, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardPasteValues)
            '切り取り
            strInputMap2.Put(New Keystroke(Keys.X, Keys.Control), FarPoint.Win.Spread.SpreadActions.ClipboardCutDataOnly)
            'Enterキーを下移動に変更
            strInputMap2.Put(New Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.MoveToNextRow)
            '編集モードに入る（最後のカーソル位置）
            strInputMap2.Put(New Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

            'Spread Cell Font
            Dim fontSpread As Font = New Font("メイリオ", P_sinFont)

            ' Font and height 25 are applied only to rows that exist now, so rows added after this
            ' call keep the defaults; the work grows as rows times columns.
            For i = 0 To BasicSpread_Sheet.RowCount - 1
                For j = 0 To BasicSpread_Sheet.ColumnCount - 1
                    BasicSpread_Sheet.Cells(i, j).Font = fontSpread

                Next
                BasicSpread_Sheet.SetRowHeight(i, 25)
            Next

            'column設定
            For l_intCol As Integer = 1 To BasicSpread_Sheet.ColumnCount - 1
                ' Starting at index 1 leaves the checkbox column unsortable, while every other
                ' column sorts ascending on a header click.
                BasicSpread_Sheet.Columns(l_intCol).SortIndicator = Model.SortIndicator.Ascending
                BasicSpread_Sheet.Columns(l_intCol).ShowSortIndicator = True
                BasicSpread_Sheet.Columns(l_intCol).AllowAutoSort = True
            Next

            'Ascendingシンボル表示
            Me.BasicSpread_Sheet.ColumnHeaderAutoSortIndex = 1

            'ロックカラムを色で表示
            setLockColor()

            ' Fonts for the rest of the form's controls are applied after the grid setup is
            ' complete.
            Dim form As Form = Me
            '全てのコントロールにフォントを設定する
            P_SubSetControlFont(form)

        Catch ex As Exception
            ' The error is passed back to the caller, and the Finally block still logs the end.
            Throw ex
        Finally
            Loggers.Out().Info("subSpreadDisplay() end")
        End Try
    End Sub

    '''<summary>
    '''フォームサイズ設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setFromSize()
        Loggers.Out().Info("setFromSize() start")
        Try
            ' Size is stored only while the window is not maximized, so P_intHeigth and P_intWidth
            ' keep the last normal size and P_boolFlg records whether it was maximized.
            If Me.WindowState = FormWindowState.Maximized Then
                P_boolFlg = True
            Else
                P_boolFlg = False
                P_intHeigth = Me.Height
                P_intWidth = Me.Width
            End If
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("setFromSize() end")
        End Try
    End Sub

    '''<summary>
    '''デフォル色
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub setLockColor()
        Loggers.Out().Info("setLockColor() start")

        Try
            Dim i As Integer
            Dim j As Integer

            ' Colours are chosen from each column's Locked flag, so this must run after locking;
            ' with zero rows neither the cell nor the column colours change.
            For i = 0 To BasicSpread_Sheet.RowCount - 1
                For j = 0 To BasicSpread_Sheet.ColumnCount - 1
                    'ロックカラムを色で表示()
                    If BasicSpread_Sheet.Columns(j).Locked = True Then
                        ' Grey 216,216,216 marks a locked column at both cell and column level,
                        ' and white marks an editable one.
                        BasicSpread_Sheet.Cells(i, j).BackColor = Color.FromArgb(216, 216, 216)
                        BasicSpread_Sheet.Columns(j).BackColor = Color.FromArgb(216, 216, 216)
                    Else
                        BasicSpread_Sheet.Cells(i, j).BackColor = Color.White
                        BasicSpread_Sheet.Columns(j).BackColor = Color.White
                    End If
                Next
            Next

        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("setLockColor() end")
        End Try
    End Sub

    ''' <summary>
    ''' Returns -1 at the first ticked row with a non-empty RegulationID whose IEC62474DbVer gets a
    ''' negative result from funcVerChk against P_IECSubStanceListMaxVersion, otherwise 0; an empty
    ''' cell counts as unticked and as an empty string because CBool turns Nothing into False and
    ''' Nothing compares equal to an empty string.
    ''' </summary>
    Private Function funcIECSubtanceVerChk() As Integer
        Try
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                If CBool(BasicSpread_Sheet.Cells(i, enmDataGridCol.DtlSelected).Value) Then
                    If CStr(BasicSpread_Sheet.Cells(i, enmDataGridCol.RegulationID).Value) <> String.Empty Then
                        If funcVerChk(CStr(BasicSpread_Sheet.Cells(i, enmDataGridCol.IEC62474DbVer).Value), P_IECSubStanceListMaxVersion) < 0 Then
                            Return -1
                        End If
                    End If

                End If
            Next

            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 選択データの判断基準バージョンチェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcDetailVersionsChk() As String()

        ' Slot 0 receives the relation-version message code and slot 1 the substance-version code;
        ' a slot stays Nothing when no ticked row triggers it, so each code appears once however
        ' many rows fail, while every failing row is still coloured.
        Dim arrMsg As String() = New String(2) {}
        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
            If Not CBool(BasicSpread_Sheet.Cells(i, enmDataGridCol.DtlSelected).Value) Then
                Continue For
            End If
            ' AllVer is split into a substance version and a relation version; if either part is
            ' empty, both fall back to the maximum versions.
            Dim arrStr As String() = P_getSubStanceAndIECReleationVersion(CStr(BasicSpread_Sheet.Cells(i, enmDataGridCol.AllVer).Value))
            If String.IsNullOrEmpty(arrStr(0)) Or String.IsNullOrEmpty(arrStr(1)) Then
                ' These shared current-version fields are overwritten for each ticked row, so
                ' after the loop they hold the last ticked row's values.
                P_strSubStanceCurVersion = P_strSubStanceMaxVersion
                P_MIECRelationCurVersion = P_MIECRelationMaxVersion
            Else
                P_strSubStanceCurVersion = arrStr(0)
                P_MIECRelationCurVersion = arrStr(1)
            End If

            ' A RegulationID of the string 3 skips the relation check, and an IngredientID of 3
            ' skips the substance check below.
            If CStr(BasicSpread_Sheet.Cells(i, enmDataGridCol.RegulationID).Value) <> "3" Then
                If funcVerChk(P_MIECRelationCurVersion, P_MIECRelationMaxVersion) < 0 Then '判断基準バージョン
                    arrMsg(0) = "AE00253"
                    ' Both checks mark the same AllVer cell, so a row failing either one is
                    ' coloured there.
                    P_SubSetErrorColor(BasicSpread_Sheet, i, enmDataGridCol.AllVer, True)
                End If
            End If

            If CStr(BasicSpread_Sheet.Cells(i, enmDataGridCol.IngredientID).Value) <> "3" Then
                If funcVerChk(P_strSubStanceCurVersion, P_strSubStanceMaxVersion) < 0 Then '判断基準バージョン(物質）
                    arrMsg(1) = "AE00254"
                    P_SubSetErrorColor(BasicSpread_Sheet, i, enmDataGridCol.AllVer, True)
                End If
            End If

        Next
        Return arrMsg
    End Function

End Class
Public Class NORREZA01Print
    ''' <summary>
    ''' Shared fields outlive any instance: set them through NowTime and ReferenceNo before
    ''' subExcelOutput, and they keep their values for later exports.
    ''' </summary>
    Private Shared strNowTime As String = String.Empty
    Private Shared strhakkoban As String = String.Empty
    Private imhForm As IMH01
    Private Const C_FORMART_DATE As String = "yyyyMMdd"
    ''' <summary>
    '''現在時刻を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared WriteOnly Property NowTime As String
        Set(value As String)
            strNowTime = value
        End Set
    End Property
    ''' <summary>
    '''発行番号を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared WriteOnly Property ReferenceNo As String
        Set(value As String)
            strhakkoban = value
        End Set
    End Property
    Private Const C_LIST_BASICINFO As String = "_List_BasicInfo_"
    Private Const C_XLSX As String = ".xlsx"
    ''' <summary>
    ''' Excel出力処理_inteliSearch製品一覧出力
    ''' </summary>
    ''' <param name="dsOutput"></param>
    ''' <remarks></remarks>
    Public Shared Sub subExcelOutput(ByVal dsOutput As DataSet)


        Try
            Loggers.Out().Info("subExcelOutput(dsOutput) start")

            Dim strExcelTempletFolder As String = String.Empty
            Dim strExcelTemplet As String = String.Empty
            Dim strOutputFileName As String = String.Empty
            '出力対象の画面ID設定
            IMH01.subSetFormID(A_BasicInfo.Name)
            '出力テンプレートファイル保存先フォルダパス設定
            strExcelTempletFolder = Path.Combine(P_strIecArticleHomePath, "EXCEL")
            IMH01.subSetExcelTemplateFolder(strExcelTempletFolder)
            '出力テンプレートファイル名設定
            If (P_strLanName.Equals("Chinese")) Then
                strExcelTemplet = "A_BaseInfo_Template_chn" + C_XLSX
            ElseIf (P_strLanName.Equals("Japanese")) Then
                strExcelTemplet = "A_BaseInfo_Template_jpn" + C_XLSX
            ElseIf (P_strLanName.Equals("English")) Then
                strExcelTemplet = "A_BaseInfo_Template_eng" + C_XLSX
            End If

            Dim efIo As New CommonFileIo
            ' When the template file is missing, message AE00076 is shown and the export stops
            ' before IMH01 receives the file name or the data.
            If Not efIo.funcBoolExistsFile(Path.Combine(strExcelTempletFolder, strExcelTemplet)) Then
                'テンプレートファイルが存在しない場合　アラートを表示
                P_FuncMsgDisp("AE00076", 0, "")
                Exit Sub
            End If
            IMH01.subSetExcelTemFileName(strExcelTemplet)
            '出力ファイル名設定
            '該当機能を使用する場合は、ファイル名にタイトル、バージョンを含める
            '([機能ID]-[一覧名等のタイトル]-出力日[yyyyMMdd].xlsx)
            '「日@検索履歴名 yyyyMMdd」の形式
            '出力ファイル保存先パス設定
            IMH01.subSetExcelFolderPath(ComCConstNORREZA.P_strTempPath)
            ' The name is the function ID, _List_BasicInfo_, the time, an underscore and the
            ' reference number; for example, NowTime T and ReferenceNo R give
            ' ID_List_BasicInfo_T_R.xlsx.
            IMH01.subSetExcelFileName(P_strFunctionIdNORREZA01 & C_LIST_BASICINFO + strNowTime + "_" + strhakkoban & C_XLSX)
            '出力設定
            IMH01.subSetOutputDt(dsOutput)
            ' The label repeats the same expression, so the dialog shows the name passed to
            ' subSetExcelFileName.
            IMH01.lbl_fileName.Text = P_strFunctionIdNORREZA01 & C_LIST_BASICINFO + strNowTime + "_" + strhakkoban & C_XLSX
            '基準バージョン設定
            IMH01.subSetConsolidatedVer(P_strConsolidatedVersion)
            IMH01.subSetSubstanceVer(P_strSubStanceMaxVersion)
            ' The tool version is a fixed literal, while the other versions come from the shared
            ' values; every setting is pushed onto IMH01 before the modal ShowDialog, which
            ' returns only when the dialog closes.
            IMH01.subSetToolVer("chemSHERPA-A1.07.00")
            '情報シートモーダルウィンドウ表示
            IMH01.ShowDialog()

        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subExcelOutput(dsOutput) end")
        End Try

    End Sub


End Class
