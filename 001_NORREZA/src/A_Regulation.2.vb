' Regulation screen of a form whose caller fills properties with product, status and work-file
' data before showing it. On load those values fill the text boxes, and the regulation status code
' sets the input mode. The reference lists are then loaded, and the grid is rebuilt from the XML
' work file when one is registered. Each navigation button saves first if no decision time exists,
' then recomputes the status code. It passes the screen's state to the basic-info or
' ingredient-info form and closes this one. The fields behind the properties, strInputStatus,
' blnBack and strErrorFlag are shared across these steps.
Imports Common

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

    '2015/4/21 秘密_追加 Start
    ' 「ミリ」(Mg単位の接頭語)
    Private Const cdecUnit_MG As Decimal = 0.001D
    ' 「マイクロ」(Ug単位の接頭語)
    Private Const cdecUnit_UG As Decimal = 0.000001D

    '/2015/4/21 秘密_追加 End

    ' 20090702 ADD START =====================================================================================
#Region "プロパティチゾ 商品質量"
    ''' <summary>
    ''' Product weight is passed on unchanged to the basic-info form and, as P_decWeight, to the
    ''' ingredient-info form.
    ''' </summary>
    Public Property P_strProductWeight() As String
        Get
            Return _strProductWeight

        End Get
        Set(ByVal value As String)
            _strProductWeight = value

        End Set
    End Property

#End Region
    ' 20090702 ADD END =====================================================================================

#Region "プロパティチゾ_製品重量　2015/03/26 追加 "
    ''' <summary>
    ''' Product mass is only forwarded to the ingredient-info form when moving there.
    ''' </summary>
    Public Property P_strProductMass() As String
        Get
            Return _strProductMass

        End Get
        Set(ByVal value As String)
            _strProductMass = value

        End Set
    End Property
#End Region

    ''' <summary>
    ''' The weight unit is forwarded with the product mass to the ingredient-info form.
    ''' </summary>
    Public Property P_strWeightUnit() As String
        Get
            Return _strWeightUnit
        End Get
        Set(ByVal value As String)
            _strWeightUnit = value
        End Set
    End Property

#Region "プロパティチゾ バージョン"
    Public Property P_strVer() As String
        Get
            Return _strVer

        End Get
        Set(ByVal value As String)
            _strVer = value

        End Set
    End Property

#End Region

#Region "プロパティ　親ID"
    Public Property P_strPageId() As String
        Get
            Return _streParentId
        End Get
        Set(ByVal value As String)
            _streParentId = value
        End Set
    End Property
#End Region

#Region "プロパティチゾ XMLファイルパス"
    ''' <summary>
    ''' When this holds a non-blank path, subLoad reads ingredient and regulation data from that
    ''' work file. Both navigation targets receive it unchanged.
    ''' </summary>
    Public Property P_strXMLpath() As String
        Get
            Return _strXMLpath
        End Get

        Set(ByVal value As String)
            _strXMLpath = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 製品番号"
    Public Property P_strProductNo() As String
        Get
            Return _strProductNo
        End Get

        Set(ByVal value As String)
            _strProductNo = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 製品名"
    Public Property P_strProductName() As String
        Get
            Return _strProductName
        End Get

        Set(ByVal value As String)
            _strProductName = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 対象範囲"

    Public Property P_dtbArea As DataTable
        Get
            Return _dtbArea
        End Get

        Set(ByVal value As DataTable)

            ' The setter stores a copy, so later edits to the caller's table do not reach this
            ' form. It calls Copy on value, so Nothing cannot be assigned. The getter returns the
            ' stored copy itself.
            _dtbArea = value.Copy
        End Set

    End Property
#End Region

