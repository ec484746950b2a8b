' Builds the tables behind the ingredient report from a detail DataTable of material and substance
' rows, plus two small helpers for the form. The material total and the substance total each group
' the detail rows by one key: the material classification symbol (材質分類記号) for materials and the
' CAS number for substances. They sum hierarchy count × part count × material mass, scaled by a
' factor chosen from 材質単位. The mass list keeps one output row per detail row and leaves the unit
' as given. The same input columns feed all three builders, but each builder fills in missing
' counts in its own way. Every method logs its start and end, and any exception is rethrown to the
' caller after the end log is written.
Imports Common
Partial Public Class A_IngredientInfo
    Inherits System.Windows.Forms.Form

#Region "帳票用"
    'mg
    'kg
    'ug

    '材質合計
    '分類記号
    '材質名称

    '物質群合計
    '物質名
    'CAS番号
    'SVHC該当
    '製品中含有率
    'REACH該当
    'RoHS該当
    '材質中最大含有率

    '関連成分・質量一覧
    '材質質量員数
    '物質質量員数
    '質量単位
    '併記不可フラグ

    '地域種類
#End Region

#Region "メソッド"
#Region "帳票用"
    ''' <summary>
    ''' Returns one row per distinct material classification symbol, in the order each symbol first
    ''' appears with a part count. The row's name comes from that first row. Its mass is the sum,
    ''' over all rows with the symbol and an empty MargeFlg3, of 階層員数 × 部品員数 × 材質質量 × unit factor.
    ''' </summary>
    Private Function funcdtbPrintMaterialTotail(ByVal dtbMeisai As DataTable) As DataTable
        CommonLog.Loggers.Out.Info("funcdtbPrintMaterialTotail(DataTable) start")

        Try

#Region "変数定義"
            Dim dtbMaterial As DataTable        '材質データテーブル

            Dim intMaterialRow As Integer       '材質データテーブル行

            Dim strKaiLv As String              '階層名称
            Dim strKaiLvCount As String         '階層数量
            Dim strBuhinName As String          '部品名称
            Dim strBuhinCount As String         '部品数量
            Dim strZaishituMass As String       '材質質量

            Dim drFindData() As Data.DataRow    '検索データ行
            Dim decZaishituMassTotail As Decimal    '質量合計
            Dim decUnit As Decimal                  '単位換算
            Dim strZaishituMassUnit As String       '材質質量単位
            Dim intFindCount As Integer             '検索データ行カウント
#End Region

            ' The output columns are the symbol, the name and "質量". The mass is stored after
            ' passing through CommonUtils.convertDecimalNumber with 1.
            dtbMaterial = New DataTable
            dtbMaterial.TableName = C_IAB01MATERIALTOTAIL
            dtbMaterial.Columns.Add(C_MATERIAL_SYMBOL)
            dtbMaterial.Columns.Add(C_MATERIAL_NAME)
            dtbMaterial.Columns.Add("質量")

            ' intMaterialRow addresses the row just added. It stays equal to Rows.Count - 1
            ' because rows are only added inside this loop.
            intMaterialRow = 0
            '材質データをループする
            For intCnt As Integer = 0 To dtbMeisai.Rows.Count - 1
                ' Rows whose symbol is DBNull or empty never start a group and are skipped.
                If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("材質分類記号")) Then
                    If String.IsNullOrEmpty(CType(dtbMeisai.Rows(intCnt).Item("材質分類記号"), String)) Then
                        Continue For
                    End If
                    '材質データはDataTabeを作成
                    Dim strMaterialSymbol As String = CType(dtbMeisai.Rows(intCnt).Item("材質分類記号"), String)
                    ' The Select on the output table detects a symbol that already has a row, so
                    ' each symbol is totalled only once, when it is first met.
                    If dtbMaterial Is Nothing OrElse dtbMaterial.Select(C_MATERIAL_SYMBOL + "= '" + strMaterialSymbol + "'").Length <= 0 Then
                        strKaiLv = String.Empty
                        strKaiLvCount = String.Empty
                        strBuhinName = String.Empty
                        strBuhinCount = String.Empty
                        strZaishituMass = String.Empty

                        If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("階層名称")) Then
                            strKaiLv = CType(dtbMeisai.Rows(intCnt).Item("階層名称"), String)
                        End If
                        If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("階層員数")) Then
                            strKaiLvCount = CType(dtbMeisai.Rows(intCnt).Item("階層員数"), String)
                        End If
                        If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("部品名称")) Then
                            strBuhinName = CType(dtbMeisai.Rows(intCnt).Item("部品名称"), String)
                        End If
                        If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("部品員数")) Then
                            strBuhinCount = CType(dtbMeisai.Rows(intCnt).Item("部品員数"), String)
                        End If
                        If Not IsDBNull(dtbMeisai.Rows(intCnt).Item("材質質量")) Then
                            strZaishituMass = CType(dtbMeisai.Rows(intCnt).Item("材質質量"), String)
                        End If
                        ' If the first row of a symbol has no part count, no group is created yet.
                        ' A later row with the same symbol and a part count can still create it,
                        ' and then takes its name from that later row.
                        If String.IsNullOrEmpty(strBuhinCount) Then
                            Continue For
                        End If
                        ' The defaulted hierarchy count here is not used in the sum. The inner
                        ' loop reads every field again for each matching row.
                        If String.IsNullOrEmpty(strKaiLvCount) Then
                            strKaiLvCount = CType(1, String)
                        End If

                        dtbMaterial.Rows.Add()
                        dtbMaterial.Rows(intMaterialRow).Item(C_MATERIAL_SYMBOL) = dtbMeisai.Rows(intCnt).Item("材質分類記号")
                        dtbMaterial.Rows(intMaterialRow).Item(C_MATERIAL_NAME) = dtbMeisai.Rows(intCnt).Item(C_MATERIAL_NAME)
                        ' The filter gathers every detail row for this symbol, including the
                        ' current one. Rows whose MargeFlg3 holds any non-empty value are left out
                        ' of the mass total.
                        drFindData = dtbMeisai.Select("材質分類記号 = '" + strMaterialSymbol + "' AND MargeFlg3 = ''")
                        decZaishituMassTotail = 0
                        ' The fields are cleared for each row so that no value from the previous
                        ' matching row carries over.
                        For intFindCount = 0 To drFindData.Count - 1
                            strKaiLv = String.Empty
                            strKaiLvCount = String.Empty
                            strBuhinName = String.Empty
                            strBuhinCount = String.Empty
                            strZaishituMass = String.Empty

                            If Not IsDBNull(drFindData(intFindCount).Item("階層名称")) Then
                                strKaiLv = CType(drFindData(intFindCount).Item("階層名称"), String)
                            End If
                            If Not IsDBNull(drFindData(intFindCount).Item("階層員数")) Then
                                strKaiLvCount = CType(drFindData(intFindCount).Item("階層員数"), String)
                            End If
                            If Not IsDBNull(drFindData(intFindCount).Item("部品名称")) Then
                                strBuhinName = CType(drFindData(intFindCount).Item("部品名称"), String)
                            End If
                            If Not IsDBNull(drFindData(intFindCount).Item("部品員数")) Then
                                strBuhinCount = CType(drFindData(intFindCount).Item("部品員数"), String)
                            End If
                            If Not IsDBNull(drFindData(intFindCount).Item("材質質量")) Then
                                strZaishituMass = CType(drFindData(intFindCount).Item("材質質量"), String)
                            End If
                            ' A matching row with no part count adds nothing to the total. It is
                            ' skipped rather than counted as zero.
                            If String.IsNullOrEmpty(strBuhinCount) Then
                                Continue For
                            End If

                            ' Both branches default a missing hierarchy count to 1, whether or not
                            ' the row has a hierarchy name. A row with only a part count is
                            ' therefore counted once per part.
                            If String.IsNullOrEmpty(strKaiLv) AndAlso String.IsNullOrEmpty(strKaiLvCount) Then
                                strKaiLvCount = CType(1, String)
                            ElseIf Not String.IsNullOrEmpty(strKaiLv) AndAlso String.IsNullOrEmpty(strKaiLvCount) Then
                                '階層がある場合階層員数はない場合
                                strKaiLvCount = CType(1, String)
                            End If
                            ' The factors turn kg, mg and ug into one common scale: kg × 1000, mg
                            ' ÷ 1000, ug ÷ 1,000,000. An empty unit, or a unit matching none of
                            ' the three constants, keeps factor 1, so that mass is taken as
                            ' already on that scale.
                            decUnit = 1

                            strZaishituMassUnit = String.Empty
                            If IsDBNull(drFindData(intFindCount).Item("材質単位")) OrElse
                                    String.IsNullOrEmpty(CType(drFindData(intFindCount).Item("材質単位"), String)) Then
                                '２．材質単位なし１．判断、６．ループへ進む
                                decUnit = 1
                            ElseIf C_KG.Equals(drFindData(intFindCount).Item("材質単位")) Then
                                '材質単位はkg変換すればmg単位と一致
                                decUnit = 1000
                            ElseIf C_MG.Equals(drFindData(intFindCount).Item("材質単位")) Then
                                ' The Double is converted to Decimal, so 0.001 is multiplied
                                ' exactly in the sum.
                                decUnit = CType(1.0 / 1000.0, Decimal)
                            ElseIf C_UG.Equals(drFindData(intFindCount).Item("材質単位")) Then
                                decUnit = CType(1.0 / 1000000.0, Decimal)
                            End If
                            '換算
                            If Not IsDBNull(drFindData(intFindCount).Item("材質質量")) AndAlso
                                Not String.IsNullOrEmpty(CType(drFindData(intFindCount).Item("材質質量"), String)) Then
                                ' Example: hierarchy count 2, part count 3, material mass 0.5 in
                                ' kg gives 2 × 3 × 0.5 × 1000 = 3000. A count or mass that is not
                                ' numeric makes CType throw, and that ends the whole method.
                                decZaishituMassTotail += CType(strKaiLvCount, Decimal) * CType(strBuhinCount, Decimal) * CType(drFindData(intFindCount).Item("材質質量"), Decimal) * decUnit
                            End If
                        Next
                        ' The total is written only after every matching row has been added.
                        dtbMaterial.Rows(intMaterialRow).Item("質量") = CommonUtils.convertDecimalNumber(decZaishituMassTotail, 1)

                        intMaterialRow = intMaterialRow + 1
                    End If
                End If
            Next

            ' If no row has both a symbol and a part count, the returned table has its columns but
            ' no rows.
            Return dtbMaterial

        Catch ex As Exception
            ' The exception is rethrown unchanged in type. The Finally block still logs the end.
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcdtbPrintMaterialTotail(DataTable) end")
        End Try

    End Function

    ''' <summary>
    ''' Returns one row per distinct CAS number among the rows flagged for RoHS (LR04), SVHC (LR06)
    ''' or REACH (LR07). Each row holds the substance group name, the summed substance mass, the
    ''' flags, the SVHC content rate against P_decWeight, and the largest content rate for RoHS
    ''' substances.
    ''' </summary>
    Private Function funcdtbPrintSubstanceTotail(ByVal dtbMeisai As DataTable) As DataTable
        CommonLog.Loggers.Out.Info("funcdtbPrintSubstanceTotail(DataTable) start")

        Try

#Region "変数定義"

            Dim dtbSubstanceTotal As DataTable  '物質合計


#End Region

            ' The columns are added in this order; the report is expected to read them by the
            ' names set here.
            dtbSubstanceTotal = New DataTable
            dtbSubstanceTotal.TableName = C_IAB01SUBSTANCETOTAIL
            dtbSubstanceTotal.Columns.Add(C_SUBSTANCE_NAME)
            dtbSubstanceTotal.Columns.Add(C_CAS_NO)
            dtbSubstanceTotal.Columns.Add("質量")
            dtbSubstanceTotal.Columns.Add(C_SVHC)
            dtbSubstanceTotal.Columns.Add(C_SUBSTANCE_RATE)
            dtbSubstanceTotal.Columns.Add(C_REACH)
            dtbSubstanceTotal.Columns.Add(C_ROHS)
            dtbSubstanceTotal.Columns.Add(C_MAX_RATE)

            Dim intSubstanceRow As Integer '物質データ列

            intSubstanceRow = 0
            Dim drFindData As DataRow()
            ' Sorting by RowNo means the first row met for each CAS number is the one with the
            ' lowest RowNo. The group name and the LR04/LR06/LR07 flags are taken from that row
            ' only.
            drFindData = dtbMeisai.Select(" LR04 <> '' OR LR06 <> '' OR LR07 <> '' ", "RowNo asc")
            For intCnt As Integer = 0 To drFindData.Count - 1
                If Not IsDBNull(drFindData(intCnt).Item(C_CAS_NO)) Then
                    If String.IsNullOrEmpty(CType(drFindData(intCnt).Item(C_CAS_NO), String)) Then
                        Continue For
                    End If
                    Dim strCasNo As String = CType(drFindData(intCnt).Item(C_CAS_NO), String)
                    ' A CAS number already in the output table is skipped, so later rows of the
                    ' same substance affect only the sums below. The Nothing test on drFindData
                    ' can never be true here, because drFindData was assigned from Select before
                    ' the loop.
                    If drFindData Is Nothing OrElse dtbSubstanceTotal.Select(C_CAS_NO + "= '" + strCasNo + "'").Length <= 0 Then
                        dtbSubstanceTotal.Rows.Add()
                        dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_SUBSTANCE_NAME) = drFindData(intCnt).Item("物質群")
                        dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_CAS_NO) = strCasNo
                        ' The rows for one CAS number are gathered again from the full detail
                        ' table, with the same flag filter. Unlike the material total, there is no
                        ' MargeFlg3 condition.
                        Dim drFindSubstance As DataRow() = dtbMeisai.Select(C_CAS_NO + " = '" + strCasNo + "' AND (LR04 <> '' OR LR06 <> '' OR LR07 <> '') ")
                        Dim decZaishituMassTotail As Decimal = 0
                        Dim decSubstance As Decimal = 0
                        Dim blnConvertFlg As Boolean = False
                        Dim decRate As Decimal = 0
                        Dim decMaxRate As Decimal = 0
                        ' The sums, the max rate and blnConvertFlg start fresh for each CAS
                        ' number, so nothing leaks between substances.
                        For intFindCount As Integer = 0 To drFindSubstance.Count - 1

                            Dim strKaiLv As String = String.Empty
                            Dim strKaiLvCount As String = String.Empty
                            Dim strBuhinName As String = String.Empty
                            Dim strBuhinCount As String = String.Empty

                            If Not IsDBNull(drFindSubstance(intFindCount).Item("階層名称")) Then
                                strKaiLv = CType(drFindSubstance(intFindCount).Item("階層名称"), String)
                            End If
                            ' Without a hierarchy name, a missing hierarchy count becomes 1. With
                            ' a hierarchy name, a missing count becomes 0 (the Else branch below),
                            ' so that row's mass drops out of the sum.
                            If String.IsNullOrEmpty(strKaiLv) Then
                                If IsDBNull(drFindSubstance(intFindCount).Item("階層員数")) OrElse
                                        String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("階層員数"), String)) Then
                                    '階層名称なしかつ階層員数なし、三行目へ
                                    strKaiLvCount = CType(1, String)
                                Else
                                    '階層名称なしだけ、三行目へ
                                    strKaiLvCount = CType(drFindSubstance(intFindCount).Item("階層員数"), String)
                                End If
                            Else
                                If Not IsDBNull(drFindSubstance(intFindCount).Item("階層員数")) AndAlso
                                        Not String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("階層員数"), String)) Then
                                    '員数あり、三行目へ
                                    strKaiLvCount = CType(drFindSubstance(intFindCount).Item("階層員数"), String)
                                Else
                                    '員数なし、三行目へ
                                    strKaiLvCount = CType(0, String)
                                End If
                            End If
                            If Not IsDBNull(drFindSubstance(intFindCount).Item("部品名称")) Then
                                strBuhinName = CType(drFindSubstance(intFindCount).Item("部品名称"), String)
                            End If
                            ' A missing part count is taken as 0, so the row adds zero mass. It
                            ' still takes part in the max-rate check.
                            If Not IsDBNull(drFindSubstance(intFindCount).Item("部品員数")) AndAlso
                               Not String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("部品員数"), String)) Then
                                strBuhinCount = CType(drFindSubstance(intFindCount).Item("部品員数"), String)
                            Else
                                strBuhinCount = CType(0, String)
                            End If

                            Dim decUnit As Decimal = 1

                            Dim strZaishituMassUnit As String = String.Empty
                            ' The unit factors are the same as in the material total: kg × 1000,
                            ' mg ÷ 1000, ug ÷ 1,000,000, and 1 otherwise.
                            If IsDBNull(drFindSubstance(intFindCount).Item("材質単位")) OrElse
                                String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("材質単位"), String)) Then
                                '２．材質単位なし１．判断、６．ループへ進む
                                decUnit = 1
                            ElseIf C_KG.Equals(drFindSubstance(intFindCount).Item("材質単位")) Then
                                '材質単位はkg変換すればmg単位と一致
                                decUnit = 1000
                            ElseIf C_MG.Equals(drFindSubstance(intFindCount).Item("材質単位")) Then
                                decUnit = CType(1.0 / 1000.0, Decimal)
                            ElseIf C_UG.Equals(drFindSubstance(intFindCount).Item("材質単位")) Then
                                decUnit = CType(1.0 / 1000000.0, Decimal)
                            End If

                            '含有率一番大きい場合格納
                            If Not IsDBNull(drFindSubstance(intFindCount).Item("含有率")) AndAlso
                                Not String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("含有率"), String)) AndAlso
                                decMaxRate < CType(drFindSubstance(intFindCount).Item("含有率"), Decimal) Then
                                ' The max rate starts at 0 and rises only on a strictly larger
                                ' 含有率. It is read from every matching row, even rows with no
                                ' material mass.
                                decMaxRate = CType(drFindSubstance(intFindCount).Item("含有率"), Decimal)
                            End If

                            ' A row needs both a material mass and a content rate to add to the
                            ' mass. The rate is a percentage, which is why it is divided by 100.
                            If Not IsDBNull(drFindSubstance(intFindCount).Item("材質質量")) AndAlso
                                Not String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("材質質量"), String)) AndAlso
                               Not IsDBNull(drFindSubstance(intFindCount).Item("含有率")) AndAlso
                               Not String.IsNullOrEmpty(CType(drFindSubstance(intFindCount).Item("含有率"), String)) Then
                                '材質質量合計
                                decRate = CType(drFindSubstance(intFindCount).Item("含有率"), Decimal)
                                ' Example: hierarchy count 1, part count 2, material mass 500 in
                                ' mg, rate 10 gives 1 × 2 × 500 × 10 / 100 × 0.001 = 0.1.
                                decZaishituMassTotail += CType(strKaiLvCount, Decimal) * CType(strBuhinCount, Decimal) * CType(drFindSubstance(intFindCount).Item("材質質量"), Decimal) *
                                                        decRate / 100 * decUnit
                                '在庫でない場合
                                If Not CommonUtils.strConvertFlg.Equals(drFindSubstance(intFindCount).Item("ConvertFlg")) Then
                                    '成分合計
                                    decSubstance += CType(strKaiLvCount, Decimal) * CType(strBuhinCount, Decimal) * CType(drFindSubstance(intFindCount).Item("材質質量"), Decimal) *
                                                         decRate / 100 * decUnit
                                    '在庫または変換無きデータ
                                    blnConvertFlg = True
                                End If
                            End If
                        Next
                        ' This mass includes every contributing row, whatever its ConvertFlg
                        ' value.
                        dtbSubstanceTotal.Rows(intSubstanceRow).Item("質量") = CommonUtils.convertDecimalNumber(decZaishituMassTotail, 1)

                        ' Only the first row's flags decide the three regulatory columns. Flags
                        ' set only on other rows of the same CAS number are not shown.
                        Dim strSvhcNo As String = drFindData(intCnt).Item("LR06").ToString
                        Dim strReachNo As String = drFindData(intCnt).Item("LR07").ToString
                        Dim strRohsNo As String = drFindData(intCnt).Item("LR04").ToString

                        ' The SVHC value and content rate are written only when at least one row
                        ' has a ConvertFlg different from CommonUtils.strConvertFlg and the first
                        ' row carries an LR06 value. Otherwise the column shows "-" and the rate
                        ' cell stays empty.
                        If blnConvertFlg AndAlso Not String.IsNullOrEmpty(strSvhcNo) Then
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_SVHC) = strSvhcNo
                            ' P_decWeight is a string. When it is empty or exactly "0", the rate
                            ' is written as 0 instead of dividing by zero.
                            If String.IsNullOrEmpty(P_decWeight) OrElse P_decWeight = "0" Then
                                '換算前
                                dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_SUBSTANCE_RATE) = 0
                            Else
                                ' Example: a substance mass of 0.1 over a P_decWeight of "50"
                                ' gives 0.1 / 50 × 100 = 0.2. A non-numeric P_decWeight other than
                                ' "0" makes CType throw.
                                dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_SUBSTANCE_RATE) = CommonUtils.convertDecimalNumber(CType((decSubstance / CType(P_decWeight, Decimal)) * 100, Decimal), 1)
                            End If
                        Else
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_SVHC) = "-"
                        End If
                        If Not String.IsNullOrEmpty(strReachNo) Then
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_REACH) = strReachNo
                        Else
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_REACH) = "-"
                        End If
                        ' The max content rate is written only for substances with a RoHS value.
                        ' Otherwise the cell is left empty.
                        If Not String.IsNullOrEmpty(strRohsNo) Then
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_ROHS) = strRohsNo
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_MAX_RATE) = CommonUtils.convertDecimalNumber(decMaxRate, 1)
                        Else
                            dtbSubstanceTotal.Rows(intSubstanceRow).Item(C_ROHS) = "-"
                        End If

                        intSubstanceRow = intSubstanceRow + 1
                    End If
                End If
            Next

            Return dtbSubstanceTotal

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcdtbPrintSubstanceTotail(DataTable) end")
        End Try

    End Function
    ''' <summary>
    ''' Returns exactly one row per detail row, in the same order and at the same index. Each row
    ''' holds the material mass × counts, the substance mass × counts, the raw unit and the raw
    ''' MargeFlg3. No unit conversion is done and no rows are filtered out.
    ''' </summary>
    Public Function funcdtbPrintMassTotail(ByVal dtbMeisai As DataTable) As DataTable
        CommonLog.Loggers.Out.Info("funcdtbPrintMassTotail(DataTable) start")

        Try

