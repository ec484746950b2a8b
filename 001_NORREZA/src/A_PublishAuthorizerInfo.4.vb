' A Windows Forms screen for entering publisher and authorizer details, mostly as pairs of English
' (_E) and local-language (_L) fields. The constructor builds the controls, owner-draws the
' organization-ID combo box and fills its choices. The public subSetLanguage then translates the
' captions, builds the window title from three translated parts plus the stored version, and sets
' the language flag on both country pulldowns before refreshing them. The Restore methods copy the
' screen into the two held structures and the Reflect methods write them back, so a Restore must
' run before a Reflect for the screen to get back its values.
Imports Common

Partial Public Class A_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

#Region "構造体"
    ''' <summary>
    ''' 発行者情報
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure struPublishInfo
        ''' <summary>
        ''' Each _E/_L pair holds the English and local-language text of one item. 国 holds the
        ''' country pulldown's SelectedValue rather than its displayed text.
        ''' </summary>
        Public 機関ID As String
        Public 会社ID As String
        Public 会社名_E As String
        Public 会社名_L As String
        Public 部署名_E As String
        Public 部署名_L As String
        Public 役職_E As String
        Public 役職_L As String
        Public 発行者名_E As String
        Public 発行者名_L As String
        Public mailアドレス As String
        Public 電話番号 As String
        Public 内線番号 As String
        Public 郵便番号 As String
        Public 国 As String
        Public 都道府県_E As String
        Public 都道府県_L As String
        Public 市町村_E As String
        Public 市町村_L As String
        Public 番地_E As String
        Public 番地_L As String
    End Structure
    ''' <summary>
    ''' 承認者情報
    ''' </summary>
    ''' <remarks></remarks>
    Private Structure struAuthorizerInfo
        ''' <summary>
        ''' Same shape as the publisher structure, but without the organization and company items.
        ''' </summary>
        Public 部署名_E As String
        Public 部署名_L As String
        Public 役職_E As String
        Public 役職_L As String
        Public 承認者名_E As String
        Public 承認者名_L As String
        Public mailアドレス As String
        Public 電話番号 As String
        Public 内線番号 As String
        Public 郵便番号 As String
        Public 国 As String
        Public 都道府県_E As String
        Public 都道府県_L As String
        Public 市町村_E As String
        Public 市町村_L As String
        Public 番地_E As String
        Public 番地_L As String
    End Structure
#End Region

#Region "市町村の改行防止"
    ''' <summary>
    ''' 英語 市町村 改行防止
    ''' 市町村 英語 の検証時に「改行(vbcrlf)」を削除する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_CitiesTownsVillages_E_Validated(sender As Object, e As EventArgs) Handles txt_P_CitiesTownsVillages_E.Validated
        ' Validated fires once focus leaves the box and validation succeeds. Replace removes only
        ' CR+LF pairs, so "A" & vbCrLf & "B" becomes "AB" with no space, while a lone LF is left
        ' in place.
        txt_P_CitiesTownsVillages_E.Text = txt_P_CitiesTownsVillages_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' Besides the CR+LF removal on Validated, this box also passes each key press to
    ''' CommonUtils.P_SubCheckEnter.
    ''' </summary>
    Private Sub txt_P_CitiesTownsVillages_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_CitiesTownsVillages_L.KeyPress
        CommonUtils.P_SubCheckEnter(e)
    End Sub
    ''' <summary>
    ''' 現地語 市町村 改行防止
    ''' 市町村 現地語 の検証時に「改行(vbcrlf)」を削除する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_CitiesTownsVillages_L_Validated(sender As Object, e As EventArgs) Handles txt_P_CitiesTownsVillages_L.Validated
        txt_P_CitiesTownsVillages_L.Text = txt_P_CitiesTownsVillages_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' The authorizer's English department name gets the same CR+LF stripping as the city boxes.
    ''' </summary>
    Private Sub txt_A_DepartmentName_E_Validated(sender As Object, e As EventArgs) Handles txt_A_DepartmentName_E.Validated
        txt_A_DepartmentName_E.Text = txt_A_DepartmentName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' As with the other local-language boxes, key presses go through CommonUtils.P_SubCheckEnter.
    ''' </summary>
    Private Sub txt_A_DepartmentName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_A_DepartmentName_L.KeyPress
        CommonUtils.P_SubCheckEnter(e)
    End Sub

    Private Sub txt_A_DepartmentName_L_Validated(sender As Object, e As EventArgs) Handles txt_A_DepartmentName_L.Validated
        txt_A_DepartmentName_L.Text = txt_A_DepartmentName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

    Private Sub txt_A_CitiesTownsVillages_E_Validated(sender As Object, e As EventArgs) Handles txt_A_CitiesTownsVillages_E.Validated
        txt_A_CitiesTownsVillages_E.Text = txt_A_CitiesTownsVillages_E.Text.Replace(vbCrLf, String.Empty)
    End Sub
    ''' <summary>
    ''' The authorizer's local-language city box pairs the key-press check with the CR+LF stripping
    ''' below.
    ''' </summary>
    Private Sub txt_A_CitiesTownsVillages_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_A_CitiesTownsVillages_L.KeyPress
        CommonUtils.P_SubCheckEnter(e)
    End Sub
    ''' <summary>
    ''' 現地語 市町村 改行防止
    ''' 市町村 現地語 の検証時に「改行(vbcrlf)」を削除する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_A_CitiesTownsVillages_L_Validated(sender As Object, e As EventArgs) Handles txt_A_CitiesTownsVillages_L.Validated
        txt_A_CitiesTownsVillages_L.Text = txt_A_CitiesTownsVillages_L.Text.Replace(vbCrLf, String.Empty)
    End Sub
