<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_SubstanceGSelect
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
        Me.lbl_SearchKey = New System.Windows.Forms.Label()
        Me.txt_SearchKey = New System.Windows.Forms.TextBox()
        Me.btn_Search = New System.Windows.Forms.Button()
        Me.dgv_Substance = New System.Windows.Forms.DataGridView()
        Me.col_CasNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_SubstanceName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_SubstanceGroup = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        CType(Me.dgv_Substance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_SearchKey
        '
        Me.lbl_SearchKey.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SearchKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SearchKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SearchKey.Location = New System.Drawing.Point(12, 12)
        Me.lbl_SearchKey.Name = "lbl_SearchKey"
        Me.lbl_SearchKey.Size = New System.Drawing.Size(190, 23)
        Me.lbl_SearchKey.TabIndex = 10
        Me.lbl_SearchKey.Text = "検索キー(CAS番号・物質名)"
        Me.lbl_SearchKey.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SearchKey
        '
        Me.txt_SearchKey.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SearchKey.Location = New System.Drawing.Point(201, 12)
        Me.txt_SearchKey.Name = "txt_SearchKey"
        Me.txt_SearchKey.Size = New System.Drawing.Size(370, 23)
        Me.txt_SearchKey.TabIndex = 0
        '
        'btn_Search
        '
        Me.btn_Search.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Search.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Search.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Search.Location = New System.Drawing.Point(577, 10)
        Me.btn_Search.Name = "btn_Search"
        Me.btn_Search.Size = New System.Drawing.Size(90, 26)
        Me.btn_Search.TabIndex = 1
        Me.btn_Search.Text = "検索"
        Me.btn_Search.UseVisualStyleBackColor = False
        '
        'dgv_Substance
        '
        Me.dgv_Substance.AllowUserToAddRows = False
        Me.dgv_Substance.AllowUserToDeleteRows = False
        Me.dgv_Substance.AllowUserToResizeRows = False
        Me.dgv_Substance.BackgroundColor = System.Drawing.Color.White
        Me.dgv_Substance.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv_Substance.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_CasNo, Me.col_SubstanceName, Me.col_SubstanceGroup})
        Me.dgv_Substance.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.dgv_Substance.Location = New System.Drawing.Point(12, 44)
        Me.dgv_Substance.MultiSelect = False
        Me.dgv_Substance.Name = "dgv_Substance"
        Me.dgv_Substance.ReadOnly = True
        Me.dgv_Substance.RowHeadersVisible = False
        Me.dgv_Substance.RowTemplate.Height = 21
        Me.dgv_Substance.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv_Substance.Size = New System.Drawing.Size(655, 330)
        Me.dgv_Substance.TabIndex = 2
        '
        'col_CasNo
        '
        Me.col_CasNo.DataPropertyName = "CAS番号"
        Me.col_CasNo.HeaderText = "CAS番号"
        Me.col_CasNo.Name = "col_CasNo"
        Me.col_CasNo.ReadOnly = True
        Me.col_CasNo.Width = 120
        '
        'col_SubstanceName
        '
        Me.col_SubstanceName.DataPropertyName = "物質名日"
        Me.col_SubstanceName.HeaderText = "物質名"
        Me.col_SubstanceName.Name = "col_SubstanceName"
        Me.col_SubstanceName.ReadOnly = True
        Me.col_SubstanceName.Width = 300
        '
        'col_SubstanceGroup
        '
        Me.col_SubstanceGroup.DataPropertyName = "参考物質群名日"
        Me.col_SubstanceGroup.HeaderText = "参考物質群名"
        Me.col_SubstanceGroup.Name = "col_SubstanceGroup"
        Me.col_SubstanceGroup.ReadOnly = True
        Me.col_SubstanceGroup.Width = 210
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(477, 382)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(90, 26)
        Me.btn_Selection.TabIndex = 3
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(577, 382)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(90, 26)
        Me.btn_Cancel.TabIndex = 4
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'A_SubstanceGSelect
        '
        Me.AcceptButton = Me.btn_Search
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(679, 420)
        Me.Controls.Add(Me.lbl_SearchKey)
        Me.Controls.Add(Me.txt_SearchKey)
        Me.Controls.Add(Me.btn_Search)
        Me.Controls.Add(Me.dgv_Substance)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "A_SubstanceGSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "物質選択"
        CType(Me.dgv_Substance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_SearchKey As System.Windows.Forms.Label
    Friend WithEvents txt_SearchKey As System.Windows.Forms.TextBox
    Friend WithEvents btn_Search As System.Windows.Forms.Button
    Friend WithEvents dgv_Substance As System.Windows.Forms.DataGridView
    Friend WithEvents col_CasNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_SubstanceName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_SubstanceGroup As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_Selection As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
