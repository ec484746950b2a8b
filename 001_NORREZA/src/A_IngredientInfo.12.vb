Imports Common
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' データグリッドビュー列挙体
    ''' </summary>
    Private Enum enmDataGridCol
        '////////////////////////////////////////////
        '//画面Struct
        '////////////////////////////////////////////
        No = -1
        ''' <summary>
        ''' Each value is a zero-based grid column index, with No at -1 outside the grid. From 16
        ''' on, every content-judgement column sits at an even index and is followed directly by its
        ''' not-applicable column, ending with IC02 at 32 and its partner at 33.
        ''' </summary>
        Name_Class = 0 '階層名称
        Number_Class = 1 '階層員数
        Name_Parts = 2 '部品名称
        Number_Parts = 3 '部品員数
        Use_l_QualityMaterial = 4 ' 材質用途
        ClassLetter_QualityMaterial = 5 'O 材質分類記号
        Name_QualityMaterial = 6 ' 材質名称
        Mass_QualityMaterial = 7 ' 材質質量
        Unit_QualityMaterial = 8 ' 材質単位
        OfficialStandard = 9 ' 公的規格
        Comment_QualityMaterial = 10 ' O 材質用途コメント
        Substance = 11 ' O 物質名称
        CasNo = 12 ' O CasNo.
        Content = 13 ' O 含有率
        Comment_Substance = 14 ' O 物質含有率コメント
        ArbitrarySubstance = 15 ' チェックボックス
        LR01 = 16 '含有判定EFUP
        LR01_Inapplicability = 17 '含有判定EFUP非該当
        LR02 = 18 '含有判定PFOS
        LR02_Inapplicability = 19 '含有判定PFOS非該当
        LR03 = 20 '含有判定ELV
        ELV_Inapplicability = 21 '含有判定ELV非該当
        LR04 = 22 '含有判定RoHS
        ROHS_Inapplicability = 23 '含有判定RoHS非該当
        LR05 = 24 '含有判定LR05
        LR05_Inapplicability = 25 '含有判定LR05非該当
        LR06 = 26 '含有判定LR06
        LR06_Inapplicability = 27 '含有判定LR06非該当
        LR07 = 28 '含有判定LR07
        LR07_Inapplicability = 29 '含有判定LR07非該当
        IC01 = 30 '含有判定IC01
        IC01_Inapplicability = 31 '含有判定IC01非該当
        IC02 = 32 '含有判定IC02
        IC02_Inapplicability = 33 '含有判定IC02非該当

    End Enum

    ''' <summary>
    ''' Restores the values of merged cells by walking adjacent row pairs from top to bottom in
    ''' IngredientInfoDataTable. A lower row whose merge flag equals C_MARGED_FLG receives that
    ''' group's fields from the row above. The hierarchy, part and material groups are checked
    ''' independently through MargeFlg1, MargeFlg2 and MargeFlg3.
    ''' </summary>
    Private Sub subSetAllDataReset()
        CommonLog.Loggers.Out.Info("subSetAllDataReset() start")
        Try
            Dim i As Integer
            Dim drev As CommonDataSet.IngredientInfoDataTableRow
            Dim drod As CommonDataSet.IngredientInfoDataTableRow
            '複製元行と複製先行のマージフラグが揃っていなければ上段へ複製する。

            With DetailDataSet.IngredientInfoDataTable
                ' The loop stops at the second-to-last row because each pass reads row i+1, so an
                ' empty or one-row table runs no pass. Row i was already filled in the previous
                ' pass, so a run of flagged rows all take the value of the first unflagged row
                ' above them: with rows 1 and 2 flagged, row 1 copies row 0, then row 2 copies the
                ' refreshed row 1.
                For i = 0 To .Rows.Count - 2
                    drev = .Rows(i)
                    drod = .Rows(i + 1)
                    'もう一度マージ表示する対応 20191210
                    If C_MARGED_FLG.Equals(drod.MargeFlg1) Then
                        drod.階層名称 = drev.階層名称
                        drod.階層員数 = drev.階層員数
                    End If
                    If C_MARGED_FLG.Equals(drod.MargeFlg2) Then
                        drod.部品名称 = drev.部品名称
                        drod.部品員数 = drev.部品員数
                    End If
                    If C_MARGED_FLG.Equals(drod.MargeFlg3) Then
                        drod.材質用途 = drev.材質用途
                        ' The classification ID has no column in enmDataGridCol, yet it is copied
                        ' together with its symbol.
                        drod.材質分類ID = drev.材質分類ID
                        drod.材質分類記号 = drev.材質分類記号
                        drod.材質名称 = drev.材質名称
                        drod.材質質量 = drev.材質質量
                        drod.材質単位 = drev.材質単位
                        drod.材質公的規格 = drev.材質公的規格
                        drod.材質コメント = drev.材質コメント
                    End If
                Next
            End With

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetAllDataReset() end")
        End Try

    End Sub

    ''' <summary>
    ''' The form's setup on load is carried out entirely by subLoad.
    ''' </summary>
    Private Sub A_IngredientInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        subLoad()
    End Sub

End Class