#End Region

    ''' <summary>
    ''' DrawItem handler attached in the constructor once DrawMode is OwnerDrawFixed, so the combo
    ''' draws nothing unless this runs.
    ''' </summary>
    Private Sub subOrganizationID_DrawItem(sender As Object, e As DrawItemEventArgs)
        ' Paints the background first and then the text, centred vertically. For a 20-pixel item
        ' and 14-pixel measured text, marginY is (20 - 14) / 2 = 3, so the text starts 3 pixels
        ' below the item top. The font always comes from txt_P_OrganizationID, whatever the sender
        ' is.
        e.DrawBackground()
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        ' 描画するテキストを取得
        Dim txt As String
        ' Index is -1 when there is no list item to draw, for example the edit area with nothing
        ' selected, so the combo's own Text is drawn instead.
        If e.Index > -1 Then
            txt = cmb.Items(e.Index).ToString()
        Else
            txt = cmb.Text
        End If
        ' ブラシを作成
        Dim br As New SolidBrush(e.ForeColor)
        ' 描画するテキストのサイズを計測
        '項目の高さを取得
        Dim marginY As Single = (e.Bounds.Height - e.Graphics.MeasureString(txt, txt_P_OrganizationID.Font).Height) / 2
        ' テキストの描画
        e.Graphics.DrawString(txt, txt_P_OrganizationID.Font, br, e.Bounds.X, e.Bounds.Y + marginY)
        ' ブラシを破棄
        br.Dispose()
        ' Drawn last so the focus rectangle sits on top of the text.
        e.DrawFocusRectangle()
    End Sub
