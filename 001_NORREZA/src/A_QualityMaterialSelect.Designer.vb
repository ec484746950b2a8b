<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_QualityMaterialSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_QualityMaterialSelect))
        Me.lbl_QualityMaterialSelection = New System.Windows.Forms.Label()
        Me.lbl_QualityMaterialUse = New System.Windows.Forms.Label()
        Me.list_QualityMaterialUse = New System.Windows.Forms.ListBox()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.lbl_QualityMaterial = New System.Windows.Forms.Label()
        Me.list_QualityMaterial = New System.Windows.Forms.ListBox()
        Me.lbl_S_QualityMaterialUse = New System.Windows.Forms.Label()
        Me.txt_S_QualityMaterialUse = New Common.CustomTextBox()
        Me.txt_S_ClassCode = New Common.CustomTextBox()
        Me.lbl_S_ClassCode = New System.Windows.Forms.Label()
        Me.txt_S_QualityMaterialName = New Common.CustomTextBox()
        Me.lbl_S_QualityMaterialName = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.lbl_Ver = New System.Windows.Forms.Label()
        Me.lbl_MaterialVer = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_QualityMaterialSelection
        '
        Me.lbl_QualityMaterialSelection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_QualityMaterialSelection.Location = New System.Drawing.Point(12, 9)
        Me.lbl_QualityMaterialSelection.Name = "lbl_QualityMaterialSelection"
        Me.lbl_QualityMaterialSelection.Size = New System.Drawing.Size(299, 23)
        Me.lbl_QualityMaterialSelection.TabIndex = 0
        Me.lbl_QualityMaterialSelection.Text = "材質用途と材質の選択をしてください。"
        Me.lbl_QualityMaterialSelection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_QualityMaterialUse
        '
        Me.lbl_QualityMaterialUse.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_QualityMaterialUse.Location = New System.Drawing.Point(4, 42)
        Me.lbl_QualityMaterialUse.Name = "lbl_QualityMaterialUse"
        Me.lbl_QualityMaterialUse.Size = New System.Drawing.Size(118, 23)
        Me.lbl_QualityMaterialUse.TabIndex = 0
        Me.lbl_QualityMaterialUse.Text = "Usage of material"
        Me.lbl_QualityMaterialUse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'list_QualityMaterialUse
        '
        Me.list_QualityMaterialUse.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.list_QualityMaterialUse.FormattingEnabled = True
        Me.list_QualityMaterialUse.ItemHeight = 17
        Me.list_QualityMaterialUse.Items.AddRange(New Object() {"1:A", "2.", "3.", "4.", "5.", "6.", "7.", "8.", "9.", "10.", "11.", "12."})
        Me.list_QualityMaterialUse.Location = New System.Drawing.Point(129, 45)
        Me.list_QualityMaterialUse.Name = "list_QualityMaterialUse"
        Me.list_QualityMaterialUse.ScrollAlwaysVisible = True
        Me.list_QualityMaterialUse.Size = New System.Drawing.Size(316, 106)
        Me.list_QualityMaterialUse.TabIndex = 1
        '
        'lbl_QualityMaterial
        '
        Me.lbl_QualityMaterial.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_QualityMaterial.Location = New System.Drawing.Point(4, 163)
        Me.lbl_QualityMaterial.Name = "lbl_QualityMaterial"
        Me.lbl_QualityMaterial.Size = New System.Drawing.Size(118, 23)
        Me.lbl_QualityMaterial.TabIndex = 2
        Me.lbl_QualityMaterial.Text = "材質"
        Me.lbl_QualityMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'list_QualityMaterial
        '
        Me.list_QualityMaterial.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.list_QualityMaterial.FormattingEnabled = True
        Me.list_QualityMaterial.ItemHeight = 17
        Me.list_QualityMaterial.Location = New System.Drawing.Point(129, 163)
        Me.list_QualityMaterial.Name = "list_QualityMaterial"
        Me.list_QualityMaterial.ScrollAlwaysVisible = True
        Me.list_QualityMaterial.Size = New System.Drawing.Size(444, 174)
        Me.list_QualityMaterial.TabIndex = 3
        '
        'lbl_S_QualityMaterialUse
        '
        Me.lbl_S_QualityMaterialUse.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_QualityMaterialUse.Location = New System.Drawing.Point(4, 357)
        Me.lbl_S_QualityMaterialUse.Name = "lbl_S_QualityMaterialUse"
        Me.lbl_S_QualityMaterialUse.Size = New System.Drawing.Size(118, 23)
        Me.lbl_S_QualityMaterialUse.TabIndex = 4
        Me.lbl_S_QualityMaterialUse.Text = "材質用途"
        Me.lbl_S_QualityMaterialUse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_S_QualityMaterialUse
        '
        Me.txt_S_QualityMaterialUse.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_QualityMaterialUse.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_QualityMaterialUse.ConAutoSize = False
        Me.txt_S_QualityMaterialUse.Enabled = False
        Me.txt_S_QualityMaterialUse.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_QualityMaterialUse.Location = New System.Drawing.Point(129, 360)
        Me.txt_S_QualityMaterialUse.Name = "txt_S_QualityMaterialUse"
        Me.txt_S_QualityMaterialUse.ReadOnly = True
        Me.txt_S_QualityMaterialUse.Size = New System.Drawing.Size(329, 19)
        Me.txt_S_QualityMaterialUse.TabIndex = 48
        '
        'txt_S_ClassCode
        '
        Me.txt_S_ClassCode.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_ClassCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_ClassCode.ConAutoSize = False
        Me.txt_S_ClassCode.Enabled = False
        Me.txt_S_ClassCode.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_ClassCode.Location = New System.Drawing.Point(129, 389)
        Me.txt_S_ClassCode.Name = "txt_S_ClassCode"
        Me.txt_S_ClassCode.ReadOnly = True
        Me.txt_S_ClassCode.Size = New System.Drawing.Size(118, 19)
        Me.txt_S_ClassCode.TabIndex = 50
        '
        'lbl_S_ClassCode
        '
        Me.lbl_S_ClassCode.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_ClassCode.Location = New System.Drawing.Point(4, 387)
        Me.lbl_S_ClassCode.Name = "lbl_S_ClassCode"
        Me.lbl_S_ClassCode.Size = New System.Drawing.Size(118, 23)
        Me.lbl_S_ClassCode.TabIndex = 49
        Me.lbl_S_ClassCode.Text = "分類記号"
        Me.lbl_S_ClassCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_S_QualityMaterialName
        '
        Me.txt_S_QualityMaterialName.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_QualityMaterialName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_QualityMaterialName.ConAutoSize = False
        Me.txt_S_QualityMaterialName.Enabled = False
        Me.txt_S_QualityMaterialName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_S_QualityMaterialName.Location = New System.Drawing.Point(129, 418)
        Me.txt_S_QualityMaterialName.Name = "txt_S_QualityMaterialName"
        Me.txt_S_QualityMaterialName.ReadOnly = True
        Me.txt_S_QualityMaterialName.Size = New System.Drawing.Size(454, 19)
        Me.txt_S_QualityMaterialName.TabIndex = 52
        '
        'lbl_S_QualityMaterialName
        '
        Me.lbl_S_QualityMaterialName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_S_QualityMaterialName.Location = New System.Drawing.Point(4, 416)
        Me.lbl_S_QualityMaterialName.Name = "lbl_S_QualityMaterialName"
        Me.lbl_S_QualityMaterialName.Size = New System.Drawing.Size(118, 23)
        Me.lbl_S_QualityMaterialName.TabIndex = 51
        Me.lbl_S_QualityMaterialName.Text = "材質名称"
        Me.lbl_S_QualityMaterialName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(463, 449)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 26)
        Me.btn_Cancel.TabIndex = 53
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(354, 449)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(100, 26)
        Me.btn_Selection.TabIndex = 54
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = False
        '
        'lbl_Ver
        '
        Me.lbl_Ver.AutoSize = True
        Me.lbl_Ver.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Ver.Location = New System.Drawing.Point(479, 137)
        Me.lbl_Ver.Name = "lbl_Ver"
        Me.lbl_Ver.Size = New System.Drawing.Size(53, 17)
        Me.lbl_Ver.TabIndex = 107
        Me.lbl_Ver.Text = "Ver.1.00"
        '
        'lbl_MaterialVer
        '
        Me.lbl_MaterialVer.AutoSize = True
        Me.lbl_MaterialVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MaterialVer.Location = New System.Drawing.Point(478, 121)
        Me.lbl_MaterialVer.Name = "lbl_MaterialVer"
        Me.lbl_MaterialVer.Size = New System.Drawing.Size(50, 17)
        Me.lbl_MaterialVer.TabIndex = 106
        Me.lbl_MaterialVer.Text = "Material"
        '
        'A_QualityMaterialSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(595, 482)
        Me.Controls.Add(Me.lbl_Ver)
        Me.Controls.Add(Me.lbl_MaterialVer)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.txt_S_QualityMaterialName)
        Me.Controls.Add(Me.lbl_S_QualityMaterialName)
        Me.Controls.Add(Me.txt_S_ClassCode)
        Me.Controls.Add(Me.lbl_S_ClassCode)
        Me.Controls.Add(Me.txt_S_QualityMaterialUse)
        Me.Controls.Add(Me.lbl_S_QualityMaterialUse)
        Me.Controls.Add(Me.list_QualityMaterial)
        Me.Controls.Add(Me.lbl_QualityMaterial)
        Me.Controls.Add(Me.list_QualityMaterialUse)
        Me.Controls.Add(Me.lbl_QualityMaterialUse)
        Me.Controls.Add(Me.lbl_QualityMaterialSelection)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "A_QualityMaterialSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "材質コード選択"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_QualityMaterialSelection As System.Windows.Forms.Label
    Friend WithEvents lbl_QualityMaterialUse As System.Windows.Forms.Label
    Friend WithEvents list_QualityMaterialUse As System.Windows.Forms.ListBox
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents lbl_QualityMaterial As System.Windows.Forms.Label
    Friend WithEvents list_QualityMaterial As System.Windows.Forms.ListBox
    Friend WithEvents lbl_S_QualityMaterialUse As System.Windows.Forms.Label
    Friend WithEvents lbl_S_ClassCode As System.Windows.Forms.Label
    Friend WithEvents lbl_S_QualityMaterialName As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Selection As System.Windows.Forms.Button
    Friend WithEvents txt_S_QualityMaterialUse As Common.CustomTextBox
    Friend WithEvents txt_S_ClassCode As Common.CustomTextBox
    Friend WithEvents txt_S_QualityMaterialName As Common.CustomTextBox
    Friend WithEvents lbl_Ver As Label
    Friend WithEvents lbl_MaterialVer As Label
End Class
