Option Strict Off
Option Explicit On
Partial Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで必要です。"
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A_IngredientInfo))
        Dim BevelBorder1 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder2 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim BevelBorder3 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0, True, True, False, True)
        Dim BevelBorder4 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim BevelBorder5 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder6 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim BevelBorder7 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim BevelBorder8 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder9 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim BevelBorder10 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim LineBorder1 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim BevelBorder11 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder12 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder13 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder14 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder15 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder16 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder17 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder18 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder19 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder20 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder21 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder22 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder23 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder24 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder25 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim LineBorder2 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.Color.FromArgb(CType(CType(158, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(206, Byte), Integer)), 1, False, False, True, True)
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim BevelBorder26 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder27 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder28 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder29 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder30 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder31 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder32 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder33 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder34 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder35 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder36 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder37 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder38 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder39 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType3 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder40 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType4 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder41 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder42 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder43 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder44 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder45 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder46 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType5 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder47 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised)
        Dim ButtonCellType6 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim BevelBorder48 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder49 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder50 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder51 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder52 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder53 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder54 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder55 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder56 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder57 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder58 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder59 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder60 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder61 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder62 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder63 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder64 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder65 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder66 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder67 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder68 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder69 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder70 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder71 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder72 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder73 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder74 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder75 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder76 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder77 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder78 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder79 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder80 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder81 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder82 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder83 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder84 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder85 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder86 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder87 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder88 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder89 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder90 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder91 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder92 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder93 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder94 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder95 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder96 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder97 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder98 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder99 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder100 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Raised, System.Drawing.SystemColors.ControlLightLight, System.Drawing.SystemColors.ControlDark, 0)
        Dim BevelBorder101 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder102 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder103 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder104 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder105 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder106 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder107 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder108 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder109 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder110 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder111 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder112 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder113 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder114 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder115 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder116 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder117 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder118 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder119 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder120 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder121 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder122 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder123 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder124 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder125 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder126 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder127 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder128 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder129 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder130 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder131 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder132 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder133 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim BevelBorder134 As FarPoint.Win.BevelBorder = New FarPoint.Win.BevelBorder(FarPoint.Win.BevelBorderType.Lowered)
        Dim LineBorder3 As FarPoint.Win.LineBorder = New FarPoint.Win.LineBorder(System.Drawing.SystemColors.ActiveBorder)
        Me.btn_ErrChk = New System.Windows.Forms.Button()
        Me.lbl_IngredientInfo = New System.Windows.Forms.Label()
        Me.lbl_DecisionTime = New System.Windows.Forms.Label()
        Me.lbl_ObjectEria = New System.Windows.Forms.Label()
        Me.btn_SaveReturn = New System.Windows.Forms.Button()
        Me.btn_Decision = New System.Windows.Forms.Button()
        Me.btn_RegulationInfo = New System.Windows.Forms.Button()
        Me.btn_BasicInfo = New System.Windows.Forms.Button()
        Me.txt_ObjectEria = New Common.CustomTextBox()
        Me.txt_DecisionTime = New Common.CustomTextBox()
        Me.lbl_ProductNo = New System.Windows.Forms.Label()
        Me.txt_ProductNo = New Common.CustomTextBox()
        Me.lbl_ProductName = New System.Windows.Forms.Label()
        Me.txt_ProductName = New Common.CustomTextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New Common.CustomToolStripMenuItem()
        Me.PrintToolStripMenuItem = New Common.CustomToolStripMenuItem()
        Me.mem_IngredientInfoOutput = New Common.CustomToolStripMenuItem()
        Me.btn_Delete = New System.Windows.Forms.Button()
        Me.btn_UpdateSubstance = New System.Windows.Forms.Button()
        Me.btn_AllClear = New System.Windows.Forms.Button()
        Me.DetailDataSet = New Common.CommonDataSet()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_Details_Title = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lbl_P_ToolTile = New System.Windows.Forms.Label()
        Me.IngredientSpread = New Common.CustomSpread()
        Me.IngredientSpread_Sheet = New FarPoint.Win.Spread.SheetView()
        Me.lbl_Font_Control = New System.Windows.Forms.Label()
        Me.txt_ProductMass = New Common.CustomTextBox()
        Me.lbl_ProductMass = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IngredientSpread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IngredientSpread_Sheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ErrChk
        '
        Me.btn_ErrChk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ErrChk.BackColor = System.Drawing.Color.White
        Me.btn_ErrChk.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_ErrChk.Location = New System.Drawing.Point(401, 567)
        Me.btn_ErrChk.Name = "btn_ErrChk"
        Me.btn_ErrChk.Size = New System.Drawing.Size(139, 26)
        Me.btn_ErrChk.TabIndex = 30
        Me.btn_ErrChk.Text = "エラーチェック"
        Me.btn_ErrChk.UseVisualStyleBackColor = False
        '
        'lbl_IngredientInfo
        '
        Me.lbl_IngredientInfo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_IngredientInfo.Location = New System.Drawing.Point(8, 24)
        Me.lbl_IngredientInfo.Name = "lbl_IngredientInfo"
        Me.lbl_IngredientInfo.Size = New System.Drawing.Size(269, 15)
        Me.lbl_IngredientInfo.TabIndex = 5
        Me.lbl_IngredientInfo.Text = "■ 成分情報 画面"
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
        Me.lbl_DecisionTime.Text = C_DECISION_TIME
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
        Me.lbl_ObjectEria.Text = C_AREA
        Me.lbl_ObjectEria.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_SaveReturn
        '
        Me.btn_SaveReturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_SaveReturn.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_SaveReturn.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_SaveReturn.Location = New System.Drawing.Point(605, 567)
        Me.btn_SaveReturn.Name = "btn_SaveReturn"
        Me.btn_SaveReturn.Size = New System.Drawing.Size(139, 26)
        Me.btn_SaveReturn.TabIndex = 35
        Me.btn_SaveReturn.Text = "一時保存"
        Me.btn_SaveReturn.UseVisualStyleBackColor = False
        Me.btn_SaveReturn.Visible = False
        '
        'btn_Decision
        '
        Me.btn_Decision.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Decision.BackColor = System.Drawing.Color.FromArgb(CType(CType(31, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(98, Byte), Integer))
        Me.btn_Decision.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Decision.ForeColor = System.Drawing.Color.White
        Me.btn_Decision.Location = New System.Drawing.Point(771, 567)
        Me.btn_Decision.Name = cstrFINALIZE
        Me.btn_Decision.Size = New System.Drawing.Size(139, 26)
        Me.btn_Decision.TabIndex = 40
        Me.btn_Decision.Text = "確定"
        Me.btn_Decision.UseVisualStyleBackColor = False
        '
        'btn_RegulationInfo
        '
        Me.btn_RegulationInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_RegulationInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_RegulationInfo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_RegulationInfo.Location = New System.Drawing.Point(169, 567)
        Me.btn_RegulationInfo.Name = "btn_RegulationInfo"
        Me.btn_RegulationInfo.Size = New System.Drawing.Size(181, 26)
        Me.btn_RegulationInfo.TabIndex = 25
        Me.btn_RegulationInfo.Text = "Transit to compliance"
        Me.btn_RegulationInfo.UseVisualStyleBackColor = False
        '
        'btn_BasicInfo
        '
        Me.btn_BasicInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_BasicInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_BasicInfo.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_BasicInfo.Location = New System.Drawing.Point(5, 567)
        Me.btn_BasicInfo.Name = "btn_BasicInfo"
        Me.btn_BasicInfo.Size = New System.Drawing.Size(151, 26)
        Me.btn_BasicInfo.TabIndex = 20
        Me.btn_BasicInfo.Text = "基本情報画面に遷移"
        Me.btn_BasicInfo.UseVisualStyleBackColor = False
        '
        'txt_ObjectEria
        '
        Me.txt_ObjectEria.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ObjectEria.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ObjectEria.ConAutoSize = False
        Me.txt_ObjectEria.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ObjectEria.Location = New System.Drawing.Point(824, 51)
        Me.txt_ObjectEria.Name = "txt_ObjectEria"
        Me.txt_ObjectEria.ReadOnly = True
        Me.txt_ObjectEria.Size = New System.Drawing.Size(177, 24)
        Me.txt_ObjectEria.TabIndex = 20
        Me.txt_ObjectEria.TabStop = False
        Me.txt_ObjectEria.Text = "IEC62474,エリアB,IEC62474,エリアB,IEC62474,エリアB"
        '
        'txt_DecisionTime
        '
        Me.txt_DecisionTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_DecisionTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_DecisionTime.ConAutoSize = False
        Me.txt_DecisionTime.Enabled = False
        Me.txt_DecisionTime.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_DecisionTime.Location = New System.Drawing.Point(487, 51)
        Me.txt_DecisionTime.Name = "txt_DecisionTime"
        Me.txt_DecisionTime.Size = New System.Drawing.Size(177, 24)
        Me.txt_DecisionTime.TabIndex = 6
        Me.txt_DecisionTime.Text = "2014-07-03 12:33"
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
        Me.lbl_ProductNo.Text = C_PRODUCT_NO
        Me.lbl_ProductNo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ProductNo
        '
        Me.txt_ProductNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ProductNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductNo.ConAutoSize = False
        Me.txt_ProductNo.Enabled = False
        Me.txt_ProductNo.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ProductNo.Location = New System.Drawing.Point(150, 51)
        Me.txt_ProductNo.Name = "txt_ProductNo"
        Me.txt_ProductNo.ReadOnly = True
        Me.txt_ProductNo.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductNo.TabIndex = 6
        Me.txt_ProductNo.Text = "A"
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
        Me.lbl_ProductName.Text = C_PRODUCT_NAME
        Me.lbl_ProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ProductName
        '
        Me.txt_ProductName.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ProductName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductName.ConAutoSize = False
        Me.txt_ProductName.Enabled = False
        Me.txt_ProductName.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ProductName.Location = New System.Drawing.Point(150, 74)
        Me.txt_ProductName.Name = "txt_ProductName"
        Me.txt_ProductName.ReadOnly = True
        Me.txt_ProductName.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductName.TabIndex = 6
        Me.txt_ProductName.Text = "AAA"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1015, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.ActiveColor = System.Drawing.Color.Empty
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintToolStripMenuItem})
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.White
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(73, 20)
        Me.ToolStripMenuItem1.Text = "ファイル"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.ActiveColor = System.Drawing.Color.Empty
        Me.PrintToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mem_IngredientInfoOutput})
        Me.PrintToolStripMenuItem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(104, 24)
        Me.PrintToolStripMenuItem.Text = "印刷"
        '
        'mem_IngredientInfoOutput
        '
        Me.mem_IngredientInfoOutput.ActiveColor = System.Drawing.Color.Empty
        Me.mem_IngredientInfoOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.mem_IngredientInfoOutput.Name = "mem_IngredientInfoOutput"
        Me.mem_IngredientInfoOutput.Size = New System.Drawing.Size(210, 24)
        Me.mem_IngredientInfoOutput.Text = "EXCEL出力（参照用）"
        '
        'btn_Delete
        '
        Me.btn_Delete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Delete.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_Delete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Delete.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_Delete.Location = New System.Drawing.Point(731, 103)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(69, 26)
        Me.btn_Delete.TabIndex = 10
        Me.btn_Delete.Text = "削除"
        Me.btn_Delete.UseVisualStyleBackColor = False
        '
        'btn_UpdateSubstance
        '
        Me.btn_UpdateSubstance.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_UpdateSubstance.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_UpdateSubstance.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_UpdateSubstance.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_UpdateSubstance.Location = New System.Drawing.Point(505, 103)
        Me.btn_UpdateSubstance.Name = "btn_UpdateSubstance"
        Me.btn_UpdateSubstance.Size = New System.Drawing.Size(208, 26)
        Me.btn_UpdateSubstance.TabIndex = 5
        Me.btn_UpdateSubstance.Text = "Update substance information"
        Me.btn_UpdateSubstance.UseVisualStyleBackColor = False
        '
        'btn_AllClear
        '
        Me.btn_AllClear.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AllClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer))
        Me.btn_AllClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AllClear.Font = New System.Drawing.Font("メイリオ", 9.75!)
        Me.btn_AllClear.Location = New System.Drawing.Point(817, 103)
        Me.btn_AllClear.Name = "btn_AllClear"
        Me.btn_AllClear.Size = New System.Drawing.Size(93, 26)
        Me.btn_AllClear.TabIndex = 15
        Me.btn_AllClear.Text = "全クリア"
        Me.btn_AllClear.UseVisualStyleBackColor = False
        '
        'DetailDataSet
        '
        Me.DetailDataSet.DataSetName = "CommonDataSet"
        Me.DetailDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(178, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(207, 42)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(801, 5)
        Me.Panel3.TabIndex = 130
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(6, Byte), Integer), CType(CType(77, Byte), Integer), CType(CType(151, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 42)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(207, 5)
        Me.Panel1.TabIndex = 129
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.Panel5.Location = New System.Drawing.Point(-5, 101)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1018, 30)
        Me.Panel5.TabIndex = 131
        '
        'lbl_Details_Title
        '
        Me.lbl_Details_Title.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Details_Title.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Details_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(3, Byte), Integer), CType(CType(22, Byte), Integer), CType(CType(82, Byte), Integer))
        Me.lbl_Details_Title.Location = New System.Drawing.Point(6, 107)
        Me.lbl_Details_Title.Name = "lbl_Details_Title"
        Me.lbl_Details_Title.Size = New System.Drawing.Size(162, 17)
        Me.lbl_Details_Title.TabIndex = 133
        Me.lbl_Details_Title.Text = "成分情報"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(7, Byte), Integer), CType(CType(73, Byte), Integer), CType(CType(149, Byte), Integer))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(755, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(159, 24)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 136
        Me.PictureBox1.TabStop = False
        '
        'lbl_P_ToolTile
        '
        Me.lbl_P_ToolTile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_P_ToolTile.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_P_ToolTile.Location = New System.Drawing.Point(641, 25)
        Me.lbl_P_ToolTile.Name = "lbl_P_ToolTile"
        Me.lbl_P_ToolTile.Size = New System.Drawing.Size(269, 15)
        Me.lbl_P_ToolTile.TabIndex = 137
        Me.lbl_P_ToolTile.Text = "成形品ツール"
        Me.lbl_P_ToolTile.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'IngredientSpread
        '
        Me.IngredientSpread.AccessibleDescription = "IngredientSpread, Sheet1, Row 0, Column 0, "
        Me.IngredientSpread.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IngredientSpread.BorderCollapse = FarPoint.Win.Spread.BorderCollapse.Collapse
        Me.IngredientSpread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IngredientSpread.EditModeReplace = True
        Me.IngredientSpread.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.IngredientSpread.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.IngredientSpread.Location = New System.Drawing.Point(5, 138)
        Me.IngredientSpread.Name = "IngredientSpread"
        Me.IngredientSpread.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Cells
        Me.IngredientSpread.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.IngredientSpread_Sheet})
        Me.IngredientSpread.Size = New System.Drawing.Size(999, 423)
        Me.IngredientSpread.TabIndex = 1
        Me.IngredientSpread.TabStripRatio = 0.3R
        Me.IngredientSpread.TextTipPolicy = FarPoint.Win.Spread.TextTipPolicy.Floating
        Me.IngredientSpread.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'IngredientSpread_Sheet
        '
        Me.IngredientSpread_Sheet.Reset()
        Me.IngredientSpread_Sheet.SheetName = "Sheet1"
        Me.IngredientSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.IngredientSpread_Sheet.ColumnCount = 34
        Me.IngredientSpread_Sheet.ColumnHeader.RowCount = 4
        Me.IngredientSpread_Sheet.RowCount = 4
        Me.IngredientSpread_Sheet.ActiveSkin = New FarPoint.Win.Spread.SheetSkin("CustomSkin1", System.Drawing.SystemColors.Control, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.LightGray, FarPoint.Win.Spread.GridLines.Both, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, System.Drawing.Color.Empty, False, False, False, False, False, True, False, True, "RowHeaderEnhanced", "ColumnFooterEnhanced", "RowHeaderEnhanced", "DataAreaDefault", "CornerEnhanced")
        Me.IngredientSpread_Sheet.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnFooter.DefaultStyle.Parent = "ColumnFooterEnhanced"
        Me.IngredientSpread_Sheet.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnFooterSheetCornerStyle.Parent = "CornerEnhanced"
        Me.IngredientSpread_Sheet.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Border = BevelBorder1
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 0).Value = "階層"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 1).Border = BevelBorder2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Border = BevelBorder3
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 2).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 2).Value = "部品"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 3).Border = BevelBorder4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Border = BevelBorder5
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).ColumnSpan = 7
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 4).Value = "材質"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).Border = BevelBorder6
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 5).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 6).Border = BevelBorder7
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 6).ForeColor = System.Drawing.SystemColors.ControlText
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 6).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 6).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 11).Border = BevelBorder8
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 11).ColumnSpan = 4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 11).Value = "物質"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 12).Border = BevelBorder9
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 12).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 12).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 13).Border = BevelBorder10
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 13).ForeColor = System.Drawing.SystemColors.ControlText
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 13).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 13).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Border = LineBorder1
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 15).Value = "任意報告"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 16).ColumnSpan = 18
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 16).Value = "法規制"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(0, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Border = BevelBorder11
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).Value = "名称"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Border = BevelBorder12
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).Value = "員数"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Border = BevelBorder13
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).Value = "名称"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Border = BevelBorder14
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 3).Value = "員数"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Border = BevelBorder15
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 4).Value = "用途"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Border = BevelBorder16
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 5).Value = C_MATERIAL_SYMBOL
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Border = BevelBorder17
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 6).Value = "名称"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Border = BevelBorder18
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 7).Value = "質量"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Border = BevelBorder19
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 8).Value = "単位"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Border = BevelBorder20
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 9).Value = "公的規格"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Border = BevelBorder21
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 10).Value = "コメント"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Border = BevelBorder22
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 11).Value = "物質"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Border = BevelBorder23
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 12).Value = C_CAS_NO
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Border = BevelBorder24
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 13).Value = "含有率(%)"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 14).Border = BevelBorder25
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 14).Value = "コメント"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 15).Border = LineBorder2
        CheckBoxCellType1.Caption = "一括"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 15).CellType = CheckBoxCellType1
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 16).Border = BevelBorder26
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 16).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 16).Value = "CSCL"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 18).Border = BevelBorder27
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 18).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 18).Value = "TSCA"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 20).Border = BevelBorder28
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 20).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 20).Value = "ELV"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 22).Border = BevelBorder29
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 22).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 22).Value = "RoHS"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 24).Border = BevelBorder30
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 24).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 24).Value = "POPs"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 26).Border = BevelBorder31
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 26).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 26).Value = C_UBCV
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 28).Border = BevelBorder32
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 28).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 28).Value = "REACH Annex ⅩⅦ"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 30).Border = BevelBorder33
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 30).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 30).Value = "GADSL"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 32).Border = BevelBorder34
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(1, 32).Value = "IEC62474"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Border = BevelBorder35
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "行追加"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).CellType = ButtonCellType1
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).Border = BevelBorder36
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 2).Border = BevelBorder37
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "行追加"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 2).CellType = ButtonCellType2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 2).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 3).Border = BevelBorder38
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).Border = BevelBorder39
        ButtonCellType3.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType3.Text = "選択"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).CellType = ButtonCellType3
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).Border = BevelBorder40
        ButtonCellType4.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType4.Text = "行追加"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).CellType = ButtonCellType4
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 5).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 6).Border = BevelBorder41
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 7).Border = BevelBorder42
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 8).Border = BevelBorder43
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 9).Border = BevelBorder44
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 10).Border = BevelBorder45
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).Border = BevelBorder46
        ButtonCellType5.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType5.Text = "選択"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).CellType = ButtonCellType5
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 11).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Border = BevelBorder47
        ButtonCellType6.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType6.Text = "行追加"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).CellType = ButtonCellType6
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 12).Value = 0
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 13).Border = BevelBorder48
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 14).Border = BevelBorder49
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 15).Border = BevelBorder50
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 15).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 15).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 16).Border = BevelBorder51
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 16).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 17).Border = BevelBorder52
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 17).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 18).Border = BevelBorder53
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 18).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 19).Border = BevelBorder54
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 19).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 20).Border = BevelBorder55
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 20).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 21).Border = BevelBorder56
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 21).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 22).Border = BevelBorder57
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 22).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 23).Border = BevelBorder58
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 23).Value = "物質用途"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 24).Border = BevelBorder59
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 24).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 25).Border = BevelBorder60
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 25).Value = "物質用途"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 26).Border = BevelBorder61
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 26).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 27).Border = BevelBorder62
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 27).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 28).Border = BevelBorder63
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 28).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 29).Border = BevelBorder64
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 29).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 30).Border = BevelBorder65
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 30).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 31).Border = BevelBorder66
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 31).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 32).Border = BevelBorder67
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 32).ColumnSpan = 2
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 32).Value = "該当"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(2, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 0).Border = BevelBorder68
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 1).Border = BevelBorder69
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).Border = BevelBorder70
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 2).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Border = BevelBorder71
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 3).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 3).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 4).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Border = BevelBorder72
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 4).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 4).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 5).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 5).Border = BevelBorder73
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 5).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 5).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 6).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 6).Border = BevelBorder74
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Border = BevelBorder75
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 7).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 7).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Border = BevelBorder76
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 8).ForeColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 8).Value = "*"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 9).Border = BevelBorder77
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 10).Border = BevelBorder78
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 11).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 11).Border = BevelBorder79
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 12).BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(219, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 12).Border = BevelBorder80
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 13).Border = BevelBorder81
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 14).Border = BevelBorder82
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 15).Border = BevelBorder83
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 16).Border = BevelBorder84
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 16).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 16).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 17).Border = BevelBorder85
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 17).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 17).Value = "<Default>0"
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 17).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 18).Border = BevelBorder86
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 18).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 18).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 19).Border = BevelBorder87
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 20).Border = BevelBorder88
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 20).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 20).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 21).Border = BevelBorder89
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 21).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 21).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 22).Border = BevelBorder90
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 22).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 22).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 23).Border = BevelBorder91
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 23).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 23).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 24).Border = BevelBorder92
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 24).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 24).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 25).Border = BevelBorder93
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 25).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 25).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 26).Border = BevelBorder94
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 26).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 26).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 27).Border = BevelBorder95
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 28).Border = BevelBorder96
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 28).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 28).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 29).Border = BevelBorder97
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 29).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 29).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 30).Border = BevelBorder98
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 30).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 30).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 31).Border = BevelBorder99
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 32).Border = BevelBorder100
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 32).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 32).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.IngredientSpread_Sheet.ColumnHeader.Cells.Get(3, 33).Value = "適用除外"
        Me.IngredientSpread_Sheet.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.ColumnHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(0).Height = 19.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(1).Height = 48.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(2).Height = 25.0!
        Me.IngredientSpread_Sheet.ColumnHeader.Rows.Get(3).Height = 11.0!
        Me.IngredientSpread_Sheet.Columns.Get(0).Border = BevelBorder101
        Me.IngredientSpread_Sheet.Columns.Get(0).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(1).Border = BevelBorder102
        Me.IngredientSpread_Sheet.Columns.Get(1).Width = 80.0!
        Me.IngredientSpread_Sheet.Columns.Get(2).Border = BevelBorder103
        Me.IngredientSpread_Sheet.Columns.Get(2).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(2).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(3).Border = BevelBorder104
        Me.IngredientSpread_Sheet.Columns.Get(3).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(3).Width = 80.0!
        Me.IngredientSpread_Sheet.Columns.Get(4).Border = BevelBorder105
        Me.IngredientSpread_Sheet.Columns.Get(4).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(4).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(4).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(5).Border = BevelBorder106
        Me.IngredientSpread_Sheet.Columns.Get(5).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(5).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(5).Width = 150.0!
        Me.IngredientSpread_Sheet.Columns.Get(6).Border = BevelBorder107
        Me.IngredientSpread_Sheet.Columns.Get(6).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(6).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(7).Border = BevelBorder108
        Me.IngredientSpread_Sheet.Columns.Get(7).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(7).Width = 70.0!
        Me.IngredientSpread_Sheet.Columns.Get(8).Border = BevelBorder109
        Me.IngredientSpread_Sheet.Columns.Get(8).Label = "*"
        Me.IngredientSpread_Sheet.Columns.Get(8).Width = 80.0!
        Me.IngredientSpread_Sheet.Columns.Get(9).Border = BevelBorder110
        Me.IngredientSpread_Sheet.Columns.Get(9).Width = 132.0!
        Me.IngredientSpread_Sheet.Columns.Get(10).Border = BevelBorder111
        Me.IngredientSpread_Sheet.Columns.Get(10).Width = 110.0!
        Me.IngredientSpread_Sheet.Columns.Get(11).Border = BevelBorder112
        Me.IngredientSpread_Sheet.Columns.Get(11).Width = 130.0!
        Me.IngredientSpread_Sheet.Columns.Get(12).Border = BevelBorder113
        Me.IngredientSpread_Sheet.Columns.Get(12).Width = 140.0!
        Me.IngredientSpread_Sheet.Columns.Get(13).Border = BevelBorder114
        Me.IngredientSpread_Sheet.Columns.Get(13).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(14).Border = BevelBorder115
        Me.IngredientSpread_Sheet.Columns.Get(14).Width = 110.0!
        Me.IngredientSpread_Sheet.Columns.Get(15).Border = BevelBorder116
        Me.IngredientSpread_Sheet.Columns.Get(15).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(16).Border = BevelBorder117
        Me.IngredientSpread_Sheet.Columns.Get(16).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(16).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(17).Border = BevelBorder118
        Me.IngredientSpread_Sheet.Columns.Get(17).Label = "<Default>0"
        Me.IngredientSpread_Sheet.Columns.Get(17).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(17).Visible = False
        Me.IngredientSpread_Sheet.Columns.Get(18).Border = BevelBorder119
        Me.IngredientSpread_Sheet.Columns.Get(18).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(18).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(19).Border = BevelBorder120
        Me.IngredientSpread_Sheet.Columns.Get(19).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(19).Visible = False
        Me.IngredientSpread_Sheet.Columns.Get(20).Border = BevelBorder121
        Me.IngredientSpread_Sheet.Columns.Get(20).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(20).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(21).Border = BevelBorder122
        Me.IngredientSpread_Sheet.Columns.Get(21).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(21).Width = 150.0!
        Me.IngredientSpread_Sheet.Columns.Get(22).Border = BevelBorder123
        Me.IngredientSpread_Sheet.Columns.Get(22).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(22).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(23).Border = BevelBorder124
        Me.IngredientSpread_Sheet.Columns.Get(23).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(23).Width = 150.0!
        Me.IngredientSpread_Sheet.Columns.Get(24).Border = BevelBorder125
        Me.IngredientSpread_Sheet.Columns.Get(24).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(24).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(25).Border = BevelBorder126
        Me.IngredientSpread_Sheet.Columns.Get(25).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(25).Width = 150.0!
        Me.IngredientSpread_Sheet.Columns.Get(26).Border = BevelBorder127
        Me.IngredientSpread_Sheet.Columns.Get(26).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(26).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(27).Border = BevelBorder128
        Me.IngredientSpread_Sheet.Columns.Get(27).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(27).Visible = False
        Me.IngredientSpread_Sheet.Columns.Get(28).Border = BevelBorder129
        Me.IngredientSpread_Sheet.Columns.Get(28).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(28).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(29).Border = BevelBorder130
        Me.IngredientSpread_Sheet.Columns.Get(29).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(29).Width = 150.0!
        Me.IngredientSpread_Sheet.Columns.Get(30).Border = BevelBorder131
        Me.IngredientSpread_Sheet.Columns.Get(30).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(30).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(31).Border = BevelBorder132
        Me.IngredientSpread_Sheet.Columns.Get(31).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(31).Visible = False
        Me.IngredientSpread_Sheet.Columns.Get(32).Border = BevelBorder133
        Me.IngredientSpread_Sheet.Columns.Get(32).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(32).Width = 100.0!
        Me.IngredientSpread_Sheet.Columns.Get(33).Border = BevelBorder134
        Me.IngredientSpread_Sheet.Columns.Get(33).Label = "適用除外"
        Me.IngredientSpread_Sheet.Columns.Get(33).Locked = True
        Me.IngredientSpread_Sheet.Columns.Get(33).Visible = False
        Me.IngredientSpread_Sheet.DefaultStyle.Border = LineBorder3
        Me.IngredientSpread_Sheet.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.DefaultStyle.Parent = "DataAreaDefault"
        Me.IngredientSpread_Sheet.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.FilterBar.DefaultStyle.Parent = "FilterBarEnhanced"
        Me.IngredientSpread_Sheet.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.FilterBarHeaderStyle.Parent = "RowHeaderEnhanced"
        Me.IngredientSpread_Sheet.RowHeader.Columns.Default.Resizable = False
        Me.IngredientSpread_Sheet.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.RowHeader.DefaultStyle.Parent = "RowHeaderEnhanced"
        Me.IngredientSpread_Sheet.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.IngredientSpread_Sheet.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.IngredientSpread_Sheet.SheetCornerStyle.Parent = "CornerEnhanced"
        Me.IngredientSpread_Sheet.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lbl_Font_Control
        '
        Me.lbl_Font_Control.AutoSize = True
        Me.lbl_Font_Control.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.lbl_Font_Control.Font = New System.Drawing.Font("メイリオ", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Font_Control.Location = New System.Drawing.Point(125, 107)
        Me.lbl_Font_Control.Name = "lbl_Font_Control"
        Me.lbl_Font_Control.Size = New System.Drawing.Size(189, 17)
        Me.lbl_Font_Control.TabIndex = 138
        Me.lbl_Font_Control.Text = "※ctrl+マウススクロールで拡大縮小"
        '
        'txt_ProductMass
        '
        Me.txt_ProductMass.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txt_ProductMass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_ProductMass.ConAutoSize = False
        Me.txt_ProductMass.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_ProductMass.Location = New System.Drawing.Point(487, 74)
        Me.txt_ProductMass.Name = "txt_ProductMass"
        Me.txt_ProductMass.ReadOnly = True
        Me.txt_ProductMass.Size = New System.Drawing.Size(177, 24)
        Me.txt_ProductMass.TabIndex = 6
        Me.txt_ProductMass.TabStop = False
        Me.txt_ProductMass.Text = "100mg"
        Me.txt_ProductMass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_ProductMass
        '
        Me.lbl_ProductMass.BackColor = System.Drawing.Color.FromArgb(CType(CType(204, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lbl_ProductMass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_ProductMass.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_ProductMass.Location = New System.Drawing.Point(342, 74)
        Me.lbl_ProductMass.Name = "lbl_ProductMass"
        Me.lbl_ProductMass.Size = New System.Drawing.Size(146, 24)
        Me.lbl_ProductMass.TabIndex = 139
        Me.lbl_ProductMass.Text = C_MASS
        Me.lbl_ProductMass.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'A_IngredientInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1015, 605)
        Me.Controls.Add(Me.txt_ProductMass)
        Me.Controls.Add(Me.lbl_ProductMass)
        Me.Controls.Add(Me.lbl_Font_Control)
        Me.Controls.Add(Me.IngredientSpread)
        Me.Controls.Add(Me.lbl_P_ToolTile)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_AllClear)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.lbl_Details_Title)
        Me.Controls.Add(Me.btn_UpdateSubstance)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.lbl_DecisionTime)
        Me.Controls.Add(Me.txt_DecisionTime)
        Me.Controls.Add(Me.txt_ProductName)
        Me.Controls.Add(Me.lbl_ProductName)
        Me.Controls.Add(Me.txt_ProductNo)
        Me.Controls.Add(Me.lbl_ProductNo)
        Me.Controls.Add(Me.txt_ObjectEria)
        Me.Controls.Add(Me.lbl_ObjectEria)
        Me.Controls.Add(Me.lbl_IngredientInfo)
        Me.Controls.Add(Me.btn_RegulationInfo)
        Me.Controls.Add(Me.btn_BasicInfo)
        Me.Controls.Add(Me.btn_Decision)
        Me.Controls.Add(Me.btn_SaveReturn)
        Me.Controls.Add(Me.btn_ErrChk)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1023, 632)
        Me.Name = "A_IngredientInfo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "新スキームデータ作成支援ツール(成形品)                                                        成分画面                                           ToolVersion:1.00     Language:Japanese"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DetailDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IngredientSpread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IngredientSpread_Sheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