#Region " New(Constructor)"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New(ByVal pstrVer As String)
        ' The Finally block writes the end log whether or not setup fails.
        CommonLog.Loggers.Out.Info("New(String) start")

        Try

            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            'バージョンを保持する
            strVer = pstrVer

            'コンボボックスの描画処理を行う
            AddHandler txt_P_OrganizationID.DrawItem, AddressOf subOrganizationID_DrawItem
            ' OwnerDrawFixed makes the combo raise DrawItem for every item at one shared height,
            ' which is why the handler is attached first and the item height is set next.
            txt_P_OrganizationID.DrawMode = DrawMode.OwnerDrawFixed

            CommonUtils.P_SubSetItemHeight(txt_P_OrganizationID)

            ' Both country pulldowns set their own item heights, matching the combo above.
            pul_A_Country.subSetItemHeight()
            pul_P_Country.subSetItemHeight()
            ' Initializationを追加します。
            Call subOrganizationIDDataInit()

        Catch ex As Exception
            ' The exception is logged, kept in CommonUtils.errorContent and reported through
            ' P_FuncMsgDisp, but not rethrown. The form is therefore still constructed even if
            ' later setup steps, such as filling the organization-ID list, never ran.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            Call CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("New(String) end")
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' 機関ID 初期設定項目
    ''' </summary>
    ''' <history>
    ''' 2015/08/17
    ''' </history>
    Private Sub subOrganizationIDDataInit()
        ' Clearing first means a repeated call leaves exactly three choices instead of duplicates.
        ' The empty first entry lets the user choose no organization ID.
        txt_P_OrganizationID.Items.Clear()
        txt_P_OrganizationID.Items.Add("")
        txt_P_OrganizationID.Items.Add("DUNS")
        txt_P_OrganizationID.Items.Add("CII")
    End Sub

    ''' <summary>
    ''' Must run after construction, because it relies on the controls created by
    ''' InitializeComponent and on strVer for the title.
    ''' </summary>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try

            ' A new language manager is created on every call, and subSetOthersLan reads it, so
            ' this assignment must come before that call.
            comLanguage = New CommonLanguageManager

            '各コントロールの表示言語の取得
            comLanguage.subTranslateForm(Me)

            subSetOthersLan()

            ' Any language name other than Chinese or Japanese, including English or an unknown
            ' name, falls through to flag 1.
            If CommonUtils.P_strLanName.Equals("Chinese") Then
                pul_P_Country.LanguageFlg = 2 '中国語
                pul_A_Country.LanguageFlg = 2 '中国語
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                pul_P_Country.LanguageFlg = 0 '日本語
                pul_A_Country.LanguageFlg = 0 '日本語
            Else
                pul_P_Country.LanguageFlg = 1 '英語
                pul_A_Country.LanguageFlg = 1 '英語
            End If
            ' Fonts are applied before the two pulldowns refresh, so they redraw with both the new
            ' font and the new language flag.
            CommonUtils.P_SubSetControlFont(Me)
            pul_P_Country.subRefresh()
            pul_A_Country.subRefresh()
        Catch ex As Exception
            ' Errors go back to the caller; the Finally block still logs the end.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try

    End Sub
    ''' <summary>
    ''' Formのその他の項目の多言語処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")
        Try
            ' The three translated title pieces are joined with padding that depends on the
            ' language.
            Dim lblTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Dim lblTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
            Dim lblTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "")

            ' If the language name matches none of these three branches, Me.Text keeps whatever
            ' caption it already had.
            If (CommonUtils.P_strLanName.Equals("Japanese")) Then
                ' For Japanese, translations "A", "B", "C" and version "V" give "A" + 16 spaces +
                ' "B" + 14 spaces + "CV". The version is appended directly, with no separator.
                Me.Text = lblTitle1 + Space(16) + lblTitle2 + Space(14) + lblTitle3 + strVer
            ElseIf (CommonUtils.P_strLanName.Equals("English")) Then
                ' English uses narrower padding of 9 and 8 spaces.
                Me.Text = lblTitle1 + Space(9) + lblTitle2 + Space(8) + lblTitle3 + strVer
            ElseIf (CommonUtils.P_strLanName.Equals("Chinese")) Then
                Me.Text = lblTitle1 + Space(16) + lblTitle2 + Space(14) + lblTitle3 + strVer
            End If
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub


#Region "RestoreInfo"
    ''' <summary>
    ''' 発行者情報 画面の内容を格納
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subRestorePublishiInfo()
        ' Snapshots every publisher field on screen into stru_PublishiInfo, overwriting any
        ' earlier snapshot.
        CommonLog.Loggers.Out.Info("subRestorePublishiInfo() start")
        Try
            With stru_PublishiInfo
                .機関ID = txt_P_OrganizationID.Text
                .会社ID = txt_P_CompanyID.Text
                .会社名_E = txt_P_CompanyName_E.Text
                .会社名_L = txt_P_CompanyName_L.Text

                .部署名_E = txt_P_DepartmentName_E.Text
                .部署名_L = txt_P_DepartmentName_L.Text
                .役職_E = txt_P_Post_E.Text
                .役職_L = txt_P_Post_L.Text

                .発行者名_E = txt_PublisherName_E.Text
                .発行者名_L = txt_PublisherName_L.Text
                .mailアドレス = txt_P_Mail.Text
                .電話番号 = txt_P_TelNo.Text
                .内線番号 = txt_P_ExtensionNo.Text
                .郵便番号 = txt_P_PostalNo.Text

                ' CStr converts the pulldown's selected value, not its visible text, so
                ' subReflectPublishInfo restores the selection through SelectedValue as well.
                .国 = CStr(pul_P_Country.SelectedValue)

                .都道府県_E = txt_P_Prefectures_E.Text
                .都道府県_L = txt_P_Prefectures_L.Text
                .市町村_E = txt_P_CitiesTownsVillages_E.Text
                .市町村_L = txt_P_CitiesTownsVillages_L.Text
                .番地_E = txt_P_Address_E.Text
                .番地_L = txt_P_Address_L.Text
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subRestorePublishiInfo() end")
        End Try
    End Sub
    ''' <summary>
    ''' 承認者情報 画面の内容を格納
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subRestoreAuthorizerInfo()
        ' Snapshots the authorizer fields into stru_AuthorizerInfo, in the same order as the
        ' publisher snapshot.
        CommonLog.Loggers.Out.Info("subRestoreAuthorizerInfo() start")
        Try
            With stru_AuthorizerInfo
                .部署名_E = txt_A_DepartmentName_E.Text
                .部署名_L = txt_A_DepartmentName_L.Text
                .役職_E = txt_A_Post_E.Text
                .役職_L = txt_A_Post_L.Text

                .承認者名_E = txt_AuthorizerName_E.Text
                .承認者名_L = txt_AuthorizerName_L.Text
                .mailアドレス = txt_A_Mail.Text
                .電話番号 = txt_A_TelNo.Text
                .内線番号 = txt_A_ExtensionNo.Text
                .郵便番号 = txt_A_PostalNo.Text

                ' The country is stored from SelectedValue, matching how subReflectAuthorizerInfo
                ' writes it back.
                .国 = CStr(pul_A_Country.SelectedValue)

                .都道府県_E = txt_A_Prefectures_E.Text
                .都道府県_L = txt_A_Prefectures_L.Text
                .市町村_E = txt_A_CitiesTownsVillages_E.Text
                .市町村_L = txt_A_CitiesTownsVillages_L.Text
                .番地_E = txt_A_Address_E.Text
                .番地_L = txt_A_Address_L.Text
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subRestoreAuthorizerInfo() end")
        End Try
    End Sub
