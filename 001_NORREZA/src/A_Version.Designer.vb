<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class A_Version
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_Version))
        Me.lbl_IntegrationVer = New System.Windows.Forms.Label()
        Me.lbl_AreaVer = New System.Windows.Forms.Label()
        Me.lbl_AreaInfoVer = New System.Windows.Forms.Label()
        Me.lbl_AreaSubstanceVer = New System.Windows.Forms.Label()
        Me.lbl_SubstanceVer = New System.Windows.Forms.Label()
        Me.lbl_RegulationVer = New System.Windows.Forms.Label()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_IntegrationVer = New System.Windows.Forms.Label()
        Me.txt_AreaVer = New System.Windows.Forms.Label()
        Me.txt_AreaInfoVer = New System.Windows.Forms.Label()
        Me.txt_AreaSubstanceVer = New System.Windows.Forms.Label()
        Me.txt_SubstanceVer = New System.Windows.Forms.Label()
        Me.txt_RegulationVer = New System.Windows.Forms.Label()
        Me.txt_ConvUseYNVer = New System.Windows.Forms.Label()
        Me.txt_ConvUseVer = New System.Windows.Forms.Label()
        Me.txt_ConvMaterialVer = New System.Windows.Forms.Label()
        Me.txt_ConvCasVer = New System.Windows.Forms.Label()
        Me.txt_QualityMaterialListVer = New System.Windows.Forms.Label()
        Me.txt_UseListVer = New System.Windows.Forms.Label()
        Me.lbl_ConvUseYNVer = New System.Windows.Forms.Label()
        Me.lbl_ConvUseVer = New System.Windows.Forms.Label()
        Me.lbl_ConvMaterialVer = New System.Windows.Forms.Label()
        Me.lbl_ConvCasVer = New System.Windows.Forms.Label()
        Me.lbl_QualityMaterialListVer = New System.Windows.Forms.Label()
        Me.lbl_UseListVer = New System.Windows.Forms.Label()
        Me.txt_IEC62474MaterialVer = New System.Windows.Forms.Label()
        Me.txt_IEC62474SubstanceVer = New System.Windows.Forms.Label()
        Me.lbl_IEC62474MaterialVer = New System.Windows.Forms.Label()
        Me.lbl_IEC62474SubstanceVer = New System.Windows.Forms.Label()
        Me.txt_SchemaVer = New System.Windows.Forms.Label()
        Me.lbl_SchemaVer = New System.Windows.Forms.Label()
        Me.txt_IECRelationVer = New System.Windows.Forms.Label()
        Me.txt_AreaRegurationVer = New System.Windows.Forms.Label()
        Me.lbl_IECRelationVer = New System.Windows.Forms.Label()
        Me.lbl_AreaRegurationVer = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_IntegrationVer
        '
        Me.lbl_IntegrationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IntegrationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IntegrationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IntegrationVer.Location = New System.Drawing.Point(12, 9)
        Me.lbl_IntegrationVer.Name = "lbl_IntegrationVer"
        Me.lbl_IntegrationVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_IntegrationVer.TabIndex = 10
        Me.lbl_IntegrationVer.Text = "統合バージョン"
        Me.lbl_IntegrationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AreaVer
        '
        Me.lbl_AreaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AreaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AreaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AreaVer.Location = New System.Drawing.Point(12, 31)
        Me.lbl_AreaVer.Name = "lbl_AreaVer"
        Me.lbl_AreaVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_AreaVer.TabIndex = 48
        Me.lbl_AreaVer.Text = "エリア情報バージョン"
        Me.lbl_AreaVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AreaInfoVer
        '
        Me.lbl_AreaInfoVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AreaInfoVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AreaInfoVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AreaInfoVer.Location = New System.Drawing.Point(12, 53)
        Me.lbl_AreaInfoVer.Name = "lbl_AreaInfoVer"
        Me.lbl_AreaInfoVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_AreaInfoVer.TabIndex = 49
        Me.lbl_AreaInfoVer.Text = "エリア詳細情報バージョン"
        Me.lbl_AreaInfoVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AreaSubstanceVer
        '
        Me.lbl_AreaSubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AreaSubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AreaSubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AreaSubstanceVer.Location = New System.Drawing.Point(12, 75)
        Me.lbl_AreaSubstanceVer.Name = "lbl_AreaSubstanceVer"
        Me.lbl_AreaSubstanceVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_AreaSubstanceVer.TabIndex = 50
        Me.lbl_AreaSubstanceVer.Text = "Corresponding substance information version"
        Me.lbl_AreaSubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_SubstanceVer
        '
        Me.lbl_SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SubstanceVer.Location = New System.Drawing.Point(12, 97)
        Me.lbl_SubstanceVer.Name = "lbl_SubstanceVer"
        Me.lbl_SubstanceVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_SubstanceVer.TabIndex = 51
        Me.lbl_SubstanceVer.Text = "物質情報バージョン"
        Me.lbl_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_RegulationVer
        '
        Me.lbl_RegulationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_RegulationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_RegulationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_RegulationVer.Location = New System.Drawing.Point(12, 119)
        Me.lbl_RegulationVer.Name = "lbl_RegulationVer"
        Me.lbl_RegulationVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_RegulationVer.TabIndex = 52
        Me.lbl_RegulationVer.Text = "規制情報バージョン"
        Me.lbl_RegulationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Cancel
        '
        Me.btn_Cancel.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Cancel.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_Cancel.Location = New System.Drawing.Point(335, 391)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(78, 26)
        Me.btn_Cancel.TabIndex = 59
        Me.btn_Cancel.Text = "閉じる"
        Me.btn_Cancel.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(303, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(0, 12)
        Me.Label7.TabIndex = 60
        '
        'txt_IntegrationVer
        '
        Me.txt_IntegrationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_IntegrationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IntegrationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IntegrationVer.Location = New System.Drawing.Point(269, 9)
        Me.txt_IntegrationVer.Name = "txt_IntegrationVer"
        Me.txt_IntegrationVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IntegrationVer.TabIndex = 61
        Me.txt_IntegrationVer.Text = "1.00.1"
        Me.txt_IntegrationVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AreaVer
        '
        Me.txt_AreaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AreaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AreaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AreaVer.Location = New System.Drawing.Point(269, 31)
        Me.txt_AreaVer.Name = "txt_AreaVer"
        Me.txt_AreaVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_AreaVer.TabIndex = 63
        Me.txt_AreaVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AreaInfoVer
        '
        Me.txt_AreaInfoVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AreaInfoVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AreaInfoVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AreaInfoVer.Location = New System.Drawing.Point(269, 53)
        Me.txt_AreaInfoVer.Name = "txt_AreaInfoVer"
        Me.txt_AreaInfoVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_AreaInfoVer.TabIndex = 64
        Me.txt_AreaInfoVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AreaSubstanceVer
        '
        Me.txt_AreaSubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AreaSubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AreaSubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AreaSubstanceVer.Location = New System.Drawing.Point(269, 75)
        Me.txt_AreaSubstanceVer.Name = "txt_AreaSubstanceVer"
        Me.txt_AreaSubstanceVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_AreaSubstanceVer.TabIndex = 65
        Me.txt_AreaSubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_SubstanceVer
        '
        Me.txt_SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SubstanceVer.Location = New System.Drawing.Point(269, 97)
        Me.txt_SubstanceVer.Name = "txt_SubstanceVer"
        Me.txt_SubstanceVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_SubstanceVer.TabIndex = 66
        Me.txt_SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_RegulationVer
        '
        Me.txt_RegulationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_RegulationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_RegulationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_RegulationVer.Location = New System.Drawing.Point(269, 119)
        Me.txt_RegulationVer.Name = "txt_RegulationVer"
        Me.txt_RegulationVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_RegulationVer.TabIndex = 67
        Me.txt_RegulationVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ConvUseYNVer
        '
        Me.txt_ConvUseYNVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ConvUseYNVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConvUseYNVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ConvUseYNVer.Location = New System.Drawing.Point(269, 251)
        Me.txt_ConvUseYNVer.Name = "txt_ConvUseYNVer"
        Me.txt_ConvUseYNVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_ConvUseYNVer.TabIndex = 81
        Me.txt_ConvUseYNVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ConvUseVer
        '
        Me.txt_ConvUseVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ConvUseVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConvUseVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ConvUseVer.Location = New System.Drawing.Point(269, 229)
        Me.txt_ConvUseVer.Name = "txt_ConvUseVer"
        Me.txt_ConvUseVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_ConvUseVer.TabIndex = 80
        Me.txt_ConvUseVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ConvMaterialVer
        '
        Me.txt_ConvMaterialVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ConvMaterialVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConvMaterialVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ConvMaterialVer.Location = New System.Drawing.Point(269, 207)
        Me.txt_ConvMaterialVer.Name = "txt_ConvMaterialVer"
        Me.txt_ConvMaterialVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_ConvMaterialVer.TabIndex = 79
        Me.txt_ConvMaterialVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_ConvCasVer
        '
        Me.txt_ConvCasVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ConvCasVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ConvCasVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ConvCasVer.Location = New System.Drawing.Point(269, 185)
        Me.txt_ConvCasVer.Name = "txt_ConvCasVer"
        Me.txt_ConvCasVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_ConvCasVer.TabIndex = 78
        Me.txt_ConvCasVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_QualityMaterialListVer
        '
        Me.txt_QualityMaterialListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_QualityMaterialListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_QualityMaterialListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_QualityMaterialListVer.Location = New System.Drawing.Point(269, 163)
        Me.txt_QualityMaterialListVer.Name = "txt_QualityMaterialListVer"
        Me.txt_QualityMaterialListVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_QualityMaterialListVer.TabIndex = 77
        Me.txt_QualityMaterialListVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_UseListVer
        '
        Me.txt_UseListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_UseListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_UseListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_UseListVer.Location = New System.Drawing.Point(269, 141)
        Me.txt_UseListVer.Name = "txt_UseListVer"
        Me.txt_UseListVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_UseListVer.TabIndex = 76
        Me.txt_UseListVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_ConvUseYNVer
        '
        Me.lbl_ConvUseYNVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ConvUseYNVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConvUseYNVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ConvUseYNVer.Location = New System.Drawing.Point(12, 251)
        Me.lbl_ConvUseYNVer.Name = "lbl_ConvUseYNVer"
        Me.lbl_ConvUseYNVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_ConvUseYNVer.TabIndex = 74
        Me.lbl_ConvUseYNVer.Text = "使用用途分類別含有判定バージョン"
        Me.lbl_ConvUseYNVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ConvUseVer
        '
        Me.lbl_ConvUseVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ConvUseVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConvUseVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ConvUseVer.Location = New System.Drawing.Point(12, 229)
        Me.lbl_ConvUseVer.Name = "lbl_ConvUseVer"
        Me.lbl_ConvUseVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_ConvUseVer.TabIndex = 73
        Me.lbl_ConvUseVer.Text = "使用用途分類変換マスタバージョン"
        Me.lbl_ConvUseVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ConvMaterialVer
        '
        Me.lbl_ConvMaterialVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ConvMaterialVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConvMaterialVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ConvMaterialVer.Location = New System.Drawing.Point(12, 207)
        Me.lbl_ConvMaterialVer.Name = "lbl_ConvMaterialVer"
        Me.lbl_ConvMaterialVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_ConvMaterialVer.TabIndex = 72
        Me.lbl_ConvMaterialVer.Text = "材質変換マスタバージョン"
        Me.lbl_ConvMaterialVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_ConvCasVer
        '
        Me.lbl_ConvCasVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ConvCasVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ConvCasVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ConvCasVer.Location = New System.Drawing.Point(12, 185)
        Me.lbl_ConvCasVer.Name = "lbl_ConvCasVer"
        Me.lbl_ConvCasVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_ConvCasVer.TabIndex = 71
        Me.lbl_ConvCasVer.Text = "物質変換マスタバージョン"
        Me.lbl_ConvCasVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_QualityMaterialListVer
        '
        Me.lbl_QualityMaterialListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_QualityMaterialListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_QualityMaterialListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_QualityMaterialListVer.Location = New System.Drawing.Point(12, 163)
        Me.lbl_QualityMaterialListVer.Name = "lbl_QualityMaterialListVer"
        Me.lbl_QualityMaterialListVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_QualityMaterialListVer.TabIndex = 70
        Me.lbl_QualityMaterialListVer.Text = "材質リストバージョン"
        Me.lbl_QualityMaterialListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_UseListVer
        '
        Me.lbl_UseListVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_UseListVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_UseListVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_UseListVer.Location = New System.Drawing.Point(12, 141)
        Me.lbl_UseListVer.Name = "lbl_UseListVer"
        Me.lbl_UseListVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_UseListVer.TabIndex = 69
        Me.lbl_UseListVer.Text = "用途リストバージョン"
        Me.lbl_UseListVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_IEC62474MaterialVer
        '
        Me.txt_IEC62474MaterialVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_IEC62474MaterialVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IEC62474MaterialVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IEC62474MaterialVer.Location = New System.Drawing.Point(269, 339)
        Me.txt_IEC62474MaterialVer.Name = "txt_IEC62474MaterialVer"
        Me.txt_IEC62474MaterialVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IEC62474MaterialVer.TabIndex = 85
        Me.txt_IEC62474MaterialVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_IEC62474SubstanceVer
        '
        Me.txt_IEC62474SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_IEC62474SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IEC62474SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IEC62474SubstanceVer.Location = New System.Drawing.Point(269, 317)
        Me.txt_IEC62474SubstanceVer.Name = "txt_IEC62474SubstanceVer"
        Me.txt_IEC62474SubstanceVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IEC62474SubstanceVer.TabIndex = 84
        Me.txt_IEC62474SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IEC62474MaterialVer
        '
        Me.lbl_IEC62474MaterialVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IEC62474MaterialVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IEC62474MaterialVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IEC62474MaterialVer.Location = New System.Drawing.Point(12, 339)
        Me.lbl_IEC62474MaterialVer.Name = "lbl_IEC62474MaterialVer"
        Me.lbl_IEC62474MaterialVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_IEC62474MaterialVer.TabIndex = 83
        Me.lbl_IEC62474MaterialVer.Text = "IEC62474材質リストバージョン"
        Me.lbl_IEC62474MaterialVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_IEC62474SubstanceVer
        '
        Me.lbl_IEC62474SubstanceVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IEC62474SubstanceVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IEC62474SubstanceVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IEC62474SubstanceVer.Location = New System.Drawing.Point(12, 317)
        Me.lbl_IEC62474SubstanceVer.Name = "lbl_IEC62474SubstanceVer"
        Me.lbl_IEC62474SubstanceVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_IEC62474SubstanceVer.TabIndex = 82
        Me.lbl_IEC62474SubstanceVer.Text = "IEC62474物質リストバージョン"
        Me.lbl_IEC62474SubstanceVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_SchemaVer
        '
        Me.txt_SchemaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_SchemaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_SchemaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_SchemaVer.Location = New System.Drawing.Point(269, 361)
        Me.txt_SchemaVer.Name = "txt_SchemaVer"
        Me.txt_SchemaVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_SchemaVer.TabIndex = 87
        Me.txt_SchemaVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_SchemaVer
        '
        Me.lbl_SchemaVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_SchemaVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_SchemaVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_SchemaVer.Location = New System.Drawing.Point(12, 361)
        Me.lbl_SchemaVer.Name = "lbl_SchemaVer"
        Me.lbl_SchemaVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_SchemaVer.TabIndex = 86
        Me.lbl_SchemaVer.Text = "スキーマバージョン"
        Me.lbl_SchemaVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_IECRelationVer
        '
        Me.txt_IECRelationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_IECRelationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_IECRelationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_IECRelationVer.Location = New System.Drawing.Point(269, 295)
        Me.txt_IECRelationVer.Name = "txt_IECRelationVer"
        Me.txt_IECRelationVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_IECRelationVer.TabIndex = 91
        Me.txt_IECRelationVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txt_AreaRegurationVer
        '
        Me.txt_AreaRegurationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_AreaRegurationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_AreaRegurationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_AreaRegurationVer.Location = New System.Drawing.Point(269, 273)
        Me.txt_AreaRegurationVer.Name = "txt_AreaRegurationVer"
        Me.txt_AreaRegurationVer.Size = New System.Drawing.Size(150, 23)
        Me.txt_AreaRegurationVer.TabIndex = 90
        Me.txt_AreaRegurationVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_IECRelationVer
        '
        Me.lbl_IECRelationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_IECRelationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_IECRelationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_IECRelationVer.Location = New System.Drawing.Point(12, 295)
        Me.lbl_IECRelationVer.Name = "lbl_IECRelationVer"
        Me.lbl_IECRelationVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_IECRelationVer.TabIndex = 89
        Me.lbl_IECRelationVer.Text = "IEC関連情報マスタバージョン"
        Me.lbl_IECRelationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_AreaRegurationVer
        '
        Me.lbl_AreaRegurationVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_AreaRegurationVer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AreaRegurationVer.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_AreaRegurationVer.Location = New System.Drawing.Point(12, 273)
        Me.lbl_AreaRegurationVer.Name = "lbl_AreaRegurationVer"
        Me.lbl_AreaRegurationVer.Size = New System.Drawing.Size(258, 23)
        Me.lbl_AreaRegurationVer.TabIndex = 88
        Me.lbl_AreaRegurationVer.Text = "エリア-用途対応バージョン"
        Me.lbl_AreaRegurationVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'A_Version
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(424, 427)
        Me.Controls.Add(Me.txt_IECRelationVer)
        Me.Controls.Add(Me.txt_AreaRegurationVer)
        Me.Controls.Add(Me.lbl_IECRelationVer)
        Me.Controls.Add(Me.lbl_AreaRegurationVer)
        Me.Controls.Add(Me.txt_SchemaVer)
        Me.Controls.Add(Me.lbl_SchemaVer)
        Me.Controls.Add(Me.txt_IEC62474MaterialVer)
        Me.Controls.Add(Me.txt_IEC62474SubstanceVer)
        Me.Controls.Add(Me.lbl_IEC62474MaterialVer)
        Me.Controls.Add(Me.lbl_IEC62474SubstanceVer)
        Me.Controls.Add(Me.txt_ConvUseYNVer)
        Me.Controls.Add(Me.txt_ConvUseVer)
        Me.Controls.Add(Me.txt_ConvMaterialVer)
        Me.Controls.Add(Me.txt_ConvCasVer)
        Me.Controls.Add(Me.txt_QualityMaterialListVer)
        Me.Controls.Add(Me.txt_UseListVer)
        Me.Controls.Add(Me.lbl_ConvUseYNVer)
        Me.Controls.Add(Me.lbl_ConvUseVer)
        Me.Controls.Add(Me.lbl_ConvMaterialVer)
        Me.Controls.Add(Me.lbl_ConvCasVer)
        Me.Controls.Add(Me.lbl_QualityMaterialListVer)
        Me.Controls.Add(Me.lbl_UseListVer)
        Me.Controls.Add(Me.txt_RegulationVer)
        Me.Controls.Add(Me.txt_SubstanceVer)
        Me.Controls.Add(Me.txt_AreaSubstanceVer)
        Me.Controls.Add(Me.txt_AreaInfoVer)
        Me.Controls.Add(Me.txt_AreaVer)
        Me.Controls.Add(Me.txt_IntegrationVer)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.lbl_RegulationVer)
        Me.Controls.Add(Me.lbl_SubstanceVer)
        Me.Controls.Add(Me.lbl_AreaSubstanceVer)
        Me.Controls.Add(Me.lbl_AreaInfoVer)
        Me.Controls.Add(Me.lbl_AreaVer)
        Me.Controls.Add(Me.lbl_IntegrationVer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "A_Version"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "バージョン確認"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_IntegrationVer As System.Windows.Forms.Label
    Friend WithEvents lbl_AreaVer As System.Windows.Forms.Label
    Friend WithEvents lbl_AreaInfoVer As System.Windows.Forms.Label
    Friend WithEvents lbl_AreaSubstanceVer As System.Windows.Forms.Label
    Friend WithEvents lbl_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents lbl_RegulationVer As System.Windows.Forms.Label
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txt_IntegrationVer As System.Windows.Forms.Label
    Friend WithEvents txt_AreaVer As System.Windows.Forms.Label
    Friend WithEvents txt_AreaInfoVer As System.Windows.Forms.Label
    Friend WithEvents txt_AreaSubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_RegulationVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConvUseYNVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConvUseVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConvMaterialVer As System.Windows.Forms.Label
    Friend WithEvents txt_ConvCasVer As System.Windows.Forms.Label
    Friend WithEvents txt_QualityMaterialListVer As System.Windows.Forms.Label
    Friend WithEvents txt_UseListVer As System.Windows.Forms.Label
    Friend WithEvents lbl_ConvUseYNVer As System.Windows.Forms.Label
    Friend WithEvents lbl_ConvUseVer As System.Windows.Forms.Label
    Friend WithEvents lbl_ConvMaterialVer As System.Windows.Forms.Label
    Friend WithEvents lbl_ConvCasVer As System.Windows.Forms.Label
    Friend WithEvents lbl_QualityMaterialListVer As System.Windows.Forms.Label
    Friend WithEvents lbl_UseListVer As System.Windows.Forms.Label
    Friend WithEvents txt_IEC62474MaterialVer As System.Windows.Forms.Label
    Friend WithEvents txt_IEC62474SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IEC62474MaterialVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IEC62474SubstanceVer As System.Windows.Forms.Label
    Friend WithEvents txt_SchemaVer As System.Windows.Forms.Label
    Friend WithEvents lbl_SchemaVer As System.Windows.Forms.Label
    Friend WithEvents txt_IECRelationVer As System.Windows.Forms.Label
    Friend WithEvents txt_AreaRegurationVer As System.Windows.Forms.Label
    Friend WithEvents lbl_IECRelationVer As System.Windows.Forms.Label
    Friend WithEvents lbl_AreaRegurationVer As System.Windows.Forms.Label
End Class
