Imports System.IO
Imports Common
Imports Common.CommonUtils
Imports Common.CommonLog

''' <summary>
''' 依頼者情報画面。
''' A_BasicInfo が一つのインスタンスを持ち続け、その項目を直接読み書きする。
''' 閉じても破棄せず非表示にするだけで、OK で会社名・依頼者名を A_BasicInfo に返す。
''' </summary>
Public Class A_ClientInfo

    '*******************************************************************************
    '* 定数定義
    '*******************************************************************************
#Region "定数定義"
    ''' <summary>雛形INIのセクション名(ファイル名は ComCConstNORREZA.C_C_DEVELOPSFORM)</summary>
    Private Const C_A_C_DEVELOPSFORM As String = "A_C_DevelopsForm"
    'キー(コントロール名から txt_ を除いたもの。メールのみ発行者側と同じく Maiil)
    Private Const C_ORGANIZATIONID As String = "C_OrganizationID"
    ''' <summary>
    ''' Each key below is read by the template load button and written by the template save button,
    ''' so a renamed key must still match the keys already stored in existing template files.
    ''' </summary>
    Private Const C_COMPANYID As String = "C_CompanyID"
    Private Const C_COMPANYNAME_E As String = "C_CompanyName_E"
    Private Const C_COMPANYNAME_L As String = "C_CompanyName_L"
    Private Const C_DEPARTMENTNAME_E As String = "C_DepartmentName_E"
    Private Const C_DEPARTMENTNAME_L As String = "C_DepartmentName_L"
    Private Const C_POST_E As String = "C_Post_E"
    Private Const C_POST_L As String = "C_Post_L"
    ''' <summary>
    ''' These two keys have no C_ prefix, which matches their control names txt_ClientName_E and
    ''' txt_ClientName_L.
    ''' </summary>
    Private Const CLIENTNAME_E As String = "ClientName_E"
    Private Const CLIENTNAME_L As String = "ClientName_L"
    Private Const C_MAIIL As String = "C_Maiil"
    Private Const C_TELNO As String = "C_TelNo"
    Private Const C_EXTENSIONNO As String = "C_ExtensionNo"
    Private Const C_POSTALNO As String = "C_PostalNo"
    ''' <summary>
    ''' The country key stores the country code taken from the list's SelectedValue, not the name
    ''' shown in the list.
    ''' </summary>
    Private Const C_COUNTRY As String = "C_Country"
    Private Const C_PREFECTURES_E As String = "C_Prefectures_E"
    Private Const C_PREFECTURES_L As String = "C_Prefectures_L"
    Private Const C_CITIESTOWNSVILLAGES_E As String = "C_CitiesTownsVillages_E"
    Private Const C_CITIESTOWNSVILLAGES_L As String = "C_CitiesTownsVillages_L"
    Private Const C_ADDRESS_E As String = "C_Address_E"
    Private Const C_ADDRESS_L As String = "C_Address_L"
#End Region

    '*******************************************************************************
    '* メンバー変数宣言
    '*******************************************************************************
#Region "メンバー変数宣言"
    ''' <summary>
    ''' Created in subSetLanguage and then used by subSetOthersLan, so the title can be translated
    ''' only after subSetLanguage has run.
    ''' </summary>
    Private comLanguage As CommonLanguageManager

    ''' <summary>
    ''' Recreated on each template load, where it is used only to check that the template file
    ''' exists.
    ''' </summary>
    Private comFileIo As CommonFileIo

    'ファイルバージョン
    Private strVer As String

    '依頼者情報(画面を開いた時点の内容。キャンセル時に戻す)
    Private stru_ClientInfo As struClientInfo
#End Region

#Region "構造体"
    ''' <summary>
    ''' 依頼者情報
    ''' </summary>
    Private Structure struClientInfo
        ''' <summary>
        ''' There is one field per input item, and the whole struct is filled from the controls by
        ''' subRestoreClientInfo and written back by subReflectClientInfo. A new item must be added
        ''' to both of those methods and to the template load and save code.
        ''' </summary>
        Public 機関ID As String
        Public 会社ID As String
        Public 会社名_E As String
        Public 会社名_L As String
        Public 部署名_E As String
        Public 部署名_L As String
        Public 役職_E As String
        Public 役職_L As String
        Public 依頼者名_E As String
        Public 依頼者名_L As String
        Public mailアドレス As String
        Public 電話番号 As String
        Public 内線番号 As String
        Public 郵便番号 As String
        ''' <summary>
        ''' Holds the country code from SelectedValue, which is Nothing when no country is selected;
        ''' subReflectClientInfo turns that into an empty string.
        ''' </summary>
        Public 国 As String
        Public 都道府県_E As String
        Public 都道府県_L As String
        Public 市町村_E As String
        Public 市町村_L As String
        Public 番地_E As String
        Public 番地_L As String
    End Structure
