<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_ElvInapplicability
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_ElvInapplicability))
        Me.txt_VisibleWord = New System.Windows.Forms.Label()
        Me.gbx_SelectCondition = New System.Windows.Forms.GroupBox()
        Me.rad_SelectionCondition3 = New System.Windows.Forms.RadioButton()
        Me.rad_SelectionCondition2 = New System.Windows.Forms.RadioButton()
        Me.rad_SelectionCondition1 = New System.Windows.Forms.RadioButton()
        Me.gbx_Search = New System.Windows.Forms.GroupBox()
        Me.lbl_WordSelect = New System.Windows.Forms.Label()
        Me.btn_RefersKey = New System.Windows.Forms.Button()
        Me.txt_SearchKey = New Common.CustomTextBox()
        Me.gbx_SelectVis = New System.Windows.Forms.GroupBox()
        Me.btn_Release = New System.Windows.Forms.Button()
        Me.rad_InapplicabilityNarrowDown4 = New System.Windows.Forms.RadioButton()
        Me.rad_InapplicabilityNarrowDown3 = New System.Windows.Forms.RadioButton()
        Me.rad_InapplicabilityNarrowDown2 = New System.Windows.Forms.RadioButton()
        Me.rad_InapplicabilityNarrowDown1 = New System.Windows.Forms.RadioButton()
        Me.gbx_Term = New System.Windows.Forms.GroupBox()
        Me.rad_Term2 = New System.Windows.Forms.RadioButton()
        Me.rad_Term1 = New System.Windows.Forms.RadioButton()
        Me.txt_S_Sign = New System.Windows.Forms.Label()
        Me.txt_Term = New System.Windows.Forms.Label()
        Me.txt_Text = New System.Windows.Forms.Label()
        Me.txt_S_ReferenceTran = New System.Windows.Forms.Label()
        Me.txt_EcNo = New System.Windows.Forms.Label()
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.chk_S_Substance1 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance2 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Substance3 = New System.Windows.Forms.CheckBox()
        Me.chk_S_Vehicle = New System.Windows.Forms.CheckBox()
        Me.chk_S_Parts = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.chk_S_Substance4 = New System.Windows.Forms.CheckBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.txt_S_Parts = New System.Windows.Forms.Label()
        Me.txt_S_Vehicle = New System.Windows.Forms.Label()
        Me.txt_S_Substance1 = New System.Windows.Forms.Label()
        Me.txt_S_Substance2 = New System.Windows.Forms.Label()
        Me.txt_S_Substance3 = New System.Windows.Forms.Label()
        Me.txt_S_Substance4 = New System.Windows.Forms.Label()
        Me.txt_S_Sig = New Common.CustomTextBox()
        Me.txt_S_Term = New Common.CustomTextBox()
        Me.txt_S_Text = New Common.CustomTextBox()
        Me.txt_S_ReferenceTranslation = New Common.CustomTextBox()
        Me.txt_S_EcNo = New Common.CustomTextBox()
        Me.gbx_SelectCondition.SuspendLayout
        Me.gbx_Search.SuspendLayout
        Me.gbx_SelectVis.SuspendLayout
        Me.gbx_Term.SuspendLayout
        Me.SuspendLayout
        '
        'txt_VisibleWord
        '
        Me.txt_VisibleWord.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_VisibleWord.Location = New System.Drawing.Point(64, 4)
        Me.txt_VisibleWord.Name = "txt_VisibleWord"
        Me.txt_VisibleWord.Size = New System.Drawing.Size(503, 35)
        Me.txt_VisibleWord.TabIndex = 2
        Me.txt_VisibleWord.Text = "Select Exemption.If nothing applied then click ""No exemption"" button.If the concentration is below the thres" & _
    "hold,click ""Below threshold""."
        '
        'gbx_SelectCondition
        '
        Me.gbx_SelectCondition.Controls.Add(Me.rad_SelectionCondition3)
        Me.gbx_SelectCondition.Controls.Add(Me.rad_SelectionCondition2)
        Me.gbx_SelectCondition.Controls.Add(Me.rad_SelectionCondition1)
        Me.gbx_SelectCondition.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_SelectCondition.Location = New System.Drawing.Point(7, 41)
        Me.gbx_SelectCondition.Name = "gbx_SelectCondition"
        Me.gbx_SelectCondition.Size = New System.Drawing.Size(445, 43)
        Me.gbx_SelectCondition.TabIndex = 3
        Me.gbx_SelectCondition.TabStop = false
        Me.gbx_SelectCondition.Text = "選択条件"
        '
        'rad_SelectionCondition3
        '
        Me.rad_SelectionCondition3.AutoSize = true
        Me.rad_SelectionCondition3.Location = New System.Drawing.Point(295, 18)
        Me.rad_SelectionCondition3.Name = "rad_SelectionCondition3"
        Me.rad_SelectionCondition3.Size = New System.Drawing.Size(113, 21)
        Me.rad_SelectionCondition3.TabIndex = 6
        Me.rad_SelectionCondition3.TabStop = true
        Me.rad_SelectionCondition3.Text = "Below threshold"
        Me.rad_SelectionCondition3.UseVisualStyleBackColor = true
        '
        'rad_SelectionCondition2
        '
        Me.rad_SelectionCondition2.AutoSize = true
        Me.rad_SelectionCondition2.Location = New System.Drawing.Point(163, 18)
        Me.rad_SelectionCondition2.Name = "rad_SelectionCondition2"
        Me.rad_SelectionCondition2.Size = New System.Drawing.Size(102, 21)
        Me.rad_SelectionCondition2.TabIndex = 5
        Me.rad_SelectionCondition2.TabStop = true
        Me.rad_SelectionCondition2.Text = "No exemption"
        Me.rad_SelectionCondition2.UseVisualStyleBackColor = true
        '
        'rad_SelectionCondition1
        '
        Me.rad_SelectionCondition1.Checked = true
        Me.rad_SelectionCondition1.Location = New System.Drawing.Point(17, 18)
        Me.rad_SelectionCondition1.Name = "rad_SelectionCondition1"
        Me.rad_SelectionCondition1.Size = New System.Drawing.Size(129, 21)
        Me.rad_SelectionCondition1.TabIndex = 4
        Me.rad_SelectionCondition1.TabStop = true
        Me.rad_SelectionCondition1.Text = "Select from the list"
        Me.rad_SelectionCondition1.UseVisualStyleBackColor = true
        '
        'gbx_Search
        '
        Me.gbx_Search.Controls.Add(Me.lbl_WordSelect)
        Me.gbx_Search.Controls.Add(Me.btn_RefersKey)
        Me.gbx_Search.Controls.Add(Me.txt_SearchKey)
        Me.gbx_Search.Controls.Add(Me.gbx_SelectVis)
        Me.gbx_Search.Controls.Add(Me.gbx_Term)
        Me.gbx_Search.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_Search.Location = New System.Drawing.Point(8, 85)
        Me.gbx_Search.Name = "gbx_Search"
        Me.gbx_Search.Size = New System.Drawing.Size(545, 130)
        Me.gbx_Search.TabIndex = 7
        Me.gbx_Search.TabStop = false
        Me.gbx_Search.Text = "絞込み"
        '
        'lbl_WordSelect
        '
        Me.lbl_WordSelect.AutoSize = true
        Me.lbl_WordSelect.Location = New System.Drawing.Point(11, 103)
        Me.lbl_WordSelect.Name = "lbl_WordSelect"
        Me.lbl_WordSelect.Size = New System.Drawing.Size(45, 17)
        Me.lbl_WordSelect.TabIndex = 17
        Me.lbl_WordSelect.Text = "Search"
        Me.lbl_WordSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_RefersKey
        '
        Me.btn_RefersKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.btn_RefersKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RefersKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_RefersKey.Location = New System.Drawing.Point(328, 96)
        Me.btn_RefersKey.Name = "btn_RefersKey"
        Me.btn_RefersKey.Size = New System.Drawing.Size(68, 25)
        Me.btn_RefersKey.TabIndex = 18
        Me.btn_RefersKey.Text = "文字検索"
        Me.btn_RefersKey.UseVisualStyleBackColor = false
        '
        'txt_SearchKey
        '
        Me.txt_SearchKey.ConAutoSize = false
        Me.txt_SearchKey.Location = New System.Drawing.Point(90, 100)
        Me.txt_SearchKey.Name = "txt_SearchKey"
        Me.txt_SearchKey.Size = New System.Drawing.Size(218, 19)
        Me.txt_SearchKey.TabIndex = 17
        '
        'gbx_SelectVis
        '
        Me.gbx_SelectVis.Controls.Add(Me.btn_Release)
        Me.gbx_SelectVis.Controls.Add(Me.rad_InapplicabilityNarrowDown4)
        Me.gbx_SelectVis.Controls.Add(Me.rad_InapplicabilityNarrowDown3)
        Me.gbx_SelectVis.Controls.Add(Me.rad_InapplicabilityNarrowDown2)
        Me.gbx_SelectVis.Controls.Add(Me.rad_InapplicabilityNarrowDown1)
        Me.gbx_SelectVis.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_SelectVis.Location = New System.Drawing.Point(11, 13)
        Me.gbx_SelectVis.Name = "gbx_SelectVis"
        Me.gbx_SelectVis.Size = New System.Drawing.Size(486, 48)
        Me.gbx_SelectVis.TabIndex = 8
        Me.gbx_SelectVis.TabStop = false
        '
        'btn_Release
        '
        Me.btn_Release.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.btn_Release.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Release.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Release.Location = New System.Drawing.Point(405, 16)
        Me.btn_Release.Name = "btn_Release"
        Me.btn_Release.Size = New System.Drawing.Size(68, 25)
        Me.btn_Release.TabIndex = 13
        Me.btn_Release.Text = "解除"
        Me.btn_Release.UseVisualStyleBackColor = false
        '
        'rad_InapplicabilityNarrowDown4
        '
        Me.rad_InapplicabilityNarrowDown4.AutoSize = true
        Me.rad_InapplicabilityNarrowDown4.Location = New System.Drawing.Point(289, 19)
        Me.rad_InapplicabilityNarrowDown4.Name = "rad_InapplicabilityNarrowDown4"
        Me.rad_InapplicabilityNarrowDown4.Size = New System.Drawing.Size(105, 21)
        Me.rad_InapplicabilityNarrowDown4.TabIndex = 12
        Me.rad_InapplicabilityNarrowDown4.Text = "Chromium(Ⅵ)"
        Me.rad_InapplicabilityNarrowDown4.UseVisualStyleBackColor = true
        '
        'rad_InapplicabilityNarrowDown3
        '
        Me.rad_InapplicabilityNarrowDown3.AutoSize = true
        Me.rad_InapplicabilityNarrowDown3.Location = New System.Drawing.Point(206, 18)
        Me.rad_InapplicabilityNarrowDown3.Name = "rad_InapplicabilityNarrowDown3"
        Me.rad_InapplicabilityNarrowDown3.Size = New System.Drawing.Size(51, 21)
        Me.rad_InapplicabilityNarrowDown3.TabIndex = 11
        Me.rad_InapplicabilityNarrowDown3.Text = "Lead"
        Me.rad_InapplicabilityNarrowDown3.UseVisualStyleBackColor = true
        '
        'rad_InapplicabilityNarrowDown2
        '
        Me.rad_InapplicabilityNarrowDown2.AutoSize = true
        Me.rad_InapplicabilityNarrowDown2.Location = New System.Drawing.Point(98, 18)
        Me.rad_InapplicabilityNarrowDown2.Name = "rad_InapplicabilityNarrowDown2"
        Me.rad_InapplicabilityNarrowDown2.Size = New System.Drawing.Size(78, 21)
        Me.rad_InapplicabilityNarrowDown2.TabIndex = 10
        Me.rad_InapplicabilityNarrowDown2.Text = "Cadmium"
        Me.rad_InapplicabilityNarrowDown2.UseVisualStyleBackColor = true
        '
        'rad_InapplicabilityNarrowDown1
        '
        Me.rad_InapplicabilityNarrowDown1.AutoSize = true
        Me.rad_InapplicabilityNarrowDown1.Location = New System.Drawing.Point(12, 18)
        Me.rad_InapplicabilityNarrowDown1.Name = "rad_InapplicabilityNarrowDown1"
        Me.rad_InapplicabilityNarrowDown1.Size = New System.Drawing.Size(70, 21)
        Me.rad_InapplicabilityNarrowDown1.TabIndex = 9
        Me.rad_InapplicabilityNarrowDown1.Text = "Mercury"
        Me.rad_InapplicabilityNarrowDown1.UseVisualStyleBackColor = true
        '
        'gbx_Term
        '
        Me.gbx_Term.Controls.Add(Me.rad_Term2)
        Me.gbx_Term.Controls.Add(Me.rad_Term1)
        Me.gbx_Term.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.gbx_Term.Location = New System.Drawing.Point(11, 58)
        Me.gbx_Term.Name = "gbx_Term"
        Me.gbx_Term.Size = New System.Drawing.Size(242, 34)
        Me.gbx_Term.TabIndex = 14
        Me.gbx_Term.TabStop = false
        '
        'rad_Term2
        '
        Me.rad_Term2.AutoSize = true
        Me.rad_Term2.Location = New System.Drawing.Point(118, 9)
        Me.rad_Term2.Name = "rad_Term2"
        Me.rad_Term2.Size = New System.Drawing.Size(59, 21)
        Me.rad_Term2.TabIndex = 16
        Me.rad_Term2.Text = "期間外"
        Me.rad_Term2.UseVisualStyleBackColor = true
        '
        'rad_Term1
        '
        Me.rad_Term1.AutoSize = true
        Me.rad_Term1.Location = New System.Drawing.Point(11, 9)
        Me.rad_Term1.Name = "rad_Term1"
        Me.rad_Term1.Size = New System.Drawing.Size(59, 21)
        Me.rad_Term1.TabIndex = 15
        Me.rad_Term1.Text = "期間内"
        Me.rad_Term1.UseVisualStyleBackColor = true
        '
        'txt_S_Sign
        '
        Me.txt_S_Sign.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Sign.Location = New System.Drawing.Point(11, 378)
        Me.txt_S_Sign.Name = "txt_S_Sign"
        Me.txt_S_Sign.Size = New System.Drawing.Size(76, 17)
        Me.txt_S_Sign.TabIndex = 5
        Me.txt_S_Sign.Text = "記号"
        Me.txt_S_Sign.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Term
        '
        Me.txt_Term.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Term.Location = New System.Drawing.Point(11, 405)
        Me.txt_Term.Name = "txt_Term"
        Me.txt_Term.Size = New System.Drawing.Size(76, 17)
        Me.txt_Term.TabIndex = 6
        Me.txt_Term.Text = "期限"
        Me.txt_Term.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_Text
        '
        Me.txt_Text.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Text.Location = New System.Drawing.Point(11, 460)
        Me.txt_Text.Name = "txt_Text"
        Me.txt_Text.Size = New System.Drawing.Size(76, 17)
        Me.txt_Text.TabIndex = 8
        Me.txt_Text.Text = "原文"
        Me.txt_Text.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_S_ReferenceTran
        '
        Me.txt_S_ReferenceTran.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_ReferenceTran.Location = New System.Drawing.Point(11, 526)
        Me.txt_S_ReferenceTran.Name = "txt_S_ReferenceTran"
        Me.txt_S_ReferenceTran.Size = New System.Drawing.Size(76, 17)
        Me.txt_S_ReferenceTran.TabIndex = 9
        Me.txt_S_ReferenceTran.Text = "参考訳"
        Me.txt_S_ReferenceTran.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_EcNo
        '
        Me.txt_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_EcNo.Location = New System.Drawing.Point(11, 594)
        Me.txt_EcNo.Name = "txt_EcNo"
        Me.txt_EcNo.Size = New System.Drawing.Size(76, 17)
        Me.txt_EcNo.TabIndex = 10
        Me.txt_EcNo.Text = "EU No."
        Me.txt_EcNo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(422, 372)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(58, 24)
        Me.btn_Selection.TabIndex = 28
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = false
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer), CType(CType(248,Byte),Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(495, 372)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(58, 24)
        Me.btn_Clear.TabIndex = 29
        Me.btn_Clear.Text = "クリア"
        Me.btn_Clear.UseVisualStyleBackColor = false
        '
        'chk_S_Substance1
        '
        Me.chk_S_Substance1.AutoSize = true
        Me.chk_S_Substance1.Enabled = false
        Me.chk_S_Substance1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance1.Location = New System.Drawing.Point(233, 379)
        Me.chk_S_Substance1.Name = "chk_S_Substance1"
        Me.chk_S_Substance1.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance1.TabIndex = 22
        Me.chk_S_Substance1.UseVisualStyleBackColor = true
        '
        'chk_S_Substance2
        '
        Me.chk_S_Substance2.AutoSize = true
        Me.chk_S_Substance2.Enabled = false
        Me.chk_S_Substance2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance2.Location = New System.Drawing.Point(233, 398)
        Me.chk_S_Substance2.Name = "chk_S_Substance2"
        Me.chk_S_Substance2.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance2.TabIndex = 23
        Me.chk_S_Substance2.UseVisualStyleBackColor = true
        '
        'chk_S_Substance3
        '
        Me.chk_S_Substance3.AutoSize = true
        Me.chk_S_Substance3.Enabled = false
        Me.chk_S_Substance3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance3.Location = New System.Drawing.Point(233, 418)
        Me.chk_S_Substance3.Name = "chk_S_Substance3"
        Me.chk_S_Substance3.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance3.TabIndex = 24
        Me.chk_S_Substance3.UseVisualStyleBackColor = true
        '
        'chk_S_Vehicle
        '
        Me.chk_S_Vehicle.AutoSize = true
        Me.chk_S_Vehicle.Enabled = false
        Me.chk_S_Vehicle.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Vehicle.Location = New System.Drawing.Point(332, 379)
        Me.chk_S_Vehicle.Name = "chk_S_Vehicle"
        Me.chk_S_Vehicle.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Vehicle.TabIndex = 26
        Me.chk_S_Vehicle.UseVisualStyleBackColor = true
        '
        'chk_S_Parts
        '
        Me.chk_S_Parts.AutoSize = true
        Me.chk_S_Parts.Enabled = false
        Me.chk_S_Parts.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Parts.Location = New System.Drawing.Point(332, 415)
        Me.chk_S_Parts.Name = "chk_S_Parts"
        Me.chk_S_Parts.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Parts.TabIndex = 27
        Me.chk_S_Parts.UseVisualStyleBackColor = true
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.BackColor = System.Drawing.Color.Silver
        Me.Label21.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 23)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "ELV   "
        '
        'chk_S_Substance4
        '
        Me.chk_S_Substance4.AutoSize = true
        Me.chk_S_Substance4.Enabled = false
        Me.chk_S_Substance4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chk_S_Substance4.Location = New System.Drawing.Point(233, 437)
        Me.chk_S_Substance4.Name = "chk_S_Substance4"
        Me.chk_S_Substance4.Size = New System.Drawing.Size(15, 14)
        Me.chk_S_Substance4.TabIndex = 25
        Me.chk_S_Substance4.UseVisualStyleBackColor = true
        '
        'ListView1
        '
        Me.ListView1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListView1.FullRowSelect = true
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = false
        Me.ListView1.Location = New System.Drawing.Point(9, 221)
        Me.ListView1.MultiSelect = false
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(544, 148)
        Me.ListView1.TabIndex = 19
        Me.ListView1.UseCompatibleStateImageBehavior = false
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'txt_S_Parts
        '
        Me.txt_S_Parts.AutoSize = true
        Me.txt_S_Parts.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Parts.Location = New System.Drawing.Point(346, 413)
        Me.txt_S_Parts.Name = "txt_S_Parts"
        Me.txt_S_Parts.Size = New System.Drawing.Size(70, 17)
        Me.txt_S_Parts.TabIndex = 84
        Me.txt_S_Parts.Text = "Spare Parts"
        '
        'txt_S_Vehicle
        '
        Me.txt_S_Vehicle.AutoSize = true
        Me.txt_S_Vehicle.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Vehicle.Location = New System.Drawing.Point(348, 377)
        Me.txt_S_Vehicle.Name = "txt_S_Vehicle"
        Me.txt_S_Vehicle.Size = New System.Drawing.Size(51, 17)
        Me.txt_S_Vehicle.TabIndex = 85
        Me.txt_S_Vehicle.Text = "Vehicles"
        '
        'txt_S_Substance1
        '
        Me.txt_S_Substance1.AutoSize = true
        Me.txt_S_Substance1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance1.Location = New System.Drawing.Point(248, 378)
        Me.txt_S_Substance1.Name = "txt_S_Substance1"
        Me.txt_S_Substance1.Size = New System.Drawing.Size(30, 17)
        Me.txt_S_Substance1.TabIndex = 86
        Me.txt_S_Substance1.Text = "水銀"
        '
        'txt_S_Substance2
        '
        Me.txt_S_Substance2.AutoSize = true
        Me.txt_S_Substance2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance2.Location = New System.Drawing.Point(249, 397)
        Me.txt_S_Substance2.Name = "txt_S_Substance2"
        Me.txt_S_Substance2.Size = New System.Drawing.Size(63, 17)
        Me.txt_S_Substance2.TabIndex = 87
        Me.txt_S_Substance2.Text = "カドミウム"
        '
        'txt_S_Substance3
        '
        Me.txt_S_Substance3.AutoSize = true
        Me.txt_S_Substance3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance3.Location = New System.Drawing.Point(249, 417)
        Me.txt_S_Substance3.Name = "txt_S_Substance3"
        Me.txt_S_Substance3.Size = New System.Drawing.Size(19, 17)
        Me.txt_S_Substance3.TabIndex = 88
        Me.txt_S_Substance3.Text = "鉛"
        '
        'txt_S_Substance4
        '
        Me.txt_S_Substance4.AutoSize = true
        Me.txt_S_Substance4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_Substance4.Location = New System.Drawing.Point(249, 436)
        Me.txt_S_Substance4.Name = "txt_S_Substance4"
        Me.txt_S_Substance4.Size = New System.Drawing.Size(87, 17)
        Me.txt_S_Substance4.TabIndex = 89
        Me.txt_S_Substance4.Text = "Chromium(Ⅵ)"
        '
        'txt_S_Sig
        '
        Me.txt_S_Sig.BackColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.txt_S_Sig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Sig.ConAutoSize = false
        Me.txt_S_Sig.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_Sig.Location = New System.Drawing.Point(94, 375)
        Me.txt_S_Sig.Multiline = true
        Me.txt_S_Sig.Name = "txt_S_Sig"
        Me.txt_S_Sig.ReadOnly = true
        Me.txt_S_Sig.Size = New System.Drawing.Size(118, 23)
        Me.txt_S_Sig.TabIndex = 20
        '
        'txt_S_Term
        '
        Me.txt_S_Term.BackColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.txt_S_Term.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Term.ConAutoSize = false
        Me.txt_S_Term.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_Term.Location = New System.Drawing.Point(94, 403)
        Me.txt_S_Term.Multiline = true
        Me.txt_S_Term.Name = "txt_S_Term"
        Me.txt_S_Term.ReadOnly = true
        Me.txt_S_Term.Size = New System.Drawing.Size(79, 23)
        Me.txt_S_Term.TabIndex = 21
        '
        'txt_S_Text
        '
        Me.txt_S_Text.BackColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.txt_S_Text.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_Text.ConAutoSize = false
        Me.txt_S_Text.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_Text.Location = New System.Drawing.Point(94, 459)
        Me.txt_S_Text.Multiline = true
        Me.txt_S_Text.Name = "txt_S_Text"
        Me.txt_S_Text.ReadOnly = true
        Me.txt_S_Text.Size = New System.Drawing.Size(410, 60)
        Me.txt_S_Text.TabIndex = 30
        '
        'txt_S_ReferenceTranslation
        '
        Me.txt_S_ReferenceTranslation.BackColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.txt_S_ReferenceTranslation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_ReferenceTranslation.ConAutoSize = false
        Me.txt_S_ReferenceTranslation.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_ReferenceTranslation.Location = New System.Drawing.Point(94, 525)
        Me.txt_S_ReferenceTranslation.Multiline = true
        Me.txt_S_ReferenceTranslation.Name = "txt_S_ReferenceTranslation"
        Me.txt_S_ReferenceTranslation.ReadOnly = true
        Me.txt_S_ReferenceTranslation.Size = New System.Drawing.Size(410, 60)
        Me.txt_S_ReferenceTranslation.TabIndex = 31
        '
        'txt_S_EcNo
        '
        Me.txt_S_EcNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer), CType(CType(230,Byte),Integer))
        Me.txt_S_EcNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_EcNo.ConAutoSize = false
        Me.txt_S_EcNo.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_EcNo.Location = New System.Drawing.Point(94, 592)
        Me.txt_S_EcNo.Multiline = true
        Me.txt_S_EcNo.Name = "txt_S_EcNo"
        Me.txt_S_EcNo.ReadOnly = true
        Me.txt_S_EcNo.Size = New System.Drawing.Size(250, 23)
        Me.txt_S_EcNo.TabIndex = 32
        '
        'A_ElvInapplicability
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 12!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = true
        Me.ClientSize = New System.Drawing.Size(572, 622)
        Me.Controls.Add(Me.txt_S_EcNo)
        Me.Controls.Add(Me.txt_S_ReferenceTranslation)
        Me.Controls.Add(Me.txt_S_Text)
        Me.Controls.Add(Me.txt_S_Term)
        Me.Controls.Add(Me.txt_S_Sig)
        Me.Controls.Add(Me.txt_S_Substance4)
        Me.Controls.Add(Me.txt_S_Substance3)
        Me.Controls.Add(Me.txt_S_Substance2)
        Me.Controls.Add(Me.txt_S_Substance1)
        Me.Controls.Add(Me.txt_S_Vehicle)
        Me.Controls.Add(Me.txt_S_Parts)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.chk_S_Parts)
        Me.Controls.Add(Me.chk_S_Vehicle)
        Me.Controls.Add(Me.chk_S_Substance4)
        Me.Controls.Add(Me.chk_S_Substance3)
        Me.Controls.Add(Me.chk_S_Substance2)
        Me.Controls.Add(Me.chk_S_Substance1)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.txt_EcNo)
        Me.Controls.Add(Me.txt_S_ReferenceTran)
        Me.Controls.Add(Me.txt_Text)
        Me.Controls.Add(Me.txt_Term)
        Me.Controls.Add(Me.txt_S_Sign)
        Me.Controls.Add(Me.gbx_Search)
        Me.Controls.Add(Me.gbx_SelectCondition)
        Me.Controls.Add(Me.txt_VisibleWord)
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Name = "A_ElvInapplicability"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ELV適用除外の選択"
        Me.gbx_SelectCondition.ResumeLayout(false)
        Me.gbx_SelectCondition.PerformLayout
        Me.gbx_Search.ResumeLayout(false)
        Me.gbx_Search.PerformLayout
        Me.gbx_SelectVis.ResumeLayout(false)
        Me.gbx_SelectVis.PerformLayout
        Me.gbx_Term.ResumeLayout(false)
        Me.gbx_Term.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents txt_VisibleWord As System.Windows.Forms.Label          '表示語
    Friend WithEvents gbx_SelectCondition As System.Windows.Forms.GroupBox   '選択条件GroupBox
    Friend WithEvents rad_SelectionCondition3 As System.Windows.Forms.RadioButton    '成分選択ラジオ３
    Friend WithEvents rad_SelectionCondition2 As System.Windows.Forms.RadioButton    '成分選択ラジオ２
    Friend WithEvents rad_SelectionCondition1 As System.Windows.Forms.RadioButton    '成分選択ラジオ１
    Friend WithEvents gbx_Search As System.Windows.Forms.GroupBox       '絞込みGroupBox
    Friend WithEvents gbx_SelectVis As System.Windows.Forms.GroupBox         '表示用選択GroupBox
    '表示用選択ラジオ４
    Friend WithEvents rad_InapplicabilityNarrowDown4 As System.Windows.Forms.RadioButton
    '表示用選択ラジオ３
    Friend WithEvents rad_InapplicabilityNarrowDown3 As System.Windows.Forms.RadioButton
    '表示用選択ラジオ２
    Friend WithEvents rad_InapplicabilityNarrowDown2 As System.Windows.Forms.RadioButton
    '表示用選択ラジオ１
    Friend WithEvents rad_InapplicabilityNarrowDown1 As System.Windows.Forms.RadioButton
    Friend WithEvents gbx_Term As System.Windows.Forms.GroupBox              '期間GroupBox
    Friend WithEvents rad_Term2 As System.Windows.Forms.RadioButton          '期間ラジオ２
    Friend WithEvents rad_Term1 As System.Windows.Forms.RadioButton          '期間ラジオ１
    Friend WithEvents txt_S_Sign As System.Windows.Forms.Label               '記号
    Friend WithEvents txt_Term As System.Windows.Forms.Label                 '期限
    Friend WithEvents txt_Text As System.Windows.Forms.Label                 '原文
    Friend WithEvents txt_S_ReferenceTran As System.Windows.Forms.Label      '参考訳
    Friend WithEvents txt_EcNo As System.Windows.Forms.Label                 'ECナンバー
    Friend WithEvents btn_Selection As System.Windows.Forms.Button           '選択ボタン
    Friend WithEvents btn_Clear As System.Windows.Forms.Button               'クリアボタン
    Friend WithEvents chk_S_Substance1 As System.Windows.Forms.CheckBox      '化学物質１
    Friend WithEvents chk_S_Substance2 As System.Windows.Forms.CheckBox      '化学物質２
    Friend WithEvents chk_S_Substance3 As System.Windows.Forms.CheckBox      '化学物質３
    Friend WithEvents chk_S_Vehicle As System.Windows.Forms.CheckBox         '車両本体
    Friend WithEvents chk_S_Parts As System.Windows.Forms.CheckBox           '保守部品
    Friend WithEvents Label21 As System.Windows.Forms.Label                  'ELV
    Friend WithEvents btn_RefersKey As System.Windows.Forms.Button           '文字検索ボタン
    Friend WithEvents btn_Release As System.Windows.Forms.Button             '解除ボタン
    Friend WithEvents chk_S_Substance4 As System.Windows.Forms.CheckBox      '化学物質４
    Friend WithEvents ListView1 As System.Windows.Forms.ListView             'ListView
    Friend WithEvents txt_S_Parts As System.Windows.Forms.Label              '保守部品
    Friend WithEvents txt_S_Vehicle As System.Windows.Forms.Label            '車両本体
    Friend WithEvents txt_S_Substance1 As System.Windows.Forms.Label         '化学物質１
    Friend WithEvents txt_S_Substance2 As System.Windows.Forms.Label         '化学物質２
    Friend WithEvents txt_S_Substance3 As System.Windows.Forms.Label         '化学物質３
    Friend WithEvents txt_S_Substance4 As System.Windows.Forms.Label         '化学物質４
    Friend WithEvents txt_SearchKey As Common.CustomTextBox                  '文字検索テキスト
    Friend WithEvents txt_S_Sig As Common.CustomTextBox                      '記号
    Friend WithEvents txt_S_Term As Common.CustomTextBox                     '期限
    Friend WithEvents txt_S_Text As Common.CustomTextBox                     '原文
    Friend WithEvents txt_S_ReferenceTranslation As Common.CustomTextBox     '参考訳
    Friend WithEvents txt_S_EcNo As Common.CustomTextBox                     'ECナンバー
    Friend WithEvents lbl_WordSelect As System.Windows.Forms.Label       '検索ラベル

End Class
