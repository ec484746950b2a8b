Imports Common

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_Regulation))
        Dim BevelBorder1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder2 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder3 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder4 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder5 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder6 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder7 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder8 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder9 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder10 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder11 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder12 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder13 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder14 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder15 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder16 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim LineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim LineBorder4 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim BevelBorder17 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder18 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder19 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder20 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder21 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder22 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder23 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder24 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0, True, False, True, True)
        Dim BevelBorder25 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder26 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder27 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder28 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder29 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder30 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder31 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder32 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder33 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder34 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder35 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder36 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder37 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder38 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder39 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim NumberCellType1 As FarPoint.Win.Spread.CellType.NumberCellType = New FarPoint.Win.Spread.CellType.NumberCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Me.btn_ErrChk = New System.Windows.Forms.Button()
        Me.lblSbName = New System.Windows.Forms.Label()
        Me.lbl_DecisionTime = New System.Windows.Forms.Label()
        Me.lbl_ObjectEria = New System.Windows.Forms.Label()
        Me.btn_Decision = New System.Windows.Forms.Button()
        Me.lbl_ProductNo = New System.Windows.Forms.Label()
        Me.lbl_ProductName = New System.Windows.Forms.Label()
        Me.lbl_ContentJudge = New System.Windows.Forms.Label()
        Me.btn_IngredienRegulationConversion = New System.Windows.Forms.Button()
        Me.btn_BasicInfo = New System.Windows.Forms.Button()
        Me.btn_SaveReturn = New System.Windows.Forms.Button()
        Me.btn_AllClear = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_Update = New System.Windows.Forms.Button()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.btn_CompAlldisp = New System.Windows.Forms.RadioButton()
        Me.btn_CompInput1 = New System.Windows.Forms.RadioButton()
        Me.btn_CompInput2 = New System.Windows.Forms.RadioButton()
        Me.txt_ContentJudge = New Common.CustomTextBox()
        Me.txt_DecisionTime = New Common.CustomTextBox()
        Me.txt_ProductName = New Common.CustomTextBox()
        Me.txt_ProductNo = New Common.CustomTextBox()
        Me.txt_ObjectEria = New Common.CustomTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.txt_File = New Common.CustomToolStripMenuItem()
        Me.txt_Print = New Common.CustomToolStripMenuItem()
        Me.txt_Excel = New Common.CustomToolStripMenuItem()
        Me.DetailDataSet = New Common.CommonDataSet()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_CompositionInfo = New System.Windows.Forms.Button()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.regulationFpSpread = New Common.CustomSpread()
        Me.regulationFpSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.btn_Put = New System.Windows.Forms.Button()
        Me.btn_Del = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.regulationFpSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.regulationFpSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ErrChk
        '
        Me.btn_ErrChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ErrChk.BackColor = System.Drawing.Color.White
        Me.btn_ErrChk.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_ErrChk.Location = New System.Drawing.Point(418, 566)
        Me.btn_ErrChk.Name = "btn_ErrChk"
        Me.btn_ErrChk.Size = New System.Drawing.Size(139, 26)
        Me.btn_ErrChk.TabIndex = 21
        Me.btn_ErrChk.Text = "エラーチェック"
        Me.btn_ErrChk.UseVisualStyleBackColor = False
        '
        'lblSbName
        '
        Me.lblSbName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSbName.Location = New System.Drawing.Point(8, 24)
        Me.lblSbName.Name = "lblSbName"
        Me.lblSbName.Size = New System.Drawing.Size(319, 15)
        Me.lblSbName.TabIndex = 5
        Me.lblSbName.Text = "■ 遵法判断情報 画面"
        '
        'lbl_DecisionTime
        '
        Me.lbl_DecisionTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_DecisionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DecisionTime.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DecisionTime.Location = New System.Drawing.Point(342, 51)
        Me.lbl_DecisionTime.Name = "lbl_DecisionTime"
        Me.lbl_DecisionTime.Size = New System.Drawing.Size(146, 24)
        Me.lbl_DecisionTime.TabIndex = 6
        Me.lbl_DecisionTime.Text = "確定日時"
        Me.lbl_DecisionTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ObjectEria
        '
        Me.lbl_ObjectEria.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ObjectEria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ObjectEria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ObjectEria.Location = New System.Drawing.Point(679, 51)
        Me.lbl_ObjectEria.Name = "lbl_ObjectEria"
        Me.lbl_ObjectEria.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ObjectEria.TabIndex = 6
        Me.lbl_ObjectEria.Text = "対象エリア"
        Me.lbl_ObjectEria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Decision
        '
        Me.btn_Decision.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Decision.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.btn_Decision.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Decision.ForeColor = System.Drawing.Color.White
        Me.btn_Decision.Location = New System.Drawing.Point(795, 566)
        Me.btn_Decision.Name = cstrFINALIZE
        Me.btn_Decision.Size = New System.Drawing.Size(139, 26)
        Me.btn_Decision.TabIndex = 23
        Me.btn_Decision.Text = cstrINPUT_STATUS_SURE
        Me.btn_Decision.UseVisualStyleBackColor = False
        '
        'lbl_ProductNo
        '
        Me.lbl_ProductNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ProductNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProductNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ProductNo.Location = New System.Drawing.Point(5, 51)
        Me.lbl_ProductNo.Name = "lbl_ProductNo"
        Me.lbl_ProductNo.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ProductNo.TabIndex = 6
        Me.lbl_ProductNo.Text = "製品品番"
        Me.lbl_ProductNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ProductName
        '
        Me.lbl_ProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProductName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ProductName.Location = New System.Drawing.Point(5, 74)
        Me.lbl_ProductName.Name = "lbl_ProductName"
        Me.lbl_ProductName.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ProductName.TabIndex = 6
        Me.lbl_ProductName.Text = "製品名"
        Me.lbl_ProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ContentJudge
        '
        Me.lbl_ContentJudge.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ContentJudge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ContentJudge.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ContentJudge.Location = New System.Drawing.Point(5, 99)
        Me.lbl_ContentJudge.Name = "lbl_ContentJudge"
        Me.lbl_ContentJudge.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ContentJudge.TabIndex = 6
        Me.lbl_ContentJudge.Text = "含有総合判定"
        Me.lbl_ContentJudge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_IngredienRegulationConversion
        '
        Me.btn_IngredienRegulationConversion.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_IngredienRegulationConversion.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_IngredienRegulationConversion.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_IngredienRegulationConversion.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_IngredienRegulationConversion.Location = New System.Drawing.Point(662, 128)
        Me.btn_IngredienRegulationConversion.Name = "btn_IngredienRegulationConversion"
        Me.btn_IngredienRegulationConversion.Size = New System.Drawing.Size(173, 26)
        Me.btn_IngredienRegulationConversion.TabIndex = 15
        Me.btn_IngredienRegulationConversion.Text = "Convert to compliance "
        Me.btn_IngredienRegulationConversion.UseVisualStyleBackColor = False
        '
        'btn_BasicInfo
        '
        Me.btn_BasicInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_BasicInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_BasicInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BasicInfo.Location = New System.Drawing.Point(5, 566)
        Me.btn_BasicInfo.Name = "btn_BasicInfo"
        Me.btn_BasicInfo.Size = New System.Drawing.Size(151, 26)
        Me.btn_BasicInfo.TabIndex = 19
        Me.btn_BasicInfo.Text = "基本情報画面に遷移"
        Me.btn_BasicInfo.UseVisualStyleBackColor = False
        '
        'btn_SaveReturn
        '
        Me.btn_SaveReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SaveReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_SaveReturn.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SaveReturn.Location = New System.Drawing.Point(629, 566)
        Me.btn_SaveReturn.Name = "btn_SaveReturn"
        Me.btn_SaveReturn.Size = New System.Drawing.Size(139, 26)
        Me.btn_SaveReturn.TabIndex = 22
        Me.btn_SaveReturn.Text = "Temporary save"
        Me.btn_SaveReturn.UseVisualStyleBackColor = False
        Me.btn_SaveReturn.Visible = False
        '
        'btn_AllClear
        '
        Me.btn_AllClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AllClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_AllClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AllClear.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_AllClear.Location = New System.Drawing.Point(837, 128)
        Me.btn_AllClear.Name = "btn_AllClear"
        Me.btn_AllClear.Size = New System.Drawing.Size(93, 26)
        Me.btn_AllClear.TabIndex = 16
        Me.btn_AllClear.Text = "全クリア"
        Me.btn_AllClear.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(811, 5)
        Me.Panel3.TabIndex = 128
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 127
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(-5, 126)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1018, 30)
        Me.Panel5.TabIndex = 129
        '
        'btn_Update
        '
        Me.btn_Update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Update.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Update.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Update.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Update.Location = New System.Drawing.Point(932, 128)
        Me.btn_Update.Name = "btn_Update"
        Me.btn_Update.Size = New System.Drawing.Size(78, 26)
        Me.btn_Update.TabIndex = 138
        Me.btn_Update.Text = "最新化"
        Me.btn_Update.UseVisualStyleBackColor = False
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(6, 132)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(136, 16)
        Me.lbl_Details_Title.TabIndex = 0
        Me.lbl_Details_Title.Text = "遵法判断情報"
        '
        'btn_CompAlldisp
        '
        Me.btn_CompAlldisp.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_CompAlldisp.AutoSize = True
        Me.btn_CompAlldisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btn_CompAlldisp.Checked = True
        Me.btn_CompAlldisp.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CompAlldisp.Location = New System.Drawing.Point(327, 130)
        Me.btn_CompAlldisp.Name = "btn_CompAlldisp"
        Me.btn_CompAlldisp.Size = New System.Drawing.Size(79, 24)
        Me.btn_CompAlldisp.TabIndex = 2
        Me.btn_CompAlldisp.TabStop = True
        Me.btn_CompAlldisp.Text = "All show"
        Me.btn_CompAlldisp.UseVisualStyleBackColor = False
        '
        'btn_CompInput1
        '
        Me.btn_CompInput1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_CompInput1.AutoSize = True
        Me.btn_CompInput1.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btn_CompInput1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CompInput1.Location = New System.Drawing.Point(407, 130)
        Me.btn_CompInput1.Name = "btn_CompInput1"
        Me.btn_CompInput1.Size = New System.Drawing.Size(87, 24)
        Me.btn_CompInput1.TabIndex = 3
        Me.btn_CompInput1.Text = "絞り込み1"
        Me.btn_CompInput1.UseVisualStyleBackColor = False
        '
        'btn_CompInput2
        '
        Me.btn_CompInput2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.btn_CompInput2.AutoSize = True
        Me.btn_CompInput2.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.btn_CompInput2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CompInput2.Location = New System.Drawing.Point(494, 130)
        Me.btn_CompInput2.Name = "btn_CompInput2"
        Me.btn_CompInput2.Size = New System.Drawing.Size(87, 24)
        Me.btn_CompInput2.TabIndex = 13
        Me.btn_CompInput2.Text = "絞り込み2"
        Me.btn_CompInput2.UseVisualStyleBackColor = False
        Me.btn_CompInput2.Visible = False
        '
        'txt_ContentJudge
        '
        Me.txt_ContentJudge.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ContentJudge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ContentJudge.ConAutoSize = False
        Me.txt_ContentJudge.Enabled = False
        Me.txt_ContentJudge.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ContentJudge.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ContentJudge.Location = New System.Drawing.Point(150, 99)
        Me.txt_ContentJudge.MaxLength = 9999
        Me.txt_ContentJudge.Name = "txt_ContentJudge"
        Me.txt_ContentJudge.ReadOnly = True
        Me.txt_ContentJudge.Size = New System.Drawing.Size(177, 24)
        Me.txt_ContentJudge.TabIndex = 33
        '
        'txt_DecisionTime
        '
        Me.txt_DecisionTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_DecisionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DecisionTime.ConAutoSize = False
        Me.txt_DecisionTime.Enabled = False
        Me.txt_DecisionTime.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_DecisionTime.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_DecisionTime.Location = New System.Drawing.Point(487, 51)
        Me.txt_DecisionTime.MaxLength = 9999
        Me.txt_DecisionTime.Name = "txt_DecisionTime"
        Me.txt_DecisionTime.ReadOnly = True
        Me.txt_DecisionTime.Size = New System.Drawing.Size(177, 24)
        Me.txt_DecisionTime.TabIndex = 32
        '
        'txt_ProductName
        '
        Me.txt_ProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductName.ConAutoSize = False
        Me.txt_ProductName.Enabled = False
        Me.txt_ProductName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ProductName.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ProductName.Location = New System.Drawing.Point(150, 74)
        Me.txt_ProductName.MaxLength = 9999
        Me.txt_ProductName.Name = "txt_ProductName"
        Me.txt_ProductName.ReadOnly = True
        Me.txt_ProductName.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductName.TabIndex = 31
        '
        'txt_ProductNo
        '
        Me.txt_ProductNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ProductNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductNo.ConAutoSize = False
        Me.txt_ProductNo.Enabled = False
        Me.txt_ProductNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ProductNo.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ProductNo.Location = New System.Drawing.Point(150, 51)
        Me.txt_ProductNo.MaxLength = 9999
        Me.txt_ProductNo.Name = "txt_ProductNo"
        Me.txt_ProductNo.ReadOnly = True
        Me.txt_ProductNo.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductNo.TabIndex = 30
        '
        'txt_ObjectEria
        '
        Me.txt_ObjectEria.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ObjectEria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ObjectEria.ConAutoSize = False
        Me.txt_ObjectEria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ObjectEria.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ObjectEria.Location = New System.Drawing.Point(824, 51)
        Me.txt_ObjectEria.MaxLength = 9999
        Me.txt_ObjectEria.Name = "txt_ObjectEria"
        Me.txt_ObjectEria.ReadOnly = True
        Me.txt_ObjectEria.Size = New System.Drawing.Size(177, 24)
        Me.txt_ObjectEria.TabIndex = 29
        Me.txt_ObjectEria.TabStop = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_File})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 24)
        Me.MenuStrip1.TabIndex = 20
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'txt_File
        '
        Me.txt_File.ActiveColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.txt_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_Print})
        Me.txt_File.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_File.ForeColor = System.Drawing.Color.White
        Me.txt_File.Name = "txt_File"
        Me.txt_File.Size = New System.Drawing.Size(73, 20)
        Me.txt_File.Text = "ファイル"
        '
        'txt_Print
        '
        Me.txt_Print.ActiveColor = System.Drawing.Color.Empty
        Me.txt_Print.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.txt_Excel})
        Me.txt_Print.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_Print.Name = "txt_Print"
        Me.txt_Print.Size = New System.Drawing.Size(104, 24)
        Me.txt_Print.Text = "印刷"
        '
        'txt_Excel
        '
        Me.txt_Excel.ActiveColor = System.Drawing.Color.Empty
        Me.txt_Excel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txt_Excel.Name = "txt_Excel"
        Me.txt_Excel.Size = New System.Drawing.Size(210, 24)
        Me.txt_Excel.Text = "EXCEL出力（参照用）"
        '
        'DetailDataSet
        '
        Me.DetailDataSet.DataSetName = "CommonDataSet"
        Me.DetailDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(769, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(159, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 135
        Me.PictureBox1.TabStop = False
        '
        'btn_CompositionInfo
        '
        Me.btn_CompositionInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_CompositionInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_CompositionInfo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_CompositionInfo.Location = New System.Drawing.Point(162, 566)
        Me.btn_CompositionInfo.Name = "btn_CompositionInfo"
        Me.btn_CompositionInfo.Size = New System.Drawing.Size(158, 26)
        Me.btn_CompositionInfo.TabIndex = 20
        Me.btn_CompositionInfo.Text = "Transit to composition"
        Me.btn_CompositionInfo.UseVisualStyleBackColor = False
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(607, 25)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(319, 15)
        Me.lbl_P_ToolTile.TabIndex = 136
        Me.lbl_P_ToolTile.Text = "成形品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'regulationFpSpread
        '
        Me.regulationFpSpread.AccessibleDescription = "regulationFpSpread, Sheet1, Row 0, Column 0, "
        Me.regulationFpSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.regulationFpSpread.BackColor = System.Drawing.SystemColors.Control
        Me.regulationFpSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Separate
        Me.regulationFpSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.regulationFpSpread.EditModeReplace = True
        Me.regulationFpSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.regulationFpSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.regulationFpSpread.Location = New System.Drawing.Point(5, 162)
        Me.regulationFpSpread.Name = "regulationFpSpread"
        Me.regulationFpSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.regulationFpSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.regulationFpSpread_Sheet})
        Me.regulationFpSpread.Size = New System.Drawing.Size(997, 398)
        Me.regulationFpSpread.TabIndex = 1
        Me.regulationFpSpread.TabStripRatio = 0.3R
        Me.regulationFpSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.regulationFpSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.regulationFpSpread.SetViewportLeftColumn(0, 0, 3)
        Me.regulationFpSpread.SetActiveViewport(0, 0, -1)
        '
        'regulationFpSpread_Sheet
        '
        Me.regulationFpSpread_Sheet.Reset()
        Me.regulationFpSpread_Sheet.SheetName = "Sheet1"
        Me.regulationFpSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.regulationFpSpread_Sheet.ColumnCount = 18
        Me.regulationFpSpread_Sheet.ColumnHeader.RowCount = 4
        Me.regulationFpSpread_Sheet.RowCount = 14
        Me.regulationFpSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        Me.regulationFpSpread_Sheet.Cells.Get(0, 8).Value = "Y"
        Me.regulationFpSpread_Sheet.Cells.Get(0, 11).Value = cstrUnit_MG
        Me.regulationFpSpread_Sheet.Cells.Get(10, 11).Value = cstrUnit_MG
        Me.regulationFpSpread_Sheet.Cells.Get(11, 11).Value = cstrUnit_MG
        Me.regulationFpSpread_Sheet.Cells.Get(12, 11).Value = cstrUnit_MG
        Me.regulationFpSpread_Sheet.Cells.Get(13, 11).Value = cstrUnit_MG
        Me.regulationFpSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.regulationFpSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.regulationFpSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Border = BevelBorder1
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "対象物質"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Border = BevelBorder2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Value = "判定対象"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Border = BevelBorder3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 3).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Value = "ID"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Border = BevelBorder4
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 4).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Value = "参照法規則"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 5).Border = BevelBorder5
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 5).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 5).Value = "種別"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 6).Border = BevelBorder6
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 6).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 6).Value = "報告用途"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 7).Border = BevelBorder7
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 7).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 7).Value = "閾値分母"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 8).Border = BevelBorder8
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 8).Value = "含有判定"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 9).Border = BevelBorder9
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 9).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 9).Value = "含有率（ppm）"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 10).Border = BevelBorder10
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 10).ColumnSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 10).Value = "含有量"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 12).Border = BevelBorder11
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 12).Value = "用途コード"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 13).Border = BevelBorder12
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 13).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 13).Value = "使用用途"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 14).Border = BevelBorder13
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 14).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 14).Value = "使用部位"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Border = BevelBorder14
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 15).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Value = "コメント"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 16).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 16).Value = "新スキーム報告ID"
        Me.regulationFpSpread_Sheet.ColumnHeader.Columns.Get(16).Visible = False
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 17).RowSpan = 3
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(0, 17).Value = "閾値"
        Me.regulationFpSpread_Sheet.ColumnHeader.Columns.Get(17).Visible = False
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Border = BevelBorder15
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 0).RowSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Value = "CAS番号/物質群ID"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Border = BevelBorder16
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 1).RowSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Value = "物質/物質群"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Border = LineBorder3
        CheckBoxCellType1.Caption = "ONのみ表示"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 2).CellType = CheckBoxCellType1
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Value = True
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Border = LineBorder4
        CheckBoxCellType2.Caption = "Yのみ表示"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 8).CellType = CheckBoxCellType2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Value = True
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Border = BevelBorder17
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Border = BevelBorder18
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "含有量"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Border = BevelBorder19
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 11).RowSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "単位"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Border = BevelBorder20
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 12).RowSpan = 2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Value = "※セルダブルクリックで入力"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 2).Border = BevelBorder21
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "クリア"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 2).CellType = ButtonCellType1
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 2).Value = 0
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 8).Border = BevelBorder22
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "一括N"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 8).CellType = ButtonCellType2
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 8).Value = 0
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(2, 9).Border = BevelBorder23
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 0).Border = BevelBorder24
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 0).ForeColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 1).Border = BevelBorder25
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 2).Border = BevelBorder26
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Border = BevelBorder27
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Border = BevelBorder28
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 5).Border = BevelBorder29
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 6).Border = BevelBorder30
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Border = BevelBorder31
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Border = BevelBorder32
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 8).ForeColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Value = "*"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Border = BevelBorder33
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 9).ForeColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Value = "*"
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 10).Border = BevelBorder34
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 11).Border = BevelBorder35
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 12).Border = BevelBorder36
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 13).Border = BevelBorder37
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 14).Border = BevelBorder38
        Me.regulationFpSpread_Sheet.ColumnHeader.Cells.Get(3, 15).Border = BevelBorder39
        Me.regulationFpSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.regulationFpSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.regulationFpSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.ColumnHeader.Rows.Get(0).Height = 37.0!
        Me.regulationFpSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 27.0!
        Me.regulationFpSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 27.0!
        Me.regulationFpSpread_Sheet.ColumnHeader.Rows.Get(3).Height = 9.0!
        TextCellType1.ReadOnly = True
        Me.regulationFpSpread_Sheet.Columns.Get(0).CellType = TextCellType1
        Me.regulationFpSpread_Sheet.Columns.Get(0).Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.regulationFpSpread_Sheet.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Right
        Me.regulationFpSpread_Sheet.Columns.Get(0).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(0).Width = 120.0!
        TextCellType2.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType2.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(1).CellType = TextCellType2
        Me.regulationFpSpread_Sheet.Columns.Get(1).Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.regulationFpSpread_Sheet.Columns.Get(1).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(1).Width = 230.0!
        CheckBoxCellType3.FocusRectangle = CType(1, FarPoint.Win.FocusRectangle)
        CheckBoxCellType3.TextAlign = CType(1, FarPoint.Win.ButtonTextAlign)
        Me.regulationFpSpread_Sheet.Columns.Get(2).CellType = CheckBoxCellType3
        Me.regulationFpSpread_Sheet.Columns.Get(2).Font = New System.Drawing.Font("メイリオ", 10.0!)
        Me.regulationFpSpread_Sheet.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.regulationFpSpread_Sheet.Columns.Get(2).Width = 160.0!
        TextCellType3.ReadOnly = True
        Me.regulationFpSpread_Sheet.Columns.Get(3).CellType = TextCellType3
        Me.regulationFpSpread_Sheet.Columns.Get(3).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(3).Width = 70.0!
        TextCellType4.ReadOnly = True
        TextCellType4.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType4.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(4).CellType = TextCellType4
        Me.regulationFpSpread_Sheet.Columns.Get(4).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(4).Width = 405.0!
        TextCellType5.ReadOnly = True
        TextCellType5.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType5.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(5).CellType = TextCellType5
        Me.regulationFpSpread_Sheet.Columns.Get(5).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(5).Width = 80.0!
        TextCellType6.ReadOnly = True
        TextCellType6.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType6.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(6).CellType = TextCellType6
        Me.regulationFpSpread_Sheet.Columns.Get(6).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(6).Width = 170.0!
        TextCellType7.ReadOnly = True
        TextCellType7.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType7.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(7).CellType = TextCellType7
        Me.regulationFpSpread_Sheet.Columns.Get(7).Locked = True
        Me.regulationFpSpread_Sheet.Columns.Get(7).Width = 300.0!
        TextCellType8.ReadOnly = True
        TextCellType8.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        Me.regulationFpSpread_Sheet.Columns.Get(8).CellType = TextCellType8
        Me.regulationFpSpread_Sheet.Columns.Get(8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.regulationFpSpread_Sheet.Columns.Get(8).Label = "*"
        Me.regulationFpSpread_Sheet.Columns.Get(8).Width = 150.0!
        NumberCellType1.DecimalPlaces = 4
        NumberCellType1.EnableSubEditor = False
        NumberCellType1.FixedPoint = False
        NumberCellType1.MaximumValue = 9999999.9999R
        NumberCellType1.MinimumValue = -9999999.9999R
        Me.regulationFpSpread_Sheet.Columns.Get(9).CellType = NumberCellType1
        Me.regulationFpSpread_Sheet.Columns.Get(9).Label = "*"
        Me.regulationFpSpread_Sheet.Columns.Get(9).Width = 170.0!
        TextCellType9.ReadOnly = True
        TextCellType9.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        Me.regulationFpSpread_Sheet.Columns.Get(10).CellType = TextCellType9
        Me.regulationFpSpread_Sheet.Columns.Get(10).Width = 170.0!
        TextCellType10.ReadOnly = True
        TextCellType10.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        Me.regulationFpSpread_Sheet.Columns.Get(11).CellType = TextCellType10
        Me.regulationFpSpread_Sheet.Columns.Get(11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.regulationFpSpread_Sheet.Columns.Get(11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.regulationFpSpread_Sheet.Columns.Get(11).Width = 100.0!
        TextCellType11.ReadOnly = True
        TextCellType11.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType11.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(12).CellType = TextCellType11
        Me.regulationFpSpread_Sheet.Columns.Get(12).Width = 160.0!
        TextCellType12.ReadOnly = True
        TextCellType12.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType12.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(13).CellType = TextCellType12
        Me.regulationFpSpread_Sheet.Columns.Get(13).Width = 240.0!
        TextCellType13.ReadOnly = True
        TextCellType13.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType13.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(14).CellType = TextCellType13
        Me.regulationFpSpread_Sheet.Columns.Get(14).Width = 230.0!
        TextCellType14.ReadOnly = True
        TextCellType14.StringTrim = System.Drawing.StringTrimming.EllipsisCharacter
        TextCellType14.WordWrap = True
        Me.regulationFpSpread_Sheet.Columns.Get(15).CellType = TextCellType14
        Me.regulationFpSpread_Sheet.Columns.Get(15).Width = 140.0!
        Me.regulationFpSpread_Sheet.DefaultStyle.Border = LineBorder1
        Me.regulationFpSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        Me.regulationFpSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.regulationFpSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.regulationFpSpread_Sheet.FrozenColumnCount = 3
        Me.regulationFpSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.regulationFpSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.regulationFpSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.regulationFpSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.regulationFpSpread_Sheet.Rows.Get(0).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(0).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(1).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(1).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(2).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(2).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(3).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(3).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(4).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(4).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(5).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(5).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(6).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(6).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(7).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(7).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(8).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(8).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(9).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(10).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(10).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(11).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(11).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(12).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(12).Resizable = False
        Me.regulationFpSpread_Sheet.Rows.Get(13).Height = 25.0!
        Me.regulationFpSpread_Sheet.Rows.Get(13).Resizable = False
        Me.regulationFpSpread_Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.regulationFpSpread_Sheet.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.regulationFpSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(107, 133)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(189, 17)
        Me.lbl_Font_Control.TabIndex = 137
        Me.lbl_Font_Control.Text = "※ctrl+マウススクロールで拡大縮小"
        '
        'btn_Put
        '
        Me.btn_Put.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Put.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Put.Location = New System.Drawing.Point(504, 128)
        Me.btn_Put.Name = "btn_Put"
        Me.btn_Put.Size = New System.Drawing.Size(75, 26)
        Me.btn_Put.TabIndex = 5
        Me.btn_Put.Text = "行追加"
        Me.btn_Put.UseVisualStyleBackColor = True
        '
        'btn_Del
        '
        Me.btn_Del.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Del.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Del.Location = New System.Drawing.Point(580, 128)
        Me.btn_Del.Name = "btn_Del"
        Me.btn_Del.Size = New System.Drawing.Size(75, 26)
        Me.btn_Del.TabIndex = 10
        Me.btn_Del.Text = "行削除"
        Me.btn_Del.UseVisualStyleBackColor = True
        '
        'A_Regulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1016, 607)
        Me.Controls.Add(Me.btn_Update)
        Me.Controls.Add(Me.btn_Del)
        Me.Controls.Add(Me.btn_Put)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.regulationFpSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.btn_CompositionInfo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_CompInput2)
        Me.Controls.Add(Me.btn_CompInput1)
        Me.Controls.Add(Me.btn_CompAlldisp)
        Me.Controls.Add(Me.btn_AllClear)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.btn_IngredienRegulationConversion)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txt_ContentJudge)
        Me.Controls.Add(Me.txt_DecisionTime)
        Me.Controls.Add(Me.txt_ProductName)
        Me.Controls.Add(Me.txt_ProductNo)
        Me.Controls.Add(Me.txt_ObjectEria)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btn_BasicInfo)
        Me.Controls.Add(Me.btn_SaveReturn)
        Me.Controls.Add(Me.lbl_DecisionTime)
        Me.Controls.Add(Me.lbl_ProductName)
        Me.Controls.Add(Me.lbl_ProductNo)
        Me.Controls.Add(Me.lbl_ContentJudge)
        Me.Controls.Add(Me.lbl_ObjectEria)
        Me.Controls.Add(Me.lblSbName)
        Me.Controls.Add(Me.btn_Decision)
        Me.Controls.Add(Me.btn_ErrChk)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(cintMAX_LENGTH, 634)
        Me.Name = "A_Regulation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SHERPA-AI（作成支援）ツール                                                            規制画面                                      ToolVersion:1.00     Language:Japanese"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.regulationFpSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.regulationFpSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
