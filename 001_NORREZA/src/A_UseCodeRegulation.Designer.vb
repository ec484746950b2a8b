<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class A_UseCodeRegulation
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_UseCodeRegulation))
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.dataGridView = New System.Windows.Forms.DataGridView()
        Me.grp_SelectTerm = New System.Windows.Forms.GroupBox()
        Me.rad_Term2 = New System.Windows.Forms.RadioButton()
        Me.rad_Term1 = New System.Windows.Forms.RadioButton()
        Me.btn_usecheck = New System.Windows.Forms.CheckBox()
        Me.btn_usecheck_info_1 = New System.Windows.Forms.Label()
        Me.btn_usecheck_info_2 = New System.Windows.Forms.Label()
        Me.Column1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.lbl_LawsRegulations = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_displayString = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_UseName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_SelectTerm.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(424, 347)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(58, 24)
        Me.btn_Selection.TabIndex = 11
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = False
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(497, 347)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(58, 24)
        Me.btn_Clear.TabIndex = 12
        Me.btn_Clear.Text = "クリア"
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'dataGridView
        '
        Me.dataGridView.AllowUserToAddRows = False
        Me.dataGridView.AllowUserToDeleteRows = False
        Me.dataGridView.AllowUserToResizeColumns = False
        Me.dataGridView.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dataGridView.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCellsExceptHeaders
        Me.dataGridView.BackgroundColor = System.Drawing.Color.White
        Me.dataGridView.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dataGridView.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dataGridView.ColumnHeadersHeight = 20
        Me.dataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.lbl_LawsRegulations, Me.lbl_displayString, Me.lbl_UseName})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dataGridView.DefaultCellStyle = DataGridViewCellStyle4
        Me.dataGridView.EnableHeadersVisualStyles = False
        Me.dataGridView.GridColor = System.Drawing.Color.White
        Me.dataGridView.Location = New System.Drawing.Point(12, 68)
        Me.dataGridView.Name = "dataGridView"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataGridView.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dataGridView.RowHeadersVisible = False
        Me.dataGridView.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dataGridView.RowTemplate.Height = 21
        Me.dataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGridView.ShowCellErrors = False
        Me.dataGridView.Size = New System.Drawing.Size(543, 266)
        Me.dataGridView.TabIndex = 100
        '
        'grp_SelectTerm
        '
        Me.grp_SelectTerm.Controls.Add(Me.rad_Term2)
        Me.grp_SelectTerm.Controls.Add(Me.rad_Term1)
        Me.grp_SelectTerm.Location = New System.Drawing.Point(12, 334)
        Me.grp_SelectTerm.Name = "grp_SelectTerm"
        Me.grp_SelectTerm.Size = New System.Drawing.Size(356, 41)
        Me.grp_SelectTerm.TabIndex = 101
        Me.grp_SelectTerm.TabStop = False
        '
        'rad_Term2
        '
        Me.rad_Term2.Location = New System.Drawing.Point(195, 14)
        Me.rad_Term2.Name = "rad_Term2"
        Me.rad_Term2.Size = New System.Drawing.Size(140, 20)
        Me.rad_Term2.TabIndex = 2
        Me.rad_Term2.TabStop = True
        Me.rad_Term2.Text = "Out Of Period"
        Me.rad_Term2.UseVisualStyleBackColor = True
        '
        'rad_Term1
        '
        Me.rad_Term1.Location = New System.Drawing.Point(27, 14)
        Me.rad_Term1.Name = "rad_Term1"
        Me.rad_Term1.Size = New System.Drawing.Size(141, 20)
        Me.rad_Term1.TabIndex = 1
        Me.rad_Term1.TabStop = True
        Me.rad_Term1.Text = "Within the period"
        Me.rad_Term1.UseVisualStyleBackColor = True
        '
        'btn_usecheck
        '
        Me.btn_usecheck.Location = New System.Drawing.Point(13, 4)
        Me.btn_usecheck.Name = "btn_usecheck"
        Me.btn_usecheck.Size = New System.Drawing.Size(542, 18)
        Me.btn_usecheck.TabIndex = 102
        Me.btn_usecheck.Text = "複数の用途コード選択を許可する。（ctr+クリックで選択可能）"
        Me.btn_usecheck.UseVisualStyleBackColor = True
        '
        'btn_usecheck_info_1
        '
        Me.btn_usecheck_info_1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_usecheck_info_1.Location = New System.Drawing.Point(0, 28)
        Me.btn_usecheck_info_1.Name = "btn_usecheck_info_1"
        Me.btn_usecheck_info_1.Size = New System.Drawing.Size(72, 37)
        Me.btn_usecheck_info_1.TabIndex = 103
        Me.btn_usecheck_info_1.Text = "(注意)"
        '
        'btn_usecheck_info_2
        '
        Me.btn_usecheck_info_2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_usecheck_info_2.Location = New System.Drawing.Point(62, 28)
        Me.btn_usecheck_info_2.Name = "btn_usecheck_info_2"
        Me.btn_usecheck_info_2.Size = New System.Drawing.Size(496, 37)
        Me.btn_usecheck_info_2.TabIndex = 104
        Me.btn_usecheck_info_2.Text = "報告単位（均質材料/部品/製品）で行をわけた上で、用途コードの複数設定が必要な場合のみ利用して下さい。"
        '
        'Column1
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = False
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column1.HeaderText = ""
        Me.Column1.Name = "Column1"
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column1.Visible = False
        Me.Column1.Width = 20
        '
        'lbl_LawsRegulations
        '
        Me.lbl_LawsRegulations.DataPropertyName = "法規制"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_LawsRegulations.DefaultCellStyle = DataGridViewCellStyle5
        Me.lbl_LawsRegulations.HeaderText = "法規制"
        Me.lbl_LawsRegulations.Name = "lbl_LawsRegulations"
        Me.lbl_LawsRegulations.ReadOnly = True
        Me.lbl_LawsRegulations.Width = 125
        '
        'lbl_displayString
        '
        Me.lbl_displayString.DataPropertyName = "表示記号"
        DataGridViewCellStyle6.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_displayString.DefaultCellStyle = DataGridViewCellStyle6
        Me.lbl_displayString.HeaderText = "表示記号"
        Me.lbl_displayString.Name = "lbl_displayString"
        Me.lbl_displayString.ReadOnly = True
        Me.lbl_displayString.Width = 105
        '
        'lbl_UseName
        '
        Me.lbl_UseName.DataPropertyName = "説明"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.lbl_UseName.DefaultCellStyle = DataGridViewCellStyle7
        Me.lbl_UseName.HeaderText = "説明"
        Me.lbl_UseName.Name = "lbl_UseName"
        Me.lbl_UseName.ReadOnly = True
        Me.lbl_UseName.Width = 293
        '
        'A_UseCodeRegulation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 380)
        Me.Controls.Add(Me.btn_usecheck_info_2)
        Me.Controls.Add(Me.btn_usecheck_info_1)
        Me.Controls.Add(Me.btn_usecheck)
        Me.Controls.Add(Me.grp_SelectTerm)
        Me.Controls.Add(Me.dataGridView)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Clear)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "A_UseCodeRegulation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "用途コード選択"
        CType(Me.dataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_SelectTerm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Selection As System.Windows.Forms.Button
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents dataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents grp_SelectTerm As System.Windows.Forms.GroupBox
    Friend WithEvents rad_Term2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Term1 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_usecheck As System.Windows.Forms.CheckBox
    Friend WithEvents btn_usecheck_info_1 As System.Windows.Forms.Label
    Friend WithEvents btn_usecheck_info_2 As System.Windows.Forms.Label
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lbl_LawsRegulations As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_displayString As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_UseName As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