#End Region

#Region " New(Constructor)"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="pstrVer">ツールバージョン</param>
    Public Sub New(ByVal pstrVer As String)
        ' A failure during setup is logged and reported with message AE00198 rather than thrown,
        ' so the caller still gets a form instance.
        Loggers.Out().Info("New(String) start")

        Try
            ' この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            'バージョンを保持する
            strVer = pstrVer

            'コンボボックスの描画処理を行う
            AddHandler txt_C_OrganizationID.DrawItem, AddressOf subOrganizationID_DrawItem
            ' Owner drawing is switched on after the handler is attached, so every organization ID
            ' item is painted by subOrganizationID_DrawItem.
            txt_C_OrganizationID.DrawMode = DrawMode.OwnerDrawFixed
            ' The item height is applied only after the draw mode is set, because a ComboBox
            ' honours ItemHeight only in an owner-draw mode.
            P_SubSetItemHeight(txt_C_OrganizationID)

            pul_C_Country.subSetItemHeight()

            '機関ID 初期設定項目
            Call subOrganizationIDDataInit()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("New(String) end")
        End Try

    End Sub
#End Region

#Region "Property"
    ''' <Summary>コンボボックス(C_国)プロパティ</Summary>
    Public Property P_pul_C_Country As System.Windows.Forms.ComboBox
        Set(ByVal value As System.Windows.Forms.ComboBox)

        End Set
        Get
            ' Returns the country combo box itself, so callers read and change its live selection
            ' directly.
            Return Me.pul_C_Country
        End Get
    End Property
#End Region

#Region "初期処理"
    ''' <summary>
    ''' 機関ID 初期設定項目
    ''' </summary>
    Private Sub subOrganizationIDDataInit()
        ' The list is cleared first so that a second call does not duplicate the three entries.
        txt_C_OrganizationID.Items.Clear()
        txt_C_OrganizationID.Items.Add("")
        txt_C_OrganizationID.Items.Add("DUNS")
        txt_C_OrganizationID.Items.Add("CII")
    End Sub

    ''' <summary>
    ''' 機関IDの描画(文字を縦中央に描く)
    ''' </summary>
    Private Sub subOrganizationID_DrawItem(sender As Object, e As DrawItemEventArgs)
        ' The background is painted for the item's current state before the text, so selection
        ' highlighting comes from the event arguments.
        e.DrawBackground()
        Dim cmb As ComboBox = DirectCast(sender, ComboBox)
        ' 描画するテキストを取得
        Dim txt As String
        ' Index is -1 when the edit area is drawn with no item selected, so the current Text is
        ' drawn instead.
        If e.Index > -1 Then
            txt = cmb.Items(e.Index).ToString()
        Else
            txt = cmb.Text
        End If
        ' ブラシを作成
        Dim br As New SolidBrush(e.ForeColor)
        ' Centres the text vertically: for a 20-pixel item and text measured 14 pixels high, the
        ' offset is (20 - 14) / 2 = 3 pixels from the top.
        Dim marginY As Single = (e.Bounds.Height - e.Graphics.MeasureString(txt, cmb.Font).Height) / 2
        ' テキストの描画
        e.Graphics.DrawString(txt, cmb.Font, br, e.Bounds.X, e.Bounds.Y + marginY)
        ' ブラシを破棄
        br.Dispose()
        ' Drawn last so that the focus rectangle sits over the text; it appears only when the item
        ' state includes focus.
        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' 画面ロード
    ''' </summary>
    Private Sub subLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        Loggers.Out().Info("subLoad(Object,EventArgs) start")

        ' Focus goes to the template load button here, as it does again on every later show in the
        ' VisibleChanged handler.
        Try
            '最大化ボタン非表示
            Me.MaximizeBox = False

            'フォーカス設定
            btn_C_DevelopsForm.Focus()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subLoad(Object,EventArgs) end")
        End Try
    End Sub
