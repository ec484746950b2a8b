<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_UseCodeSelect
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_UseCodeSelect))
        Me.lbl_UseCodeType = New System.Windows.Forms.Label()
        Me.lbl_VisibleWord = New System.Windows.Forms.Label()
        Me.ListViewSubstance = New System.Windows.Forms.ListView()
        Me.lbl_EffectDay = New System.Windows.Forms.Label()
        Me.btn_Selection = New System.Windows.Forms.Button()
        Me.btn_Clear = New System.Windows.Forms.Button()
        Me.lbl_ReferenceTran = New System.Windows.Forms.Label()
        Me.lbl_Original = New System.Windows.Forms.Label()
        Me.lbl_Deadline = New System.Windows.Forms.Label()
        Me.lbl_Sign = New System.Windows.Forms.Label()
        Me.lbl_SelectedText = New System.Windows.Forms.Label()
        Me.txt_Sign = New Common.CustomTextBox()
        Me.txt_S_IssueDate = New Common.CustomTextBox()
        Me.txt_Deadline = New Common.CustomTextBox()
        Me.txt_Original = New Common.CustomTextBox()
        Me.txt_ReferenceTran = New Common.CustomTextBox()
        Me.SuspendLayout()
        '
        'lbl_UseCodeType
        '
        Me.lbl_UseCodeType.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UseCodeType.Location = New System.Drawing.Point(7, 2)
        Me.lbl_UseCodeType.Name = "lbl_UseCodeType"
        Me.lbl_UseCodeType.Size = New System.Drawing.Size(553, 29)
        Me.lbl_UseCodeType.TabIndex = 84
        Me.lbl_UseCodeType.Text = "EU06:POPs"
        '
        'lbl_VisibleWord
        '
        Me.lbl_VisibleWord.Location = New System.Drawing.Point(6, 64)
        Me.lbl_VisibleWord.Name = "lbl_VisibleWord"
        Me.lbl_VisibleWord.Size = New System.Drawing.Size(554, 50)
        Me.lbl_VisibleWord.TabIndex = 85
        Me.lbl_VisibleWord.Text = "物質用途の選択をしてください。該当が無い場合は、XX-99を、本AISで報告しようとしている成形品にとって" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "該当の判断ができない場合" &
    "はXX-0を選択してください。"
        '
        'ListViewSubstance
        '
        Me.ListViewSubstance.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ListViewSubstance.FullRowSelect = True
        Me.ListViewSubstance.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewSubstance.HideSelection = False
        Me.ListViewSubstance.Location = New System.Drawing.Point(9, 119)
        Me.ListViewSubstance.MultiSelect = False
        Me.ListViewSubstance.Name = "ListViewSubstance"
        Me.ListViewSubstance.Size = New System.Drawing.Size(551, 148)
        Me.ListViewSubstance.TabIndex = 0
        Me.ListViewSubstance.UseCompatibleStateImageBehavior = False
        Me.ListViewSubstance.View = System.Windows.Forms.View.Details
        '
        'lbl_EffectDay
        '
        Me.lbl_EffectDay.Location = New System.Drawing.Point(203, 278)
        Me.lbl_EffectDay.Name = "lbl_EffectDay"
        Me.lbl_EffectDay.Size = New System.Drawing.Size(76, 17)
        Me.lbl_EffectDay.TabIndex = 97
        Me.lbl_EffectDay.Text = "発効日"
        Me.lbl_EffectDay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_Selection
        '
        Me.btn_Selection.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Selection.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Selection.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Selection.Location = New System.Drawing.Point(405, 439)
        Me.btn_Selection.Name = "btn_Selection"
        Me.btn_Selection.Size = New System.Drawing.Size(58, 24)
        Me.btn_Selection.TabIndex = 7
        Me.btn_Selection.Text = "選択"
        Me.btn_Selection.UseVisualStyleBackColor = False
        '
        'btn_Clear
        '
        Me.btn_Clear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Clear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Clear.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Clear.Location = New System.Drawing.Point(478, 439)
        Me.btn_Clear.Name = "btn_Clear"
        Me.btn_Clear.Size = New System.Drawing.Size(58, 24)
        Me.btn_Clear.TabIndex = 8
        Me.btn_Clear.Text = "クリア"
        Me.btn_Clear.UseVisualStyleBackColor = False
        '
        'lbl_ReferenceTran
        '
        Me.lbl_ReferenceTran.Location = New System.Drawing.Point(12, 374)
        Me.lbl_ReferenceTran.Name = "lbl_ReferenceTran"
        Me.lbl_ReferenceTran.Size = New System.Drawing.Size(76, 17)
        Me.lbl_ReferenceTran.TabIndex = 90
        Me.lbl_ReferenceTran.Text = "参考訳"
        Me.lbl_ReferenceTran.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Original
        '
        Me.lbl_Original.Location = New System.Drawing.Point(11, 307)
        Me.lbl_Original.Name = "lbl_Original"
        Me.lbl_Original.Size = New System.Drawing.Size(76, 17)
        Me.lbl_Original.TabIndex = 89
        Me.lbl_Original.Text = "原文"
        Me.lbl_Original.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Deadline
        '
        Me.lbl_Deadline.Location = New System.Drawing.Point(343, 278)
        Me.lbl_Deadline.Name = "lbl_Deadline"
        Me.lbl_Deadline.Size = New System.Drawing.Size(76, 17)
        Me.lbl_Deadline.TabIndex = 88
        Me.lbl_Deadline.Text = "期限"
        Me.lbl_Deadline.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Sign
        '
        Me.lbl_Sign.Location = New System.Drawing.Point(11, 277)
        Me.lbl_Sign.Name = "lbl_Sign"
        Me.lbl_Sign.Size = New System.Drawing.Size(76, 17)
        Me.lbl_Sign.TabIndex = 87
        Me.lbl_Sign.Text = "記号"
        Me.lbl_Sign.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SelectedText
        '
        Me.lbl_SelectedText.Font = New System.Drawing.Font("メイリオ", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SelectedText.Location = New System.Drawing.Point(7, 32)
        Me.lbl_SelectedText.Name = "lbl_SelectedText"
        Me.lbl_SelectedText.Size = New System.Drawing.Size(553, 29)
        Me.lbl_SelectedText.TabIndex = 99
        Me.lbl_SelectedText.Text = "0:PFOS(パーフルオロオクタンスルホン酸)"
        '
        'txt_Sign
        '
        Me.txt_Sign.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_Sign.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Sign.ConAutoSize = False
        Me.txt_Sign.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_Sign.Location = New System.Drawing.Point(94, 275)
        Me.txt_Sign.Multiline = True
        Me.txt_Sign.Name = "txt_Sign"
        Me.txt_Sign.ReadOnly = True
        Me.txt_Sign.Size = New System.Drawing.Size(118, 23)
        Me.txt_Sign.TabIndex = 2
        '
        'txt_S_IssueDate
        '
        Me.txt_S_IssueDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_S_IssueDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_S_IssueDate.ConAutoSize = False
        Me.txt_S_IssueDate.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_S_IssueDate.Location = New System.Drawing.Point(286, 275)
        Me.txt_S_IssueDate.Multiline = True
        Me.txt_S_IssueDate.Name = "txt_S_IssueDate"
        Me.txt_S_IssueDate.ReadOnly = True
        Me.txt_S_IssueDate.Size = New System.Drawing.Size(79, 23)
        Me.txt_S_IssueDate.TabIndex = 3
        '
        'txt_Deadline
        '
        Me.txt_Deadline.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_Deadline.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Deadline.ConAutoSize = False
        Me.txt_Deadline.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_Deadline.Location = New System.Drawing.Point(426, 275)
        Me.txt_Deadline.Multiline = True
        Me.txt_Deadline.Name = "txt_Deadline"
        Me.txt_Deadline.ReadOnly = True
        Me.txt_Deadline.Size = New System.Drawing.Size(79, 23)
        Me.txt_Deadline.TabIndex = 4
        '
        'txt_Original
        '
        Me.txt_Original.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_Original.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Original.ConAutoSize = False
        Me.txt_Original.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_Original.Location = New System.Drawing.Point(94, 305)
        Me.txt_Original.Multiline = True
        Me.txt_Original.Name = "txt_Original"
        Me.txt_Original.ReadOnly = True
        Me.txt_Original.Size = New System.Drawing.Size(410, 60)
        Me.txt_Original.TabIndex = 5
        '
        'txt_ReferenceTran
        '
        Me.txt_ReferenceTran.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ReferenceTran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ReferenceTran.ConAutoSize = False
        Me.txt_ReferenceTran.Font = New System.Drawing.Font("メイリオ", 8.25!)
        Me.txt_ReferenceTran.Location = New System.Drawing.Point(94, 372)
        Me.txt_ReferenceTran.Multiline = True
        Me.txt_ReferenceTran.Name = "txt_ReferenceTran"
        Me.txt_ReferenceTran.ReadOnly = True
        Me.txt_ReferenceTran.Size = New System.Drawing.Size(410, 60)
        Me.txt_ReferenceTran.TabIndex = 6
        '
        'A_UseCodeSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 471)
        Me.Controls.Add(Me.txt_ReferenceTran)
        Me.Controls.Add(Me.txt_Original)
        Me.Controls.Add(Me.txt_Deadline)
        Me.Controls.Add(Me.txt_S_IssueDate)
        Me.Controls.Add(Me.txt_Sign)
        Me.Controls.Add(Me.lbl_SelectedText)
        Me.Controls.Add(Me.lbl_EffectDay)
        Me.Controls.Add(Me.btn_Selection)
        Me.Controls.Add(Me.btn_Clear)
        Me.Controls.Add(Me.lbl_ReferenceTran)
        Me.Controls.Add(Me.lbl_Original)
        Me.Controls.Add(Me.lbl_Deadline)
        Me.Controls.Add(Me.lbl_Sign)
        Me.Controls.Add(Me.ListViewSubstance)
        Me.Controls.Add(Me.lbl_VisibleWord)
        Me.Controls.Add(Me.lbl_UseCodeType)
        Me.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "A_UseCodeSelect"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "物質用途の選択"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_UseCodeType As System.Windows.Forms.Label
    Friend WithEvents lbl_VisibleWord As System.Windows.Forms.Label
    Friend WithEvents ListViewSubstance As System.Windows.Forms.ListView
    Friend WithEvents lbl_EffectDay As System.Windows.Forms.Label
    Friend WithEvents btn_Selection As System.Windows.Forms.Button
    Friend WithEvents btn_Clear As System.Windows.Forms.Button
    Friend WithEvents lbl_ReferenceTran As System.Windows.Forms.Label
    Friend WithEvents lbl_Original As System.Windows.Forms.Label
    Friend WithEvents lbl_Deadline As System.Windows.Forms.Label
    Friend WithEvents lbl_Sign As System.Windows.Forms.Label
    Friend WithEvents lbl_SelectedText As System.Windows.Forms.Label
    Friend WithEvents txt_Sign As Common.CustomTextBox
    Friend WithEvents txt_S_IssueDate As Common.CustomTextBox
    Friend WithEvents txt_Deadline As Common.CustomTextBox
    Friend WithEvents txt_Original As Common.CustomTextBox
    Friend WithEvents txt_ReferenceTran As Common.CustomTextBox
End Class
