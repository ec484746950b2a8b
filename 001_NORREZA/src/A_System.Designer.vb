<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_System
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
        Me.lbl_HomePath = New System.Windows.Forms.Label()
        Me.txt_HomePath = New System.Windows.Forms.Label()
        Me.lbl_DataPath = New System.Windows.Forms.Label()
        Me.txt_DataPath = New System.Windows.Forms.Label()
        Me.lbl_DbName = New System.Windows.Forms.Label()
        Me.txt_DbName = New System.Windows.Forms.Label()
        Me.lbl_Language = New System.Windows.Forms.Label()
        Me.txt_Language = New System.Windows.Forms.Label()
        Me.lbl_ConsolidatedVer = New System.Windows.Forms.Label()
        Me.txt_ConsolidatedVer = New System.Windows.Forms.Label()
        Me.lbl_AreaVer = New System.Windows.Forms.Label()
        Me.txt_AreaVer = New System.Windows.Forms.Label()
        Me.lbl_SubstanceVer = New System.Windows.Forms.Label()
        Me.txt_SubstanceVer = New System.Windows.Forms.Label()
        Me.lbl_IECSubstanceListVer = New System.Windows.Forms.Label()
        Me.txt_IECSubstanceListVer = New System.Windows.Forms.Label()
        Me.lbl_MaterialListVer = New System.Windows.Forms.Label()
        Me.txt_MaterialListVer = New System.Windows.Forms.Label()
        Me.lbl_IECRelationVer = New System.Windows.Forms.Label()
        Me.txt_IECRelationVer = New System.Windows.Forms.Label()
        Me.lbl_OSVersion = New System.Windows.Forms.Label()
        Me.txt_OSVersion = New System.Windows.Forms.Label()
        Me.lbl_RuntimeVersion = New System.Windows.Forms.Label()
        Me.txt_RuntimeVersion = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_HomePath
        '
        Me.lbl_HomePath.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_HomePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_HomePath.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_HomePath.Location = New System.Drawing.Point(12, 9)
        Me.lbl_HomePath.Name = "lbl_HomePath"
        Me.lbl_HomePath.Size = New System.Drawing.Size(200, 23)
        Me.lbl_HomePath.TabIndex = 10
        Me.lbl_HomePath.Text = "プログラムフォルダ"
        Me.lbl_HomePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_HomePath
        '
        Me.txt_HomePath.AutoEllipsis = True
        Me.txt_HomePath.BackColor = System.Drawing.Color.White
        Me.txt_HomePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_HomePath.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_HomePath.Location = New System.Drawing.Point(211, 9)
        Me.txt_HomePath.Name = "txt_HomePath"
        Me.txt_HomePath.Size = New System.Drawing.Size(420, 23)
        Me.txt_HomePath.TabIndex = 11
        Me.txt_HomePath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_DataPath
        '
        Me.lbl_DataPath.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_DataPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DataPath.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DataPath.Location = New System.Drawing.Point(12, 31)
        Me.lbl_DataPath.Name = "lbl_DataPath"
        Me.lbl_DataPath.Size = New System.Drawing.Size(200, 23)
        Me.lbl_DataPath.TabIndex = 12
        Me.lbl_DataPath.Text = "データフォルダ"
        Me.lbl_DataPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_DataPath
        '
        Me.txt_DataPath.AutoEllipsis = True
        Me.txt_DataPath.BackColor = System.Drawing.Color.White
        Me.txt_DataPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DataPath.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_DataPath.Location = New System.Drawing.Point(211, 31)
        Me.txt_DataPath.Name = "txt_DataPath"
        Me.txt_DataPath.Size = New System.Drawing.Size(420, 23)
        Me.txt_DataPath.TabIndex = 13
        Me.txt_DataPath.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_DbName
        '
        Me.lbl_DbName.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_DbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_DbName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_DbName.Location = New System.Drawing.Point(12, 53)
        Me.lbl_DbName.Name = "lbl_DbName"
        Me.lbl_DbName.Size = New System.Drawing.Size(200, 23)
        Me.lbl_DbName.TabIndex = 14
        Me.lbl_DbName.Text = "データベース"
        Me.lbl_DbName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_DbName
        '
        Me.txt_DbName.AutoEllipsis = True
        Me.txt_DbName.BackColor = System.Drawing.Color.White
        Me.txt_DbName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DbName.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_DbName.Location = New System.Drawing.Point(211, 53)
        Me.txt_DbName.Name = "txt_DbName"
        Me.txt_DbName.Size = New System.Drawing.Size(420, 23)
        Me.txt_DbName.TabIndex = 15
        Me.txt_DbName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Language
        '
        Me.lbl_Language.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_Language.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_Language.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Language.Location = New System.Drawing.Point(12, 75)
        Me.lbl_Language.Name = "lbl_Language"
        Me.lbl_Language.Size = New System.Drawing.Size(200, 23)
        Me.lbl_Language.TabIndex = 16
        Me.lbl_Language.Text = "表示言語"
        Me.lbl_Language.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_Language
        '
        Me.txt_Language.AutoEllipsis = True
        Me.txt_Language.BackColor = System.Drawing.Color.White
        Me.txt_Language.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Language.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_Language.Location = New System.Drawing.Point(211, 75)
        Me.txt_Language.Name = "txt_Language"
        Me.txt_Language.Size = New System.Drawing.Size(420, 23)
        Me.txt_Language.TabIndex = 17
        Me.txt_Language.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ConsolidatedVer
        '
        Me.lbl_ConsolidatedVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ConsolidatedVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConsolidatedVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ConsolidatedVer.Location = New System.Drawing.Point(12, 97)
        Me.lbl_ConsolidatedVer.Name = "lbl_ConsolidatedVer"
        Me.lbl_ConsolidatedVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_ConsolidatedVer.TabIndex = 18
        Me.lbl_ConsolidatedVer.Text = "統合バージョン"
        Me.lbl_ConsolidatedVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ConsolidatedVer
        '
        Me.txt_ConsolidatedVer.AutoEllipsis = True
        Me.txt_ConsolidatedVer.BackColor = System.Drawing.Color.White
        Me.txt_ConsolidatedVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConsolidatedVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ConsolidatedVer.Location = New System.Drawing.Point(211, 97)
        Me.txt_ConsolidatedVer.Name = "txt_ConsolidatedVer"
        Me.txt_ConsolidatedVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_ConsolidatedVer.TabIndex = 19
        Me.txt_ConsolidatedVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AreaVer
        '
        Me.lbl_AreaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AreaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AreaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AreaVer.Location = New System.Drawing.Point(12, 119)
        Me.lbl_AreaVer.Name = "lbl_AreaVer"
        Me.lbl_AreaVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_AreaVer.TabIndex = 20
        Me.lbl_AreaVer.Text = "エリア情報バージョン"
        Me.lbl_AreaVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_AreaVer
        '
        Me.txt_AreaVer.AutoEllipsis = True
        Me.txt_AreaVer.BackColor = System.Drawing.Color.White
        Me.txt_AreaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AreaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AreaVer.Location = New System.Drawing.Point(211, 119)
        Me.txt_AreaVer.Name = "txt_AreaVer"
        Me.txt_AreaVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_AreaVer.TabIndex = 21
        Me.txt_AreaVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SubstanceVer
        '
        Me.lbl_SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SubstanceVer.Location = New System.Drawing.Point(12, 141)
        Me.lbl_SubstanceVer.Name = "lbl_SubstanceVer"
        Me.lbl_SubstanceVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_SubstanceVer.TabIndex = 22
        Me.lbl_SubstanceVer.Text = "物質情報バージョン"
        Me.lbl_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SubstanceVer
        '
        Me.txt_SubstanceVer.AutoEllipsis = True
        Me.txt_SubstanceVer.BackColor = System.Drawing.Color.White
        Me.txt_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceVer.Location = New System.Drawing.Point(211, 141)
        Me.txt_SubstanceVer.Name = "txt_SubstanceVer"
        Me.txt_SubstanceVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_SubstanceVer.TabIndex = 23
        Me.txt_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IECSubstanceListVer
        '
        Me.lbl_IECSubstanceListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IECSubstanceListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IECSubstanceListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IECSubstanceListVer.Location = New System.Drawing.Point(12, 163)
        Me.lbl_IECSubstanceListVer.Name = "lbl_IECSubstanceListVer"
        Me.lbl_IECSubstanceListVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_IECSubstanceListVer.TabIndex = 24
        Me.lbl_IECSubstanceListVer.Text = "IEC62474物質リストバージョン"
        Me.lbl_IECSubstanceListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_IECSubstanceListVer
        '
        Me.txt_IECSubstanceListVer.AutoEllipsis = True
        Me.txt_IECSubstanceListVer.BackColor = System.Drawing.Color.White
        Me.txt_IECSubstanceListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IECSubstanceListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IECSubstanceListVer.Location = New System.Drawing.Point(211, 163)
        Me.txt_IECSubstanceListVer.Name = "txt_IECSubstanceListVer"
        Me.txt_IECSubstanceListVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_IECSubstanceListVer.TabIndex = 25
        Me.txt_IECSubstanceListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_MaterialListVer
        '
        Me.lbl_MaterialListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_MaterialListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_MaterialListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_MaterialListVer.Location = New System.Drawing.Point(12, 185)
        Me.lbl_MaterialListVer.Name = "lbl_MaterialListVer"
        Me.lbl_MaterialListVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_MaterialListVer.TabIndex = 26
        Me.lbl_MaterialListVer.Text = "材質リストバージョン"
        Me.lbl_MaterialListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_MaterialListVer
        '
        Me.txt_MaterialListVer.AutoEllipsis = True
        Me.txt_MaterialListVer.BackColor = System.Drawing.Color.White
        Me.txt_MaterialListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_MaterialListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_MaterialListVer.Location = New System.Drawing.Point(211, 185)
        Me.txt_MaterialListVer.Name = "txt_MaterialListVer"
        Me.txt_MaterialListVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_MaterialListVer.TabIndex = 27
        Me.txt_MaterialListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IECRelationVer
        '
        Me.lbl_IECRelationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IECRelationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IECRelationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IECRelationVer.Location = New System.Drawing.Point(12, 207)
        Me.lbl_IECRelationVer.Name = "lbl_IECRelationVer"
        Me.lbl_IECRelationVer.Size = New System.Drawing.Size(200, 23)
        Me.lbl_IECRelationVer.TabIndex = 28
        Me.lbl_IECRelationVer.Text = "IEC62474関連バージョン"
        Me.lbl_IECRelationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_IECRelationVer
        '
        Me.txt_IECRelationVer.AutoEllipsis = True
        Me.txt_IECRelationVer.BackColor = System.Drawing.Color.White
        Me.txt_IECRelationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IECRelationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IECRelationVer.Location = New System.Drawing.Point(211, 207)
        Me.txt_IECRelationVer.Name = "txt_IECRelationVer"
        Me.txt_IECRelationVer.Size = New System.Drawing.Size(420, 23)
        Me.txt_IECRelationVer.TabIndex = 29
        Me.txt_IECRelationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_OSVersion
        '
        Me.lbl_OSVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_OSVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_OSVersion.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_OSVersion.Location = New System.Drawing.Point(12, 229)
        Me.lbl_OSVersion.Name = "lbl_OSVersion"
        Me.lbl_OSVersion.Size = New System.Drawing.Size(200, 23)
        Me.lbl_OSVersion.TabIndex = 30
        Me.lbl_OSVersion.Text = "OS"
        Me.lbl_OSVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_OSVersion
        '
        Me.txt_OSVersion.AutoEllipsis = True
        Me.txt_OSVersion.BackColor = System.Drawing.Color.White
        Me.txt_OSVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_OSVersion.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_OSVersion.Location = New System.Drawing.Point(211, 229)
        Me.txt_OSVersion.Name = "txt_OSVersion"
        Me.txt_OSVersion.Size = New System.Drawing.Size(420, 23)
        Me.txt_OSVersion.TabIndex = 31
        Me.txt_OSVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RuntimeVersion
        '
        Me.lbl_RuntimeVersion.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RuntimeVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RuntimeVersion.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RuntimeVersion.Location = New System.Drawing.Point(12, 251)
        Me.lbl_RuntimeVersion.Name = "lbl_RuntimeVersion"
        Me.lbl_RuntimeVersion.Size = New System.Drawing.Size(200, 23)
        Me.lbl_RuntimeVersion.TabIndex = 32
        Me.lbl_RuntimeVersion.Text = "ランタイム"
        Me.lbl_RuntimeVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_RuntimeVersion
        '
        Me.txt_RuntimeVersion.AutoEllipsis = True
        Me.txt_RuntimeVersion.BackColor = System.Drawing.Color.White
        Me.txt_RuntimeVersion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_RuntimeVersion.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_RuntimeVersion.Location = New System.Drawing.Point(211, 251)
        Me.txt_RuntimeVersion.Name = "txt_RuntimeVersion"
        Me.txt_RuntimeVersion.Size = New System.Drawing.Size(420, 23)
        Me.txt_RuntimeVersion.TabIndex = 33
        Me.txt_RuntimeVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.Location = New System.Drawing.Point(553, 285)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(78, 26)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'A_System
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 321)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_HomePath)
        Me.Controls.Add(Me.txt_HomePath)
        Me.Controls.Add(Me.lbl_DataPath)
        Me.Controls.Add(Me.txt_DataPath)
        Me.Controls.Add(Me.lbl_DbName)
        Me.Controls.Add(Me.txt_DbName)
        Me.Controls.Add(Me.lbl_Language)
        Me.Controls.Add(Me.txt_Language)
        Me.Controls.Add(Me.lbl_ConsolidatedVer)
        Me.Controls.Add(Me.txt_ConsolidatedVer)
        Me.Controls.Add(Me.lbl_AreaVer)
        Me.Controls.Add(Me.txt_AreaVer)
        Me.Controls.Add(Me.lbl_SubstanceVer)
        Me.Controls.Add(Me.txt_SubstanceVer)
        Me.Controls.Add(Me.lbl_IECSubstanceListVer)
        Me.Controls.Add(Me.txt_IECSubstanceListVer)
        Me.Controls.Add(Me.lbl_MaterialListVer)
        Me.Controls.Add(Me.txt_MaterialListVer)
        Me.Controls.Add(Me.lbl_IECRelationVer)
        Me.Controls.Add(Me.txt_IECRelationVer)
        Me.Controls.Add(Me.lbl_OSVersion)
        Me.Controls.Add(Me.txt_OSVersion)
        Me.Controls.Add(Me.lbl_RuntimeVersion)
        Me.Controls.Add(Me.txt_RuntimeVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "A_System"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "システム情報"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_HomePath As System.Windows.Forms.Label
    Friend WithEvents txt_HomePath As System.Windows.Forms.Label
    Friend WithEvents lbl_DataPath As System.Windows.Forms.Label
    Friend WithEvents txt_DataPath As System.Windows.Forms.Label
    Friend WithEvents lbl_DbName As System.Windows.Forms.Label
    Friend WithEvents txt_DbName As System.Windows.Forms.Label
    Friend WithEvents lbl_Language As System.Windows.Forms.Label
    Friend WithEvents txt_Language As System.Windows.Forms.Label
    Friend WithEvents lbl_ConsolidatedVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConsolidatedVer As System.Windows.Forms.Label
    Friend WithEvents lbl_AreaVer As System.Windows.Forms.Label
    Friend WithEvents txt_AreaVer As System.Windows.Forms.Label
    Friend WithEvents lbl_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IECSubstanceListVer As System.Windows.Forms.Label
    Friend WithEvents txt_IECSubstanceListVer As System.Windows.Forms.Label
    Friend WithEvents lbl_MaterialListVer As System.Windows.Forms.Label
    Friend WithEvents txt_MaterialListVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IECRelationVer As System.Windows.Forms.Label
    Friend WithEvents txt_IECRelationVer As System.Windows.Forms.Label
    Friend WithEvents lbl_OSVersion As System.Windows.Forms.Label
    Friend WithEvents txt_OSVersion As System.Windows.Forms.Label
    Friend WithEvents lbl_RuntimeVersion As System.Windows.Forms.Label
    Friend WithEvents txt_RuntimeVersion As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
