<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_ClientInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_ClientInfo = New System.Windows.Forms.Label()
        Me.btn_C_DevelopsForm = New System.Windows.Forms.Button()
        Me.btn_C_RegistersForm = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.lbl_C_Item = New System.Windows.Forms.Label()
        Me.lbl_C_English = New System.Windows.Forms.Label()
        Me.lbl_C_Local = New System.Windows.Forms.Label()
        Me.lbl_C_OrganizationID = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyID = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_C_DepartmentName = New System.Windows.Forms.Label()
        Me.lbl_C_Post = New System.Windows.Forms.Label()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.lbl_C_Mail = New System.Windows.Forms.Label()
        Me.lbl_C_TelNo = New System.Windows.Forms.Label()
        Me.lbl_C_ExtensionNo = New System.Windows.Forms.Label()
        Me.lbl_C_PostalNo = New System.Windows.Forms.Label()
        Me.lbl_C_Country = New System.Windows.Forms.Label()
        Me.lbl_C_Prefectures = New System.Windows.Forms.Label()
        Me.lbl_C_CitiesTownsVillages = New System.Windows.Forms.Label()
        Me.lbl_C_Address = New System.Windows.Forms.Label()
        Me.txt_C_OrganizationID = New System.Windows.Forms.ComboBox()
        Me.txt_C_CompanyID = New Common.CustomTextBox()
        Me.txt_C_CompanyName_E = New Common.CustomTextBox()
        Me.txt_C_CompanyName_L = New Common.CustomTextBox()
        Me.txt_C_DepartmentName_E = New Common.CustomTextBox()
        Me.txt_C_DepartmentName_L = New Common.CustomTextBox()
        Me.txt_C_Post_E = New Common.CustomTextBox()
        Me.txt_C_Post_L = New Common.CustomTextBox()
        Me.txt_ClientName_E = New Common.CustomTextBox()
        Me.txt_ClientName_L = New Common.CustomTextBox()
        Me.txt_C_Mail = New Common.CustomTextBox()
        Me.txt_C_TelNo = New Common.CustomTextBox()
        Me.txt_C_ExtensionNo = New Common.CustomTextBox()
        Me.txt_C_PostalNo = New Common.CustomTextBox()
        Me.pul_C_Country = New Common.pulCountry()
        Me.txt_C_Prefectures_E = New Common.CustomTextBox()
        Me.txt_C_Prefectures_L = New Common.CustomTextBox()
        Me.txt_C_CitiesTownsVillages_E = New Common.CustomTextBox()
        Me.txt_C_CitiesTownsVillages_L = New Common.CustomTextBox()
        Me.txt_C_Address_E = New Common.CustomTextBox()
        Me.txt_C_Address_L = New Common.CustomTextBox()
        Me.lbl_Required1 = New System.Windows.Forms.Label()
        Me.lbl_Required2 = New System.Windows.Forms.Label()
        Me.lbl_Required3 = New System.Windows.Forms.Label()
        Me.lbl_Required4 = New System.Windows.Forms.Label()
        Me.lbl_Required5 = New System.Windows.Forms.Label()
        Me.lbl_Required6 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_ClientInfo
        '
        Me.lbl_ClientInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientInfo.Location = New System.Drawing.Point(18, 5)
        Me.lbl_ClientInfo.Name = "lbl_ClientInfo"
        Me.lbl_ClientInfo.Size = New System.Drawing.Size(140, 21)
        Me.lbl_ClientInfo.TabIndex = 99
        Me.lbl_ClientInfo.Text = "<<依頼者>>"
        '
        'btn_C_DevelopsForm
        '
        Me.btn_C_DevelopsForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_C_DevelopsForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_C_DevelopsForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_C_DevelopsForm.Location = New System.Drawing.Point(165, 2)
        Me.btn_C_DevelopsForm.Name = "btn_C_DevelopsForm"
        Me.btn_C_DevelopsForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_C_DevelopsForm.TabIndex = 1
        Me.btn_C_DevelopsForm.Text = "雛形読込"
        Me.btn_C_DevelopsForm.UseVisualStyleBackColor = False
        '
        'btn_C_RegistersForm
        '
        Me.btn_C_RegistersForm.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_C_RegistersForm.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_C_RegistersForm.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_C_RegistersForm.Location = New System.Drawing.Point(310, 2)
        Me.btn_C_RegistersForm.Name = "btn_C_RegistersForm"
        Me.btn_C_RegistersForm.Size = New System.Drawing.Size(139, 26)
        Me.btn_C_RegistersForm.TabIndex = 2
        Me.btn_C_RegistersForm.Text = "雛形登録"
        Me.btn_C_RegistersForm.UseVisualStyleBackColor = False
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(455, 2)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(139, 26)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'lbl_Message
        '
        Me.lbl_Message.AutoSize = True
        Me.lbl_Message.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Message.ForeColor = System.Drawing.Color.Red
        Me.lbl_Message.Location = New System.Drawing.Point(750, 7)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(153, 17)
        Me.lbl_Message.TabIndex = 98
        Me.lbl_Message.Text = "※英語は必ず入力してください。"
        '
        'lbl_C_Item
        '
        Me.lbl_C_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Item.Location = New System.Drawing.Point(18, 31)
        Me.lbl_C_Item.Name = "lbl_C_Item"
        Me.lbl_C_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Item.TabIndex = 106
        Me.lbl_C_Item.Text = "項目"
        Me.lbl_C_Item.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_English
        '
        Me.lbl_C_English.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_English.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_English.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_English.Location = New System.Drawing.Point(163, 31)
        Me.lbl_C_English.Name = "lbl_C_English"
        Me.lbl_C_English.Size = New System.Drawing.Size(436, 24)
        Me.lbl_C_English.TabIndex = 107
        Me.lbl_C_English.Text = "英語"
        Me.lbl_C_English.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_Local
        '
        Me.lbl_C_Local.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Local.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Local.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Local.Location = New System.Drawing.Point(598, 31)
        Me.lbl_C_Local.Name = "lbl_C_Local"
        Me.lbl_C_Local.Size = New System.Drawing.Size(349, 24)
        Me.lbl_C_Local.TabIndex = 108
        Me.lbl_C_Local.Text = "現地語"
        Me.lbl_C_Local.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_OrganizationID
        '
        Me.lbl_C_OrganizationID.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_OrganizationID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_OrganizationID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_OrganizationID.Location = New System.Drawing.Point(18, 54)
        Me.lbl_C_OrganizationID.Name = "lbl_C_OrganizationID"
        Me.lbl_C_OrganizationID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_OrganizationID.TabIndex = 109
        Me.lbl_C_OrganizationID.Text = "機関ID"
        Me.lbl_C_OrganizationID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CompanyID
        '
        Me.lbl_C_CompanyID.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CompanyID.Location = New System.Drawing.Point(18, 77)
        Me.lbl_C_CompanyID.Name = "lbl_C_CompanyID"
        Me.lbl_C_CompanyID.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_CompanyID.TabIndex = 110
        Me.lbl_C_CompanyID.Text = "会社ID"
        Me.lbl_C_CompanyID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CompanyName
        '
        Me.lbl_C_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CompanyName.Location = New System.Drawing.Point(18, 100)
        Me.lbl_C_CompanyName.Name = "lbl_C_CompanyName"
        Me.lbl_C_CompanyName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_C_CompanyName.TabIndex = 111
        Me.lbl_C_CompanyName.Text = "会社名"
        Me.lbl_C_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_DepartmentName
        '
        Me.lbl_C_DepartmentName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_DepartmentName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_DepartmentName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_DepartmentName.Location = New System.Drawing.Point(18, 147)
        Me.lbl_C_DepartmentName.Name = "lbl_C_DepartmentName"
        Me.lbl_C_DepartmentName.Size = New System.Drawing.Size(146, 48)
        Me.lbl_C_DepartmentName.TabIndex = 112
        Me.lbl_C_DepartmentName.Text = "部署名"
        Me.lbl_C_DepartmentName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Post
        '
        Me.lbl_C_Post.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Post.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Post.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Post.Location = New System.Drawing.Point(18, 194)
        Me.lbl_C_Post.Name = "lbl_C_Post"
        Me.lbl_C_Post.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Post.TabIndex = 113
        Me.lbl_C_Post.Text = "役職"
        Me.lbl_C_Post.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientName.Location = New System.Drawing.Point(18, 217)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientName.TabIndex = 114
        Me.lbl_ClientName.Text = "依頼者名"
        Me.lbl_ClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Mail
        '
        Me.lbl_C_Mail.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Mail.Location = New System.Drawing.Point(18, 240)
        Me.lbl_C_Mail.Name = "lbl_C_Mail"
        Me.lbl_C_Mail.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Mail.TabIndex = 115
        Me.lbl_C_Mail.Text = "e-mailアドレス"
        Me.lbl_C_Mail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_TelNo
        '
        Me.lbl_C_TelNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_TelNo.Location = New System.Drawing.Point(18, 263)
        Me.lbl_C_TelNo.Name = "lbl_C_TelNo"
        Me.lbl_C_TelNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_TelNo.TabIndex = 116
        Me.lbl_C_TelNo.Text = "電話番号"
        Me.lbl_C_TelNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_ExtensionNo
        '
        Me.lbl_C_ExtensionNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_ExtensionNo.Location = New System.Drawing.Point(18, 286)
        Me.lbl_C_ExtensionNo.Name = "lbl_C_ExtensionNo"
        Me.lbl_C_ExtensionNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_ExtensionNo.TabIndex = 117
        Me.lbl_C_ExtensionNo.Text = "内線番号"
        Me.lbl_C_ExtensionNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_PostalNo
        '
        Me.lbl_C_PostalNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_PostalNo.Location = New System.Drawing.Point(18, 308)
        Me.lbl_C_PostalNo.Name = "lbl_C_PostalNo"
        Me.lbl_C_PostalNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_PostalNo.TabIndex = 118
        Me.lbl_C_PostalNo.Text = "郵便番号"
        Me.lbl_C_PostalNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Country
        '
        Me.lbl_C_Country.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Country.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Country.Location = New System.Drawing.Point(18, 331)
        Me.lbl_C_Country.Name = "lbl_C_Country"
        Me.lbl_C_Country.Size = New System.Drawing.Size(146, 26)
        Me.lbl_C_Country.TabIndex = 119
        Me.lbl_C_Country.Text = "国"
        Me.lbl_C_Country.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Prefectures
        '
        Me.lbl_C_Prefectures.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Prefectures.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Prefectures.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Prefectures.Location = New System.Drawing.Point(18, 356)
        Me.lbl_C_Prefectures.Name = "lbl_C_Prefectures"
        Me.lbl_C_Prefectures.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Prefectures.TabIndex = 120
        Me.lbl_C_Prefectures.Text = "都道府県"
        Me.lbl_C_Prefectures.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_CitiesTownsVillages
        '
        Me.lbl_C_CitiesTownsVillages.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_CitiesTownsVillages.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CitiesTownsVillages.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CitiesTownsVillages.Location = New System.Drawing.Point(18, 379)
        Me.lbl_C_CitiesTownsVillages.Name = "lbl_C_CitiesTownsVillages"
        Me.lbl_C_CitiesTownsVillages.Size = New System.Drawing.Size(146, 48)
        Me.lbl_C_CitiesTownsVillages.TabIndex = 121
        Me.lbl_C_CitiesTownsVillages.Text = "市町村"
        Me.lbl_C_CitiesTownsVillages.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Address
        '
        Me.lbl_C_Address.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Address.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Address.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Address.Location = New System.Drawing.Point(18, 426)
        Me.lbl_C_Address.Name = "lbl_C_Address"
        Me.lbl_C_Address.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Address.TabIndex = 122
        Me.lbl_C_Address.Text = "番地"
        Me.lbl_C_Address.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_C_OrganizationID
        '
        Me.txt_C_OrganizationID.DropDownHeight = 132
        Me.txt_C_OrganizationID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txt_C_OrganizationID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.txt_C_OrganizationID.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_OrganizationID.FormattingEnabled = True
        Me.txt_C_OrganizationID.IntegralHeight = False
        Me.txt_C_OrganizationID.ItemHeight = 17
        Me.txt_C_OrganizationID.Location = New System.Drawing.Point(163, 54)
        Me.txt_C_OrganizationID.Name = "txt_C_OrganizationID"
        Me.txt_C_OrganizationID.Size = New System.Drawing.Size(436, 25)
        Me.txt_C_OrganizationID.TabIndex = 5
        '
        'txt_C_CompanyID
        '
        Me.txt_C_CompanyID.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyID.ConAutoSize = False
        Me.txt_C_CompanyID.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CompanyID.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CompanyID.Location = New System.Drawing.Point(163, 77)
        Me.txt_C_CompanyID.Name = "txt_C_CompanyID"
        Me.txt_C_CompanyID.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_CompanyID.TabIndex = 6
        '
        'txt_C_CompanyName_E
        '
        Me.txt_C_CompanyName_E.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_E.ConAutoSize = False
        Me.txt_C_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CompanyName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CompanyName_E.Location = New System.Drawing.Point(163, 100)
        Me.txt_C_CompanyName_E.Multiline = True
        Me.txt_C_CompanyName_E.Name = "txt_C_CompanyName_E"
        Me.txt_C_CompanyName_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_C_CompanyName_E.TabIndex = 7
        '
        'txt_C_CompanyName_L
        '
        Me.txt_C_CompanyName_L.BackColor = System.Drawing.Color.White
        Me.txt_C_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_L.ConAutoSize = False
        Me.txt_C_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CompanyName_L.Location = New System.Drawing.Point(598, 100)
        Me.txt_C_CompanyName_L.Multiline = True
        Me.txt_C_CompanyName_L.Name = "txt_C_CompanyName_L"
        Me.txt_C_CompanyName_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_C_CompanyName_L.TabIndex = 8
        '
        'txt_C_DepartmentName_E
        '
        Me.txt_C_DepartmentName_E.BackColor = System.Drawing.Color.White
        Me.txt_C_DepartmentName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_DepartmentName_E.ConAutoSize = False
        Me.txt_C_DepartmentName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_DepartmentName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_DepartmentName_E.Location = New System.Drawing.Point(163, 147)
        Me.txt_C_DepartmentName_E.Multiline = True
        Me.txt_C_DepartmentName_E.Name = "txt_C_DepartmentName_E"
        Me.txt_C_DepartmentName_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_C_DepartmentName_E.TabIndex = 9
        '
        'txt_C_DepartmentName_L
        '
        Me.txt_C_DepartmentName_L.BackColor = System.Drawing.Color.White
        Me.txt_C_DepartmentName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_DepartmentName_L.ConAutoSize = False
        Me.txt_C_DepartmentName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_DepartmentName_L.Location = New System.Drawing.Point(598, 147)
        Me.txt_C_DepartmentName_L.Multiline = True
        Me.txt_C_DepartmentName_L.Name = "txt_C_DepartmentName_L"
        Me.txt_C_DepartmentName_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_C_DepartmentName_L.TabIndex = 10
        '
        'txt_C_Post_E
        '
        Me.txt_C_Post_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Post_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Post_E.ConAutoSize = False
        Me.txt_C_Post_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Post_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Post_E.Location = New System.Drawing.Point(163, 194)
        Me.txt_C_Post_E.Name = "txt_C_Post_E"
        Me.txt_C_Post_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_Post_E.TabIndex = 11
        '
        'txt_C_Post_L
        '
        Me.txt_C_Post_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Post_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Post_L.ConAutoSize = False
        Me.txt_C_Post_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Post_L.Location = New System.Drawing.Point(598, 194)
        Me.txt_C_Post_L.Name = "txt_C_Post_L"
        Me.txt_C_Post_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_C_Post_L.TabIndex = 12
        '
        'txt_ClientName_E
        '
        Me.txt_ClientName_E.BackColor = System.Drawing.Color.White
        Me.txt_ClientName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_E.ConAutoSize = False
        Me.txt_ClientName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientName_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ClientName_E.Location = New System.Drawing.Point(163, 217)
        Me.txt_ClientName_E.Name = "txt_ClientName_E"
        Me.txt_ClientName_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_ClientName_E.TabIndex = 13
        '
        'txt_ClientName_L
        '
        Me.txt_ClientName_L.BackColor = System.Drawing.Color.White
        Me.txt_ClientName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_L.ConAutoSize = False
        Me.txt_ClientName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientName_L.Location = New System.Drawing.Point(598, 217)
        Me.txt_ClientName_L.Name = "txt_ClientName_L"
        Me.txt_ClientName_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_ClientName_L.TabIndex = 14
        '
        'txt_C_Mail
        '
        Me.txt_C_Mail.BackColor = System.Drawing.Color.White
        Me.txt_C_Mail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Mail.ConAutoSize = False
        Me.txt_C_Mail.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Mail.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Mail.Location = New System.Drawing.Point(163, 240)
        Me.txt_C_Mail.Name = "txt_C_Mail"
        Me.txt_C_Mail.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_Mail.TabIndex = 15
        '
        'txt_C_TelNo
        '
        Me.txt_C_TelNo.BackColor = System.Drawing.Color.White
        Me.txt_C_TelNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_TelNo.ConAutoSize = False
        Me.txt_C_TelNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_TelNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_TelNo.Location = New System.Drawing.Point(163, 263)
        Me.txt_C_TelNo.Name = "txt_C_TelNo"
        Me.txt_C_TelNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_TelNo.TabIndex = 16
        '
        'txt_C_ExtensionNo
        '
        Me.txt_C_ExtensionNo.BackColor = System.Drawing.Color.White
        Me.txt_C_ExtensionNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_ExtensionNo.ConAutoSize = False
        Me.txt_C_ExtensionNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_ExtensionNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_ExtensionNo.Location = New System.Drawing.Point(163, 286)
        Me.txt_C_ExtensionNo.Name = "txt_C_ExtensionNo"
        Me.txt_C_ExtensionNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_ExtensionNo.TabIndex = 17
        '
        'txt_C_PostalNo
        '
        Me.txt_C_PostalNo.BackColor = System.Drawing.Color.White
        Me.txt_C_PostalNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_PostalNo.ConAutoSize = False
        Me.txt_C_PostalNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_PostalNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_PostalNo.Location = New System.Drawing.Point(163, 308)
        Me.txt_C_PostalNo.Name = "txt_C_PostalNo"
        Me.txt_C_PostalNo.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_PostalNo.TabIndex = 18
        '
        'pul_C_Country
        '
        Me.pul_C_Country.DisplayMember = "Name_Jp"
        Me.pul_C_Country.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.pul_C_Country.DropDownHeight = 132
        Me.pul_C_Country.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.pul_C_Country.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.pul_C_Country.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pul_C_Country.FormattingEnabled = True
        Me.pul_C_Country.IntegralHeight = False
        Me.pul_C_Country.ItemHeight = 17
        Me.pul_C_Country.LanguageFlg = Common.pulCountry.enmLanguageFlg.Japanese
        Me.pul_C_Country.Location = New System.Drawing.Point(163, 331)
        Me.pul_C_Country.Name = "pul_C_Country"
        Me.pul_C_Country.Size = New System.Drawing.Size(436, 23)
        Me.pul_C_Country.TabIndex = 19
        Me.pul_C_Country.ValueMember = "Code"
        '
        'txt_C_Prefectures_E
        '
        Me.txt_C_Prefectures_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Prefectures_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Prefectures_E.ConAutoSize = False
        Me.txt_C_Prefectures_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Prefectures_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Prefectures_E.Location = New System.Drawing.Point(163, 356)
        Me.txt_C_Prefectures_E.Name = "txt_C_Prefectures_E"
        Me.txt_C_Prefectures_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_Prefectures_E.TabIndex = 20
        '
        'txt_C_Prefectures_L
        '
        Me.txt_C_Prefectures_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Prefectures_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Prefectures_L.ConAutoSize = False
        Me.txt_C_Prefectures_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Prefectures_L.Location = New System.Drawing.Point(598, 356)
        Me.txt_C_Prefectures_L.Name = "txt_C_Prefectures_L"
        Me.txt_C_Prefectures_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_C_Prefectures_L.TabIndex = 21
        '
        'txt_C_CitiesTownsVillages_E
        '
        Me.txt_C_CitiesTownsVillages_E.BackColor = System.Drawing.Color.White
        Me.txt_C_CitiesTownsVillages_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CitiesTownsVillages_E.ConAutoSize = False
        Me.txt_C_CitiesTownsVillages_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CitiesTownsVillages_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_CitiesTownsVillages_E.Location = New System.Drawing.Point(163, 379)
        Me.txt_C_CitiesTownsVillages_E.Multiline = True
        Me.txt_C_CitiesTownsVillages_E.Name = "txt_C_CitiesTownsVillages_E"
        Me.txt_C_CitiesTownsVillages_E.Size = New System.Drawing.Size(436, 48)
        Me.txt_C_CitiesTownsVillages_E.TabIndex = 22
        '
        'txt_C_CitiesTownsVillages_L
        '
        Me.txt_C_CitiesTownsVillages_L.BackColor = System.Drawing.Color.White
        Me.txt_C_CitiesTownsVillages_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CitiesTownsVillages_L.ConAutoSize = False
        Me.txt_C_CitiesTownsVillages_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CitiesTownsVillages_L.Location = New System.Drawing.Point(598, 379)
        Me.txt_C_CitiesTownsVillages_L.Multiline = True
        Me.txt_C_CitiesTownsVillages_L.Name = "txt_C_CitiesTownsVillages_L"
        Me.txt_C_CitiesTownsVillages_L.Size = New System.Drawing.Size(349, 48)
        Me.txt_C_CitiesTownsVillages_L.TabIndex = 23
        '
        'txt_C_Address_E
        '
        Me.txt_C_Address_E.BackColor = System.Drawing.Color.White
        Me.txt_C_Address_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Address_E.ConAutoSize = False
        Me.txt_C_Address_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Address_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_Address_E.Location = New System.Drawing.Point(163, 426)
        Me.txt_C_Address_E.Name = "txt_C_Address_E"
        Me.txt_C_Address_E.Size = New System.Drawing.Size(436, 24)
        Me.txt_C_Address_E.TabIndex = 24
        '
        'txt_C_Address_L
        '
        Me.txt_C_Address_L.BackColor = System.Drawing.Color.White
        Me.txt_C_Address_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_Address_L.ConAutoSize = False
        Me.txt_C_Address_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Address_L.Location = New System.Drawing.Point(598, 426)
        Me.txt_C_Address_L.Name = "txt_C_Address_L"
        Me.txt_C_Address_L.Size = New System.Drawing.Size(349, 24)
        Me.txt_C_Address_L.TabIndex = 25
        '
        'lbl_Required1
        '
        Me.lbl_Required1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required1.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required1.Location = New System.Drawing.Point(152, 120)
        Me.lbl_Required1.Name = "lbl_Required1"
        Me.lbl_Required1.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required1.TabIndex = 144
        Me.lbl_Required1.Text = "*"
        '
        'lbl_Required2
        '
        Me.lbl_Required2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required2.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required2.Location = New System.Drawing.Point(152, 167)
        Me.lbl_Required2.Name = "lbl_Required2"
        Me.lbl_Required2.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required2.TabIndex = 145
        Me.lbl_Required2.Text = "*"
        '
        'lbl_Required3
        '
        Me.lbl_Required3.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required3.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required3.Location = New System.Drawing.Point(152, 202)
        Me.lbl_Required3.Name = "lbl_Required3"
        Me.lbl_Required3.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required3.TabIndex = 146
        Me.lbl_Required3.Text = "*"
        '
        'lbl_Required4
        '
        Me.lbl_Required4.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required4.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required4.Location = New System.Drawing.Point(152, 225)
        Me.lbl_Required4.Name = "lbl_Required4"
        Me.lbl_Required4.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required4.TabIndex = 147
        Me.lbl_Required4.Text = "*"
        '
        'lbl_Required5
        '
        Me.lbl_Required5.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required5.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required5.Location = New System.Drawing.Point(152, 248)
        Me.lbl_Required5.Name = "lbl_Required5"
        Me.lbl_Required5.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required5.TabIndex = 148
        Me.lbl_Required5.Text = "*"
        '
        'lbl_Required6
        '
        Me.lbl_Required6.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Required6.ForeColor = System.Drawing.Color.Red
        Me.lbl_Required6.Location = New System.Drawing.Point(152, 271)
        Me.lbl_Required6.Name = "lbl_Required6"
        Me.lbl_Required6.Size = New System.Drawing.Size(10, 10)
        Me.lbl_Required6.TabIndex = 149
        Me.lbl_Required6.Text = "*"
        '
        'A_ClientInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(965, 462)
        Me.Controls.Add(Me.lbl_Required6)
        Me.Controls.Add(Me.lbl_Required5)
        Me.Controls.Add(Me.lbl_Required4)
        Me.Controls.Add(Me.lbl_Required3)
        Me.Controls.Add(Me.lbl_Required2)
        Me.Controls.Add(Me.lbl_Required1)
        Me.Controls.Add(Me.lbl_ClientInfo)
        Me.Controls.Add(Me.btn_C_DevelopsForm)
        Me.Controls.Add(Me.btn_C_RegistersForm)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.lbl_C_Item)
        Me.Controls.Add(Me.lbl_C_English)
        Me.Controls.Add(Me.lbl_C_Local)
        Me.Controls.Add(Me.lbl_C_OrganizationID)
        Me.Controls.Add(Me.lbl_C_CompanyID)
        Me.Controls.Add(Me.lbl_C_CompanyName)
        Me.Controls.Add(Me.lbl_C_DepartmentName)
        Me.Controls.Add(Me.lbl_C_Post)
        Me.Controls.Add(Me.lbl_ClientName)
        Me.Controls.Add(Me.lbl_C_Mail)
        Me.Controls.Add(Me.lbl_C_TelNo)
        Me.Controls.Add(Me.lbl_C_ExtensionNo)
        Me.Controls.Add(Me.lbl_C_PostalNo)
        Me.Controls.Add(Me.lbl_C_Country)
        Me.Controls.Add(Me.lbl_C_Prefectures)
        Me.Controls.Add(Me.lbl_C_CitiesTownsVillages)
        Me.Controls.Add(Me.lbl_C_Address)
        Me.Controls.Add(Me.txt_C_OrganizationID)
        Me.Controls.Add(Me.txt_C_CompanyID)
        Me.Controls.Add(Me.txt_C_CompanyName_E)
        Me.Controls.Add(Me.txt_C_CompanyName_L)
        Me.Controls.Add(Me.txt_C_DepartmentName_E)
        Me.Controls.Add(Me.txt_C_DepartmentName_L)
        Me.Controls.Add(Me.txt_C_Post_E)
        Me.Controls.Add(Me.txt_C_Post_L)
        Me.Controls.Add(Me.txt_ClientName_E)
        Me.Controls.Add(Me.txt_ClientName_L)
        Me.Controls.Add(Me.txt_C_Mail)
        Me.Controls.Add(Me.txt_C_TelNo)
        Me.Controls.Add(Me.txt_C_ExtensionNo)
        Me.Controls.Add(Me.txt_C_PostalNo)
        Me.Controls.Add(Me.pul_C_Country)
        Me.Controls.Add(Me.txt_C_Prefectures_E)
        Me.Controls.Add(Me.txt_C_Prefectures_L)
        Me.Controls.Add(Me.txt_C_CitiesTownsVillages_E)
        Me.Controls.Add(Me.txt_C_CitiesTownsVillages_L)
        Me.Controls.Add(Me.txt_C_Address_E)
        Me.Controls.Add(Me.txt_C_Address_L)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "A_ClientInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "依頼者情報画面"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ClientInfo As System.Windows.Forms.Label
    Friend WithEvents btn_C_DevelopsForm As System.Windows.Forms.Button
    Friend WithEvents btn_C_RegistersForm As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Item As System.Windows.Forms.Label
    Friend WithEvents lbl_C_English As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Local As System.Windows.Forms.Label
    Friend WithEvents lbl_C_OrganizationID As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CompanyID As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CompanyName As System.Windows.Forms.Label
    Friend WithEvents lbl_C_DepartmentName As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Post As System.Windows.Forms.Label
    Friend WithEvents lbl_ClientName As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Mail As System.Windows.Forms.Label
    Friend WithEvents lbl_C_TelNo As System.Windows.Forms.Label
    Friend WithEvents lbl_C_ExtensionNo As System.Windows.Forms.Label
    Friend WithEvents lbl_C_PostalNo As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Country As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Prefectures As System.Windows.Forms.Label
    Friend WithEvents lbl_C_CitiesTownsVillages As System.Windows.Forms.Label
    Friend WithEvents lbl_C_Address As System.Windows.Forms.Label
    Friend WithEvents txt_C_OrganizationID As System.Windows.Forms.ComboBox
    Friend WithEvents txt_C_CompanyID As Common.CustomTextBox
    Friend WithEvents txt_C_CompanyName_E As Common.CustomTextBox
    Friend WithEvents txt_C_CompanyName_L As Common.CustomTextBox
    Friend WithEvents txt_C_DepartmentName_E As Common.CustomTextBox
    Friend WithEvents txt_C_DepartmentName_L As Common.CustomTextBox
    Friend WithEvents txt_C_Post_E As Common.CustomTextBox
    Friend WithEvents txt_C_Post_L As Common.CustomTextBox
    Friend WithEvents txt_ClientName_E As Common.CustomTextBox
    Friend WithEvents txt_ClientName_L As Common.CustomTextBox
    Friend WithEvents txt_C_Mail As Common.CustomTextBox
    Friend WithEvents txt_C_TelNo As Common.CustomTextBox
    Friend WithEvents txt_C_ExtensionNo As Common.CustomTextBox
    Friend WithEvents txt_C_PostalNo As Common.CustomTextBox
    Friend WithEvents pul_C_Country As Common.pulCountry
    Friend WithEvents txt_C_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_C_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_C_CitiesTownsVillages_E As Common.CustomTextBox
    Friend WithEvents txt_C_CitiesTownsVillages_L As Common.CustomTextBox
    Friend WithEvents txt_C_Address_E As Common.CustomTextBox
    Friend WithEvents txt_C_Address_L As Common.CustomTextBox
    Friend WithEvents lbl_Required1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Required2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Required3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Required4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Required5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Required6 As System.Windows.Forms.Label
End Class