#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    Public Sub subSetLanguage()
        ' Load does not call this method, so the form is translated only when another screen calls
        ' it.
        Loggers.Out().Info("subSetLanguage() start")

        Try
            comLanguage = New CommonLanguageManager

            '各コントロールの表示言語の取得
            comLanguage.subTranslateForm(Me)

            ' Must come after comLanguage is created above, because subSetOthersLan uses that
            ' instance and does not create its own.
            subSetOthersLan()

            '国リストの表示言語 0:日本語 1:英語 2:中国語
            If P_strLanName.Equals("Chinese") Then
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.Chinese
            ElseIf P_strLanName.Equals("Japanese") Then
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.Japanese
            Else
                ' Any language name other than Chinese or Japanese falls back to English country
                ' names.
                pul_C_Country.LanguageFlg = pulCountry.enmLanguageFlg.English
            End If

            ' Fonts are applied after translation, and the country list is refreshed last so that
            ' it redraws with the language flag just chosen.
            P_SubSetControlFont(Me)
            pul_C_Country.subRefresh()
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' Formのその他の項目の多言語処理(タイトル)
    ''' </summary>
    Private Sub subSetOthersLan()
        Loggers.Out().Info("subSetOthersLan() start")
        Try
            ' The title is built from three translated parts with eight spaces between them, and
            ' the version passed to the constructor is appended after the third part.
            Dim lblTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Dim lblTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "依頼者情報画面")
            Dim lblTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "ToolVersion:")

            ' Assigned after subTranslateForm has run, so this title replaces whatever that call
            ' put in Text.
            Me.Text = lblTitle1 + Space(8) + lblTitle2 + Space(8) + lblTitle3 + strVer
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subSetOthersLan() end")
        End Try
    End Sub
#End Region

#Region "雛形読込・登録"
    ''' <summary>
    ''' 雛形読込ボタン: A_C_DevelopsForm.ini の値を画面に反映する
    ''' </summary>
    Private Sub subBtnCDevelopsFormClick(sender As Object, e As EventArgs) Handles btn_C_DevelopsForm.Click
        Loggers.Out().Info("subBtnCDevelopsFormClick(Object,EventArgs) start")

        ' Loaded values change only the controls and leave stru_ClientInfo as it was, so closing
        ' with the close box afterwards brings back the values held when the screen was shown.
        Try
            Dim outData As String = String.Empty
            ' The data folder and file name are joined with no separator, so P_strDataPath must
            ' already end with one.
            Dim inFileName As String = String.Concat(P_strDataPath, ComCConstNORREZA.C_C_DEVELOPSFORM)

            'ファイル存在チェック
            comFileIo = New CommonFileIo
            ' When the file is missing, only a warning is shown and no field is changed.
            If Not comFileIo.funcBoolExistsFile(inFileName) Then
                '参照フォルダに読み込むINIファイルがありません。
                P_FuncMsgDisp("AW10016", 0, "")
                Exit Sub
            End If

            '雛形の設定値を反映します。よろしいですか？
            If (P_FuncMsgDisp("AW00013", 1, "") = DialogResult.Cancel) Then
                ' Cancelling the confirmation leaves every field as it was.
                Exit Sub
            End If

            ' outData is reset before each read so that, if a read leaves it unchanged, the
            ' previous key's value is not copied into the next field.
            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_ORGANIZATIONID, inFileName, outData)
            ' Each value replaces the field outright, so an empty result clears the field rather
            ' than keeping its current text.
            txt_C_OrganizationID.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_COMPANYID, inFileName, outData)
            txt_C_CompanyID.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_COMPANYNAME_E, inFileName, outData)
            txt_C_CompanyName_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_COMPANYNAME_L, inFileName, outData)
            txt_C_CompanyName_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_DEPARTMENTNAME_E, inFileName, outData)
            txt_C_DepartmentName_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_DEPARTMENTNAME_L, inFileName, outData)
            txt_C_DepartmentName_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_POST_E, inFileName, outData)
            txt_C_Post_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_POST_L, inFileName, outData)
            txt_C_Post_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, CLIENTNAME_E, inFileName, outData)
            txt_ClientName_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, CLIENTNAME_L, inFileName, outData)
            txt_ClientName_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_MAIIL, inFileName, outData)
            txt_C_Mail.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_TELNO, inFileName, outData)
            txt_C_TelNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_EXTENSIONNO, inFileName, outData)
            txt_C_ExtensionNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_POSTALNO, inFileName, outData)
            txt_C_PostalNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_COUNTRY, inFileName, outData)
            '国はコード(SelectedValue)で設定する
            pul_C_Country.SelectedValue = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_PREFECTURES_E, inFileName, outData)
            txt_C_Prefectures_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_PREFECTURES_L, inFileName, outData)
            txt_C_Prefectures_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_E, inFileName, outData)
            txt_C_CitiesTownsVillages_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_L, inFileName, outData)
            txt_C_CitiesTownsVillages_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_ADDRESS_E, inFileName, outData)
            txt_C_Address_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_C_DEVELOPSFORM, C_ADDRESS_L, inFileName, outData)
            txt_C_Address_L.Text = outData

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnCDevelopsFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 雛形登録ボタン: 画面の値を A_C_DevelopsForm.ini に保存する
    ''' </summary>
    Private Sub subBtnCRegistersFormClick(sender As Object, e As EventArgs) Handles btn_C_RegistersForm.Click
        Loggers.Out().Info("subBtnCRegistersFormClick(Object,EventArgs) start")

        Try
            ' Cancelling here writes nothing and leaves the existing template file as it is.
            If (P_FuncMsgDisp("AW10034", 1, "") = DialogResult.Cancel) Then
                Exit Sub
            End If

            'ファイルパス
            Dim filepath As String = String.Concat(P_strDataPath, ComCConstNORREZA.C_C_DEVELOPSFORM)

            'ファイル初期化(UTF-16)
            Dim objsw As StreamWriter = New StreamWriter(filepath, False, System.Text.Encoding.Unicode)
            ' Opening the writer with append off and closing it at once empties the file and
            ' leaves it marked as UTF-16, so keys from an older template do not survive and the
            ' values below go into a fresh file.
            objsw.Close()

            ' Keys are written in the same order the load button reads them; if a write throws
            ' partway, the file keeps only the keys written so far.
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_ORGANIZATIONID, filepath, txt_C_OrganizationID.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_COMPANYID, filepath, txt_C_CompanyID.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_COMPANYNAME_E, filepath, txt_C_CompanyName_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_COMPANYNAME_L, filepath, txt_C_CompanyName_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_DEPARTMENTNAME_E, filepath, txt_C_DepartmentName_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_DEPARTMENTNAME_L, filepath, txt_C_DepartmentName_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_POST_E, filepath, txt_C_Post_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_POST_L, filepath, txt_C_Post_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, CLIENTNAME_E, filepath, txt_ClientName_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, CLIENTNAME_L, filepath, txt_ClientName_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_MAIIL, filepath, txt_C_Mail.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_TELNO, filepath, txt_C_TelNo.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_EXTENSIONNO, filepath, txt_C_ExtensionNo.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_POSTALNO, filepath, txt_C_PostalNo.Text)
            '国(未選択の場合は空)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_COUNTRY, filepath, If(CStr(pul_C_Country.SelectedValue), String.Empty))
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_PREFECTURES_E, filepath, txt_C_Prefectures_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_PREFECTURES_L, filepath, txt_C_Prefectures_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_E, filepath, txt_C_CitiesTownsVillages_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_CITIESTOWNSVILLAGES_L, filepath, txt_C_CitiesTownsVillages_L.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_ADDRESS_E, filepath, txt_C_Address_E.Text)
            P_FunclngWriterIni(C_A_C_DEVELOPSFORM, C_ADDRESS_L, filepath, txt_C_Address_L.Text)

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnCRegistersFormClick(Object,EventArgs) end")
        End Try

    End Sub
#End Region

#Region "OK・閉じる"
    ''' <summary>
    ''' OKボタン: 入力内容を確定し、会社名・依頼者名を基本情報画面に返して画面を隠す
    ''' </summary>
    Private Sub subBtnOKClick(sender As Object, e As EventArgs) Handles btn_OK.Click
        Loggers.Out().Info("subBtnOKClick(Object,EventArgs) start")

        ' The snapshot is taken before the form is hidden, so a later close with the close box
        ' restores these confirmed values rather than the ones from when the screen opened. Only
        ' the English and local company and client names are passed to the owner, and an owner
        ' that is not A_BasicInfo fails the cast and ends in the error message.
        Try
            '画面の内容を格納
            subRestoreClientInfo()

            '基本情報画面に反映
            CType(Owner, A_BasicInfo).subSetClientInfo(txt_C_CompanyName_E.Text, txt_C_CompanyName_L.Text, txt_ClientName_E.Text, txt_ClientName_L.Text)

            ' Hiding instead of closing keeps this instance and its values, and the VisibleChanged
            ' handler re-enables the owner as a result.
            Me.Hide()
            ' Brought to the front after hiding so that the owner is the window the user returns
            ' to.
            Owner.BringToFront()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnOKClick(Object,EventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' FormClosing: ×ボタンは開いた時点の内容に戻して隠す(破棄しない)
    ''' </summary>
    Private Sub subAClientInfoFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Loggers.Out().Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) start")

        Try
            ' 基本情報画面・アプリケーションの終了時はそのまま閉じる
            If e.CloseReason <> CloseReason.UserClosing Then
                ' Closes caused by the owner or by application exit leave the handler here, so in
                ' those cases the form really closes.
                Exit Sub
            End If

            ' Cancelling the close keeps the single instance alive so the owner can show it again.
            e.Cancel = True
            ' Hiding raises VisibleChanged, which re-enables the owner before the snapshot is
            ' restored below.
            Me.Hide()

            ' Puts the snapshot back into the controls while the form is hidden, so the next show
            ' starts from the values of the last show or the last OK.
            subReflectClientInfo()

            ' The owner can be Nothing, so it is brought forward only when one exists.
            If Owner IsNot Nothing Then
                Owner.BringToFront()
            End If

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) end")
        End Try
    End Sub

    ''' <summary>
    ''' 表示時は開いた時点の内容を保持し、非表示時は親画面を有効に戻す
    ''' </summary>
    Private Sub subAClientInfoVisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        Loggers.Out().Info("subAClientInfoVisibleChanged(Object, EventArgs) start")

        Try
            ' Each show takes a fresh snapshot, and that snapshot is what the close box later
            ' restores.
            If (Me.Visible) Then
                subRestoreClientInfo()
                ' Focus returns to the template load button on every show, not only the first.
                Me.ActiveControl = btn_C_DevelopsForm
            Else
                '親画面は表示前に Enabled = False にされている
                If Owner IsNot Nothing Then
                    ' This is the only place in this form that re-enables the owner, and it runs
                    ' for both OK and the close box because both of them hide the form.
                    Owner.Enabled = True
                End If
            End If

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subAClientInfoVisibleChanged(Object, EventArgs) end")
        End Try
    End Sub
#End Region

#Region "RestoreInfo / ReflectInfo"
    ''' <summary>
    ''' 依頼者情報 画面の内容を格納
    ''' </summary>
    Private Sub subRestoreClientInfo()
        Loggers.Out().Info("subRestoreClientInfo() start")
        Try
            ' Copies the controls into stru_ClientInfo; this snapshot is taken on each show and on
            ' OK.
            With stru_ClientInfo
                .機関ID = txt_C_OrganizationID.Text
                .会社ID = txt_C_CompanyID.Text
                .会社名_E = txt_C_CompanyName_E.Text
                .会社名_L = txt_C_CompanyName_L.Text
                .部署名_E = txt_C_DepartmentName_E.Text
                .部署名_L = txt_C_DepartmentName_L.Text
                .役職_E = txt_C_Post_E.Text
                .役職_L = txt_C_Post_L.Text
                .依頼者名_E = txt_ClientName_E.Text
                .依頼者名_L = txt_ClientName_L.Text
                .mailアドレス = txt_C_Mail.Text
                .電話番号 = txt_C_TelNo.Text
                .内線番号 = txt_C_ExtensionNo.Text
                .郵便番号 = txt_C_PostalNo.Text
                ' CStr of an unselected SelectedValue gives Nothing, so the country field can be
                ' Nothing here.
                .国 = CStr(pul_C_Country.SelectedValue)
                .都道府県_E = txt_C_Prefectures_E.Text
                .都道府県_L = txt_C_Prefectures_L.Text
                .市町村_E = txt_C_CitiesTownsVillages_E.Text
                .市町村_L = txt_C_CitiesTownsVillages_L.Text
                .番地_E = txt_C_Address_E.Text
                .番地_L = txt_C_Address_L.Text
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subRestoreClientInfo() end")
        End Try
    End Sub

    ''' <summary>
    ''' 依頼者情報 格納用構造体の内容を画面に反映
    ''' </summary>
    Private Sub subReflectClientInfo()
        Loggers.Out().Info("subReflectClientInfo() start")
        Try
            ' Every control is overwritten from the snapshot, including the ones the user did not
            ' change.
            With stru_ClientInfo
                txt_C_OrganizationID.Text = .機関ID
                txt_C_CompanyID.Text = .会社ID
                txt_C_CompanyName_E.Text = .会社名_E
                txt_C_CompanyName_L.Text = .会社名_L
                txt_C_DepartmentName_E.Text = .部署名_E
                txt_C_DepartmentName_L.Text = .部署名_L
                txt_C_Post_E.Text = .役職_E
                txt_C_Post_L.Text = .役職_L
                txt_ClientName_E.Text = .依頼者名_E
                txt_ClientName_L.Text = .依頼者名_L
                txt_C_Mail.Text = .mailアドレス
                txt_C_TelNo.Text = .電話番号
                txt_C_ExtensionNo.Text = .内線番号
                txt_C_PostalNo.Text = .郵便番号
                ' A Nothing code is replaced by an empty string, so the list is never given
                ' Nothing as its selected value.
                pul_C_Country.SelectedValue = If(.国, String.Empty)
                txt_C_Prefectures_E.Text = .都道府県_E
                txt_C_Prefectures_L.Text = .都道府県_L
                txt_C_CitiesTownsVillages_E.Text = .市町村_E
                txt_C_CitiesTownsVillages_L.Text = .市町村_L
                txt_C_Address_E.Text = .番地_E
                txt_C_Address_L.Text = .番地_L
            End With
        Catch ex As Exception
            Throw ex
        Finally
            Loggers.Out().Info("subReflectClientInfo() end")
        End Try
    End Sub
#End Region

#Region "入力制御"
    ''' <summary>
    ''' KeyPress_Check半角数字
    ''' </summary>
    Private Sub subKeyPressCheckNum(sender As Object, e As KeyPressEventArgs) _
            Handles txt_C_PostalNo.KeyPress, txt_C_ExtensionNo.KeyPress
        P_SubCheckNum(e)
    End Sub

    ''' <summary>
    ''' KeyPress_Check半角数字(+可)
    ''' </summary>
    Private Sub subKeyPressCheckNumPlus(sender As Object, e As KeyPressEventArgs) Handles txt_C_TelNo.KeyPress
        P_SubCheckNumPlus(e)
    End Sub

    ''' <summary>
    ''' KeyPress_Check半角英数記号(改行不可)
    ''' </summary>
    Private Sub subKeyPressCheckEngNum(sender As Object, e As KeyPressEventArgs) _
            Handles txt_C_CompanyID.KeyPress, txt_C_Mail.KeyPress, txt_C_CompanyName_E.KeyPress,
            txt_C_DepartmentName_E.KeyPress, txt_C_Post_E.KeyPress, txt_ClientName_E.KeyPress,
            txt_C_Prefectures_E.KeyPress, txt_C_CitiesTownsVillages_E.KeyPress, txt_C_Address_E.KeyPress
        ' Both shared checks run on the same key event, first the character-set check and then the
        ' Enter check.
        P_SubCheckEngNum(e)
        P_SubCheckEnter(e)
    End Sub

    ''' <summary>
    ''' KeyPress_CheckEnter(現地語)
    ''' </summary>
    Private Sub subKeyPressCheckEnter(sender As Object, e As KeyPressEventArgs) _
            Handles txt_C_CompanyName_L.KeyPress, txt_C_DepartmentName_L.KeyPress, txt_C_Post_L.KeyPress,
            txt_ClientName_L.KeyPress, txt_C_Prefectures_L.KeyPress, txt_C_CitiesTownsVillages_L.KeyPress,
            txt_C_Address_L.KeyPress
        ' Local-language fields accept any characters and go through only the Enter check.
        P_SubCheckEnter(e)
    End Sub

    ''' <summary>
    ''' 複数行の項目 検証時に「改行(vbcrlf)」を削除する
    ''' </summary>
    Private Sub subMultilineValidated(sender As Object, e As EventArgs) _
            Handles txt_C_CompanyName_E.Validated, txt_C_CompanyName_L.Validated,
            txt_C_DepartmentName_E.Validated, txt_C_DepartmentName_L.Validated,
            txt_C_CitiesTownsVillages_E.Validated, txt_C_CitiesTownsVillages_L.Validated
        ' Only the company, department and city fields are handled here, and the cast expects each
        ' sender to be a TextBox.
        Dim txt As TextBox = CType(sender, TextBox)
        ' Removes only CR LF pairs, after focus leaves the field, so a lone CR or LF stays; for
        ' example "Tokyo" + CRLF + "Branch" becomes "TokyoBranch".
        txt.Text = txt.Text.Replace(vbCrLf, String.Empty)
    End Sub
#End Region

End Class