#Region "プロパティチゾ 法規制状態"
    ''' <summary>
    ''' "1" means confirmed and "2" means saved when loading. Any other code leaves strInputStatus
    ''' untouched. The navigation handlers overwrite this with "1", "2" or "3" before handing it on.
    ''' </summary>
    Public Property P_streRegulationStatus() As String
        Get
            Return _streRegulationStatus
        End Get

        Set(ByVal value As String)
            _streRegulationStatus = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 最終判定時期"
    ''' <summary>
    ''' Shown in txt_DecisionTime. When that box is empty, either navigation button saves before
    ''' leaving.
    ''' </summary>
    Public Property P_strDecisionTime() As String

        Get
            Return _streDecisionTime
        End Get

        Set(ByVal value As String)
            _streDecisionTime = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 最終判定時期"
    ''' <summary>
    ''' Ingredient-side decision time, never shown here, only handed on to the next screen.
    ''' </summary>
    Public Property P_strIngredientDecisionTime() As String

        Get
            Return _strIngredientDecisionTime
        End Get

        Set(ByVal value As String)
            _strIngredientDecisionTime = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 入力状態"
    ''' <summary>
    ''' Ingredient input status, forwarded as is to both target forms.
    ''' </summary>
    Public Property P_strIngredientInfoStatus() As String

        Get
            Return _streIngredientInfoStatus
        End Get

        Set(ByVal value As String)
            _streIngredientInfoStatus = value
        End Set

    End Property
#End Region

