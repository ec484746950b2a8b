Partial Class A_Compounding
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_Compounding))
        Dim BorderLine1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Me.btn_Addition = New System.Windows.Forms.Button()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_BasicInfo = New System.Windows.Forms.Button()
        Me.btn_CompoundingRun = New System.Windows.Forms.Button()
        Me.lbl_SbName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chk_ProductInformation = New System.Windows.Forms.CheckBox()
        Me.chk_AdminInformation = New System.Windows.Forms.CheckBox()
        Me.chk_ApprovalInformation = New System.Windows.Forms.CheckBox()
        Me.chk_ReplyInformation = New System.Windows.Forms.CheckBox()
        Me.chk_PublisherInformation = New System.Windows.Forms.CheckBox()
        Me.lbl_ObjectEria = New System.Windows.Forms.Label()
        Me.DetailDataSet = New Common.CommonDataSet()
        Me.txt_ObjectEria = New Common.CustomTextBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.CompoundSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.CompoundSpread = New Common.CustomSpread()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompoundSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CompoundSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Addition
        '
        Me.btn_Addition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Addition.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Addition.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Addition.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Addition.Location = New System.Drawing.Point(792, 129)
        Me.btn_Addition.Name = "btn_Addition"
        Me.btn_Addition.Size = New System.Drawing.Size(62, 26)
        Me.btn_Addition.TabIndex = 30
        Me.btn_Addition.Text = "追加"
        Me.btn_Addition.UseVisualStyleBackColor = False
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Delete.Location = New System.Drawing.Point(864, 129)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(62, 26)
        Me.btn_Delete.TabIndex = 35
        Me.btn_Delete.Text = "削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_BasicInfo
        '
        Me.btn_BasicInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_BasicInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_BasicInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_BasicInfo.Location = New System.Drawing.Point(5, 566)
        Me.btn_BasicInfo.Name = "btn_BasicInfo"
        Me.btn_BasicInfo.Size = New System.Drawing.Size(153, 28)
        Me.btn_BasicInfo.TabIndex = 40
        Me.btn_BasicInfo.Text = "基本情報画面に遷移"
        Me.btn_BasicInfo.UseVisualStyleBackColor = False
        '
        'btn_CompoundingRun
        '
        Me.btn_CompoundingRun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_CompoundingRun.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.btn_CompoundingRun.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_CompoundingRun.ForeColor = System.Drawing.Color.White
        Me.btn_CompoundingRun.Location = New System.Drawing.Point(788, 566)
        Me.btn_CompoundingRun.Name = "btn_CompoundingRun"
        Me.btn_CompoundingRun.Size = New System.Drawing.Size(147, 26)
        Me.btn_CompoundingRun.TabIndex = 45
        Me.btn_CompoundingRun.Text = "Execute integration"
        Me.btn_CompoundingRun.UseVisualStyleBackColor = False
        '
        'lbl_SbName
        '
        Me.lbl_SbName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SbName.Location = New System.Drawing.Point(5, 2)
        Me.lbl_SbName.Name = "lbl_SbName"
        Me.lbl_SbName.Size = New System.Drawing.Size(194, 21)
        Me.lbl_SbName.TabIndex = 2
        Me.lbl_SbName.Text = "■ 複合化情報 画面"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chk_ProductInformation)
        Me.GroupBox1.Controls.Add(Me.chk_AdminInformation)
        Me.GroupBox1.Controls.Add(Me.chk_ApprovalInformation)
        Me.GroupBox1.Controls.Add(Me.chk_ReplyInformation)
        Me.GroupBox1.Controls.Add(Me.chk_PublisherInformation)
        Me.GroupBox1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(5, 50)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 71)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        '
        'chk_ProductInformation
        '
        Me.chk_ProductInformation.AutoSize = True
        Me.chk_ProductInformation.BackColor = System.Drawing.SystemColors.Control
        Me.chk_ProductInformation.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_ProductInformation.Location = New System.Drawing.Point(286, 18)
        Me.chk_ProductInformation.Name = "chk_ProductInformation"
        Me.chk_ProductInformation.Size = New System.Drawing.Size(77, 24)
        Me.chk_ProductInformation.TabIndex = 15
        Me.chk_ProductInformation.Text = "Product"
        Me.chk_ProductInformation.UseVisualStyleBackColor = False
        '
        'chk_AdminInformation
        '
        Me.chk_AdminInformation.AutoSize = True
        Me.chk_AdminInformation.BackColor = System.Drawing.SystemColors.Control
        Me.chk_AdminInformation.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_AdminInformation.Location = New System.Drawing.Point(17, 18)
        Me.chk_AdminInformation.Name = "chk_AdminInformation"
        Me.chk_AdminInformation.Size = New System.Drawing.Size(118, 24)
        Me.chk_AdminInformation.TabIndex = 5
        Me.chk_AdminInformation.Text = "Administrative"
        Me.chk_AdminInformation.UseVisualStyleBackColor = False
        '
        'chk_ApprovalInformation
        '
        Me.chk_ApprovalInformation.AutoSize = True
        Me.chk_ApprovalInformation.BackColor = System.Drawing.SystemColors.Control
        Me.chk_ApprovalInformation.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_ApprovalInformation.Location = New System.Drawing.Point(151, 18)
        Me.chk_ApprovalInformation.Name = "chk_ApprovalInformation"
        Me.chk_ApprovalInformation.Size = New System.Drawing.Size(94, 24)
        Me.chk_ApprovalInformation.TabIndex = 10
        Me.chk_ApprovalInformation.Text = "Authorizer"
        Me.chk_ApprovalInformation.UseVisualStyleBackColor = False
        '
        'chk_ReplyInformation
        '
        Me.chk_ReplyInformation.AutoSize = True
        Me.chk_ReplyInformation.BackColor = System.Drawing.SystemColors.Control
        Me.chk_ReplyInformation.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_ReplyInformation.Location = New System.Drawing.Point(151, 43)
        Me.chk_ReplyInformation.Name = "chk_ReplyInformation"
        Me.chk_ReplyInformation.Size = New System.Drawing.Size(93, 24)
        Me.chk_ReplyInformation.TabIndex = 25
        Me.chk_ReplyInformation.Text = "Requester"
        Me.chk_ReplyInformation.UseVisualStyleBackColor = False
        '
        'chk_PublisherInformation
        '
        Me.chk_PublisherInformation.AutoSize = True
        Me.chk_PublisherInformation.BackColor = System.Drawing.SystemColors.Control
        Me.chk_PublisherInformation.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_PublisherInformation.Location = New System.Drawing.Point(17, 43)
        Me.chk_PublisherInformation.Name = "chk_PublisherInformation"
        Me.chk_PublisherInformation.Size = New System.Drawing.Size(66, 24)
        Me.chk_PublisherInformation.TabIndex = 20
        Me.chk_PublisherInformation.Text = "Issuer"
        Me.chk_PublisherInformation.UseVisualStyleBackColor = False
        '
        'lbl_ObjectEria
        '
        Me.lbl_ObjectEria.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ObjectEria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ObjectEria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ObjectEria.Location = New System.Drawing.Point(5, 30)
        Me.lbl_ObjectEria.Name = "lbl_ObjectEria"
        Me.lbl_ObjectEria.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ObjectEria.TabIndex = 7
        Me.lbl_ObjectEria.Text = "エリア"
        Me.lbl_ObjectEria.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DetailDataSet
        '
        Me.DetailDataSet.DataSetName = "CommonDataSet"
        Me.DetailDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txt_ObjectEria
        '
        Me.txt_ObjectEria.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ObjectEria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ObjectEria.ConAutoSize = False
        Me.txt_ObjectEria.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.txt_ObjectEria.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_ObjectEria.Location = New System.Drawing.Point(150, 30)
        Me.txt_ObjectEria.MaxLength = 40
        Me.txt_ObjectEria.Name = "txt_ObjectEria"
        Me.txt_ObjectEria.ReadOnly = True
        Me.txt_ObjectEria.Size = New System.Drawing.Size(177, 24)
        Me.txt_ObjectEria.TabIndex = 8
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 22)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(800, 5)
        Me.Panel3.TabIndex = 128
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 22)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 127
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(4, 126)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1003, 30)
        Me.Panel5.TabIndex = 129
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(5, 133)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(162, 17)
        Me.lbl_Details_Title.TabIndex = 130
        Me.lbl_Details_Title.Text = "複合化情報"
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(728, 0)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(194, 21)
        Me.lbl_P_ToolTile.TabIndex = 131
        Me.lbl_P_ToolTile.Text = "成形品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'CompoundSpread_Sheet
        '
        Me.CompoundSpread_Sheet.Reset()
        Me.CompoundSpread_Sheet.SheetName = "Sheet"
        Me.CompoundSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '必要なカラム数を絶対指定
        Me.CompoundSpread_Sheet.ColumnCount = 93
        Me.CompoundSpread_Sheet.ColumnHeader.RowCount = 3
        Me.CompoundSpread_Sheet.RowCount = 0
        Me.CompoundSpread_Sheet.ActiveColumnIndex = -1
        Me.CompoundSpread_Sheet.ActiveRowIndex = -1
        Me.CompoundSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        Me.CompoundSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.CompoundSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.CompoundSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 0).NoteIndicatorPosition = FarPoint.Win.Spread.NoteIndicatorPosition.TopRight
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 0).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "ファイル名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 1).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 1).Value = "使用量"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 2).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Value = "報告単位"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 3).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Value = "員数"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 4).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Value = "対象エリア"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 5).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 5).Value = "入力状況"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 7).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 7).Value = "出力状況"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 8).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 8).Value = "統合バージョン"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 9).ColumnSpan = 25
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 9).Value = "発行者情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 34).ColumnSpan = 20
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 34).Value = "承認者情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 54).ColumnSpan = 27
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 54).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 54).TabStop = True
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 54).Value = "依頼者情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 54).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 81).ColumnSpan = 11
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 81).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 81).Value = "製品情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 81).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 92).RowSpan = 3
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(0, 92).Value = "新ファイル名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 5).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Value = "成分情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 6).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Value = "遵法判断情報"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 8).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 8).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 9).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 9).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Value = "整理番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 9).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 10).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 10).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "作成日"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 10).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 11).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "会社ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 13).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Value = "会社名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 15).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 15).Value = "部署名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 17).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 17).Value = "役職名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 19).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 19).Value = "担当者名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 21).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 21).Value = "e-mailアドレス"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 22).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 22).Value = "電話番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 23).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 23).Value = "内線番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 24).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 24).Value = "郵便番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 25).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 25).Value = "国"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 26).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 26).Value = "都道府県"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 28).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 28).Value = "市町村"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 30).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 30).Value = "番地"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 32).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 32).Value = "担当者コメント"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 34).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 34).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 34).Value = "承認日"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 34).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 35).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 35).Value = "部署名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 37).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 37).Value = "役職"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 39).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 39).Value = "承認者名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 41).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 41).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 41).Value = "e-mailアドレス"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 41).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 42).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 42).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 42).Value = "電話番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 42).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 43).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 43).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 43).Value = "内線番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 43).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 44).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 44).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 44).Value = "郵便番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 44).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 45).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 45).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 45).Value = "国"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 45).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 46).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 46).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 46).Value = "都道府県"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 48).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 48).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 48).Value = "市町村"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 48).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 50).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 50).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 50).Value = "番地"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 50).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 52).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 52).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 52).Value = "承認者コメント"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 52).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 54).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 54).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 54).Value = "整理番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 54).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 55).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 55).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 55).Value = "依頼日"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 55).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 56).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 56).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 56).Value = "回答期限"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 56).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 57).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 57).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 57).Value = "伝達事項"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 57).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 58).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 58).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 58).Value = "会社ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 58).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 60).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 60).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 60).Value = "会社名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 60).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 62).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 62).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 62).Value = "部署名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 64).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 64).Value = "役職"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 66).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 66).Value = "依頼者名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 68).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 68).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 68).Value = "e-mailアドレス"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 68).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 69).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 69).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 69).Value = "電話番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 69).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 70).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 70).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 70).Value = "内線番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 70).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 71).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 71).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 71).Value = "郵便番号"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 71).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 72).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 72).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 72).Value = "国"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 72).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 73).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 73).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 73).Value = "都道府県"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 73).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 75).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 75).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 75).Value = "市町村"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 75).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 77).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 77).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 77).Value = "番地"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 77).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 79).ColumnSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 79).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 79).Value = "依頼者コメント"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 79).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 81).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 81).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 81).Value = "製品名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 81).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 82).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 82).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 82).Value = "製品品番"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 82).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 83).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 83).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 83).Value = "メーカ名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 83).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 84).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 84).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 84).Value = "質量"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 84).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 85).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 85).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 85).Value = "質量単位"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 85).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 86).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 86).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 86).Value = "シリーズ名"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 86).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 87).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 87).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 87).Value = "コメント"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 87).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 88).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 88).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 88).Value = "含有総合判定"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 88).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 89).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 89).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 89).Value = "発行日"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 89).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 90).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 90).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 90).Value = "改訂日"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 90).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 91).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 91).RowSpan = 2
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 91).Value = "改訂履歴"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(1, 91).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 11).Value = "機関ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Value = "会社ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 13).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 14).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 14).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 14).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 15).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 15).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 15).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 16).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 17).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 18).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 19).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 19).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 19).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 20).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 26).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 27).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 27).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 27).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 28).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 29).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 30).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 31).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 31).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 31).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 32).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 33).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 33).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 33).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 35).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 35).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 35).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 36).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 36).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 36).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 37).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 37).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 37).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 38).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 38).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 38).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 39).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 39).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 39).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 40).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 40).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 40).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 46).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 46).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 46).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 47).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 47).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 47).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 48).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 48).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 48).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 49).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 49).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 49).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 50).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 50).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 50).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 51).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 51).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 51).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 52).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 52).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 52).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 53).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 53).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 53).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 58).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 58).Value = "機関ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 58).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 59).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 59).Value = "会社ID"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 59).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 60).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 60).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 60).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 61).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 61).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 61).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 62).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 62).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 62).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 63).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 63).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 63).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 64).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 64).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 64).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 65).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 65).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 65).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 66).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 66).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 66).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 67).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 67).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 67).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 73).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 73).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 73).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 74).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 74).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 74).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 75).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 75).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 75).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 76).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 76).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 76).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 76).VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 77).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 77).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 77).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 78).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 78).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 78).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 79).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 79).Value = "英字表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 79).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 80).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 80).Value = "ローカル表記"
        Me.CompoundSpread_Sheet.ColumnHeader.Cells.Get(2, 80).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.CompoundSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CompoundSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.CompoundSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.ColumnHeader.Rows.Get(0).Height = 16.0!
        Me.CompoundSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 17.0!
        Me.CompoundSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 18.0!
        Me.CompoundSpread_Sheet.Columns.Get(0).Width = 270.0!
        Me.CompoundSpread_Sheet.Columns.Get(1).Width = 75.0!
        Me.CompoundSpread_Sheet.Columns.Get(2).Width = 70.0!
        Me.CompoundSpread_Sheet.Columns.Get(3).Width = 83.0!
        Me.CompoundSpread_Sheet.Columns.Get(4).Width = 120.0!
        Me.CompoundSpread_Sheet.Columns.Get(5).Width = 140.0!
        Me.CompoundSpread_Sheet.Columns.Get(6).Width = 140.0!
        Me.CompoundSpread_Sheet.Columns.Get(7).Visible = False
        Me.CompoundSpread_Sheet.Columns.Get(8).Width = 130.0!
        Me.CompoundSpread_Sheet.Columns.Get(9).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(10).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(11).Label = "機関ID"
        Me.CompoundSpread_Sheet.Columns.Get(11).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(12).Label = "会社ID"
        Me.CompoundSpread_Sheet.Columns.Get(12).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(13).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(13).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(14).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(14).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(15).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(15).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(16).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(16).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(17).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(17).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(18).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(18).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(19).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(19).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(20).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(20).Width = 100.0!
        Me.CompoundSpread_Sheet.Columns.Get(21).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(22).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(23).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(24).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(25).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(26).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(26).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(27).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(27).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(28).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(28).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(29).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(29).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(30).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(30).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(31).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(31).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(32).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(32).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(33).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(33).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(34).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(35).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(35).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(36).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(36).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(37).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(37).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(38).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(38).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(39).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(39).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(40).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(40).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(41).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(42).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(43).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(44).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(45).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(46).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(46).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(47).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(47).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(48).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(48).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(49).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(49).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(50).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(50).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(51).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(51).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(52).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(52).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(53).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(53).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(54).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(55).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(56).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(57).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(58).Label = "機関ID"
        Me.CompoundSpread_Sheet.Columns.Get(58).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(59).Label = "会社ID"
        Me.CompoundSpread_Sheet.Columns.Get(59).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(60).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(60).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(61).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(61).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(62).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(62).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(63).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(63).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(64).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(64).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(65).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(65).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(66).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(66).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(67).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(67).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(68).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(69).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(70).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(71).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(72).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(73).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(73).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(74).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(74).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(75).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(75).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(76).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(76).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(77).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(77).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(78).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(78).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(79).Label = "英字表記"
        Me.CompoundSpread_Sheet.Columns.Get(79).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(80).Label = "ローカル表記"
        Me.CompoundSpread_Sheet.Columns.Get(80).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(81).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(82).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(83).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(84).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(85).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(86).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(87).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(88).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(89).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(90).Width = 110.0!
        Me.CompoundSpread_Sheet.Columns.Get(91).Width = 110.0!
        Me.CompoundSpread_Sheet.DefaultStyle.Border = BorderLine1
        Me.CompoundSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        Me.CompoundSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.CompoundSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.CompoundSpread_Sheet.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.CompoundSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.CompoundSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CompoundSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.CompoundSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Off
        Me.CompoundSpread_Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.CompoundSpread_Sheet.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.CompoundSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'CompoundSpread
        '
        Me.CompoundSpread.AccessibleDescription = "CustomSpread, Sheet, Row 0, Column 0, "
        Me.CompoundSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CompoundSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.CompoundSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CompoundSpread.EditModeReplace = True
        Me.CompoundSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CompoundSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.CompoundSpread.Location = New System.Drawing.Point(5, 162)
        Me.CompoundSpread.Name = "CompoundSpread"
        Me.CompoundSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.CompoundSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.CompoundSpread_Sheet})
        Me.CompoundSpread.Size = New System.Drawing.Size(1001, 398)
        Me.CompoundSpread.TabIndex = 1
        Me.CompoundSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.CompoundSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(123, 133)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(189, 17)
        Me.lbl_Font_Control.TabIndex = 139
        Me.lbl_Font_Control.Text = "※ctrl+マウススクロールで拡大縮小"
        '
        'A_Compounding
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1008, 596)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.CompoundSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txt_ObjectEria)
        Me.Controls.Add(Me.lbl_ObjectEria)
        Me.Controls.Add(Me.btn_BasicInfo)
        Me.Controls.Add(Me.btn_CompoundingRun)
        Me.Controls.Add(Me.lbl_SbName)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Addition)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 634)
        Me.Name = "A_Compounding"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(成形品)                                                        複合化画面                                           ToolVersion:1.00     Language:Japanese"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompoundSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CompoundSpread, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