#End Region

#Region "ReflectInfo"
    ''' <summary>
    ''' 発行者情報 格納用構造体の内容を画面に反映
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subReflectPublishInfo()
        ' Writes the stored publisher snapshot back to the controls; fields never captured by a
        ' Restore come back as the structure's default values.
        CommonLog.Loggers.Out.Info("subReflectPublishInfo() start")
        Try
            With stru_PublishiInfo
                txt_P_OrganizationID.Text = .機関ID
                txt_P_CompanyID.Text = .会社ID
                txt_P_CompanyName_E.Text = .会社名_E
                txt_P_CompanyName_L.Text = .会社名_L

                txt_P_DepartmentName_E.Text = .部署名_E
                txt_P_DepartmentName_L.Text = .部署名_L
                txt_P_Post_E.Text = .役職_E
                txt_P_Post_L.Text = .役職_L

                P_txt_PublisherName_E.Text = .発行者名_E
                P_txt_PublisherName_L.Text = .発行者名_L
                txt_P_Mail.Text = .mailアドレス
                txt_P_TelNo.Text = .電話番号
                txt_P_ExtensionNo.Text = .内線番号
                txt_P_PostalNo.Text = .郵便番号

                ' The country is reselected by value, which relies on that value still being among
                ' the pulldown's items.
                pul_P_Country.SelectedValue = .国

                txt_P_Prefectures_E.Text = .都道府県_E
                txt_P_Prefectures_L.Text = .都道府県_L
                txt_P_CitiesTownsVillages_E.Text = .市町村_E
                txt_P_CitiesTownsVillages_L.Text = .市町村_L
                txt_P_Address_E.Text = .番地_E
                txt_P_Address_L.Text = .番地_L
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subReflectPublishInfo() end")
        End Try
    End Sub
    ''' <summary>
    ''' 承認者情報 格納用構造体の内容を画面に反映
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subReflectAuthorizerInfo()
        ' Counterpart of subRestoreAuthorizerInfo, writing each stored authorizer field back to
        ' its control.
        CommonLog.Loggers.Out.Info("subReflectAuthorizerInfo() start")
        Try
            With stru_AuthorizerInfo
                txt_A_DepartmentName_E.Text = .部署名_E
                txt_A_DepartmentName_L.Text = .部署名_L
                txt_A_Post_E.Text = .役職_E
                txt_A_Post_L.Text = .役職_L

                txt_AuthorizerName_E.Text = .承認者名_E
                txt_AuthorizerName_L.Text = .承認者名_L
                txt_A_Mail.Text = .mailアドレス
                txt_A_TelNo.Text = .電話番号
                txt_A_ExtensionNo.Text = .内線番号
                txt_A_PostalNo.Text = .郵便番号

                ' As on the publisher side, the country is put back through SelectedValue rather
                ' than Text.
                pul_A_Country.SelectedValue = .国

                txt_A_Prefectures_E.Text = .都道府県_E
                txt_A_Prefectures_L.Text = .都道府県_L
                txt_A_CitiesTownsVillages_E.Text = .市町村_E
                txt_A_CitiesTownsVillages_L.Text = .市町村_L
                txt_A_Address_E.Text = .番地_E
                txt_A_Address_L.Text = .番地_L
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subReflectAuthorizerInfo() end")
        End Try
    End Sub
#End Region

End Class