#Region "プロパティチゾ 配合作業フラグ"
    ''' <summary>
    ''' Compounding-work flag, only forwarded to the basic-info form.
    ''' </summary>
    Public Property P_blnCompounding() As Boolean

        Get
            Return _blnCompounding
        End Get

        Set(ByVal value As Boolean)
            _blnCompounding = value
        End Set

    End Property
#End Region


    ''' <summary>
    ''' フォームロード時の処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad()
        CommonLog.Loggers.Out.Info("subLoad() start")

        Try
            ' The shared flag decides whether the screen opens maximized or at normal size.
            If CommonUtils.P_boolFlg = True Then
                'Visibleプロパティを設定
                Me.WindowState = FormWindowState.Maximized
            Else
                'Visibleプロパティを設定
                Me.WindowState = FormWindowState.Normal
            End If

            Me.TopMost = False

            '2015/11/18 Start
            MenuStrip1.Renderer = New Common.CustomMenuStrip(Color.FromArgb(7, 73, 149))
            '2015/11/18 End

            subSetLanguage()

            '2015/02/12 Start
            ' 製品情報の取得　及び　文字列を設定
            txt_ProductNo.Text = _strProductNo
            txt_ProductName.Text = _strProductName
            ' The content judgement always starts empty on load.
            txt_ContentJudge.Text = ""
            txt_ObjectEria.Text = funcstrArea()
            txt_DecisionTime.Text = _streDecisionTime
            '2015/02/12 End
            If "1".Equals(_streRegulationStatus) Then
                ' Maps the incoming status code to an input mode. For example, "2" gives the saved
                ' mode, so the finalize branch below is skipped.
                strInputStatus = cstrINPUT_STATUS_SURE
            ElseIf "2".Equals(_streRegulationStatus) Then
                strInputStatus = cstrINPUT_STATUS_SAVE
            End If

            'DBに持たせない文言コード集
            dtbDisplayString = funcDtbSetDisplayString()

            'データテーブルの初期化
            subInitGridListDataTable()

            'ユーザの所属する部署の情報を取得する
            subDtbGetAreaInfo()

            '成分リストを取得する
            subGetMaterialList()

            '対象範囲の物質群を取得する
            subGetAreaSubstance()

            '法規制リストを取得する
            subGetAreaReguration()

            '必須入力箇所メッセージ
            CommonUtils.P_FuncMsgGet("AW10050", mstrRequiredMsg)

            ' Default regulation setup runs first, and the work-file data below replaces it only
            ' when its condition holds.
            subInitRegulation()

            ' XMLファイルパスが登録済みの場合、作業ファイルから取得
            If String.IsNullOrWhiteSpace(_strXMLpath) = False Then
                Dim dtbReg As New CommonDataSet.RegulationDataTableDataTable
                Dim errMsg As String = String.Empty
                Dim blnResult As Boolean = False
                ' Ingredient rows go straight into DetailDataSet. A failure shows the returned
                ' message and leaves subLoad early. The Finally block still logs the end, but
                ' finalize mode, taskbar display and size limits are not applied.
                blnResult = CommonXMLFileNORREZA.funcblnGetElementInfo(_strXMLpath, DetailDataSet.IngredientInfoDataTable, errMsg)
                If blnResult = False Then
                    CommonUtils.P_FuncMsgDisp(errMsg)
                    Exit Sub
                End If
                ' 法規制情報の取得
                blnResult = CommonXMLFileNORREZA.funcblnGetRegulationInfo(_strXMLpath, dtbReg, errMsg)
                If blnResult = False Then
                    CommonUtils.P_FuncMsgDisp(errMsg)
                    Exit Sub
                End If
                ' 法規制情報が1件でない、またはIEC報告IDが登録済みの場合、作業ファイルの情報で初期化
                If dtbReg.Rows.Count <> 1 OrElse String.IsNullOrEmpty(dtbReg(0).IEC報告ID) = False Then
                    subInitRegulationFromWorkFile(dtbReg)
                End If
            End If

            subSetGanYuHanTei()

            dtbTempVisible = DetailDataSet.RegulationDataTable

            ' Reset on every load, so only a confirmed status switches the screen into finalized
            ' mode.
            blnFinalizeFlg = False
            'F:(Finalize:確定ボタン) D:(Discard:破棄ボタン)
            If strInputStatus = cstrINPUT_STATUS_SURE Then
                blnFinalizeFlg = True
                ' In confirmed mode the button caption becomes the release text and the page is
                ' locked via subSetPageEnable. The three buttons are re-enabled after that call so
                ' they stay usable while locked.
                btn_Decision.Text = strReleaseFinalize
                Call subSetPageEnable(blnFinalizeFlg)

                btn_Decision.Enabled = True
                btn_BasicInfo.Enabled = True
                btn_CompositionInfo.Enabled = True
            End If
            ' The grid display follows the same finalized flag.
            subSpreadDisplay(blnFinalizeFlg)

            'タスクバーに表示
            Me.ShowInTaskbar = True
            'メニューの前面表示
            Me.BringToFront()

            '20070901 フォームの最小サイズを制限する
            '限制フォームサイズ
            Me.MinimumSize = New Size(cintMAX_LENGTH, 726)

            '存在しないIDがあった場合にメッセージを表示
            If CommonUtils.P_blnNotExistIDFlg = True Then
                ' The shared flag is cleared right after the message, so it appears only once per
                ' occurrence.
                CommonUtils.P_FuncMsgDisp("AW00024")
                CommonUtils.P_blnNotExistIDFlg = False
            End If
        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is kept on CommonUtils before the generic error message is shown.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try
    End Sub

    ''' <summary>
    ''' 基本情報登録ボタン押下時処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnBasicInfoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_BasicInfo.Click
        CommonLog.Loggers.Out.Info("subBtnBasicInfoClick(System.Object, System.EventArgs) start")
        Try
            '2010/10/13 リサイクル 画面再描画
            Call CommonUtils.P_SubDisable(Me)

            ' No decision time means the data is saved first. If that save sets strErrorFlag to
            ' "1", navigation stops here, and Finally re-enables the form.
            If (String.IsNullOrEmpty(txt_DecisionTime.Text)) Then
                subBtnSaveReturnClick(sender, e)
                If strErrorFlag.Equals("1") Then
                    Exit Sub
                End If
            End If
            'INマスタ登録状態取得
            subDispMsgDialog()
            ' Status handed back: confirmed gives "1"; saved gives "2" when funcGetInputState is
            ' true, otherwise "3"; any other mode gives "3". Keep this in step with the same
            ' mapping in subBtnCompositionInfoClick.
            If (cstrINPUT_STATUS_SURE.Equals(strInputStatus)) Then
                _streRegulationStatus = "1"
            ElseIf cstrINPUT_STATUS_SAVE.Equals(strInputStatus) Then
                If funcGetInputState() Then
                    _streRegulationStatus = "2"
                Else
                    _streRegulationStatus = "3"
                End If
            Else
                _streRegulationStatus = "3"
            End If
            '20100202 基本情報で「戻る」ボタンから来た場合エラーとする
            blnBack = True

            'フォーム移動
            Call setFromSize()
            ' The owner must be an A_BasicInfo. A different owner type or a missing owner raises
            ' an exception, which the Catch block reports.
            CType(Owner, A_BasicInfo).Height = CommonUtils.P_intHeigth
            CType(Owner, A_BasicInfo).Width = CommonUtils.P_intWidth
            CType(Owner, A_BasicInfo).StartPosition = FormStartPosition.CenterScreen

            '2015/2/24add start
            ' プロパティに値をセット
            CType(Owner, A_BasicInfo).subSetRegulation(_streRegulationStatus,
                                         _streIngredientInfoStatus,
                                         txt_DecisionTime.Text,
                                         _strIngredientDecisionTime,
                                         txt_ObjectEria.Text,
                                         txt_ContentJudge.Text,
                                         _strXMLpath,
                                         _strProductWeight,
                                         _blnCompounding)
            '2015/2/24add end

            CType(Owner, A_BasicInfo).Show()
            ' The window state is mirrored below so the returning screen keeps the maximized or
            ' normal look.
            CType(Owner, A_BasicInfo).Refresh()

            'リサイクル対応 最大化した時の不具合修正
            If Me.WindowState = FormWindowState.Maximized Then
                CType(Owner, A_BasicInfo).WindowState = FormWindowState.Maximized
            Else
                CType(Owner, A_BasicInfo).WindowState = FormWindowState.Normal
            End If

            ' This form closes and is disposed only after the owner has been shown, so the
            ' application keeps a visible window.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            'ボタンの2重路行為を防ぐために処理追加
            Call CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subBtnBasicInfoClick(System.Object, System.EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 成分情報ボタン押下時処理
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント発生時のデータ</param>
    ''' <remarks></remarks>
    Private Sub subBtnCompositionInfoClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompositionInfo.Click
        CommonLog.Loggers.Out.Info("subBtnCompositionInfoClick(Object,EventArgs) start")
        ' Declared outside Try, but it is only used after every status step has succeeded.
        Dim frm As A_IngredientInfo
        Try
            '2010/10/13 リサイクル 画面再描画
            Call CommonUtils.P_SubDisable(Me)

            ' Same save-before-leave rule as the basic-info button: an error flag of "1" cancels
            ' the move.
            If (String.IsNullOrEmpty(txt_DecisionTime.Text)) Then
                subBtnSaveReturnClick(sender, e)
                If strErrorFlag.Equals("1") Then
                    Exit Sub
                End If
            End If
            '成分登録に移動

            'INマスタ登録状態取得
            subDispMsgDialog()
            ' Same status mapping as the basic-info handler, so both targets receive identical
            ' codes for the same state.
            If (cstrINPUT_STATUS_SURE.Equals(strInputStatus)) Then
                _streRegulationStatus = "1"
            ElseIf cstrINPUT_STATUS_SAVE.Equals(strInputStatus) Then
                If funcGetInputState() Then
                    _streRegulationStatus = "2"
                Else
                    _streRegulationStatus = "3"
                End If
            Else
                _streRegulationStatus = "3"
            End If

            'フォーム移動
            frm = New A_IngredientInfo
            ' The target receives this form's stored copy of the area table, not a new one.
            frm.P_dtbArea = _dtbArea
            frm.P_strVer = _strVer
            frm.P_strRegulationInfo = _streRegulationStatus
            frm.P_strRegulationDecisionTime = txt_DecisionTime.Text
            frm.P_strProductNo = _strProductNo
            frm.P_strProductName = _strProductName
            frm.P_strDecisionTime = _strIngredientDecisionTime
            frm.P_decWeight = _strProductWeight
            frm.P_strRegulationContentJudge = txt_ContentJudge.Text

            '2015/03/25 追加
            frm.P_strProductMass = _strProductMass
            ' Read through the property, which returns the same field value.
            frm.P_strWeightUnit = P_strWeightUnit
            '/2015/03/25 追加


            frm.P_strInputState = _streIngredientInfoStatus

            frm.P_strTempPath = _strXMLpath
            '20100202 成分情報に戻ってきたときに日付チェックをするため
            blnBack = True

            ' The class name refers to its default instance here, not to this form's Owner.
            frm.Owner = A_BasicInfo

            'フォーム移動
            Call setFromSize()
            frm.Height = CommonUtils.P_intHeigth
            frm.Width = CommonUtils.P_intWidth

            'リサイクル対応 最大化した時の不具合修正
            If Me.WindowState = FormWindowState.Maximized Then
                frm.WindowState = FormWindowState.Maximized
            Else
                frm.WindowState = FormWindowState.Normal
            End If

            ' Shown with the basic-info form as owner before this form closes, so later returns go
            ' back to that form.
            frm.Show(A_BasicInfo)

            Me.Close()
            Me.Dispose()
        Catch ex As Exception
            '例外が発生した時の処理
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Call CommonUtils.P_SubEnable(Me)
            CommonLog.Loggers.Out.Info("subBtnCompositionInfoClick(Object,EventArgs) end")
        End Try
    End Sub

End Class