#Region "変数定義"
            Dim dtbMass As DataTable

            Dim strBuhinSu As String            '部品員数
            Dim strKaiSu As String             '階層員数
            Dim strMaterialMass As String      '材質質量
            Dim strSubstanceRate As String     '含有率
            Dim strSubstanceMass As String     '物質質量

#End Region

            ' The four column names come from constants defined outside this method.
            dtbMass = New DataTable
            dtbMass.TableName = C_IAB01MASSTOTAIL
            dtbMass.Columns.Add(C_MASS_MATERIAL)
            dtbMass.Columns.Add(C_MASS_SUBSTANCE)
            dtbMass.Columns.Add(C_MASS_UNIT)
            dtbMass.Columns.Add(C_MASS_MARGE)

            ' Each output row is added before it is filled, so dtbMass.Rows(intRow) always refers
            ' to the row for detail row intRow.
            For intRow As Integer = 0 To dtbMeisai.Rows.Count - 1
                dtbMass.Rows.Add()
                '材質質量員数＝材質質量*部品員数*階層員数
                If IsDBNull(dtbMeisai.Rows(intRow).Item("材質質量")) OrElse
                    String.IsNullOrEmpty(CType(dtbMeisai.Rows(intRow).Item("材質質量"), String)) Then
                    ' A missing material mass becomes "0", so strMaterialMass is never empty when
                    ' it is tested further down.
                    strMaterialMass = CType(0, String)
                Else
                    strMaterialMass = CType(dtbMeisai.Rows(intRow).Item("材質質量"), String)
                End If
                ' Both branches give the same result: a missing hierarchy count becomes 1, whether
                ' or not a hierarchy name is present.
                If IsDBNull(dtbMeisai.Rows(intRow).Item("階層名称")) OrElse
                    String.IsNullOrEmpty(CType(dtbMeisai.Rows(intRow).Item("階層名称"), String)) Then
                    If IsDBNull(dtbMeisai.Rows(intRow).Item("階層員数")) OrElse
                    String.IsNullOrEmpty(CType(dtbMeisai.Rows(intRow).Item("階層員数"), String)) Then
                        strKaiSu = CType(1, String)
                    Else
                        strKaiSu = CType(dtbMeisai.Rows(intRow).Item("階層員数"), String)
                    End If
                Else
                    If IsDBNull(dtbMeisai.Rows(intRow).Item("階層員数")) OrElse
                    String.IsNullOrEmpty(CType(dtbMeisai.Rows(intRow).Item("階層員数"), String)) Then
                        strKaiSu = CType(1, String)
                    Else
                        strKaiSu = CType(dtbMeisai.Rows(intRow).Item("階層員数"), String)
                    End If

                End If
                If IsDBNull(dtbMeisai.Rows(intRow).Item("部品員数")) OrElse
                    String.IsNullOrEmpty(CType(dtbMeisai.Rows(intRow).Item("部品員数"), String)) Then
                    ' A missing part count becomes 0, so such a row shows zero for both masses.
                    strBuhinSu = CType(0, String)
                Else
                    strBuhinSu = CType(dtbMeisai.Rows(intRow).Item("部品員数"), String)
                End If
                '物質質量員数＝物質質量員数*部品員数*階層員数
                If IsDBNull(dtbMeisai.Rows(intRow).Item("含有率")) Then
                    ' Only DBNull becomes "0". An empty-string rate stays empty and is caught by
                    ' the test on the next branch.
                    strSubstanceRate = CType(0, String)
                Else
                    strSubstanceRate = CType(dtbMeisai.Rows(intRow).Item("含有率"), String)
                End If

                strSubstanceMass = String.Empty
                ' Because the material mass is already non-empty, the Else branch is taken only
                ' when 含有率 is an empty string.
                If Not String.IsNullOrEmpty(strMaterialMass) AndAlso Not String.IsNullOrEmpty(strSubstanceRate) Then
                    strSubstanceMass = CType(CType(strMaterialMass, Decimal) * CType(strSubstanceRate, Decimal) / 100, String)
                Else
                    strSubstanceMass = CType(0, String)
                End If

                ' Example: material mass 200, rate 5, hierarchy count 2, part count 3 gives a
                ' material value of 200 × 2 × 3 = 1200 and a substance value of (200 × 5 / 100) ×
                ' 2 × 3 = 60.
                dtbMass.Rows(intRow).Item(C_MASS_MATERIAL) = CommonUtils.convertDecimalNumber(CType(strMaterialMass, Decimal) * CType(strKaiSu, Decimal) * CType(strBuhinSu, Decimal), 1)
                dtbMass.Rows(intRow).Item(C_MASS_SUBSTANCE) = CommonUtils.convertDecimalNumber(CType(strSubstanceMass, Decimal) * CType(strKaiSu, Decimal) * CType(strBuhinSu, Decimal), 1)
                ' The unit and MargeFlg3 are copied as they are, so the report gets the unit that
                ' goes with each unconverted mass.
                dtbMass.Rows(intRow).Item(C_MASS_UNIT) = dtbMeisai.Rows(intRow).Item("材質単位")
                dtbMass.Rows(intRow).Item(C_MASS_MARGE) = dtbMeisai.Rows(intRow).Item("MargeFlg3")
            Next

            Return dtbMass

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcdtbPrintMassTotail(DataTable) end")
        End Try
    End Function
    ''' <summary>
    ''' Joins the area names in _dtbArea for the current UI language into one comma-separated
    ''' string. Chinese uses column 1, Japanese column 2 and English column 3. An empty table, or
    ''' any other language name, gives an empty string.
    ''' </summary>
    Private Function funcstrArea() As String
        CommonLog.Loggers.Out.Info("funcstrArea() start")

        Try

            Dim strReturn As String
            strReturn = String.Empty

            ' Only rows whose first column is not blank contribute a name.
            If _dtbArea.Rows.Count > 0 Then

                Select Case CommonUtils.P_strLanName
                    Case "Chinese"
                        For Each dr As DataRow In _dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(dr(0).ToString) Then
                                strReturn = strReturn & dr(1).ToString & ","
                            End If
                        Next

                        ' The trailing comma is removed only when the string is longer than one
                        ' character.
                        If strReturn.Length > 1 Then
                            '最後の","を取り除く
                            strReturn = strReturn.Substring(0, strReturn.Length - 1)
                        End If

                    Case "Japanese"
                        For Each dr As DataRow In _dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(dr(0).ToString) Then
                                strReturn = strReturn & dr(2).ToString & ","
                            End If
                        Next

                        If strReturn.Length > 1 Then
                            '最後の","を取り除く
                            strReturn = strReturn.Substring(0, strReturn.Length - 1)
                        End If

                    Case "English"
                        For Each dr As DataRow In _dtbArea.Rows
                            If Not String.IsNullOrWhiteSpace(dr(0).ToString) Then
                                strReturn = strReturn & dr(3).ToString & ","
                            End If
                        Next

                        If strReturn.Length > 1 Then
                            '最後の","を取り除く
                            strReturn = strReturn.Substring(0, strReturn.Length - 1)
                        End If
                End Select
            End If

            Return strReturn
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcstrArea() end")
        End Try
    End Function
#End Region
    ''' <summary>
    ''' 共通関数.材質フラグ「曖昧」且区分４～１１は入力かチェック
    ''' </summary>
    ''' <param name="intRow">行</param>
    ''' <returns>チェック結果。true:OK</returns>
    Private Function funcblnCheckQualityMaterialOtherItem(ByVal intRow As Integer) As Boolean
        ' Returns True as soon as any of the columns at positions 7 through 10 of detail row
        ' intRow holds a non-blank value. If all four are blank, it returns False.
        CommonLog.Loggers.Out.Info("funcblnCheckQualityMaterialOtherItem(Integer) start")

        Try
            Dim blnRet As Boolean = False

            Dim drDetail As CommonDataSet.IngredientInfoDataTableRow
            drDetail = DirectCast(DetailDataSet.IngredientInfoDataTable.Rows(intRow), CommonDataSet.IngredientInfoDataTableRow)
            ' The columns are chosen by position, so the result depends on the column order of
            ' IngredientInfoDataTable.
            For index As Integer = 7 To 10
                ' A DBNull value turns into an empty string through ToString, so it counts as not
                ' entered.
                If Not IsNothing(DetailDataSet.IngredientInfoDataTable.Rows(intRow)(index)) AndAlso Not String.IsNullOrWhiteSpace(DetailDataSet.IngredientInfoDataTable.Rows(intRow)(index).ToString) Then
                    blnRet = True
                    Exit For
                End If
            Next

            ' An intRow outside the table's rows makes the Rows lookup throw before this point.
            Return blnRet

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcblnCheckQualityMaterialOtherItem(Integer) end")
        End Try
    End Function

#End Region

End Class
