' Backs the form's caller-supplied state (product data, weight and unit, area table, input state,
' compounding flag, temp XML path) with properties over fields declared in another part of the
' class, which subLoad then consumes. subLoad fills the header boxes and loads ingredient rows
' from the temp XML into DetailDataSet. It pads the rows, refreshes the grid, binds it and, when
' compounding is on, recalculates and truncates the product mass. The Excel menu builds print
' tables from a copy of the detail table and passes them to IAB01Print. The error-check button
' rebuilds the grid state, collects errors into a table, sets intErrorState and shows any errors
' in a separate window.
Imports Common
Imports Common.CommonUtils
Imports System.Drawing.Printing

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "プロパティー"

    Public Property P_strRegulationInfo() As String
        Get
            Return _strRegulationInfo
        End Get
        Set(ByVal value As String)
            _strRegulationInfo = value
        End Set
    End Property

    'バージョン
    Public Property P_strVer() As String
        Get
            Return _strVer
        End Get
        Set(ByVal value As String)
            _strVer = value
        End Set
    End Property

    '一時保存パス
    Public Property P_strTempPath() As String
        Get
            ' When this path is not blank, subLoad reads the ingredient rows from the XML file at
            ' this path into DetailDataSet.
            Return _strTempPath
        End Get
        Set(ByVal value As String)
            _strTempPath = value
        End Set
    End Property

    '商品番号
    Public Property P_strProductNo() As String
        Get
            Return _strProductNo
        End Get
        Set(ByVal value As String)
            _strProductNo = value
        End Set
    End Property

    '商品名
    Public Property P_strProductName() As String
        Get
            Return _strProductName
        End Get
        Set(ByVal value As String)
            _strProductName = value
        End Set
    End Property

    '商品名
    Public Property P_strDecisionTime() As String
        Get
            ' The backing field is _streDecisionTime; subLoad shows the value in txt_DecisionTime.
            Return _streDecisionTime
        End Get
        Set(ByVal value As String)
            _streDecisionTime = value
        End Set
    End Property

    '規制パターン決定時の商品名
    Public Property P_strRegulationDecisionTime() As String
        Get
            Return _strRegulationDecisionTime
        End Get
        Set(ByVal value As String)
            _strRegulationDecisionTime = value
        End Set
    End Property

    '規制対象与否判断
    Public Property P_strRegulationContentJudge() As String
        Get
            Return _strRegulationContentJudge
        End Get
        Set(ByVal value As String)
            _strRegulationContentJudge = value
        End Set
    End Property

    '商品重量
    Public Property P_strProductMass() As String
        Get
            Return _strProductMass
        End Get
        Set(ByVal value As String)
            _strProductMass = value
        End Set
    End Property

    '対象エリア
    Public Property P_dtbArea() As DataTable
        Get
            Return _dtbArea
        End Get
        Set(ByVal value As DataTable)
            ' A copy of the caller's table is stored, so later changes to the caller's table do
            ' not reach the form; the value must not be Nothing because Copy is called on it.
            _dtbArea = value.Copy
        End Set
    End Property

    '重量
    Public Property P_decWeight() As String
        Get
            ' Despite the dec prefix this is text: subLoad parses it with Decimal.TryParse and
            ' writes back a Decimal that is implicitly converted to its string form, in grams.
            Return _decWeight
        End Get
        Set(ByVal value As String)
            _decWeight = value
        End Set
    End Property

    '単位
    Public Property P_strWeightUnit() As String
        Get
            Return _strWeightUnit
        End Get
        Set(ByVal value As String)
            _strWeightUnit = value
        End Set
    End Property

    '入力状態
    Public Property P_strInputState() As String
        Get
            ' subLoad treats empty or "3" as reference mode when padding rows, sets "2" when
            ' compounding and switches to the finalized view for "1".
            Return _strInputState
        End Get
        Set(ByVal value As String)
            _strInputState = value
        End Set
    End Property

    '調達可能化
    Public Property P_blnCompounding() As Boolean
        Get
            ' When True, subLoad forces the input state to "2" and recomputes the product mass
            ' shown on screen.
            Return _blnCompounding
        End Get
        Set(ByVal value As Boolean)
            _blnCompounding = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Load処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad()
        CommonLog.Loggers.Out.Info("subLoad() start")
        Try
            ' P_boolFlg chooses between opening maximized and at normal size.
            If P_boolFlg Then
                '最大化
                Me.WindowState = Windows.Forms.FormWindowState.Maximized
            Else
                Me.WindowState = Windows.Forms.FormWindowState.Normal
            End If
            'フォームを常時最前面ではない設定にする
            Me.TopMost = False
            'メニュー再描画
            Dim colors As Color
            colors = Color.FromArgb(7, 73, 149)
            Me.MenuStrip1.Renderer = New CustomMenuStrip(colors)
            Dim strRet As String = String.Empty

            '言語対応
            subSetLanguage()

            txt_ProductNo.Text = P_strProductNo
            txt_ProductName.Text = P_strProductName
            txt_DecisionTime.Text = P_strDecisionTime
            ' The unit is appended only when a mass exists, e.g. "12.5" and "g" give "12.5g" and
            ' an empty mass stays empty; IIf returns Object, hence ToString.
            txt_ProductMass.Text = P_strProductMass & IIf(String.IsNullOrEmpty(P_strProductMass), String.Empty, P_strWeightUnit).ToString
            ' 対象エリア
            txt_ObjectEria.Text = funcstrArea()

            ' AndAlso skips the XML read when the path is blank; a failed read shows the returned
            ' message and loading continues with whatever rows exist.
            If Not String.IsNullOrWhiteSpace(_strTempPath) _
                    AndAlso Not CommonXMLFileNORREZA.funcblnGetElementInfo(_strTempPath, DetailDataSet.IngredientInfoDataTable, strRet) Then
                P_FuncMsgDisp(strRet, 0, "")
            End If

            'マージするカラムに枠をセットする
            subSetMargeNumber()

            'データセットに明細データがない、もしくは、参照モードの場合
            If DetailDataSet.IngredientInfoDataTable.Rows.Count = 0 OrElse String.IsNullOrEmpty(P_strInputState) OrElse "3".Equals(P_strInputState) Then

                ' The loop runs from the current row count up to 3 inclusive, so the table ends
                ' with at least four rows: 0 rows adds 4, 2 rows adds 2, and 5 rows adds none.
                ' Each new row takes the next value of the shared class, parts and quality
                ' counters, so rows added later keep counting from there.
                For intCount As Integer = DetailDataSet.IngredientInfoDataTable.Rows.Count To 3
                    '空行を追加する
                    Dim drNew As CommonDataSet.IngredientInfoDataTableRow = funcdrNewDetailRow()
                    intNewClassNo += 1
                    drNew.NewClassNo = intNewClassNo
                    intNewPartsNo += 1
                    drNew.NewPartsNo = intNewPartsNo
                    intNewQualiNo += 1
                    drNew.NewQualiNo = intNewQualiNo
                    DetailDataSet.IngredientInfoDataTable.Rows.Add(drNew)
                Next
            End If

            '連番を表示する
            subPaintNo()

            'グリッドの明細行タイトルを設定
            subSetDetailTitle()

            '物質情報を更新する
            subUpdateSubstanceInfo(False, True)

            subSetAllNullFlg(-1)

            ''マージする
            subSetMargeFlg()

            ' オートヘッダ無効
            IngredientSpread_Sheet.DataAutoHeadings = False

            'グリッドにデータをセットする
            IngredientSpread_Sheet.DataSource = DetailDataSet.IngredientInfoDataTable

            If P_blnCompounding Then
                'FINALIZESTATE
                P_strInputState = "2"
                '納品可能化の場合
                Dim decProductMass As Decimal
                Dim strMassunit As String
                Dim decRegWeight As Decimal '小数第４位切り捨て用

                '初期化
                decProductMass = 0

                If P_blnCompounding Then
                    '納品可能化の設定を行っている場合は、重量は総成分含有量(dgv)のMSの計を引き渡す
                    Decimal.TryParse(P_decWeight, decProductMass)

                    ' TryParse leaves 0 for unparseable text too, so a missing weight falls back
                    ' to the total computed from a copy of the detail table, leaving the bound
                    ' grid data untouched.
                    If decProductMass = 0 Then

                        '0の場合、dgvより総成分含有量(dgv)の計算を行う
                        Dim tempdtSub As DataTable = DetailDataSet.IngredientInfoDataTable.Copy
                        Dim tmpdtbMassTotail As DataTable = funcdtbPrintMassTotail(tempdtSub)

                        '商品重量
                        decProductMass = funGetMass(tmpdtbMassTotail)
                    End If

                    'gに変換
                    strMassunit = "g"

                    ' Truncation to four decimals happens in the unit that will be displayed. For
                    ' example, 0.123456789 g becomes 123.456789 mg, is floored to 123.4567 and
                    ' returned as 0.1234567 g. Likewise, 1234.56789 g becomes 1.23456789 kg, is
                    ' floored to 1.2345 and returned as 1234.5 g.
                    If decProductMass < 1 Then
                        '小数第４位で切り捨て
                        decRegWeight = Math.Floor(decProductMass * 1000 * 10000) / 10000
                        'gに戻す
                        decProductMass = decRegWeight / 1000
                    ElseIf decProductMass > 999 Then
                        '小数第４位で切り捨て
                        decRegWeight = Math.Floor(decProductMass / 1000 * 10000) / 10000
                        'kgに戻す
                        decProductMass = decRegWeight * 1000
                    Else
                        '小数第４位で切り捨て
                        decProductMass = Math.Floor(decProductMass * 10000) / 10000
                    End If

                    P_decWeight = decProductMass

                    ' This converts the gram value to its display unit, e.g. 0.1234567 g gives
                    ' 123.4567 mg and 1234.5 g gives 1.2345 kg; values from 1 to 999 stay in g.
                    If decProductMass < 1 Then
                        decProductMass = decProductMass * 1000
                        strMassunit = C_MG
                    ElseIf decProductMass > 999 Then
                        decProductMass = decProductMass / 1000
                        strMassunit = C_KG
                    End If

                    ' Only the kg branch can exceed this limit, since the mg and g values stay
                    ' below 1000. Above it, e.g. 100000.5 kg, weight and mass are cleared and
                    ' P_blnConvMaxFlg is set instead of showing a number.
                    If decProductMass > 99999.9999 Then
                        P_decWeight = ""
                        P_strProductMass = ""
                        P_blnConvMaxFlg = True
                    Else
                        ' "0.####" drops trailing zeros, so 1.2300 is formatted as "1.23" before
                        ' the unit is appended.
                        P_strProductMass = convertDecimalNumber(decProductMass.ToString("0.####"), 1) & strMassunit
                    End If

                    txt_ProductMass.Text = P_strProductMass
                End If
            End If

            '入力状態、完成(1)の場合参照モードにする
            If P_strInputState = "1" Then
                ' モード設定。
                blnFinalizeFlg = True
                ' For a completed entry (state "1"), the form locks the page through
                ' subSetPageEnable. It then re-enables the decision, basic-info and regulation
                ' buttons so the user can still release the finalization and open the other
                ' screens.
                btn_Decision.Text = strReleaseFinalize
                subSetPageEnable(blnFinalizeFlg)
                btn_Decision.Enabled = True
                btn_BasicInfo.Enabled = True
                btn_RegulationInfo.Enabled = True
            End If

            '行番号転送
            subSpreadDisplay()

            ShowInTaskbar = True
            Me.BringToFront()

            ' Enforces the smallest size at which the form may be resized.
            Me.MinimumSize = New Size(1024, 726)
        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            ' Out-of-memory errors get their own message code; both handlers keep the exception in
            ' errorContent and log it.
            P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try
    End Sub
    ''' <summary>
    ''' EXCEL出力ボタン押下.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subEXCELOutPutToolStripMenuItemClick(sender As System.Object, e As System.EventArgs) _
                                                    Handles mem_IngredientInfoOutput.Click
        CommonLog.Loggers.Out.Info("subEXCELOutPutToolStripMenuItemClick(Object,EventArgs) start")

        Try
            ' The form stays disabled while the workbook is produced; the Finally block re-enables
            ' it even when output fails.
            P_SubDisable(Me)

            ' セルの編集モードを抜ける
            IngredientSpread.EditMode = False

            ''成分情報
            Dim dstPrt As New DataSet
            Dim dtbComposition As DataTable '成分テーブル
            Dim dtbMaterial As DataTable '材料テーブル
            Dim dtbSubstance As DataTable '物質テーブル

            ' Output works on a copy, so editing material names and removing columns never alters
            ' the table bound to the grid.
            Dim dtNew As DataTable = DetailDataSet.IngredientInfoDataTable.Copy()

            ' 材料名の「についてに」を削除
            subDtbEditdtbMeisai(dtNew)

            ' The summary tables are built before any columns are removed, so they see every
            ' column of the copy.
            dtbMaterial = funcdtbPrintMaterialTotail(dtNew)
            dtbSubstance = funcdtbPrintSubstanceTotail(dtNew)
            mdtbMassTotail = funcdtbPrintMassTotail(dtNew)
            dtbComposition = funcdtbPrintHeader()

            ' Columns are removed from the highest index down, so each removal leaves the lower
            ' indexes still to be checked in place. Removing 17 first would shift the original
            ' column 33 to 32. Sheet column indexes are taken to match the table's column
            ' positions.
            If IngredientSpread_Sheet.Columns(33).Visible = False Then
                dtNew.Columns.RemoveAt(33)
            End If

            If IngredientSpread_Sheet.Columns(31).Visible = False Then
                dtNew.Columns.RemoveAt(31)
            End If

            If IngredientSpread_Sheet.Columns(29).Visible = False Then
                dtNew.Columns.RemoveAt(29)
            End If

            If IngredientSpread_Sheet.Columns(27).Visible = False Then
                dtNew.Columns.RemoveAt(27)
            End If

            If IngredientSpread_Sheet.Columns(25).Visible = False Then
                dtNew.Columns.RemoveAt(25)
            End If

            If IngredientSpread_Sheet.Columns(19).Visible = False Then
                dtNew.Columns.RemoveAt(19)
            End If
            If IngredientSpread_Sheet.Columns(17).Visible = False Then
                dtNew.Columns.RemoveAt(17)
            End If

            ' The dataset receives the header, detail, material, substance and mass-total tables
            ' in that order.
            dstPrt.Tables.Add(dtbComposition)
            dstPrt.Tables.Add(dtNew)
            dstPrt.Tables.Add(dtbMaterial)
            dstPrt.Tables.Add(dtbSubstance)
            dstPrt.Tables.Add(mdtbMassTotail)
            Dim Nowtime As String = String.Empty
            ' The timestamp and a reference number derived from the product number are set on
            ' IAB01Print before subExcelOutput is called.
            Nowtime = DateAndTime.Now.ToString(C_FORMART_DATE_SS)

            '保存名を付ける場合
            IAB01Print.NowTime = Nowtime
            IAB01Print.ReferenceNo = P_StrProductAfterNm(txt_ProductNo.Text)


            IAB01Print.subExcelOutput(dstPrt)
        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            '後処理
            P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subEXCELOutPutToolStripMenuItemClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' エラーチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subBtnErrChkClick(sender As Object, e As EventArgs) Handles btn_ErrChk.Click
        CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object,EventArgs) start")

        Try
            P_SubDisable(Me)
            'エラーチェック（呼び出し）処理
            'エラーチェック結果行カラー条件に合わない場合、背景色をクリアする。"

            'データグリッドを再描画
            subRestoreDataGridView()
            ' The grid is redrawn and the data reset before checking, so the colouring from an
            ' earlier check does not remain on rows that now pass.
            subSetAllNullFlg(-1)

            '全データをリセットする
            subSetAllDataReset()

            '空のデータテーブル(エラー情報用)を用意する。
            Dim dtError As DataTable = New Common.CommonDataSet.ErrorDataTableDataTable

            ' エラーチェック処理を実行する。
            funcblnErrorCheck(dtError)

            ' No error rows means success and intErrorState 0; any error row sets intErrorState to
            ' 1.
            If Not dtError.Rows.Count > 0 Then
                ' エラーなし

                ' 登録成功メッセージを設定する。
                P_FuncMsgDisp("AI00003", 0, "")

                '登録ボタンは使用可能とする。
                intErrorState = 0
            Else
                ' エラーあり

                ' 保存エラー状態をセットする。
                intErrorState = 1

                'エラー表示画面を開く
                If Not IsNothing(aContentsError) Then
                    ' Any earlier error window that is still open is closed and disposed first, so
                    ' at most one error window is kept.
                    If Not aContentsError.IsDisposed Then
                        aContentsError.Close()
                        aContentsError.Dispose()
                    End If
                End If

                ' エラー情報を設定する。
                aContentsError = New A_ContentsError

                ' エラーの内容をセットする
                aContentsError.subSetErrorDt(dtError)              'エラー情報をエラー内容画面にセットする
                ' Show is modeless, so the user can keep editing the grid while the error list
                ' stays open.
                aContentsError.Show()                       'エラー内容画面表示

            End If

        Catch ex As OutOfMemoryException
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00238", 0, "")
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subBtnErrChkClick(Object,EventArgs) end")
        End Try
    End Sub

End Class
