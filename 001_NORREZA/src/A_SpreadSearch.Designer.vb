<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_SpreadSearch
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
        Me.lbl_SearchText = New System.Windows.Forms.Label()
        Me.txt_SearchText = New System.Windows.Forms.TextBox()
        Me.btn_SearchNext = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_SearchText
        '
        Me.lbl_SearchText.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SearchText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SearchText.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SearchText.Location = New System.Drawing.Point(12, 15)
        Me.lbl_SearchText.Name = "lbl_SearchText"
        Me.lbl_SearchText.Size = New System.Drawing.Size(110, 23)
        Me.lbl_SearchText.TabIndex = 3
        Me.lbl_SearchText.Text = "検索する文字列"
        Me.lbl_SearchText.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SearchText
        '
        Me.txt_SearchText.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SearchText.Location = New System.Drawing.Point(121, 15)
        Me.txt_SearchText.Name = "txt_SearchText"
        Me.txt_SearchText.Size = New System.Drawing.Size(266, 23)
        Me.txt_SearchText.TabIndex = 0
        '
        'btn_SearchNext
        '
        Me.btn_SearchNext.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_SearchNext.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_SearchNext.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_SearchNext.Location = New System.Drawing.Point(181, 52)
        Me.btn_SearchNext.Name = "btn_SearchNext"
        Me.btn_SearchNext.Size = New System.Drawing.Size(100, 26)
        Me.btn_SearchNext.TabIndex = 1
        Me.btn_SearchNext.Text = "次を検索"
        Me.btn_SearchNext.UseVisualStyleBackColor = False
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(287, 52)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(100, 26)
        Me.btn_Cancel.TabIndex = 2
        Me.btn_Cancel.Text = "閉じる"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'A_SpreadSearch
        '
        Me.AcceptButton = Me.btn_SearchNext
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(399, 90)
        Me.Controls.Add(Me.lbl_SearchText)
        Me.Controls.Add(Me.txt_SearchText)
        Me.Controls.Add(Me.btn_SearchNext)
        Me.Controls.Add(Me.btn_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "A_SpreadSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "検索"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_SearchText As System.Windows.Forms.Label
    Friend WithEvents txt_SearchText As System.Windows.Forms.TextBox
    Friend WithEvents btn_SearchNext As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
End Class
