' Runs a Windows Forms screen with two groups of entry fields, P and A, each made of labels and
' input controls, and most inputs come as English (_E) and Japanese (_L) pairs. Wrapper properties
' hand out the form's own labels, text boxes and combo boxes, so code outside the class can read
' or fill them. On load the form hides the maximize button, applies language settings through
' subSetLanguage and moves focus to the P-side select button. Pressing that button checks that
' A_P_DevelopsForm.ini exists in the data folder and asks for confirmation. It then copies one INI
' key into each P-side input control.
Imports Common
Imports NORREZA.CommonConst
'**********************************************************************************
'処　理　名 ：証明書発行及び発行者情報を登録する為のファイルを作成する画面
'ファイル名 ：A_PublishAuthorizerInfo.vb
'作　成　日 ：2014/09/01
'include文  : strDataPath + A_P_DevelopsForm.ini
'           : strDataPath + A_A_DevelopsForm.ini
'           : strResultFolder + strCompanyCode + "_SiteInfo_P.csv"
'           : strResultFolder + strCompanyCode + "_SiteInfo_A.csv"
'           : strDataPath + A_UsersForm.ini
'           : strResultFolder + A_Certificate_RootUser.csr
'           : strResultFolder + A_Certificate_Communication.csr
'**********************************************************************************
Partial Public Class A_PublishAuthorizerInfo
	Inherits System.Windows.Forms.Form

	''' <Summary>ラベル(P_組織ID)プロパティ</Summary>
	Public Property P_lbl_P_OrganizationID As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			' Every property in this class has the same shape: the getter returns the control
			' field held by the form itself. Callers therefore get the live instance shown on
			' screen, and any change they make to it (Text, Enabled and so on) appears on the form
			' at once.
			Return Me.lbl_P_OrganizationID
		End Get
	End Property
	''' <Summary>テキストボックス(P_組織ID)プロパティ</Summary>
	Public Property P_txt_P_OrganizationID As System.Windows.Forms.ComboBox
		Set(ByVal value As System.Windows.Forms.ComboBox)

		End Set
		Get
			' The name starts with txt, but the field is a ComboBox, which is why this property's
			' type differs from its neighbours. The click handler fills it by assigning Text, not
			' SelectedValue as it does for the country list.
			Return Me.txt_P_OrganizationID
		End Get
	End Property

	''' <Summary>ラベル(P_会社ID)プロパティ</Summary>
	Public Property P_lbl_P_CompanyID As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_CompanyID
		End Get
	End Property
	''' <Summary>テキストボックス(P_会社ID)プロパティ</Summary>
	Public Property P_txt_P_CompanyID As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			' Unlike the organization ID, the company ID is a plain TextBox, so the click
			' handler's value is simply shown as typed text.
			Return Me.txt_P_CompanyID
		End Get
	End Property

	''' <Summary>ラベル(P_会社名)プロパティ</Summary>
	Public Property P_lbl_P_CompanyName As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_CompanyName
		End Get
	End Property
	''' <Summary>テキストボックス(P_会社名)プロパティ</Summary>
	Public Property P_txt_P_CompanyName_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			' The _E and _L controls form pairs. The click handler loads each half from its own
			' INI key (P_COMPANYNAME_E and P_COMPANYNAME_L here), so the two halves are filled
			' independently and can hold different values.
			Return Me.txt_P_CompanyName_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_CompanyName_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_CompanyName_L
		End Get
	End Property

	''' <Summary>ラベル(P_部署名)プロパティ</Summary>
	Public Property P_lbl_P_DepartmentName As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_DepartmentName
		End Get
	End Property
	''' <Summary>テキストボックス(P_部署名)プロパティ</Summary>
	Public Property P_txt_P_DepartmentName_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_DepartmentName_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_DepartmentName_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_DepartmentName_L
		End Get
	End Property

	''' <Summary>ラベル(P_役職)プロパティ</Summary>
	Public Property P_lbl_P_Post As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_Post
		End Get
	End Property
	''' <Summary>テキストボックス(P_役職)プロパティ</Summary>
	Public Property P_txt_P_Post_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Post_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_Post_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Post_L
		End Get
	End Property

	''' <Summary>ラベル(P_発行者名)プロパティ</Summary>
	Public Property P_lbl_PublisherName As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			' The publisher name fields carry no P_ prefix, but they belong to the P group: the
			' click handler fills them from the same INI section as the rest of that group.
			Return Me.lbl_PublisherName
		End Get
	End Property
	''' <Summary>テキストボックス(P_発行者名)プロパティ</Summary>
	Public Property P_txt_PublisherName_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_PublisherName_E
		End Get
	End Property
	''' <Summary>テキストボックス(日本語)プロパティ</Summary>
	Public Property P_txt_PublisherName_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_PublisherName_L
		End Get
	End Property

	''' <Summary>ラベル(P_メール)プロパティ</Summary>
	Public Property P_lbl_P_Mail As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_Mail
		End Get
	End Property
	''' <Summary>テキストボックス(P_メール)プロパティ</Summary>
	Public Property P_txt_P_Mail As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			' Mail, telephone, extension and postal number each have a single control with no
			' language pair, and the click handler reads each from its own key.
			Return Me.txt_P_Mail
		End Get
	End Property

	''' <Summary>ラベル(P_代表電話番号)プロパティ</Summary>
	Public Property P_lbl_P_TelNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_TelNo
		End Get
	End Property
	''' <Summary>テキストボックス(P_代表電話番号)プロパティ</Summary>
	Public Property P_txt_P_TelNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_TelNo
		End Get
	End Property

	''' <Summary>ラベル(P_内線番号)プロパティ</Summary>
	Public Property P_lbl_P_ExtensionNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_ExtensionNo
		End Get
	End Property
	''' <Summary>テキストボックス(P_内線番号)プロパティ</Summary>
	Public Property P_txt_P_ExtensionNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_ExtensionNo
		End Get
	End Property

	''' <Summary>ラベル(P_郵便番号)プロパティ</Summary>
	Public Property P_lbl_P_PostalNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_PostalNo
		End Get
	End Property
	''' <Summary>テキストボックス(P_郵便番号)プロパティ</Summary>
	Public Property P_txt_P_PostalNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_PostalNo
		End Get
	End Property

	''' <Summary>ラベル(P_国)プロパティ</Summary>
	Public Property P_lbl_P_Country As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_Country
		End Get
	End Property
	''' <Summary>プルダウン(P_国)プロパティ</Summary>
	Public Property P_pul_P_Country As System.Windows.Forms.ComboBox
		Set(ByVal value As System.Windows.Forms.ComboBox)

		End Set
		Get
			' The country input is a ComboBox. The click handler applies the INI value through
			' SelectedValue, so it picks an item by value instead of writing text into the box.
			Return Me.pul_P_Country
		End Get
	End Property

	''' <Summary>ラベル(P_都道府県)プロパティ</Summary>
	Public Property P_lbl_P_Prefectures As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_Prefectures
		End Get
	End Property
	''' <Summary>テキストボックス(P_英語)プロパティ</Summary>
	Public Property P_txt_P_Prefectures_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Prefectures_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_Prefectures_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Prefectures_L
		End Get
	End Property
	''' <Summary>ラベル(P_市区町村)プロパティ</Summary>
	Public Property P_lbl_P_CitiesTownsVillages As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_CitiesTownsVillages
		End Get
	End Property
	''' <Summary>テキストボックス(P_英語)プロパティ</Summary>
	Public Property P_txt_P_CitiesTownsVillages_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_CitiesTownsVillages_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_CitiesTownsVillages_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_CitiesTownsVillages_L
		End Get
	End Property
	''' <Summary>ラベル(P_番地・建物他)プロパティ</Summary>
	Public Property P_lbl_P_Address As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_P_Address
		End Get
	End Property
	''' <Summary>テキストボックス(P_英語)プロパティ</Summary>
	Public Property P_txt_P_Address_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Address_E
		End Get
	End Property
	''' <Summary>テキストボックス(P_日本語)プロパティ</Summary>
	Public Property P_txt_P_Address_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_P_Address_L
		End Get
	End Property

	''' <Summary>ラベル(A_部署名)プロパティ</Summary>
	Public Property P_lbl_A_DepartmentName As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			' The A-side group starts here. It has department, post, name, contact and address
			' controls, but no organization, company ID or company name controls like the P side
			' has.
			Return Me.lbl_A_DepartmentName
		End Get
	End Property
	''' <Summary>テキストボックス(A_英語)プロパティ</Summary>
	Public Property P_txt_A_DepartmentName_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_DepartmentName_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_A_DepartmentName_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_DepartmentName_L
		End Get
	End Property

	''' <Summary>ラベル(A_役職)プロパティ</Summary>
	Public Property P_lbl_A_Post As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_Post
		End Get
	End Property
	''' <Summary>テキストボックス(A_英語)プロパティ</Summary>
	Public Property P_txt_A_Post_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Post_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_A_Post_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Post_L
		End Get
	End Property

	''' <Summary>ラベル(A_発行者名)プロパティ</Summary>
	Public Property P_lbl_AuthorizerName As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			' In the A group the name field is AuthorizerName, where the P group has
			' PublisherName; both follow the same E/L pairing.
			Return Me.lbl_AuthorizerName
		End Get
	End Property
	''' <Summary>テキストボックス(A_発行者名)プロパティ</Summary>
	Public Property P_txt_AuthorizerName_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_AuthorizerName_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_AuthorizerName_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_AuthorizerName_L
		End Get
	End Property

	''' <Summary>ラベル(A_メール)プロパティ</Summary>
	Public Property P_lbl_A_Mail As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_Mail
		End Get
	End Property
	''' <Summary>テキストボックス(A_メール)プロパティ</Summary>
	Public Property P_txt_A_Mail As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Mail
		End Get
	End Property

	''' <Summary>ラベル(A_直通番号)プロパティ</Summary>
	Public Property P_lbl_A_TelNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_TelNo
		End Get
	End Property
	''' <Summary>テキストボックス(A_直通番号)プロパティ</Summary>
	Public Property P_txt_A_TelNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_TelNo
		End Get
	End Property

	''' <Summary>ラベル(A_内線番号)プロパティ</Summary>
	Public Property P_lbl_A_ExtensionNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_ExtensionNo
		End Get
	End Property
	''' <Summary>テキストボックス(A_内線番号)プロパティ</Summary>
	Public Property P_txt_A_ExtensionNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_ExtensionNo
		End Get
	End Property

	''' <Summary>ラベル(A_郵便番号)プロパティ</Summary>
	Public Property P_lbl_A_PostalNo As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_PostalNo
		End Get
	End Property
	''' <Summary>テキストボックス(A_郵便番号)プロパティ</Summary>
	Public Property P_txt_A_PostalNo As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_PostalNo
		End Get
	End Property

	''' <Summary>ラベル(A_国)プロパティ</Summary>
	Public Property P_lbl_A_Country As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_Country
		End Get
	End Property
	''' <Summary>プルダウン(A_国)プロパティ</Summary>
	Public Property P_pul_A_Country As System.Windows.Forms.ComboBox
		Set(ByVal value As System.Windows.Forms.ComboBox)

		End Set
		Get
			' Like the P-side country, the A-side country is a ComboBox rather than a TextBox, so
			' code that fills it must choose between Text and SelectedValue.
			Return Me.pul_A_Country
		End Get
	End Property

	''' <Summary>ラベル(A_都道府県)プロパティ</Summary>
	Public Property P_lbl_A_Prefectures As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_Prefectures
		End Get
	End Property
	''' <Summary>テキストボックス(A_英語)プロパティ</Summary>
	Public Property P_txt_A_Prefectures_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Prefectures_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_A_Prefectures_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Prefectures_L
		End Get
	End Property

	''' <Summary>ラベル(A_市区町村)プロパティ</Summary>
	Public Property P_lbl_A_CitiesTownsVillages As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_CitiesTownsVillages
		End Get
	End Property
	''' <Summary>テキストボックス(A_英語)プロパティ</Summary>
	Public Property P_txt_A_CitiesTownsVillages_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_CitiesTownsVillages_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_A_CitiesTownsVillages_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_CitiesTownsVillages_L
		End Get
	End Property

	''' <Summary>ラベル(A_番地・建物他)プロパティ</Summary>
	Public Property P_lbl_A_Address As System.Windows.Forms.Label
		Set(ByVal value As System.Windows.Forms.Label)

		End Set
		Get
			Return Me.lbl_A_Address
		End Get
	End Property
	''' <Summary>テキストボックス(A_英語)プロパティ</Summary>
	Public Property P_txt_A_Address_E As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			Return Me.txt_A_Address_E
		End Get
	End Property
	''' <Summary>テキストボックス(A_日本語)プロパティ</Summary>
	Public Property P_txt_A_Address_L As System.Windows.Forms.TextBox
		Set(ByVal value As System.Windows.Forms.TextBox)

		End Set
		Get
			' The A-side controls exposed through these properties are not written by the INI load
			' below, which targets P-side fields only.
			Return Me.txt_A_Address_L
		End Get
	End Property

	'******************************************************************************
	'* 処理名   :初期処理
	'* 機能     :初期化処理
	'* 戻り値   :
	'* 備考     :
	'******************************************************************************
	Private Sub subLoad() Handles MyBase.Load

		' A start log line and an end log line bracket each handler. The end line sits in Finally,
		' so it is written even when the Try block exits early or throws.
		CommonLog.Loggers.Out.Info("subLoad() start")

		' Any exception during setup is logged and reported rather than escaping the Load event.
		' If subSetLanguage throws, the form stays open in whatever state it had reached.
		Try

			'最大化ボタン非表示
			MaximizeBox = False

			'開発管理 言語設定
			subSetLanguage()

			'フォーカス設定
			btn_P_DevelopsForm.Focus()

		Catch ex As Exception

			' 例外が発生した時の処理をここに記載

			'デバッグログ
			CommonLog.Loggers.Out.Error(ex.ToString)

			' The exception is stored in CommonUtils.errorContent before AE00198 is displayed, so
			' it is already set when the message routine runs. Each new failure overwrites the
			' previous value.
			CommonUtils.errorContent = ex

			'メッセージID:AE00198
			CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

		Finally
			' 例外の発生の有無に関わらず実行する処理をここに記載します。TryブロックにReturn！！！
			CommonLog.Loggers.Out.Info("subLoad() end")
		End Try

	End Sub

	'******************************************************************************
	'* 処理名   :P_開発案内[選択]ボタンクリック処理
	'* 機能     :Iniファイルから情報を取得する
	'* 戻り値   :
	'* 備考     :
	'******************************************************************************
	Private Sub subBtnPDevelopsFormClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_P_DevelopsForm.Click

		'【メソッド名】P_開発案内[選択]ボタン
		'【処理概要】P_開発案内[選択]ボタン押下処理
		CommonLog.Loggers.Out.Info("subBtnPDevelopsFormClick(Object,EventArgs) start")

		' Every read after the confirmation runs inside this Try. If a read throws partway, the
		' fields filled so far keep their new values, the remaining fields keep their old ones,
		' and only the AE00198 message tells the user.
		Try

			'変数宣言
			Dim strSetValue As String = String.Empty

			Dim strFile As String = String.Empty

			' The path is built by plain concatenation with no separator added, so it relies on
			' CommonUtils.P_strDataPath already ending with one.
			strFile = CommonUtils.P_strDataPath & "A_P_DevelopsForm.ini"

			'ファイル存在チェック
			comFileIo = New CommonFileIo
			' comFileIo is not declared in this method; a new CommonFileIo is assigned to it on
			' every click. When the file is absent, the handler stops with AW10014 before asking
			' anything, and no field is touched.
			If comFileIo.funcBoolExistsFile(strFile) = False Then
				'メッセージID:AW10014=参照フォルダに読み込むINIファイルがありません。
				CommonUtils.P_FuncMsgDisp("AW10014", 0, "")
				' Exit Sub inside Try still runs the Finally block, so the end log line is written
				' for this early return as well.
				Exit Sub
			End If

			'メッセージID:AW00011=開発案内の設定値を反映します。よろしいですか？
			Select Case CommonUtils.P_FuncMsgDisp("AW00011", 1, "")
				' The confirmation passes 1 as the second argument, and its result is compared
				' only with MsgBoxResult.Cancel. Any other result, OK included, falls through and
				' the load goes ahead.
				Case MsgBoxResult.Cancel
					' Cancelling leaves every field as it was, because no INI value has been read
					' yet.
					Exit Sub
			End Select

			' Each block resets strSetValue before passing it in as the output argument. This way
			' a value from the previous key cannot carry into the next control if a read leaves
			' the variable unset.
			strSetValue = String.Empty
			' The arguments are the section C_A_P_DEVELOPSFORM, the key, the file path and the
			' variable that receives the value. All 21 reads in this handler use the same section
			' and file and differ only in the key.
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_ORGANIZATIONID,
											 strFile,
											 strSetValue)
			' The organization value goes into the ComboBox's Text, so it is applied as the box's
			' text instead of being matched against list values.
			Me.txt_P_OrganizationID.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_COMPANYID,
											 strFile,
											 strSetValue)
			Me.txt_P_CompanyID.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_COMPANYNAME_E,
											 strFile,
											 strSetValue)
			' The English and Japanese company names come from separate keys, so filling one half
			' never copies into the other.
			Me.txt_P_CompanyName_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_COMPANYNAME_L,
											 strFile,
											 strSetValue)
			Me.txt_P_CompanyName_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_DEPARTMENTNAME_E,
											 strFile,
											 strSetValue)
			Me.txt_P_DepartmentName_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_DEPARTMENTNAME_L,
											 strFile,
											 strSetValue)
			Me.txt_P_DepartmentName_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_POST_E,
											 strFile,
											 strSetValue)
			Me.txt_P_Post_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_POST_L,
											 strFile,
											 strSetValue)
			Me.txt_P_Post_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 PUBLISHERNAME_E,
											 strFile,
											 strSetValue)
			' The publisher name keys PUBLISHERNAME_E and PUBLISHERNAME_L have no P_ prefix,
			' unlike the other keys read from this section.
			Me.txt_PublisherName_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 PUBLISHERNAME_L,
											 strFile,
											 strSetValue)
			Me.txt_PublisherName_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_MAIIL,
											 strFile,
											 strSetValue)
			Me.txt_P_Mail.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_TELNO,
											 strFile,
											 strSetValue)
			' The telephone, extension and postal values are shown exactly as read; this handler
			' does not format or check them.
			Me.txt_P_TelNo.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_EXTENSIONNO,
											 strFile,
											 strSetValue)
			Me.txt_P_ExtensionNo.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_POSTALNO,
											 strFile,
											 strSetValue)
			Me.txt_P_PostalNo.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_COUNTRY,
											 strFile,
											 strSetValue)
			' Country is applied through SelectedValue, so the INI value is matched against the
			' list's item values rather than their shown text.
			Me.pul_P_Country.SelectedValue = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_PREFECTURES_E,
											 strFile,
											 strSetValue)
			' The address reads from here on return to English/Japanese pairs, each pair taking
			' two keys in a row.
			Me.txt_P_Prefectures_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_PREFECTURES_L,
											 strFile,
											 strSetValue)
			Me.txt_P_Prefectures_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_CITIESTOWNSVILLAGES_E,
											 strFile,
											 strSetValue)
			Me.txt_P_CitiesTownsVillages_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_CITIESTOWNSVILLAGES_L,
											 strFile,
											 strSetValue)
			Me.txt_P_CitiesTownsVillages_L.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_ADDRESS_E,
											 strFile,
											 strSetValue)
			Me.txt_P_Address_E.Text = strSetValue

			strSetValue = String.Empty
			CommonUtils.P_FuncIniGetIniValue(C_A_P_DEVELOPSFORM,
											 P_ADDRESS_L,
											 strFile,
											 strSetValue)
			' After this last of the 21 reads, each P-side input holds its INI value; the A-side
			' controls are left unchanged by this handler.
			Me.txt_P_Address_L.Text = strSetValue

		Catch ex As Exception

			' 例外が発生した時の処理をここに記載
			'デバッグログ
			CommonLog.Loggers.Out.Error(ex.ToString)

			' As in subLoad, the exception is saved before AE00198 is shown, replacing any earlier
			' value in CommonUtils.errorContent.
			CommonUtils.errorContent = ex

			'メッセージID:AE00198
			CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

		Finally
			' 例外の発生の有無に関わらず実行する処理をここに記載します。TryブロックにReturn！！！
			CommonLog.Loggers.Out.Info("subBtnPDevelopsFormClick(Object,EventArgs) end")
		End Try

	End Sub

End Class
