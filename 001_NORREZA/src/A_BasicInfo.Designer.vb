Partial Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_BasicInfo))
        Dim Border1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0, True, False, True, True)
        Dim Border2 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border3 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border4 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border5 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border6 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border7 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border8 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border9 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border10 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border11 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border12 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border13 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border14 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border15 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border16 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border17 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border18 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border19 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border20 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border21 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border22 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border23 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border24 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border25 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border26 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border27 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border28 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border29 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border30 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border31 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border32 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim Border33 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border34 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border35 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border36 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border37 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border38 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border39 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border40 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border41 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border42 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border43 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border44 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border45 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border46 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border47 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border48 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border49 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border50 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border51 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border52 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border53 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border54 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim Border55 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Me.lbl_C_Message = New System.Windows.Forms.Label()
        Me.lbl_C_Message_Null = New System.Windows.Forms.Label()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.btn_IngredientInfo = New System.Windows.Forms.Button()
        Me.btn_RegulationInfo = New System.Windows.Forms.Button()
        Me.btn_CreatedDataQuota = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_AddRow = New System.Windows.Forms.Button()
        Me.txt_C_Message = New System.Windows.Forms.CheckBox()
        Me.Mem_Bar = New System.Windows.Forms.MenuStrip()
        Me.mem_File = New Common.CustomToolStripMenuItem()
        Me.mem_Open = New Common.CustomToolStripMenuItem()
        Me.mem_OpenNewScheme = New Common.CustomToolStripMenuItem()
        Me.mem_Print = New Common.CustomToolStripMenuItem()
        Me.mem_BasicInfoOutput = New Common.CustomToolStripMenuItem()
        Me.mem_Version = New Common.CustomToolStripMenuItem()
        Me.mem_End = New Common.CustomToolStripMenuItem()
        Me.mem_CompanyInfo = New Common.CustomToolStripMenuItem()
        Me.mem_Input = New Common.CustomToolStripMenuItem()
        Me.mem_PublishAuthorizerInfo = New Common.CustomToolStripMenuItem()
        Me.mem_ClientInfo = New Common.CustomToolStripMenuItem()
        Me.mem_DispLang = New Common.CustomToolStripMenuItem()
        Me.mem_DispJpn = New Common.CustomToolStripMenuItem()
        Me.mem_DispEng = New Common.CustomToolStripMenuItem()
        Me.mem_DispChn = New Common.CustomToolStripMenuItem()
        Me.mem_Tool = New Common.CustomToolStripMenuItem()
        Me.mem_Compounding = New Common.CustomToolStripMenuItem()
        Me.mem_AddNew = New Common.CustomToolStripMenuItem()
        Me.mem_AddNewScheme = New Common.CustomToolStripMenuItem()
        Me.mem_AddConvert = New Common.CustomToolStripMenuItem()
        Me.mem_AddAISScheme = New Common.CustomToolStripMenuItem()
        Me.mem_AddJGPSSIScheme = New Common.CustomToolStripMenuItem()
        Me.lbl_Star_5 = New System.Windows.Forms.Label()
        Me.lbl_Star_10 = New System.Windows.Forms.Label()
        Me.lbl_Star_9 = New System.Windows.Forms.Label()
        Me.lbl_Star_8 = New System.Windows.Forms.Label()
        Me.lbl_Star_7 = New System.Windows.Forms.Label()
        Me.lbl_Star_3 = New System.Windows.Forms.Label()
        Me.lbl_Star_4 = New System.Windows.Forms.Label()
        Me.lbl_Star_2 = New System.Windows.Forms.Label()
        Me.lbl_Star_1 = New System.Windows.Forms.Label()
        Me.chk_ClientInfoInputted = New System.Windows.Forms.CheckBox()
        Me.lbl_PublishComment = New System.Windows.Forms.Label()
        Me.lbl_ClientComment = New System.Windows.Forms.Label()
        Me.lbl_AuthorizerName = New System.Windows.Forms.Label()
        Me.lbl_ClientName = New System.Windows.Forms.Label()
        Me.lbl_PublisherName = New System.Windows.Forms.Label()
        Me.lbl_C_ReferenceNo = New System.Windows.Forms.Label()
        Me.lbl_P_ReferenceNo = New System.Windows.Forms.Label()
        Me.lbl_ApprovalDate = New System.Windows.Forms.Label()
        Me.lbl_ReplyDeadLine = New System.Windows.Forms.Label()
        Me.lbl_RequestDate = New System.Windows.Forms.Label()
        Me.lbl_P_CreationDate = New System.Windows.Forms.Label()
        Me.lbl_C_L = New System.Windows.Forms.Label()
        Me.lbl_P_L = New System.Windows.Forms.Label()
        Me.lbl_C_E = New System.Windows.Forms.Label()
        Me.lbl_C_Item = New System.Windows.Forms.Label()
        Me.lbl_P_E = New System.Windows.Forms.Label()
        Me.lbl_C_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_P_Item = New System.Windows.Forms.Label()
        Me.lbl_P_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_C_HeadTitle = New System.Windows.Forms.Label()
        Me.lbl_P_HeadTitle = New System.Windows.Forms.Label()
        Me.btn_ErrChk = New System.Windows.Forms.Button()
        Me.chk_DetailsDispSelect2 = New System.Windows.Forms.CheckBox()
        Me.chk_DetailsDispSelect1 = New System.Windows.Forms.CheckBox()
        Me.chk_P_Eria_1 = New System.Windows.Forms.CheckBox()
        Me.chk_P_Eria_2 = New System.Windows.Forms.CheckBox()
        Me.chk_P_Eria_3 = New System.Windows.Forms.CheckBox()
        Me.lbl_P_Eria = New System.Windows.Forms.Label()
        Me.lbl_P_Eria_Group = New System.Windows.Forms.Label()
        Me.lbl_C_Eria = New System.Windows.Forms.Label()
        Me.lbl_C_Eria_Group = New System.Windows.Forms.Label()
        Me.chk_C_Eria_1 = New System.Windows.Forms.CheckBox()
        Me.chk_C_Eria_2 = New System.Windows.Forms.CheckBox()
        Me.chk_C_Eria_3 = New System.Windows.Forms.CheckBox()
        Me.lbl_Star_6 = New System.Windows.Forms.Label()
        Me.chk_P_Eria_4 = New System.Windows.Forms.CheckBox()
        Me.chk_C_Eria_4 = New System.Windows.Forms.CheckBox()
        Me.chk_P_Eria_5 = New System.Windows.Forms.CheckBox()
        Me.chk_C_Eria_5 = New System.Windows.Forms.CheckBox()
        Me.chk_P_Eria_6 = New System.Windows.Forms.CheckBox()
        Me.chk_C_Eria_6 = New System.Windows.Forms.CheckBox()
        Me.lbl_Title = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.btn_saveClient = New System.Windows.Forms.Button()
        Me.btn_saveAdmit = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txt_ClientComment_E = New Common.CustomTextBox()
        Me.txt_PublishComment_E = New Common.CustomTextBox()
        Me.txt_AuthorizerName_E = New Common.CustomTextBox()
        Me.txt_ClientName_L = New Common.CustomTextBox()
        Me.txt_PublisherName_L = New Common.CustomTextBox()
        Me.txt_C_CompanyName_L = New Common.CustomTextBox()
        Me.txt_P_CompanyName_L = New Common.CustomTextBox()
        Me.txt_ApprovalDate = New Common.CustomTextBox()
        Me.txt_ReplyDeadLine = New Common.CustomTextBox()
        Me.txt_P_ReferenceNo = New Common.CustomTextBox()
        Me.txt_ClientComment_L = New Common.CustomTextBox()
        Me.txt_PublishComment_L = New Common.CustomTextBox()
        Me.txt_AuthorizerName_L = New Common.CustomTextBox()
        Me.txt_ClientName_E = New Common.CustomTextBox()
        Me.txt_PublisherName_E = New Common.CustomTextBox()
        Me.txt_P_CreationDate = New Common.CustomTextBox()
        Me.txt_C_CompanyName_E = New Common.CustomTextBox()
        Me.txt_P_CompanyName_E = New Common.CustomTextBox()
        Me.txt_C_ReferenceNo = New Common.CustomTextBox()
        Me.txt_RequestDate = New Common.CustomTextBox()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.BasicSpread = New Common.CustomSpread()
        Me.BasicSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.lbl_Sort_Control = New System.Windows.Forms.Label()
        Me.lbl_Control_Star = New System.Windows.Forms.Label()
        Me.mem_SystemInfo = New Common.CustomToolStripMenuItem()
        Me.Mem_Bar.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasicSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BasicSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_C_Message
        '
        Me.lbl_C_Message.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Message.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Message.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Message.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_Message.Location = New System.Drawing.Point(506, 142)
        Me.lbl_C_Message.Name = "lbl_C_Message"
        Me.lbl_C_Message.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Message.TabIndex = 6
        Me.lbl_C_Message.Text = "伝達事項"
        Me.lbl_C_Message.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Message_Null
        '
        Me.lbl_C_Message_Null.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.lbl_C_Message_Null.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Message_Null.Enabled = False
        Me.lbl_C_Message_Null.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Message_Null.ForeColor = System.Drawing.Color.Black
        Me.lbl_C_Message_Null.Location = New System.Drawing.Point(651, 142)
        Me.lbl_C_Message_Null.Name = "lbl_C_Message_Null"
        Me.lbl_C_Message_Null.Size = New System.Drawing.Size(177, 24)
        Me.lbl_C_Message_Null.TabIndex = 51
        Me.lbl_C_Message_Null.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(2, 303)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(162, 17)
        Me.lbl_Details_Title.TabIndex = 5
        Me.lbl_Details_Title.Text = "Product/Component information"
        '
        'btn_IngredientInfo
        '
        Me.btn_IngredientInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_IngredientInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_IngredientInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_IngredientInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_IngredientInfo.Location = New System.Drawing.Point(429, 299)
        Me.btn_IngredientInfo.Name = "btn_IngredientInfo"
        Me.btn_IngredientInfo.Size = New System.Drawing.Size(120, 26)
        Me.btn_IngredientInfo.TabIndex = 85
        Me.btn_IngredientInfo.Text = "成分情報"
        Me.btn_IngredientInfo.UseVisualStyleBackColor = False
        '
        'btn_RegulationInfo
        '
        Me.btn_RegulationInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RegulationInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RegulationInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RegulationInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RegulationInfo.Location = New System.Drawing.Point(555, 299)
        Me.btn_RegulationInfo.Name = "btn_RegulationInfo"
        Me.btn_RegulationInfo.Size = New System.Drawing.Size(120, 26)
        Me.btn_RegulationInfo.TabIndex = 87
        Me.btn_RegulationInfo.Text = "規制情報"
        Me.btn_RegulationInfo.UseVisualStyleBackColor = False
        '
        'btn_CreatedDataQuota
        '
        Me.btn_CreatedDataQuota.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CreatedDataQuota.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_CreatedDataQuota.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_CreatedDataQuota.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CreatedDataQuota.Location = New System.Drawing.Point(681, 299)
        Me.btn_CreatedDataQuota.Name = "btn_CreatedDataQuota"
        Me.btn_CreatedDataQuota.Size = New System.Drawing.Size(139, 26)
        Me.btn_CreatedDataQuota.TabIndex = 89
        Me.btn_CreatedDataQuota.Text = "作成済データ引用"
        Me.btn_CreatedDataQuota.UseVisualStyleBackColor = False
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(827, 299)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(59, 26)
        Me.btn_Delete.TabIndex = 91
        Me.btn_Delete.Text = "削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_AddRow
        '
        Me.btn_AddRow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AddRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_AddRow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AddRow.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AddRow.Location = New System.Drawing.Point(893, 299)
        Me.btn_AddRow.Margin = New System.Windows.Forms.Padding(4)
        Me.btn_AddRow.Name = "btn_AddRow"
        Me.btn_AddRow.Size = New System.Drawing.Size(69, 26)
        Me.btn_AddRow.TabIndex = 91
        Me.btn_AddRow.Text = "行追加"
        Me.btn_AddRow.UseVisualStyleBackColor = False
        '
        'txt_C_Message
        '
        Me.txt_C_Message.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_C_Message.Enabled = False
        Me.txt_C_Message.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_Message.Location = New System.Drawing.Point(658, 143)
        Me.txt_C_Message.Name = "txt_C_Message"
        Me.txt_C_Message.Size = New System.Drawing.Size(167, 22)
        Me.txt_C_Message.TabIndex = 53
        Me.txt_C_Message.Text = "Communication on information for compliance assessment only"
        Me.txt_C_Message.UseVisualStyleBackColor = False
        '
        'Mem_Bar
        '
        Me.Mem_Bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mem_Bar.AutoSize = False
        Me.Mem_Bar.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.Mem_Bar.Dock = System.Windows.Forms.DockStyle.None
        Me.Mem_Bar.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Mem_Bar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_File, Me.mem_CompanyInfo, Me.mem_DispLang, Me.mem_Tool})
        Me.Mem_Bar.Location = New System.Drawing.Point(0, 0)
        Me.Mem_Bar.Name = "Mem_Bar"
        Me.Mem_Bar.Size = New System.Drawing.Size(1008, 24)
        Me.Mem_Bar.TabIndex = 0
        Me.Mem_Bar.Text = "MenuStrip1"
        '
        'mem_File
        '
        Me.mem_File.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.mem_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_Open, Me.mem_Print, Me.mem_Version, Me.mem_SystemInfo, Me.mem_End})
        Me.mem_File.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mem_File.ForeColor = System.Drawing.Color.White
        Me.mem_File.Name = "mem_File"
        Me.mem_File.Size = New System.Drawing.Size(73, 20)
        Me.mem_File.Text = "ファイル"
        '
        'mem_Open
        '
        Me.mem_Open.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Open.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_OpenNewScheme})
        Me.mem_Open.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Open.Name = "mem_Open"
        Me.mem_Open.Size = New System.Drawing.Size(156, 24)
        Me.mem_Open.Text = "開く"
        '
        'mem_OpenNewScheme
        '
        Me.mem_OpenNewScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_OpenNewScheme.Name = "mem_OpenNewScheme"
        Me.mem_OpenNewScheme.Size = New System.Drawing.Size(152, 24)
        Me.mem_OpenNewScheme.Text = "新スキーム"
        '
        'mem_Print
        '
        Me.mem_Print.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Print.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_BasicInfoOutput})
        Me.mem_Print.Name = "mem_Print"
        Me.mem_Print.Size = New System.Drawing.Size(156, 24)
        Me.mem_Print.Text = "印刷"
        '
        'mem_BasicInfoOutput
        '
        Me.mem_BasicInfoOutput.ActiveColor = System.Drawing.Color.Empty
        Me.mem_BasicInfoOutput.Name = "mem_BasicInfoOutput"
        Me.mem_BasicInfoOutput.Size = New System.Drawing.Size(145, 24)
        Me.mem_BasicInfoOutput.Text = "EXCEL出力"
        '
        'mem_Version
        '
        Me.mem_Version.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Version.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_Version.Name = "mem_Version"
        Me.mem_Version.Size = New System.Drawing.Size(156, 24)
        Me.mem_Version.Text = "バージョン"
        '
        'mem_End
        '
        Me.mem_End.ActiveColor = System.Drawing.Color.Empty
        Me.mem_End.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_End.Name = "mem_End"
        Me.mem_End.Size = New System.Drawing.Size(156, 24)
        Me.mem_End.Text = "終了"
        '
        'mem_CompanyInfo
        '
        Me.mem_CompanyInfo.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.mem_CompanyInfo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_Input})
        Me.mem_CompanyInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mem_CompanyInfo.ForeColor = System.Drawing.Color.White
        Me.mem_CompanyInfo.Name = "mem_CompanyInfo"
        Me.mem_CompanyInfo.Size = New System.Drawing.Size(73, 20)
        Me.mem_CompanyInfo.Text = "会社情報"
        '
        'mem_Input
        '
        Me.mem_Input.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Input.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_PublishAuthorizerInfo, Me.mem_ClientInfo})
        Me.mem_Input.Name = "mem_Input"
        Me.mem_Input.Size = New System.Drawing.Size(104, 24)
        Me.mem_Input.Text = "入力"
        '
        'mem_PublishAuthorizerInfo
        '
        Me.mem_PublishAuthorizerInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_PublishAuthorizerInfo.Name = "mem_PublishAuthorizerInfo"
        Me.mem_PublishAuthorizerInfo.Size = New System.Drawing.Size(195, 24)
        Me.mem_PublishAuthorizerInfo.Text = "発行者・承認者情報"
        '
        'mem_ClientInfo
        '
        Me.mem_ClientInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_ClientInfo.Enabled = False
        Me.mem_ClientInfo.Name = "mem_ClientInfo"
        Me.mem_ClientInfo.Size = New System.Drawing.Size(195, 24)
        Me.mem_ClientInfo.Text = "依頼者情報"
        '
        'mem_DispLang
        '
        Me.mem_DispLang.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.mem_DispLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_DispJpn, Me.mem_DispEng, Me.mem_DispChn})
        Me.mem_DispLang.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mem_DispLang.ForeColor = System.Drawing.Color.White
        Me.mem_DispLang.Name = "mem_DispLang"
        Me.mem_DispLang.Size = New System.Drawing.Size(47, 20)
        Me.mem_DispLang.Text = "言語"
        '
        'mem_DispJpn
        '
        Me.mem_DispJpn.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispJpn.Name = "mem_DispJpn"
        Me.mem_DispJpn.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispJpn.Text = "日"
        '
        'mem_DispEng
        '
        Me.mem_DispEng.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispEng.Name = "mem_DispEng"
        Me.mem_DispEng.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispEng.Text = "英"
        '
        'mem_DispChn
        '
        Me.mem_DispChn.ActiveColor = System.Drawing.Color.Empty
        Me.mem_DispChn.Name = "mem_DispChn"
        Me.mem_DispChn.Size = New System.Drawing.Size(91, 24)
        Me.mem_DispChn.Text = "中"
        '
        'mem_Tool
        '
        Me.mem_Tool.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.mem_Tool.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_Compounding, Me.mem_AddNew, Me.mem_AddConvert})
        Me.mem_Tool.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mem_Tool.ForeColor = System.Drawing.Color.White
        Me.mem_Tool.Name = "mem_Tool"
        Me.mem_Tool.Size = New System.Drawing.Size(60, 20)
        Me.mem_Tool.Text = "ツール"
        '
        'mem_Compounding
        '
        Me.mem_Compounding.ActiveColor = System.Drawing.Color.Empty
        Me.mem_Compounding.Name = "mem_Compounding"
        Me.mem_Compounding.Size = New System.Drawing.Size(169, 24)
        Me.mem_Compounding.Text = "複合化"
        '
        'mem_AddNew
        '
        Me.mem_AddNew.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_AddNewScheme})
        Me.mem_AddNew.Name = "mem_AddNew"
        Me.mem_AddNew.Size = New System.Drawing.Size(169, 24)
        Me.mem_AddNew.Text = "追加取込"
        '
        'mem_AddNewScheme
        '
        Me.mem_AddNewScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddNewScheme.Name = "mem_AddNewScheme"
        Me.mem_AddNewScheme.Size = New System.Drawing.Size(143, 24)
        Me.mem_AddNewScheme.Text = "新スキーム"
        '
        'mem_AddConvert
        '
        Me.mem_AddConvert.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddConvert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_AddAISScheme, Me.mem_AddJGPSSIScheme})
        Me.mem_AddConvert.Name = "mem_AddConvert"
        Me.mem_AddConvert.Size = New System.Drawing.Size(169, 24)
        Me.mem_AddConvert.Text = "コンバート取込"
        '
        'mem_AddAISScheme
        '
        Me.mem_AddAISScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddAISScheme.Name = "mem_AddAISScheme"
        Me.mem_AddAISScheme.Size = New System.Drawing.Size(122, 24)
        Me.mem_AddAISScheme.Text = "AIS"
        '
        'mem_AddJGPSSIScheme
        '
        Me.mem_AddJGPSSIScheme.ActiveColor = System.Drawing.Color.Empty
        Me.mem_AddJGPSSIScheme.Name = "mem_AddJGPSSIScheme"
        Me.mem_AddJGPSSIScheme.Size = New System.Drawing.Size(122, 24)
        Me.mem_AddJGPSSIScheme.Text = "JGPSSI"
        '
        'lbl_Star_5
        '
        Me.lbl_Star_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_5.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_5.Location = New System.Drawing.Point(134, 196)
        Me.lbl_Star_5.Name = "lbl_Star_5"
        Me.lbl_Star_5.Size = New System.Drawing.Size(12, 16)
        Me.lbl_Star_5.TabIndex = 69
        Me.lbl_Star_5.Text = "*"
        '
        'lbl_Star_10
        '
        Me.lbl_Star_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_10.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_10.Location = New System.Drawing.Point(638, 218)
        Me.lbl_Star_10.Name = "lbl_Star_10"
        Me.lbl_Star_10.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_10.TabIndex = 70
        Me.lbl_Star_10.Text = "*"
        '
        'lbl_Star_9
        '
        Me.lbl_Star_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_9.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_9.Location = New System.Drawing.Point(638, 196)
        Me.lbl_Star_9.Name = "lbl_Star_9"
        Me.lbl_Star_9.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_9.TabIndex = 67
        Me.lbl_Star_9.Text = "*"
        '
        'lbl_Star_8
        '
        Me.lbl_Star_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_8.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_8.Location = New System.Drawing.Point(638, 101)
        Me.lbl_Star_8.Name = "lbl_Star_8"
        Me.lbl_Star_8.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_8.TabIndex = 68
        Me.lbl_Star_8.Text = "*"
        '
        'lbl_Star_7
        '
        Me.lbl_Star_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_7.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_7.Location = New System.Drawing.Point(638, 79)
        Me.lbl_Star_7.Name = "lbl_Star_7"
        Me.lbl_Star_7.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_7.TabIndex = 71
        Me.lbl_Star_7.Text = "*"
        '
        'lbl_Star_3
        '
        Me.lbl_Star_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_3.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_3.Location = New System.Drawing.Point(134, 124)
        Me.lbl_Star_3.Name = "lbl_Star_3"
        Me.lbl_Star_3.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_3.TabIndex = 74
        Me.lbl_Star_3.Text = "*"
        '
        'lbl_Star_4
        '
        Me.lbl_Star_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_4.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_4.Location = New System.Drawing.Point(134, 174)
        Me.lbl_Star_4.Name = "lbl_Star_4"
        Me.lbl_Star_4.Size = New System.Drawing.Size(10, 14)
        Me.lbl_Star_4.TabIndex = 75
        Me.lbl_Star_4.Text = "*"
        '
        'lbl_Star_2
        '
        Me.lbl_Star_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_2.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_2.Location = New System.Drawing.Point(134, 102)
        Me.lbl_Star_2.Name = "lbl_Star_2"
        Me.lbl_Star_2.Size = New System.Drawing.Size(12, 16)
        Me.lbl_Star_2.TabIndex = 72
        Me.lbl_Star_2.Text = "*"
        '
        'lbl_Star_1
        '
        Me.lbl_Star_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_1.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_1.Location = New System.Drawing.Point(134, 79)
        Me.lbl_Star_1.Name = "lbl_Star_1"
        Me.lbl_Star_1.Size = New System.Drawing.Size(12, 16)
        Me.lbl_Star_1.TabIndex = 73
        Me.lbl_Star_1.Text = "*"
        '
        'chk_ClientInfoInputted
        '
        Me.chk_ClientInfoInputted.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.chk_ClientInfoInputted.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_ClientInfoInputted.Location = New System.Drawing.Point(651, 51)
        Me.chk_ClientInfoInputted.Name = "chk_ClientInfoInputted"
        Me.chk_ClientInfoInputted.Size = New System.Drawing.Size(244, 19)
        Me.chk_ClientInfoInputted.TabIndex = 43
        Me.chk_ClientInfoInputted.Text = "Enter information on requester"
        Me.chk_ClientInfoInputted.UseVisualStyleBackColor = False
        '
        'lbl_PublishComment
        '
        Me.lbl_PublishComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_PublishComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PublishComment.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PublishComment.Location = New System.Drawing.Point(3, 215)
        Me.lbl_PublishComment.Name = "lbl_PublishComment"
        Me.lbl_PublishComment.Size = New System.Drawing.Size(146, 24)
        Me.lbl_PublishComment.TabIndex = 30
        Me.lbl_PublishComment.Text = "コメント"
        Me.lbl_PublishComment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientComment
        '
        Me.lbl_ClientComment.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ClientComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientComment.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ClientComment.Location = New System.Drawing.Point(506, 238)
        Me.lbl_ClientComment.Name = "lbl_ClientComment"
        Me.lbl_ClientComment.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientComment.TabIndex = 29
        Me.lbl_ClientComment.Text = "Requester Comment"
        Me.lbl_ClientComment.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AuthorizerName
        '
        Me.lbl_AuthorizerName.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_AuthorizerName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AuthorizerName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AuthorizerName.Location = New System.Drawing.Point(3, 238)
        Me.lbl_AuthorizerName.Name = "lbl_AuthorizerName"
        Me.lbl_AuthorizerName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_AuthorizerName.TabIndex = 28
        Me.lbl_AuthorizerName.Text = "承認者名"
        Me.lbl_AuthorizerName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ClientName
        '
        Me.lbl_ClientName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ClientName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ClientName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ClientName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ClientName.Location = New System.Drawing.Point(506, 215)
        Me.lbl_ClientName.Name = "lbl_ClientName"
        Me.lbl_ClientName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ClientName.TabIndex = 24
        Me.lbl_ClientName.Text = "依頼者名"
        Me.lbl_ClientName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_PublisherName
        '
        Me.lbl_PublisherName.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_PublisherName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_PublisherName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PublisherName.Location = New System.Drawing.Point(3, 192)
        Me.lbl_PublisherName.Name = "lbl_PublisherName"
        Me.lbl_PublisherName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_PublisherName.TabIndex = 23
        Me.lbl_PublisherName.Text = "発行者名"
        Me.lbl_PublisherName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_ReferenceNo
        '
        Me.lbl_C_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_ReferenceNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_ReferenceNo.Location = New System.Drawing.Point(506, 73)
        Me.lbl_C_ReferenceNo.Name = "lbl_C_ReferenceNo"
        Me.lbl_C_ReferenceNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_ReferenceNo.TabIndex = 22
        Me.lbl_C_ReferenceNo.Text = "整理番号"
        Me.lbl_C_ReferenceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_ReferenceNo
        '
        Me.lbl_P_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_ReferenceNo.Location = New System.Drawing.Point(3, 73)
        Me.lbl_P_ReferenceNo.Name = "lbl_P_ReferenceNo"
        Me.lbl_P_ReferenceNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_ReferenceNo.TabIndex = 27
        Me.lbl_P_ReferenceNo.Text = "Reference number"
        Me.lbl_P_ReferenceNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ApprovalDate
        '
        Me.lbl_ApprovalDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_ApprovalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ApprovalDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ApprovalDate.Location = New System.Drawing.Point(3, 119)
        Me.lbl_ApprovalDate.Name = "lbl_ApprovalDate"
        Me.lbl_ApprovalDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ApprovalDate.TabIndex = 26
        Me.lbl_ApprovalDate.Text = "承認日"
        Me.lbl_ApprovalDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ReplyDeadLine
        '
        Me.lbl_ReplyDeadLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ReplyDeadLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ReplyDeadLine.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ReplyDeadLine.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_ReplyDeadLine.Location = New System.Drawing.Point(506, 119)
        Me.lbl_ReplyDeadLine.Name = "lbl_ReplyDeadLine"
        Me.lbl_ReplyDeadLine.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ReplyDeadLine.TabIndex = 25
        Me.lbl_ReplyDeadLine.Text = "回答期限"
        Me.lbl_ReplyDeadLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RequestDate
        '
        Me.lbl_RequestDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RequestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RequestDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RequestDate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_RequestDate.Location = New System.Drawing.Point(506, 96)
        Me.lbl_RequestDate.Name = "lbl_RequestDate"
        Me.lbl_RequestDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_RequestDate.TabIndex = 44
        Me.lbl_RequestDate.Text = "依頼日"
        Me.lbl_RequestDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_CreationDate
        '
        Me.lbl_P_CreationDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_CreationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CreationDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_CreationDate.Location = New System.Drawing.Point(3, 96)
        Me.lbl_P_CreationDate.Name = "lbl_P_CreationDate"
        Me.lbl_P_CreationDate.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_CreationDate.TabIndex = 42
        Me.lbl_P_CreationDate.Text = "作成日"
        Me.lbl_P_CreationDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_L
        '
        Me.lbl_C_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_L.Location = New System.Drawing.Point(827, 169)
        Me.lbl_C_L.Name = "lbl_C_L"
        Me.lbl_C_L.Size = New System.Drawing.Size(177, 24)
        Me.lbl_C_L.TabIndex = 45
        Me.lbl_C_L.Text = "日本語"
        Me.lbl_C_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_P_L
        '
        Me.lbl_P_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_L.Location = New System.Drawing.Point(324, 146)
        Me.lbl_P_L.Name = "lbl_P_L"
        Me.lbl_P_L.Size = New System.Drawing.Size(177, 24)
        Me.lbl_P_L.TabIndex = 41
        Me.lbl_P_L.Text = "日本語"
        Me.lbl_P_L.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_E
        '
        Me.lbl_C_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_E.Location = New System.Drawing.Point(651, 169)
        Me.lbl_C_E.Name = "lbl_C_E"
        Me.lbl_C_E.Size = New System.Drawing.Size(177, 24)
        Me.lbl_C_E.TabIndex = 37
        Me.lbl_C_E.Text = "英語"
        Me.lbl_C_E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_Item
        '
        Me.lbl_C_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Item.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_Item.Location = New System.Drawing.Point(506, 169)
        Me.lbl_C_Item.Name = "lbl_C_Item"
        Me.lbl_C_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_Item.TabIndex = 36
        Me.lbl_C_Item.Text = "項目"
        Me.lbl_C_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_E
        '
        Me.lbl_P_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_E.Location = New System.Drawing.Point(148, 146)
        Me.lbl_P_E.Name = "lbl_P_E"
        Me.lbl_P_E.Size = New System.Drawing.Size(177, 24)
        Me.lbl_P_E.TabIndex = 35
        Me.lbl_P_E.Text = "英語"
        Me.lbl_P_E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_CompanyName
        '
        Me.lbl_C_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_CompanyName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_CompanyName.Location = New System.Drawing.Point(506, 192)
        Me.lbl_C_CompanyName.Name = "lbl_C_CompanyName"
        Me.lbl_C_CompanyName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_C_CompanyName.TabIndex = 40
        Me.lbl_C_CompanyName.Text = "会社名"
        Me.lbl_C_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Item
        '
        Me.lbl_P_Item.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_Item.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Item.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Item.Location = New System.Drawing.Point(3, 146)
        Me.lbl_P_Item.Name = "lbl_P_Item"
        Me.lbl_P_Item.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_Item.TabIndex = 39
        Me.lbl_P_Item.Text = "項目"
        Me.lbl_P_Item.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_CompanyName
        '
        Me.lbl_P_CompanyName.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_CompanyName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_CompanyName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_CompanyName.Location = New System.Drawing.Point(3, 169)
        Me.lbl_P_CompanyName.Name = "lbl_P_CompanyName"
        Me.lbl_P_CompanyName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_P_CompanyName.TabIndex = 38
        Me.lbl_P_CompanyName.Text = "会社名"
        Me.lbl_P_CompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_HeadTitle
        '
        Me.lbl_C_HeadTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.lbl_C_HeadTitle.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_HeadTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_C_HeadTitle.Location = New System.Drawing.Point(508, 51)
        Me.lbl_C_HeadTitle.Name = "lbl_C_HeadTitle"
        Me.lbl_C_HeadTitle.Size = New System.Drawing.Size(138, 19)
        Me.lbl_C_HeadTitle.TabIndex = 20
        Me.lbl_C_HeadTitle.Text = "依頼者情報"
        Me.lbl_C_HeadTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_HeadTitle
        '
        Me.lbl_P_HeadTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.lbl_P_HeadTitle.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_HeadTitle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_P_HeadTitle.Location = New System.Drawing.Point(5, 51)
        Me.lbl_P_HeadTitle.Name = "lbl_P_HeadTitle"
        Me.lbl_P_HeadTitle.Size = New System.Drawing.Size(198, 19)
        Me.lbl_P_HeadTitle.TabIndex = 21
        Me.lbl_P_HeadTitle.Text = "発行者・承認者情報"
        Me.lbl_P_HeadTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ErrChk
        '
        Me.btn_ErrChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ErrChk.BackColor = System.Drawing.Color.White
        Me.btn_ErrChk.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_ErrChk.Location = New System.Drawing.Point(380, 562)
        Me.btn_ErrChk.Name = "btn_ErrChk"
        Me.btn_ErrChk.Size = New System.Drawing.Size(128, 26)
        Me.btn_ErrChk.TabIndex = 100
        Me.btn_ErrChk.Text = "エラーチェック"
        Me.btn_ErrChk.UseVisualStyleBackColor = False
        '
        'chk_DetailsDispSelect2
        '
        Me.chk_DetailsDispSelect2.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.chk_DetailsDispSelect2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_DetailsDispSelect2.Location = New System.Drawing.Point(292, 302)
        Me.chk_DetailsDispSelect2.Name = "chk_DetailsDispSelect2"
        Me.chk_DetailsDispSelect2.Size = New System.Drawing.Size(119, 20)
        Me.chk_DetailsDispSelect2.TabIndex = 83
        Me.chk_DetailsDispSelect2.Text = "Administrative"
        Me.chk_DetailsDispSelect2.UseVisualStyleBackColor = False
        '
        'chk_DetailsDispSelect1
        '
        Me.chk_DetailsDispSelect1.BackColor = System.Drawing.Color.FromArgb(CType(CType(207, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.chk_DetailsDispSelect1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_DetailsDispSelect1.Location = New System.Drawing.Point(182, 302)
        Me.chk_DetailsDispSelect1.Name = "chk_DetailsDispSelect1"
        Me.chk_DetailsDispSelect1.Size = New System.Drawing.Size(112, 20)
        Me.chk_DetailsDispSelect1.TabIndex = 81
        Me.chk_DetailsDispSelect1.Text = "製品情報"
        Me.chk_DetailsDispSelect1.UseVisualStyleBackColor = False
        '
        'chk_P_Eria_1
        '
        Me.chk_P_Eria_1.AutoSize = True
        Me.chk_P_Eria_1.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_1.Location = New System.Drawing.Point(161, 266)
        Me.chk_P_Eria_1.Name = "chk_P_Eria_1"
        Me.chk_P_Eria_1.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_1.TabIndex = 31
        Me.chk_P_Eria_1.Text = "IEC62474"
        Me.chk_P_Eria_1.UseVisualStyleBackColor = False
        Me.chk_P_Eria_1.Visible = False
        '
        'chk_P_Eria_2
        '
        Me.chk_P_Eria_2.AutoSize = True
        Me.chk_P_Eria_2.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_2.Location = New System.Drawing.Point(280, 266)
        Me.chk_P_Eria_2.Name = "chk_P_Eria_2"
        Me.chk_P_Eria_2.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_2.TabIndex = 33
        Me.chk_P_Eria_2.Text = "IEC62474"
        Me.chk_P_Eria_2.UseVisualStyleBackColor = False
        Me.chk_P_Eria_2.Visible = False
        '
        'chk_P_Eria_3
        '
        Me.chk_P_Eria_3.AutoSize = True
        Me.chk_P_Eria_3.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_3.Location = New System.Drawing.Point(399, 266)
        Me.chk_P_Eria_3.Name = "chk_P_Eria_3"
        Me.chk_P_Eria_3.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_3.TabIndex = 35
        Me.chk_P_Eria_3.Text = "IEC62474"
        Me.chk_P_Eria_3.UseVisualStyleBackColor = False
        Me.chk_P_Eria_3.Visible = False
        '
        'lbl_P_Eria
        '
        Me.lbl_P_Eria.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(249, Byte), Integer))
        Me.lbl_P_Eria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Eria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Eria.Location = New System.Drawing.Point(3, 265)
        Me.lbl_P_Eria.Name = "lbl_P_Eria"
        Me.lbl_P_Eria.Size = New System.Drawing.Size(146, 27)
        Me.lbl_P_Eria.TabIndex = 34
        Me.lbl_P_Eria.Text = "エリア"
        Me.lbl_P_Eria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_P_Eria_Group
        '
        Me.lbl_P_Eria_Group.BackColor = System.Drawing.Color.White
        Me.lbl_P_Eria_Group.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_P_Eria_Group.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_Eria_Group.Location = New System.Drawing.Point(148, 265)
        Me.lbl_P_Eria_Group.Name = "lbl_P_Eria_Group"
        Me.lbl_P_Eria_Group.Size = New System.Drawing.Size(353, 27)
        Me.lbl_P_Eria_Group.TabIndex = 29
        Me.lbl_P_Eria_Group.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_C_Eria
        '
        Me.lbl_C_Eria.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_C_Eria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Eria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_C_Eria.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.lbl_C_Eria.Location = New System.Drawing.Point(506, 265)
        Me.lbl_C_Eria.Name = "lbl_C_Eria"
        Me.lbl_C_Eria.Size = New System.Drawing.Size(146, 27)
        Me.lbl_C_Eria.TabIndex = 34
        Me.lbl_C_Eria.Text = "エリア"
        Me.lbl_C_Eria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_C_Eria_Group
        '
        Me.lbl_C_Eria_Group.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.lbl_C_Eria_Group.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_C_Eria_Group.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.lbl_C_Eria_Group.Location = New System.Drawing.Point(651, 265)
        Me.lbl_C_Eria_Group.Name = "lbl_C_Eria_Group"
        Me.lbl_C_Eria_Group.Size = New System.Drawing.Size(354, 27)
        Me.lbl_C_Eria_Group.TabIndex = 67
        Me.lbl_C_Eria_Group.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_C_Eria_1
        '
        Me.chk_C_Eria_1.AutoSize = True
        Me.chk_C_Eria_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_1.Enabled = False
        Me.chk_C_Eria_1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_1.Location = New System.Drawing.Point(665, 266)
        Me.chk_C_Eria_1.Name = "chk_C_Eria_1"
        Me.chk_C_Eria_1.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_1.TabIndex = 69
        Me.chk_C_Eria_1.Text = "IEC62474"
        Me.chk_C_Eria_1.UseVisualStyleBackColor = False
        Me.chk_C_Eria_1.Visible = False
        '
        'chk_C_Eria_2
        '
        Me.chk_C_Eria_2.AutoSize = True
        Me.chk_C_Eria_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_2.Enabled = False
        Me.chk_C_Eria_2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_2.Location = New System.Drawing.Point(784, 266)
        Me.chk_C_Eria_2.Name = "chk_C_Eria_2"
        Me.chk_C_Eria_2.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_2.TabIndex = 71
        Me.chk_C_Eria_2.Text = "IEC62474"
        Me.chk_C_Eria_2.UseVisualStyleBackColor = False
        Me.chk_C_Eria_2.Visible = False
        '
        'chk_C_Eria_3
        '
        Me.chk_C_Eria_3.AutoSize = True
        Me.chk_C_Eria_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_3.Enabled = False
        Me.chk_C_Eria_3.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_3.Location = New System.Drawing.Point(903, 266)
        Me.chk_C_Eria_3.Name = "chk_C_Eria_3"
        Me.chk_C_Eria_3.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_3.TabIndex = 73
        Me.chk_C_Eria_3.Text = "IEC62474"
        Me.chk_C_Eria_3.UseVisualStyleBackColor = False
        Me.chk_C_Eria_3.Visible = False
        '
        'lbl_Star_6
        '
        Me.lbl_Star_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Star_6.ForeColor = System.Drawing.Color.Red
        Me.lbl_Star_6.Location = New System.Drawing.Point(134, 240)
        Me.lbl_Star_6.Name = "lbl_Star_6"
        Me.lbl_Star_6.Size = New System.Drawing.Size(12, 16)
        Me.lbl_Star_6.TabIndex = 69
        Me.lbl_Star_6.Text = "*"
        '
        'chk_P_Eria_4
        '
        Me.chk_P_Eria_4.AutoSize = True
        Me.chk_P_Eria_4.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_4.Location = New System.Drawing.Point(161, 291)
        Me.chk_P_Eria_4.Name = "chk_P_Eria_4"
        Me.chk_P_Eria_4.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_4.TabIndex = 37
        Me.chk_P_Eria_4.Text = "IEC62474"
        Me.chk_P_Eria_4.UseVisualStyleBackColor = False
        Me.chk_P_Eria_4.Visible = False
        '
        'chk_C_Eria_4
        '
        Me.chk_C_Eria_4.AutoSize = True
        Me.chk_C_Eria_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_4.Enabled = False
        Me.chk_C_Eria_4.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_4.Location = New System.Drawing.Point(665, 288)
        Me.chk_C_Eria_4.Name = "chk_C_Eria_4"
        Me.chk_C_Eria_4.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_4.TabIndex = 75
        Me.chk_C_Eria_4.Text = "IEC62474"
        Me.chk_C_Eria_4.UseVisualStyleBackColor = False
        Me.chk_C_Eria_4.Visible = False
        '
        'chk_P_Eria_5
        '
        Me.chk_P_Eria_5.AutoSize = True
        Me.chk_P_Eria_5.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_5.Location = New System.Drawing.Point(280, 291)
        Me.chk_P_Eria_5.Name = "chk_P_Eria_5"
        Me.chk_P_Eria_5.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_5.TabIndex = 39
        Me.chk_P_Eria_5.Text = "IEC62474"
        Me.chk_P_Eria_5.UseVisualStyleBackColor = False
        Me.chk_P_Eria_5.Visible = False
        '
        'chk_C_Eria_5
        '
        Me.chk_C_Eria_5.AutoSize = True
        Me.chk_C_Eria_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_5.Enabled = False
        Me.chk_C_Eria_5.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_5.Location = New System.Drawing.Point(784, 288)
        Me.chk_C_Eria_5.Name = "chk_C_Eria_5"
        Me.chk_C_Eria_5.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_5.TabIndex = 77
        Me.chk_C_Eria_5.Text = "IEC62474"
        Me.chk_C_Eria_5.UseVisualStyleBackColor = False
        Me.chk_C_Eria_5.Visible = False
        '
        'chk_P_Eria_6
        '
        Me.chk_P_Eria_6.AutoSize = True
        Me.chk_P_Eria_6.BackColor = System.Drawing.Color.White
        Me.chk_P_Eria_6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_P_Eria_6.Location = New System.Drawing.Point(399, 291)
        Me.chk_P_Eria_6.Name = "chk_P_Eria_6"
        Me.chk_P_Eria_6.Size = New System.Drawing.Size(90, 24)
        Me.chk_P_Eria_6.TabIndex = 41
        Me.chk_P_Eria_6.Text = "IEC62474"
        Me.chk_P_Eria_6.UseVisualStyleBackColor = False
        Me.chk_P_Eria_6.Visible = False
        '
        'chk_C_Eria_6
        '
        Me.chk_C_Eria_6.AutoSize = True
        Me.chk_C_Eria_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.chk_C_Eria_6.Enabled = False
        Me.chk_C_Eria_6.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_C_Eria_6.Location = New System.Drawing.Point(903, 288)
        Me.chk_C_Eria_6.Name = "chk_C_Eria_6"
        Me.chk_C_Eria_6.Size = New System.Drawing.Size(90, 24)
        Me.chk_C_Eria_6.TabIndex = 79
        Me.chk_C_Eria_6.Text = "IEC62474"
        Me.chk_C_Eria_6.UseVisualStyleBackColor = False
        Me.chk_C_Eria_6.Visible = False
        '
        'lbl_Title
        '
        Me.lbl_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_Title.Location = New System.Drawing.Point(6, 24)
        Me.lbl_Title.Name = "lbl_Title"
        Me.lbl_Title.Size = New System.Drawing.Size(319, 15)
        Me.lbl_Title.TabIndex = 124
        Me.lbl_Title.Text = "■ 基本情報 画面"
        Me.lbl_Title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 125
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(3, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(500, 20)
        Me.Panel2.TabIndex = 126
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(811, 5)
        Me.Panel3.TabIndex = 126
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(165, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(506, 50)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(498, 20)
        Me.Panel4.TabIndex = 127
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(0, 297)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1009, 30)
        Me.Panel5.TabIndex = 127
        '
        'btn_save
        '
        Me.btn_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_save.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_save.Location = New System.Drawing.Point(515, 562)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(120, 26)
        Me.btn_save.TabIndex = 103
        Me.btn_save.Text = "一時保存"
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'btn_saveClient
        '
        Me.btn_saveClient.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_saveClient.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_saveClient.Enabled = False
        Me.btn_saveClient.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_saveClient.Location = New System.Drawing.Point(639, 562)
        Me.btn_saveClient.Name = "btn_saveClient"
        Me.btn_saveClient.Size = New System.Drawing.Size(130, 26)
        Me.btn_saveClient.TabIndex = 105
        Me.btn_saveClient.Text = "Output(Request)"
        Me.btn_saveClient.UseVisualStyleBackColor = False
        '
        'btn_saveAdmit
        '
        Me.btn_saveAdmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_saveAdmit.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.btn_saveAdmit.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_saveAdmit.ForeColor = System.Drawing.Color.White
        Me.btn_saveAdmit.Location = New System.Drawing.Point(770, 562)
        Me.btn_saveAdmit.Name = "btn_saveAdmit"
        Me.btn_saveAdmit.Size = New System.Drawing.Size(170, 26)
        Me.btn_saveAdmit.TabIndex = 107
        Me.btn_saveAdmit.Text = "Output(Authorization)"
        Me.btn_saveAdmit.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(756, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(167, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 136
        Me.PictureBox1.TabStop = False
        '
        'txt_ClientComment_E
        '
        Me.txt_ClientComment_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ClientComment_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientComment_E.ConAutoSize = False
        Me.txt_ClientComment_E.Enabled = False
        Me.txt_ClientComment_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientComment_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ClientComment_E.Location = New System.Drawing.Point(651, 238)
        Me.txt_ClientComment_E.Name = "txt_ClientComment_E"
        Me.txt_ClientComment_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_ClientComment_E.TabIndex = 63
        Me.txt_ClientComment_E.Text = "XXXXXXXX"
        '
        'txt_PublishComment_E
        '
        Me.txt_PublishComment_E.BackColor = System.Drawing.Color.White
        Me.txt_PublishComment_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublishComment_E.ConAutoSize = False
        Me.txt_PublishComment_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublishComment_E.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_PublishComment_E.Location = New System.Drawing.Point(148, 215)
        Me.txt_PublishComment_E.MaxLength = 0
        Me.txt_PublishComment_E.Name = "txt_PublishComment_E"
        Me.txt_PublishComment_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_PublishComment_E.TabIndex = 17
        Me.txt_PublishComment_E.Text = "XXXXXXXX"
        '
        'txt_AuthorizerName_E
        '
        Me.txt_AuthorizerName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_AuthorizerName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_E.ConAutoSize = False
        Me.txt_AuthorizerName_E.Enabled = False
        Me.txt_AuthorizerName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AuthorizerName_E.Location = New System.Drawing.Point(148, 238)
        Me.txt_AuthorizerName_E.Name = "txt_AuthorizerName_E"
        Me.txt_AuthorizerName_E.ReadOnly = True
        Me.txt_AuthorizerName_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_AuthorizerName_E.TabIndex = 21
        Me.txt_AuthorizerName_E.Text = "XXXXXXXX"
        '
        'txt_ClientName_L
        '
        Me.txt_ClientName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ClientName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_L.ConAutoSize = False
        Me.txt_ClientName_L.Enabled = False
        Me.txt_ClientName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientName_L.Location = New System.Drawing.Point(827, 215)
        Me.txt_ClientName_L.Name = "txt_ClientName_L"
        Me.txt_ClientName_L.ReadOnly = True
        Me.txt_ClientName_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_ClientName_L.TabIndex = 61
        Me.txt_ClientName_L.Text = "XXXXXXXX"
        '
        'txt_PublisherName_L
        '
        Me.txt_PublisherName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_PublisherName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_L.ConAutoSize = False
        Me.txt_PublisherName_L.Enabled = False
        Me.txt_PublisherName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublisherName_L.Location = New System.Drawing.Point(324, 192)
        Me.txt_PublisherName_L.Name = "txt_PublisherName_L"
        Me.txt_PublisherName_L.ReadOnly = True
        Me.txt_PublisherName_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_PublisherName_L.TabIndex = 15
        Me.txt_PublisherName_L.Text = "XXXXXXXX"
        '
        'txt_C_CompanyName_L
        '
        Me.txt_C_CompanyName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_C_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_L.ConAutoSize = False
        Me.txt_C_CompanyName_L.Enabled = False
        Me.txt_C_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CompanyName_L.Location = New System.Drawing.Point(827, 192)
        Me.txt_C_CompanyName_L.Name = "txt_C_CompanyName_L"
        Me.txt_C_CompanyName_L.ReadOnly = True
        Me.txt_C_CompanyName_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_C_CompanyName_L.TabIndex = 57
        Me.txt_C_CompanyName_L.Text = "XXXXXXXX"
        '
        'txt_P_CompanyName_L
        '
        Me.txt_P_CompanyName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_P_CompanyName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_L.ConAutoSize = False
        Me.txt_P_CompanyName_L.Enabled = False
        Me.txt_P_CompanyName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CompanyName_L.Location = New System.Drawing.Point(324, 169)
        Me.txt_P_CompanyName_L.Name = "txt_P_CompanyName_L"
        Me.txt_P_CompanyName_L.ReadOnly = True
        Me.txt_P_CompanyName_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_P_CompanyName_L.TabIndex = 11
        Me.txt_P_CompanyName_L.Text = "XXXXXXXX"
        '
        'txt_ApprovalDate
        '
        Me.txt_ApprovalDate.BackColor = System.Drawing.Color.White
        Me.txt_ApprovalDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ApprovalDate.ConAutoSize = False
        Me.txt_ApprovalDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ApprovalDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ApprovalDate.Location = New System.Drawing.Point(148, 119)
        Me.txt_ApprovalDate.MaxLength = 0
        Me.txt_ApprovalDate.Name = "txt_ApprovalDate"
        Me.txt_ApprovalDate.Size = New System.Drawing.Size(177, 24)
        Me.txt_ApprovalDate.TabIndex = 7
        Me.txt_ApprovalDate.Text = "yyyy-mm-dd"
        '
        'txt_ReplyDeadLine
        '
        Me.txt_ReplyDeadLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ReplyDeadLine.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ReplyDeadLine.ConAutoSize = False
        Me.txt_ReplyDeadLine.Enabled = False
        Me.txt_ReplyDeadLine.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ReplyDeadLine.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_ReplyDeadLine.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ReplyDeadLine.Location = New System.Drawing.Point(651, 119)
        Me.txt_ReplyDeadLine.Name = "txt_ReplyDeadLine"
        Me.txt_ReplyDeadLine.Size = New System.Drawing.Size(177, 24)
        Me.txt_ReplyDeadLine.TabIndex = 49
        Me.txt_ReplyDeadLine.Text = "yyyy-mm-dd"
        '
        'txt_P_ReferenceNo
        '
        Me.txt_P_ReferenceNo.BackColor = System.Drawing.Color.White
        Me.txt_P_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_ReferenceNo.ConAutoSize = True
        Me.txt_P_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_P_ReferenceNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_ReferenceNo.Location = New System.Drawing.Point(148, 73)
        Me.txt_P_ReferenceNo.MaxLength = 0
        Me.txt_P_ReferenceNo.Name = "txt_P_ReferenceNo"
        Me.txt_P_ReferenceNo.Size = New System.Drawing.Size(177, 24)
        Me.txt_P_ReferenceNo.TabIndex = 1
        Me.txt_P_ReferenceNo.Text = "123456789012345678901"
        '
        'txt_ClientComment_L
        '
        Me.txt_ClientComment_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ClientComment_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientComment_L.ConAutoSize = False
        Me.txt_ClientComment_L.Enabled = False
        Me.txt_ClientComment_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientComment_L.Location = New System.Drawing.Point(827, 238)
        Me.txt_ClientComment_L.Name = "txt_ClientComment_L"
        Me.txt_ClientComment_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_ClientComment_L.TabIndex = 65
        Me.txt_ClientComment_L.Text = "XXXXXXXX"
        '
        'txt_PublishComment_L
        '
        Me.txt_PublishComment_L.BackColor = System.Drawing.Color.White
        Me.txt_PublishComment_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublishComment_L.ConAutoSize = False
        Me.txt_PublishComment_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublishComment_L.Location = New System.Drawing.Point(324, 215)
        Me.txt_PublishComment_L.MaxLength = 0
        Me.txt_PublishComment_L.Name = "txt_PublishComment_L"
        Me.txt_PublishComment_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_PublishComment_L.TabIndex = 19
        Me.txt_PublishComment_L.Text = "XXXXXXXX"
        '
        'txt_AuthorizerName_L
        '
        Me.txt_AuthorizerName_L.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_AuthorizerName_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AuthorizerName_L.ConAutoSize = False
        Me.txt_AuthorizerName_L.Enabled = False
        Me.txt_AuthorizerName_L.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AuthorizerName_L.Location = New System.Drawing.Point(324, 238)
        Me.txt_AuthorizerName_L.Name = "txt_AuthorizerName_L"
        Me.txt_AuthorizerName_L.ReadOnly = True
        Me.txt_AuthorizerName_L.Size = New System.Drawing.Size(177, 24)
        Me.txt_AuthorizerName_L.TabIndex = 23
        Me.txt_AuthorizerName_L.Text = "XXXXXXXX"
        '
        'txt_ClientName_E
        '
        Me.txt_ClientName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_ClientName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ClientName_E.ConAutoSize = False
        Me.txt_ClientName_E.Enabled = False
        Me.txt_ClientName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ClientName_E.Location = New System.Drawing.Point(651, 215)
        Me.txt_ClientName_E.Name = "txt_ClientName_E"
        Me.txt_ClientName_E.ReadOnly = True
        Me.txt_ClientName_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_ClientName_E.TabIndex = 59
        Me.txt_ClientName_E.Text = "XXXXXXXX"
        '
        'txt_PublisherName_E
        '
        Me.txt_PublisherName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_PublisherName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_PublisherName_E.ConAutoSize = False
        Me.txt_PublisherName_E.Enabled = False
        Me.txt_PublisherName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_PublisherName_E.Location = New System.Drawing.Point(148, 192)
        Me.txt_PublisherName_E.Name = "txt_PublisherName_E"
        Me.txt_PublisherName_E.ReadOnly = True
        Me.txt_PublisherName_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_PublisherName_E.TabIndex = 13
        Me.txt_PublisherName_E.Text = "XXXXXXXX"
        '
        'txt_P_CreationDate
        '
        Me.txt_P_CreationDate.BackColor = System.Drawing.Color.White
        Me.txt_P_CreationDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CreationDate.ConAutoSize = False
        Me.txt_P_CreationDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CreationDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_P_CreationDate.Location = New System.Drawing.Point(148, 96)
        Me.txt_P_CreationDate.MaxLength = 0
        Me.txt_P_CreationDate.Name = "txt_P_CreationDate"
        Me.txt_P_CreationDate.Size = New System.Drawing.Size(177, 24)
        Me.txt_P_CreationDate.TabIndex = 3
        Me.txt_P_CreationDate.Text = "yyyy-mm-dd"
        '
        'txt_C_CompanyName_E
        '
        Me.txt_C_CompanyName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_C_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_CompanyName_E.ConAutoSize = False
        Me.txt_C_CompanyName_E.Enabled = False
        Me.txt_C_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_CompanyName_E.Location = New System.Drawing.Point(651, 192)
        Me.txt_C_CompanyName_E.Name = "txt_C_CompanyName_E"
        Me.txt_C_CompanyName_E.ReadOnly = True
        Me.txt_C_CompanyName_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_C_CompanyName_E.TabIndex = 55
        Me.txt_C_CompanyName_E.Text = "XXXXXXXX"
        '
        'txt_P_CompanyName_E
        '
        Me.txt_P_CompanyName_E.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_P_CompanyName_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_P_CompanyName_E.ConAutoSize = False
        Me.txt_P_CompanyName_E.Enabled = False
        Me.txt_P_CompanyName_E.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_P_CompanyName_E.Location = New System.Drawing.Point(148, 169)
        Me.txt_P_CompanyName_E.Name = "txt_P_CompanyName_E"
        Me.txt_P_CompanyName_E.ReadOnly = True
        Me.txt_P_CompanyName_E.Size = New System.Drawing.Size(177, 24)
        Me.txt_P_CompanyName_E.TabIndex = 9
        Me.txt_P_CompanyName_E.Text = "XXXXXXXX"
        '
        'txt_C_ReferenceNo
        '
        Me.txt_C_ReferenceNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_C_ReferenceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_C_ReferenceNo.ConAutoSize = False
        Me.txt_C_ReferenceNo.Enabled = False
        Me.txt_C_ReferenceNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_C_ReferenceNo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_C_ReferenceNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_C_ReferenceNo.Location = New System.Drawing.Point(651, 73)
        Me.txt_C_ReferenceNo.Name = "txt_C_ReferenceNo"
        Me.txt_C_ReferenceNo.Size = New System.Drawing.Size(177, 24)
        Me.txt_C_ReferenceNo.TabIndex = 45
        Me.txt_C_ReferenceNo.Text = "XXXXXXXX"
        '
        'txt_RequestDate
        '
        Me.txt_RequestDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.txt_RequestDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_RequestDate.ConAutoSize = False
        Me.txt_RequestDate.Enabled = False
        Me.txt_RequestDate.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_RequestDate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_RequestDate.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_RequestDate.Location = New System.Drawing.Point(651, 96)
        Me.txt_RequestDate.Name = "txt_RequestDate"
        Me.txt_RequestDate.Size = New System.Drawing.Size(177, 24)
        Me.txt_RequestDate.TabIndex = 47
        Me.txt_RequestDate.Text = "yyyy-mm-dd"
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_ToolTile.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(597, 25)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(319, 15)
        Me.lbl_P_ToolTile.TabIndex = 137
        Me.lbl_P_ToolTile.Text = "成形品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'BasicSpread
        '
        Me.BasicSpread.AccessibleDescription = "BasicSpread, Sheet, Row 0, Column 0, "
        Me.BasicSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BasicSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.BasicSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.BasicSpread.CellNoteIndicatorVisible = False
        Me.BasicSpread.EditModeReplace = True
        Me.BasicSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BasicSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.BasicSpread.Location = New System.Drawing.Point(4, 331)
        Me.BasicSpread.Name = "BasicSpread"
        Me.BasicSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.BasicSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.BasicSpread_Sheet})
        Me.BasicSpread.Size = New System.Drawing.Size(1002, 228)
        Me.BasicSpread.TabIndex = 95
        Me.BasicSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.BasicSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.BasicSpread.SetViewportLeftColumn(0, 0, 5)
        Me.BasicSpread.SetActiveViewport(0, 0, -1)
        '
        'BasicSpread_Sheet
        '
        Me.BasicSpread_Sheet.Reset()
        Me.BasicSpread_Sheet.SheetName = "Sheet"
        Me.BasicSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.BasicSpread_Sheet.ColumnCount = 29
        Me.BasicSpread_Sheet.ColumnHeader.RowCount = 4
        Me.BasicSpread_Sheet.RowCount = 100
        Me.BasicSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        Me.BasicSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.BasicSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.BasicSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Border = Border1
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "全選択"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).Border = Border2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).ColumnSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Border = Border3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).ColumnSpan = 12
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 6).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 7).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 9).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).Value = "製品情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Border = Border4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).ColumnSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Value = "入力状況"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).Border = Border5
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).Value = "出力状況"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).Border = Border6
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).Value = "取込XMLステータス"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).Border = Border7
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).Value = "対応エリア"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).Border = Border8
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).RowSpan = 3
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).Value = "総合バージョン"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 21).Border = Border9
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 21).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 21).Value = "XMLファイル"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 22).Border = Border10
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 22).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 22).Value = "状態フラグ"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 23).Border = Border11
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 23).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 23).Value = "成分情報（入力状況）ID"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 24).Border = Border12
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 24).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 24).Value = "規制情報（入力状況）ID"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 25).Border = Border13
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 25).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 25).Value = "成分情報_確定日時"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 26).Border = Border14
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 26).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 26).Value = "規制情報_確定日時"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 27).Border = Border15
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 27).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 27).Value = "取込XMLステータスID"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 28).Border = Border16
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 28).RowSpan = 4
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(0, 28).Value = "-"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Border = Border17
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Value = "製品名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Border = Border18
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Value = "製品品番"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Border = Border19
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Value = "製品名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Border = Border20
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Value = "製品品番"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Border = Border21
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Value = "メーカ名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Border = Border22
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Value = "質量"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Border = Border23
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Value = "質量単位"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Border = Border24
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Value = "シリーズ品名"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Border = Border25
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Value = "報告単位"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Border = Border26
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "コメント"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Border = Border27
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "含有総合判定"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Border = Border28
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Value = "発行日"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Border = Border29
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Value = "改訂日"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 14).Border = Border30
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 14).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 14).Value = "改訂履歴"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 15).Border = Border31
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 15).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 15).Value = "成分情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 16).Border = Border32
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 16).RowSpan = 2
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 16).Value = "遵法判断情報"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(1, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Border = LineBorder1
        CheckBoxCellType1.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictureTop
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).CellType = CheckBoxCellType1
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Value = False
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Border = Border33
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Value = "<yyyy-mm-dd>"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 13).Border = Border34
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(2, 13).Value = "<yyyy-mm-dd>"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 0).Border = Border35
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 1).Border = Border36
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 1).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 2).Border = Border37
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 2).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Border = Border38
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Border = Border39
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 5).Border = Border40
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 6).Border = Border41
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 6).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 6).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Border = Border42
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 7).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Border = Border43
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Border = Border44
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 9).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 10).Border = Border45
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 11).Border = Border46
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 12).Border = Border47
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 12).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 12).Value = "*"
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 13).Border = Border48
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 13).ForeColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 14).Border = Border49
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 15).Border = Border50
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 16).Border = Border51
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 17).Border = Border52
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 18).Border = Border53
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 19).Border = Border54
        Me.BasicSpread_Sheet.ColumnHeader.Cells.Get(3, 20).Border = Border55
        Me.BasicSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 36.0!
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 18.0!
        Me.BasicSpread_Sheet.ColumnHeader.Rows.Get(3).Height = 11.0!
        CheckBoxCellType2.TextAlign = FarPoint.Win.ButtonTextAlign.TextBottomPictureTop
        Me.BasicSpread_Sheet.Columns.Get(0).CellType = CheckBoxCellType2
        Me.BasicSpread_Sheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.BasicSpread_Sheet.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.BasicSpread_Sheet.Columns.Get(0).Width = 21.0!
        Me.BasicSpread_Sheet.Columns.Get(1).Width = 120.0!
        Me.BasicSpread_Sheet.Columns.Get(2).Width = 130.0!
        Me.BasicSpread_Sheet.Columns.Get(3).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(3).Width = 120.0!
        Me.BasicSpread_Sheet.Columns.Get(4).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(4).Width = 130.0!
        Me.BasicSpread_Sheet.Columns.Get(5).Width = 215.0!
        Me.BasicSpread_Sheet.Columns.Get(6).CellType = NumberCellType1
        Me.BasicSpread_Sheet.Columns.Get(6).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(6).Width = 90.0!
        Me.BasicSpread_Sheet.Columns.Get(7).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(7).Width = 110.0!
        Me.BasicSpread_Sheet.Columns.Get(8).Width = 260.0!
        Me.BasicSpread_Sheet.Columns.Get(9).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(9).Width = 120.0!
        Me.BasicSpread_Sheet.Columns.Get(10).Width = 140.0!
        Me.BasicSpread_Sheet.Columns.Get(11).Width = 110.0!
        Me.BasicSpread_Sheet.Columns.Get(12).Label = "*"
        Me.BasicSpread_Sheet.Columns.Get(12).Width = 140.0!
        Me.BasicSpread_Sheet.Columns.Get(13).Width = 140.0!
        Me.BasicSpread_Sheet.Columns.Get(14).Width = 125.0!
        Me.BasicSpread_Sheet.Columns.Get(15).Width = 180.0!
        Me.BasicSpread_Sheet.Columns.Get(16).Width = 180.0!
        Me.BasicSpread_Sheet.Columns.Get(17).Width = 190.0!
        Me.BasicSpread_Sheet.Columns.Get(18).Width = 150.0!
        Me.BasicSpread_Sheet.Columns.Get(19).Width = 160.0!
        Me.BasicSpread_Sheet.Columns.Get(20).Width = 353.0!
        Me.BasicSpread_Sheet.Columns.Get(28).Visible = False
        Me.BasicSpread_Sheet.DefaultStyle.Border = LineBorder2
        Me.BasicSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        Me.BasicSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.BasicSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.FrozenColumnCount = 5
        Me.BasicSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.BasicSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.RowHeader.Columns.Get(0).Width = 34.0!
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.BasicSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.BasicSpread_Sheet.Rows.Get(0).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(1).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(2).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(3).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(4).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(5).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(6).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(7).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(8).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(9).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(10).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(11).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(12).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(13).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(14).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(15).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(16).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(17).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(18).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(19).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(20).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(21).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(22).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(23).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(24).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(25).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(26).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(27).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(28).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(29).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(30).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(31).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(32).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(33).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(34).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(35).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(36).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(37).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(38).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(39).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(40).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(41).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(42).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(43).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(44).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(45).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(46).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(47).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(48).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(49).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(50).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(51).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(52).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(53).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(54).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(55).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(56).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(57).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(58).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(59).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(60).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(61).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(62).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(63).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(64).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(65).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(66).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(67).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(68).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(69).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(70).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(71).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(72).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(73).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(74).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(75).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(76).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(77).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(78).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(79).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(80).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(81).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(82).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(83).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(84).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(85).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(86).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(87).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(88).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(89).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(90).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(91).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(92).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(93).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(94).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(95).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(96).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(97).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(98).Height = 25.0!
        Me.BasicSpread_Sheet.Rows.Get(99).Height = 25.0!
        Me.BasicSpread_Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.BasicSpread_Sheet.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.BasicSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(4, 562)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(178, 17)
        Me.lbl_Font_Control.TabIndex = 139
        Me.lbl_Font_Control.Text = "ctrl+マウススクロールで拡大縮小"
        '
        'lbl_Sort_Control
        '
        Me.lbl_Sort_Control.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Sort_Control.AutoSize = True
        Me.lbl_Sort_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Sort_Control.Location = New System.Drawing.Point(4, 578)
        Me.lbl_Sort_Control.Name = "lbl_Sort_Control"
        Me.lbl_Sort_Control.Size = New System.Drawing.Size(228, 17)
        Me.lbl_Sort_Control.TabIndex = 140
        Me.lbl_Sort_Control.Text = "製品・部品情報の明細横△▽ボタンでソート"
        '
        'lbl_Control_Star
        '
        Me.lbl_Control_Star.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_Control_Star.AutoSize = True
        Me.lbl_Control_Star.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Control_Star.Location = New System.Drawing.Point(7, 563)
        Me.lbl_Control_Star.Name = "lbl_Control_Star"
        Me.lbl_Control_Star.Size = New System.Drawing.Size(0, 17)
        Me.lbl_Control_Star.TabIndex = 141
        Me.lbl_Control_Star.Visible = False
        '
        'mem_SystemInfo
        '
        Me.mem_SystemInfo.ActiveColor = System.Drawing.Color.Empty
        Me.mem_SystemInfo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_SystemInfo.Name = "mem_SystemInfo"
        Me.mem_SystemInfo.Size = New System.Drawing.Size(156, 24)
        Me.mem_SystemInfo.Text = "システム情報"
        '
        'A_BasicInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 607)
        Me.Controls.Add(Me.lbl_Control_Star)
        Me.Controls.Add(Me.lbl_Sort_Control)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.BasicSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chk_ClientInfoInputted)
        Me.Controls.Add(Me.chk_DetailsDispSelect2)
        Me.Controls.Add(Me.btn_saveAdmit)
        Me.Controls.Add(Me.chk_DetailsDispSelect1)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_AddRow)
        Me.Controls.Add(Me.btn_CreatedDataQuota)
        Me.Controls.Add(Me.btn_RegulationInfo)
        Me.Controls.Add(Me.btn_IngredientInfo)
        Me.Controls.Add(Me.btn_saveClient)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Title)
        Me.Controls.Add(Me.chk_C_Eria_3)
        Me.Controls.Add(Me.chk_P_Eria_3)
        Me.Controls.Add(Me.chk_C_Eria_2)
        Me.Controls.Add(Me.chk_P_Eria_2)
        Me.Controls.Add(Me.chk_C_Eria_1)
        Me.Controls.Add(Me.chk_P_Eria_1)
        Me.Controls.Add(Me.btn_ErrChk)
        Me.Controls.Add(Me.lbl_Star_6)
        Me.Controls.Add(Me.lbl_Star_5)
        Me.Controls.Add(Me.lbl_Star_10)
        Me.Controls.Add(Me.lbl_Star_9)
        Me.Controls.Add(Me.lbl_Star_8)
        Me.Controls.Add(Me.lbl_Star_7)
        Me.Controls.Add(Me.lbl_Star_3)
        Me.Controls.Add(Me.lbl_Star_4)
        Me.Controls.Add(Me.lbl_Star_2)
        Me.Controls.Add(Me.lbl_Star_1)
        Me.Controls.Add(Me.txt_ClientComment_E)
        Me.Controls.Add(Me.txt_PublishComment_E)
        Me.Controls.Add(Me.txt_AuthorizerName_E)
        Me.Controls.Add(Me.txt_ClientName_L)
        Me.Controls.Add(Me.txt_PublisherName_L)
        Me.Controls.Add(Me.txt_C_CompanyName_L)
        Me.Controls.Add(Me.txt_P_CompanyName_L)
        Me.Controls.Add(Me.txt_ApprovalDate)
        Me.Controls.Add(Me.txt_ReplyDeadLine)
        Me.Controls.Add(Me.txt_P_ReferenceNo)
        Me.Controls.Add(Me.txt_ClientComment_L)
        Me.Controls.Add(Me.txt_PublishComment_L)
        Me.Controls.Add(Me.txt_AuthorizerName_L)
        Me.Controls.Add(Me.txt_ClientName_E)
        Me.Controls.Add(Me.txt_PublisherName_E)
        Me.Controls.Add(Me.lbl_PublishComment)
        Me.Controls.Add(Me.lbl_ClientComment)
        Me.Controls.Add(Me.lbl_C_Eria_Group)
        Me.Controls.Add(Me.lbl_C_Eria)
        Me.Controls.Add(Me.lbl_P_Eria)
        Me.Controls.Add(Me.txt_P_CreationDate)
        Me.Controls.Add(Me.lbl_AuthorizerName)
        Me.Controls.Add(Me.lbl_ClientName)
        Me.Controls.Add(Me.lbl_PublisherName)
        Me.Controls.Add(Me.lbl_C_ReferenceNo)
        Me.Controls.Add(Me.lbl_P_ReferenceNo)
        Me.Controls.Add(Me.lbl_ApprovalDate)
        Me.Controls.Add(Me.lbl_ReplyDeadLine)
        Me.Controls.Add(Me.lbl_RequestDate)
        Me.Controls.Add(Me.lbl_P_CreationDate)
        Me.Controls.Add(Me.txt_C_CompanyName_E)
        Me.Controls.Add(Me.txt_P_CompanyName_E)
        Me.Controls.Add(Me.lbl_C_L)
        Me.Controls.Add(Me.lbl_P_L)
        Me.Controls.Add(Me.lbl_C_E)
        Me.Controls.Add(Me.lbl_C_Item)
        Me.Controls.Add(Me.lbl_P_E)
        Me.Controls.Add(Me.lbl_C_CompanyName)
        Me.Controls.Add(Me.lbl_P_Item)
        Me.Controls.Add(Me.lbl_P_CompanyName)
        Me.Controls.Add(Me.lbl_C_HeadTitle)
        Me.Controls.Add(Me.lbl_P_HeadTitle)
        Me.Controls.Add(Me.Mem_Bar)
        Me.Controls.Add(Me.txt_C_Message)
        Me.Controls.Add(Me.lbl_C_Message_Null)
        Me.Controls.Add(Me.lbl_C_Message)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lbl_P_Eria_Group)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.txt_C_ReferenceNo)
        Me.Controls.Add(Me.txt_RequestDate)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.chk_P_Eria_4)
        Me.Controls.Add(Me.chk_P_Eria_5)
        Me.Controls.Add(Me.chk_P_Eria_6)
        Me.Controls.Add(Me.chk_C_Eria_4)
        Me.Controls.Add(Me.chk_C_Eria_5)
        Me.Controls.Add(Me.chk_C_Eria_6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 634)
        Me.Name = "A_BasicInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(成形品)                                                基本画面                                    ToolVersion:1.00     Language:Japanese"
        Me.Mem_Bar.ResumeLayout(False)
        Me.Mem_Bar.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasicSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BasicSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
