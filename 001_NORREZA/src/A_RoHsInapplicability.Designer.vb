Partial Class A_RoHsInapplicability
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_RoHsInapplicability))
        Me.txt_VisibleWord = New System.Windows.Forms.Label()
        Me.gbx_SearchCodition = New System.Windows.Forms.GroupBox()
        Me.rad_SelectionCondition3 = New System.Windows.Forms.RadioButton()
        Me.rad_SelectionCondition2 = New System.Windows.Forms.RadioButton()
        Me.rad_SelectionCondition1 = New System.Windows.Forms.RadioButton()
        Me.gbx_Search = New System.Windows.Forms.GroupBox()
        Me.btn_RefersKey = New System.Windows.Forms.Button()
        Me.lbl_WordSelect = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rad_NarrowDownB11 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB10 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB9 = New System.Windows.Forms.RadioButton()
        Me.btn_Release = New System.Windows.Forms.Button()
        Me.rad_NarrowDownB8 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB7 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB6 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB5 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB4 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB3 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownB2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rad_Term2 = New System.Windows.Forms.RadioButton()
        Me.rad_Term1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rad_NarrowDownA2 = New System.Windows.Forms.RadioButton()
        Me.rad_NarrowDownA1 = New System.Windows.Forms.RadioButton()
        Me.lbl_S_Sign = New System.Windows.Forms.Label()
        Me.lbl_S_Term = New System.Windows.Forms.Label()
        Me.lbl_S_OpeningDay = New System.Windows.Forms.Label()
        Me.lbl_S_Text = New System.Windows.Forms.Label()
        Me.lbl_S_ReferenceTranslation = New System.Windows.Forms.Label()
        Me.lbl_S_EcNo = New System.Windows.Forms.Label()
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.chk_S_Substance1 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance2 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance3 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance4 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance5 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance6 = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.txt_S_Substance1 = New System.Windows.Forms.Label()
        Me.txt_S_Substance2 = New System.Windows.Forms.Label()
        Me.txt_S_Substance3 = New System.Windows.Forms.Label()
        Me.txt_S_Substance4 = New System.Windows.Forms.Label()
        Me.txt_S_Substance5 = New System.Windows.Forms.Label()
        Me.txt_S_Substance6 = New System.Windows.Forms.Label()
        Me.chk_S_Substance7 = New System.Windows.Forms.CheckBox()
        Me.txt_S_Substance7 = New System.Windows.Forms.Label()
        Me.txt_S_Substance9 = New System.Windows.Forms.Label()
        Me.chk_S_Substance9 = New System.Windows.Forms.CheckBox()
        Me.txt_S_Substance10 = New System.Windows.Forms.Label()
        Me.chk_S_Substance10 = New System.Windows.Forms.CheckBox()
        Me.txt_S_Substance8 = New System.Windows.Forms.Label()
        Me.chk_S_Substance8 = New System.Windows.Forms.CheckBox()
        Me.txt_S_EcNo = New Common.CustomTextBox()
        Me.txt_S_ReferenceTranslation = New Common.CustomTextBox()
        Me.txt_S_Text = New Common.CustomTextBox()
        Me.txt_S_Term = New Common.CustomTextBox()
        Me.txt_S_OpeningDay = New Common.CustomTextBox()
        Me.txt_S_Sign = New Common.CustomTextBox()
        Me.txt_SearchKey = New Common.CustomTextBox()
        Me.gbx_SearchCodition.SuspendLayout()
        Me.gbx_Search.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_VisibleWord
        '
        Me.txt_VisibleWord.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_VisibleWord.Location = New System.Drawing.Point(66, 4)
        Me.txt_VisibleWord.Name = "txt_VisibleWord"
        Me.txt_VisibleWord.Size = New System.Drawing.Size(496, 35)
        Me.txt_VisibleWord.TabIndex = 1
        Me.txt_VisibleWord.Text = "Please select the appropriate option for exemption.If there is no exemption for t" & _
    "he case, click ""No exemption"".If the concentration is below the threshold.click ""Belo" & _
    "w threshold""."
        '
        'gbx_SearchCodition
        '
        Me.gbx_SearchCodition.Controls.Add(Me.rad_SelectionCondition3)
        Me.gbx_SearchCodition.Controls.Add(Me.rad_SelectionCondition2)
        Me.gbx_SearchCodition.Controls.Add(Me.rad_SelectionCondition1)
        Me.gbx_SearchCodition.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_SearchCodition.Location = New System.Drawing.Point(7, 41)
        Me.gbx_SearchCodition.Name = "gbx_SearchCodition"
        Me.gbx_SearchCodition.Size = New System.Drawing.Size(445, 43)
        Me.gbx_SearchCodition.TabIndex = 2
        Me.gbx_SearchCodition.TabStop = False
        Me.gbx_SearchCodition.Text = "選択条件"
        '
        'rad_SelectionCondition3
        '
        Me.rad_SelectionCondition3.AutoSize = True
        Me.rad_SelectionCondition3.Location = New System.Drawing.Point(295, 18)
        Me.rad_SelectionCondition3.Name = "rad_SelectionCondition3"
        Me.rad_SelectionCondition3.Size = New System.Drawing.Size(113, 21)
        Me.rad_SelectionCondition3.TabIndex = 5
        Me.rad_SelectionCondition3.TabStop = True
        Me.rad_SelectionCondition3.Text = "Below threshold"
        Me.rad_SelectionCondition3.UseVisualStyleBackColor = True
        '
        'rad_SelectionCondition2
        '
        Me.rad_SelectionCondition2.AutoSize = True
        Me.rad_SelectionCondition2.Location = New System.Drawing.Point(163, 18)
        Me.rad_SelectionCondition2.Name = "rad_SelectionCondition2"
        Me.rad_SelectionCondition2.Size = New System.Drawing.Size(102, 21)
        Me.rad_SelectionCondition2.TabIndex = 4
        Me.rad_SelectionCondition2.TabStop = True
        Me.rad_SelectionCondition2.Text = "No exemption"
        Me.rad_SelectionCondition2.UseVisualStyleBackColor = True
        '
        'rad_SelectionCondition1
        '
        Me.rad_SelectionCondition1.AutoSize = True
        Me.rad_SelectionCondition1.Checked = True
        Me.rad_SelectionCondition1.Location = New System.Drawing.Point(17, 18)
        Me.rad_SelectionCondition1.Name = "rad_SelectionCondition1"
        Me.rad_SelectionCondition1.Size = New System.Drawing.Size(129, 21)
        Me.rad_SelectionCondition1.TabIndex = 3
        Me.rad_SelectionCondition1.TabStop = True
        Me.rad_SelectionCondition1.Text = "Select from the list"
        Me.rad_SelectionCondition1.UseVisualStyleBackColor = True
        '
        'gbx_Search
        '
        Me.gbx_Search.Controls.Add(Me.btn_RefersKey)
        Me.gbx_Search.Controls.Add(Me.txt_SearchKey)
        Me.gbx_Search.Controls.Add(Me.lbl_WordSelect)
        Me.gbx_Search.Controls.Add(Me.GroupBox4)
        Me.gbx_Search.Controls.Add(Me.GroupBox5)
        Me.gbx_Search.Controls.Add(Me.GroupBox3)
        Me.gbx_Search.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_Search.Location = New System.Drawing.Point(7, 85)
        Me.gbx_Search.Name = "gbx_Search"
        Me.gbx_Search.Size = New System.Drawing.Size(670, 199)
        Me.gbx_Search.TabIndex = 6
        Me.gbx_Search.TabStop = False
        Me.gbx_Search.Text = "Filter Exemptions"
        '
        'btn_RefersKey
        '
        Me.btn_RefersKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RefersKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersKey.Location = New System.Drawing.Point(295, 167)
        Me.btn_RefersKey.Name = "btn_RefersKey"
        Me.btn_RefersKey.Size = New System.Drawing.Size(68, 26)
        Me.btn_RefersKey.TabIndex = 22
        Me.btn_RefersKey.Text = "Search"
        Me.btn_RefersKey.UseVisualStyleBackColor = False
        '
        'lbl_WordSelect
        '
        Me.lbl_WordSelect.AutoSize = True
        Me.lbl_WordSelect.Location = New System.Drawing.Point(7, 173)
        Me.lbl_WordSelect.Name = "lbl_WordSelect"
        Me.lbl_WordSelect.Size = New System.Drawing.Size(45, 17)
        Me.lbl_WordSelect.TabIndex = 2
        Me.lbl_WordSelect.Text = "Search"
        Me.lbl_WordSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB11)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB10)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB9)
        Me.GroupBox4.Controls.Add(Me.btn_Release)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB8)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB7)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB6)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB5)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB4)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB3)
        Me.GroupBox4.Controls.Add(Me.rad_NarrowDownB2)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 72)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(658, 61)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        '
        'rad_NarrowDownB11
        '
        Me.rad_NarrowDownB11.AutoSize = True
        Me.rad_NarrowDownB11.Location = New System.Drawing.Point(491, 34)
        Me.rad_NarrowDownB11.Name = "rad_NarrowDownB11"
        Me.rad_NarrowDownB11.Size = New System.Drawing.Size(52, 21)
        Me.rad_NarrowDownB11.TabIndex = 101
        Me.rad_NarrowDownB11.Text = C_FLAG_DIBP
        Me.rad_NarrowDownB11.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB10
        '
        Me.rad_NarrowDownB10.AutoSize = True
        Me.rad_NarrowDownB10.Location = New System.Drawing.Point(491, 11)
        Me.rad_NarrowDownB10.Name = "rad_NarrowDownB10"
        Me.rad_NarrowDownB10.Size = New System.Drawing.Size(48, 21)
        Me.rad_NarrowDownB10.TabIndex = 100
        Me.rad_NarrowDownB10.Text = C_FLAG_DBP
        Me.rad_NarrowDownB10.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB9
        '
        Me.rad_NarrowDownB9.AutoSize = True
        Me.rad_NarrowDownB9.Location = New System.Drawing.Point(371, 34)
        Me.rad_NarrowDownB9.Name = "rad_NarrowDownB9"
        Me.rad_NarrowDownB9.Size = New System.Drawing.Size(47, 21)
        Me.rad_NarrowDownB9.TabIndex = 99
        Me.rad_NarrowDownB9.Text = C_FLAG_BBP
        Me.rad_NarrowDownB9.UseVisualStyleBackColor = True
        '
        'btn_Release
        '
        Me.btn_Release.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Release.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Release.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Release.Location = New System.Drawing.Point(567, 20)
        Me.btn_Release.Name = "btn_Release"
        Me.btn_Release.Size = New System.Drawing.Size(68, 25)
        Me.btn_Release.TabIndex = 17
        Me.btn_Release.Text = "解除"
        Me.btn_Release.UseVisualStyleBackColor = False
        '
        'rad_NarrowDownB8
        '
        Me.rad_NarrowDownB8.AutoSize = True
        Me.rad_NarrowDownB8.Location = New System.Drawing.Point(371, 11)
        Me.rad_NarrowDownB8.Name = "rad_NarrowDownB8"
        Me.rad_NarrowDownB8.Size = New System.Drawing.Size(56, 21)
        Me.rad_NarrowDownB8.TabIndex = 98
        Me.rad_NarrowDownB8.Text = C_FLAG_DEHP
        Me.rad_NarrowDownB8.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB7
        '
        Me.rad_NarrowDownB7.AutoSize = True
        Me.rad_NarrowDownB7.Location = New System.Drawing.Point(251, 34)
        Me.rad_NarrowDownB7.Name = "rad_NarrowDownB7"
        Me.rad_NarrowDownB7.Size = New System.Drawing.Size(55, 21)
        Me.rad_NarrowDownB7.TabIndex = 16
        Me.rad_NarrowDownB7.Text = C_FLAG_PBDE
        Me.rad_NarrowDownB7.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB6
        '
        Me.rad_NarrowDownB6.AutoSize = True
        Me.rad_NarrowDownB6.Location = New System.Drawing.Point(131, 34)
        Me.rad_NarrowDownB6.Name = "rad_NarrowDownB6"
        Me.rad_NarrowDownB6.Size = New System.Drawing.Size(47, 21)
        Me.rad_NarrowDownB6.TabIndex = 15
        Me.rad_NarrowDownB6.Text = C_FLAG_PBB
        Me.rad_NarrowDownB6.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB5
        '
        Me.rad_NarrowDownB5.AutoSize = True
        Me.rad_NarrowDownB5.Location = New System.Drawing.Point(11, 34)
        Me.rad_NarrowDownB5.Name = "rad_NarrowDownB5"
        Me.rad_NarrowDownB5.Size = New System.Drawing.Size(105, 21)
        Me.rad_NarrowDownB5.TabIndex = 14
        Me.rad_NarrowDownB5.Text = "Chromium(Ⅵ)"
        Me.rad_NarrowDownB5.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB4
        '
        Me.rad_NarrowDownB4.AutoSize = True
        Me.rad_NarrowDownB4.Location = New System.Drawing.Point(251, 11)
        Me.rad_NarrowDownB4.Name = "rad_NarrowDownB4"
        Me.rad_NarrowDownB4.Size = New System.Drawing.Size(51, 21)
        Me.rad_NarrowDownB4.TabIndex = 13
        Me.rad_NarrowDownB4.Text = "Lead"
        Me.rad_NarrowDownB4.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB3
        '
        Me.rad_NarrowDownB3.AutoSize = True
        Me.rad_NarrowDownB3.Location = New System.Drawing.Point(131, 11)
        Me.rad_NarrowDownB3.Name = "rad_NarrowDownB3"
        Me.rad_NarrowDownB3.Size = New System.Drawing.Size(78, 21)
        Me.rad_NarrowDownB3.TabIndex = 12
        Me.rad_NarrowDownB3.Text = "Cadmium"
        Me.rad_NarrowDownB3.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownB2
        '
        Me.rad_NarrowDownB2.AutoSize = True
        Me.rad_NarrowDownB2.Location = New System.Drawing.Point(11, 11)
        Me.rad_NarrowDownB2.Name = "rad_NarrowDownB2"
        Me.rad_NarrowDownB2.Size = New System.Drawing.Size(70, 21)
        Me.rad_NarrowDownB2.TabIndex = 11
        Me.rad_NarrowDownB2.Text = "Mercury"
        Me.rad_NarrowDownB2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rad_Term2)
        Me.GroupBox5.Controls.Add(Me.rad_Term1)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 129)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(242, 34)
        Me.GroupBox5.TabIndex = 18
        Me.GroupBox5.TabStop = False
        '
        'rad_Term2
        '
        Me.rad_Term2.AutoSize = True
        Me.rad_Term2.Location = New System.Drawing.Point(118, 10)
        Me.rad_Term2.Name = "rad_Term2"
        Me.rad_Term2.Size = New System.Drawing.Size(62, 21)
        Me.rad_Term2.TabIndex = 20
        Me.rad_Term2.Text = "Invalid"
        Me.rad_Term2.UseVisualStyleBackColor = True
        '
        'rad_Term1
        '
        Me.rad_Term1.AutoSize = True
        Me.rad_Term1.Location = New System.Drawing.Point(11, 10)
        Me.rad_Term1.Name = "rad_Term1"
        Me.rad_Term1.Size = New System.Drawing.Size(52, 21)
        Me.rad_Term1.TabIndex = 19
        Me.rad_Term1.Text = "Vaild"
        Me.rad_Term1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.rad_NarrowDownA2)
        Me.GroupBox3.Controls.Add(Me.rad_NarrowDownA1)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(6, 13)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(658, 59)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        '
        'rad_NarrowDownA2
        '
        Me.rad_NarrowDownA2.AutoSize = True
        Me.rad_NarrowDownA2.Location = New System.Drawing.Point(11, 35)
        Me.rad_NarrowDownA2.Name = "rad_NarrowDownA2"
        Me.rad_NarrowDownA2.Size = New System.Drawing.Size(427, 21)
        Me.rad_NarrowDownA2.TabIndex = 9
        Me.rad_NarrowDownA2.Text = "Categories 8,9 (medical devices and monitoring and control instruments)"
        Me.rad_NarrowDownA2.UseVisualStyleBackColor = True
        '
        'rad_NarrowDownA1
        '
        Me.rad_NarrowDownA1.AutoSize = True
        Me.rad_NarrowDownA1.Location = New System.Drawing.Point(11, 12)
        Me.rad_NarrowDownA1.Name = "rad_NarrowDownA1"
        Me.rad_NarrowDownA1.Size = New System.Drawing.Size(234, 21)
        Me.rad_NarrowDownA1.TabIndex = 8
        Me.rad_NarrowDownA1.Text = "All category except categories 8 and 9"
        Me.rad_NarrowDownA1.UseVisualStyleBackColor = True
        '
        'lbl_S_Sign
        '
        Me.lbl_S_Sign.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_Sign.Location = New System.Drawing.Point(11, 441)
        Me.lbl_S_Sign.Name = "lbl_S_Sign"
        Me.lbl_S_Sign.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_Sign.TabIndex = 5
        Me.lbl_S_Sign.Text = "Code"
        Me.lbl_S_Sign.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_Term
        '
        Me.lbl_S_Term.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_Term.Location = New System.Drawing.Point(11, 501)
        Me.lbl_S_Term.Name = "lbl_S_Term"
        Me.lbl_S_Term.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_Term.TabIndex = 6
        Me.lbl_S_Term.Text = "Vaild To"
        Me.lbl_S_Term.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_OpeningDay
        '
        Me.lbl_S_OpeningDay.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_OpeningDay.Location = New System.Drawing.Point(11, 473)
        Me.lbl_S_OpeningDay.Name = "lbl_S_OpeningDay"
        Me.lbl_S_OpeningDay.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_OpeningDay.TabIndex = 7
        Me.lbl_S_OpeningDay.Text = "Vaild From"
        Me.lbl_S_OpeningDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_Text
        '
        Me.lbl_S_Text.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_Text.Location = New System.Drawing.Point(11, 530)
        Me.lbl_S_Text.Name = "lbl_S_Text"
        Me.lbl_S_Text.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_Text.TabIndex = 8
        Me.lbl_S_Text.Text = "原文"
        Me.lbl_S_Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_ReferenceTranslation
        '
        Me.lbl_S_ReferenceTranslation.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_ReferenceTranslation.Location = New System.Drawing.Point(11, 595)
        Me.lbl_S_ReferenceTranslation.Name = "lbl_S_ReferenceTranslation"
        Me.lbl_S_ReferenceTranslation.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_ReferenceTranslation.TabIndex = 9
        Me.lbl_S_ReferenceTranslation.Text = "参考訳"
        Me.lbl_S_ReferenceTranslation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_S_EcNo
        '
        Me.lbl_S_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_EcNo.Location = New System.Drawing.Point(11, 651)
        Me.lbl_S_EcNo.Name = "lbl_S_EcNo"
        Me.lbl_S_EcNo.Size = New System.Drawing.Size(76, 17)
        Me.lbl_S_EcNo.TabIndex = 10
        Me.lbl_S_EcNo.Text = "EC/EU No."
        Me.lbl_S_EcNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(554, 438)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(58, 26)
        Me.btn_Selection.TabIndex = 31
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = False
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(619, 438)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(58, 26)
        Me.btn_Clear.TabIndex = 32
        Me.btn_Clear.Text = "クリア"
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'chk_S_Substance1
        '
        Me.chk_S_Substance1.AutoSize = True
        Me.chk_S_Substance1.Enabled = False
        Me.chk_S_Substance1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance1.Location = New System.Drawing.Point(219, 442)
        Me.chk_S_Substance1.Name = "chk_S_Substance1"
        Me.chk_S_Substance1.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance1.TabIndex = 25
        Me.chk_S_Substance1.UseVisualStyleBackColor = True
        '
        'chk_S_Substance2
        '
        Me.chk_S_Substance2.AutoSize = True
        Me.chk_S_Substance2.Enabled = False
        Me.chk_S_Substance2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance2.Location = New System.Drawing.Point(219, 476)
        Me.chk_S_Substance2.Name = "chk_S_Substance2"
        Me.chk_S_Substance2.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance2.TabIndex = 26
        Me.chk_S_Substance2.UseVisualStyleBackColor = True
        '
        'chk_S_Substance3
        '
        Me.chk_S_Substance3.AutoSize = True
        Me.chk_S_Substance3.Enabled = False
        Me.chk_S_Substance3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance3.Location = New System.Drawing.Point(219, 506)
        Me.chk_S_Substance3.Name = "chk_S_Substance3"
        Me.chk_S_Substance3.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance3.TabIndex = 27
        Me.chk_S_Substance3.UseVisualStyleBackColor = True
        '
        'chk_S_Substance4
        '
        Me.chk_S_Substance4.AutoSize = True
        Me.chk_S_Substance4.Enabled = False
        Me.chk_S_Substance4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance4.Location = New System.Drawing.Point(312, 442)
        Me.chk_S_Substance4.Name = "chk_S_Substance4"
        Me.chk_S_Substance4.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance4.TabIndex = 28
        Me.chk_S_Substance4.UseVisualStyleBackColor = True
        '
        'chk_S_Substance5
        '
        Me.chk_S_Substance5.AutoSize = True
        Me.chk_S_Substance5.Enabled = False
        Me.chk_S_Substance5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance5.Location = New System.Drawing.Point(312, 476)
        Me.chk_S_Substance5.Name = "chk_S_Substance5"
        Me.chk_S_Substance5.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance5.TabIndex = 29
        Me.chk_S_Substance5.UseVisualStyleBackColor = True
        '
        'chk_S_Substance6
        '
        Me.chk_S_Substance6.AutoSize = True
        Me.chk_S_Substance6.Enabled = False
        Me.chk_S_Substance6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance6.Location = New System.Drawing.Point(312, 506)
        Me.chk_S_Substance6.Name = "chk_S_Substance6"
        Me.chk_S_Substance6.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance6.TabIndex = 30
        Me.chk_S_Substance6.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 23)
        Me.Label21.TabIndex = 82
        Me.Label21.Text = "RoHS "
        '
        'ListView1
        '
        Me.ListView1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.Location = New System.Drawing.Point(7, 290)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(670, 143)
        Me.ListView1.TabIndex = 23
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'txt_S_Substance1
        '
        Me.txt_S_Substance1.AutoSize = True
        Me.txt_S_Substance1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance1.Location = New System.Drawing.Point(234, 442)
        Me.txt_S_Substance1.Name = "txt_S_Substance1"
        Me.txt_S_Substance1.Size = New System.Drawing.Size(52, 17)
        Me.txt_S_Substance1.TabIndex = 84
        Me.txt_S_Substance1.Text = "Mercury"
        '
        'txt_S_Substance2
        '
        Me.txt_S_Substance2.AutoSize = True
        Me.txt_S_Substance2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance2.Location = New System.Drawing.Point(234, 475)
        Me.txt_S_Substance2.Name = "txt_S_Substance2"
        Me.txt_S_Substance2.Size = New System.Drawing.Size(60, 17)
        Me.txt_S_Substance2.TabIndex = 85
        Me.txt_S_Substance2.Text = "Cadmium"
        '
        'txt_S_Substance3
        '
        Me.txt_S_Substance3.AutoSize = True
        Me.txt_S_Substance3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance3.Location = New System.Drawing.Point(234, 505)
        Me.txt_S_Substance3.Name = "txt_S_Substance3"
        Me.txt_S_Substance3.Size = New System.Drawing.Size(33, 17)
        Me.txt_S_Substance3.TabIndex = 86
        Me.txt_S_Substance3.Text = "Lead"
        '
        'txt_S_Substance4
        '
        Me.txt_S_Substance4.AutoSize = True
        Me.txt_S_Substance4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance4.Location = New System.Drawing.Point(327, 441)
        Me.txt_S_Substance4.Name = "txt_S_Substance4"
        Me.txt_S_Substance4.Size = New System.Drawing.Size(87, 17)
        Me.txt_S_Substance4.TabIndex = 87
        Me.txt_S_Substance4.Text = "Chromium(Ⅵ)"
        '
        'txt_S_Substance5
        '
        Me.txt_S_Substance5.AutoSize = True
        Me.txt_S_Substance5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance5.Location = New System.Drawing.Point(327, 475)
        Me.txt_S_Substance5.Name = "txt_S_Substance5"
        Me.txt_S_Substance5.Size = New System.Drawing.Size(29, 17)
        Me.txt_S_Substance5.TabIndex = 88
        Me.txt_S_Substance5.Text = C_FLAG_PBB
        '
        'txt_S_Substance6
        '
        Me.txt_S_Substance6.AutoSize = True
        Me.txt_S_Substance6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance6.Location = New System.Drawing.Point(327, 505)
        Me.txt_S_Substance6.Name = "txt_S_Substance6"
        Me.txt_S_Substance6.Size = New System.Drawing.Size(37, 17)
        Me.txt_S_Substance6.TabIndex = 89
        Me.txt_S_Substance6.Text = C_FLAG_PBDE
        '
        'chk_S_Substance7
        '
        Me.chk_S_Substance7.AutoSize = True
        Me.chk_S_Substance7.Enabled = False
        Me.chk_S_Substance7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance7.Location = New System.Drawing.Point(404, 476)
        Me.chk_S_Substance7.Name = "chk_S_Substance7"
        Me.chk_S_Substance7.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance7.TabIndex = 90
        Me.chk_S_Substance7.UseVisualStyleBackColor = True
        '
        'txt_S_Substance7
        '
        Me.txt_S_Substance7.AutoSize = True
        Me.txt_S_Substance7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance7.Location = New System.Drawing.Point(425, 475)
        Me.txt_S_Substance7.Name = "txt_S_Substance7"
        Me.txt_S_Substance7.Size = New System.Drawing.Size(38, 17)
        Me.txt_S_Substance7.TabIndex = 91
        Me.txt_S_Substance7.Text = C_FLAG_DEHP
        '
        'txt_S_Substance9
        '
        Me.txt_S_Substance9.AutoSize = True
        Me.txt_S_Substance9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance9.Location = New System.Drawing.Point(513, 475)
        Me.txt_S_Substance9.Name = "txt_S_Substance9"
        Me.txt_S_Substance9.Size = New System.Drawing.Size(30, 17)
        Me.txt_S_Substance9.TabIndex = 93
        Me.txt_S_Substance9.Text = C_FLAG_DBP
        '
        'chk_S_Substance9
        '
        Me.chk_S_Substance9.AutoSize = True
        Me.chk_S_Substance9.Enabled = False
        Me.chk_S_Substance9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance9.Location = New System.Drawing.Point(492, 476)
        Me.chk_S_Substance9.Name = "chk_S_Substance9"
        Me.chk_S_Substance9.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance9.TabIndex = 92
        Me.chk_S_Substance9.UseVisualStyleBackColor = True
        '
        'txt_S_Substance10
        '
        Me.txt_S_Substance10.AutoSize = True
        Me.txt_S_Substance10.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance10.Location = New System.Drawing.Point(513, 505)
        Me.txt_S_Substance10.Name = "txt_S_Substance10"
        Me.txt_S_Substance10.Size = New System.Drawing.Size(34, 17)
        Me.txt_S_Substance10.TabIndex = 97
        Me.txt_S_Substance10.Text = C_FLAG_DIBP
        '
        'chk_S_Substance10
        '
        Me.chk_S_Substance10.AutoSize = True
        Me.chk_S_Substance10.Enabled = False
        Me.chk_S_Substance10.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance10.Location = New System.Drawing.Point(492, 506)
        Me.chk_S_Substance10.Name = "chk_S_Substance10"
        Me.chk_S_Substance10.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance10.TabIndex = 96
        Me.chk_S_Substance10.UseVisualStyleBackColor = True
        '
        'txt_S_Substance8
        '
        Me.txt_S_Substance8.AutoSize = True
        Me.txt_S_Substance8.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance8.Location = New System.Drawing.Point(425, 505)
        Me.txt_S_Substance8.Name = "txt_S_Substance8"
        Me.txt_S_Substance8.Size = New System.Drawing.Size(29, 17)
        Me.txt_S_Substance8.TabIndex = 95
        Me.txt_S_Substance8.Text = C_FLAG_BBP
        '
        'chk_S_Substance8
        '
        Me.chk_S_Substance8.AutoSize = True
        Me.chk_S_Substance8.Enabled = False
        Me.chk_S_Substance8.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance8.Location = New System.Drawing.Point(404, 506)
        Me.chk_S_Substance8.Name = "chk_S_Substance8"
        Me.chk_S_Substance8.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance8.TabIndex = 94
        Me.chk_S_Substance8.UseVisualStyleBackColor = True
        '
        'txt_S_EcNo
        '
        Me.txt_S_EcNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_EcNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_EcNo.ConAutoSize = False
        Me.txt_S_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_EcNo.Location = New System.Drawing.Point(94, 648)
        Me.txt_S_EcNo.Multiline = True
        Me.txt_S_EcNo.Name = "txt_S_EcNo"
        Me.txt_S_EcNo.ReadOnly = True
        Me.txt_S_EcNo.Size = New System.Drawing.Size(250, 23)
        Me.txt_S_EcNo.TabIndex = 36
        '
        'txt_S_ReferenceTranslation
        '
        Me.txt_S_ReferenceTranslation.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_ReferenceTranslation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_ReferenceTranslation.ConAutoSize = False
        Me.txt_S_ReferenceTranslation.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_ReferenceTranslation.Location = New System.Drawing.Point(94, 593)
        Me.txt_S_ReferenceTranslation.Multiline = True
        Me.txt_S_ReferenceTranslation.Name = "txt_S_ReferenceTranslation"
        Me.txt_S_ReferenceTranslation.ReadOnly = True
        Me.txt_S_ReferenceTranslation.Size = New System.Drawing.Size(580, 48)
        Me.txt_S_ReferenceTranslation.TabIndex = 35
        '
        'txt_S_Text
        '
        Me.txt_S_Text.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Text.ConAutoSize = False
        Me.txt_S_Text.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Text.Location = New System.Drawing.Point(94, 529)
        Me.txt_S_Text.Multiline = True
        Me.txt_S_Text.Name = "txt_S_Text"
        Me.txt_S_Text.ReadOnly = True
        Me.txt_S_Text.Size = New System.Drawing.Size(580, 57)
        Me.txt_S_Text.TabIndex = 34
        '
        'txt_S_Term
        '
        Me.txt_S_Term.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_Term.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Term.ConAutoSize = False
        Me.txt_S_Term.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Term.Location = New System.Drawing.Point(94, 499)
        Me.txt_S_Term.Multiline = True
        Me.txt_S_Term.Name = "txt_S_Term"
        Me.txt_S_Term.ReadOnly = True
        Me.txt_S_Term.Size = New System.Drawing.Size(79, 23)
        Me.txt_S_Term.TabIndex = 33
        '
        'txt_S_OpeningDay
        '
        Me.txt_S_OpeningDay.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_OpeningDay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_OpeningDay.ConAutoSize = False
        Me.txt_S_OpeningDay.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_OpeningDay.Location = New System.Drawing.Point(94, 469)
        Me.txt_S_OpeningDay.Multiline = True
        Me.txt_S_OpeningDay.Name = "txt_S_OpeningDay"
        Me.txt_S_OpeningDay.ReadOnly = True
        Me.txt_S_OpeningDay.Size = New System.Drawing.Size(79, 23)
        Me.txt_S_OpeningDay.TabIndex = 31
        '
        'txt_S_Sign
        '
        Me.txt_S_Sign.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_Sign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Sign.ConAutoSize = False
        Me.txt_S_Sign.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Sign.Location = New System.Drawing.Point(94, 439)
        Me.txt_S_Sign.Multiline = True
        Me.txt_S_Sign.Name = "txt_S_Sign"
        Me.txt_S_Sign.ReadOnly = True
        Me.txt_S_Sign.Size = New System.Drawing.Size(118, 23)
        Me.txt_S_Sign.TabIndex = 24
        '
        'txt_SearchKey
        '
        Me.txt_SearchKey.ConAutoSize = False
        Me.txt_SearchKey.Location = New System.Drawing.Point(90, 172)
        Me.txt_SearchKey.Name = "txt_SearchKey"
        Me.txt_SearchKey.Size = New System.Drawing.Size(189, 19)
        Me.txt_SearchKey.TabIndex = 21
        '
        'A_RoHsInapplicability
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(689, 680)
        Me.Controls.Add(Me.txt_S_Substance10)
        Me.Controls.Add(Me.chk_S_Substance10)
        Me.Controls.Add(Me.txt_S_Substance8)
        Me.Controls.Add(Me.chk_S_Substance8)
        Me.Controls.Add(Me.txt_S_Substance9)
        Me.Controls.Add(Me.chk_S_Substance9)
        Me.Controls.Add(Me.txt_S_Substance7)
        Me.Controls.Add(Me.chk_S_Substance7)
        Me.Controls.Add(Me.txt_S_EcNo)
        Me.Controls.Add(Me.txt_S_ReferenceTranslation)
        Me.Controls.Add(Me.txt_S_Text)
        Me.Controls.Add(Me.txt_S_Term)
        Me.Controls.Add(Me.txt_S_OpeningDay)
        Me.Controls.Add(Me.txt_S_Sign)
        Me.Controls.Add(Me.txt_S_Substance6)
        Me.Controls.Add(Me.txt_S_Substance5)
        Me.Controls.Add(Me.txt_S_Substance4)
        Me.Controls.Add(Me.txt_S_Substance3)
        Me.Controls.Add(Me.txt_S_Substance2)
        Me.Controls.Add(Me.txt_S_Substance1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chk_S_Substance6)
        Me.Controls.Add(Me.chk_S_Substance5)
        Me.Controls.Add(Me.chk_S_Substance4)
        Me.Controls.Add(Me.chk_S_Substance3)
        Me.Controls.Add(Me.chk_S_Substance2)
        Me.Controls.Add(Me.chk_S_Substance1)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.lbl_S_EcNo)
        Me.Controls.Add(Me.lbl_S_ReferenceTranslation)
        Me.Controls.Add(Me.lbl_S_Text)
        Me.Controls.Add(Me.lbl_S_OpeningDay)
        Me.Controls.Add(Me.lbl_S_Term)
        Me.Controls.Add(Me.lbl_S_Sign)
        Me.Controls.Add(Me.gbx_Search)
        Me.Controls.Add(Me.gbx_SearchCodition)
        Me.Controls.Add(Me.txt_VisibleWord)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "A_RoHsInapplicability"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RoHS適用除外の選択"
        Me.gbx_SearchCodition.ResumeLayout(False)
        Me.gbx_SearchCodition.PerformLayout()
        Me.gbx_Search.ResumeLayout(False)
        Me.gbx_Search.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
