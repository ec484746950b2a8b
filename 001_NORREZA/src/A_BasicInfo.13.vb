' Validates every row of the BasicSpread sheet on A_BasicInfo before a temporary save or a
' confirm. Each problem is added as a message to a caller-supplied DataTable through P_SubSetMsg,
' and the cell at fault is marked with P_SubSetErrorColor. The row checks cover field lengths,
' required fields, unit consistency, sales-restriction flags, a match between the ticked territory
' boxes and the row's territory text, a version warning, and the ratio of ingredient mass to the
' stated weight. Small helpers count ticked rows and rows still awaiting export. Public setters
' copy client and heading details from the client and publisher/authorizer forms into this form's
' text boxes and cache the countries selected there; another appends rows to the sheet.
Imports System
Imports System.Data
Imports FarPoint.Win.Spread
Imports GrapeCity.Win.Edit
Imports GrapeCity.Win.Edit.Design
Imports Common
Imports Common.CommonUtils
Imports Common.CommonConst
Imports Common.CommonDataSet
Imports Common.CommonDBConnect
Imports Common.CommonGetSQLData

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 変数 詳細エラーチェック
    ''' </summary>
    ''' <param name="dtError">例外</param>
    ''' <param name="intChkFlg">チェックフラグ(1:仮保存, 2:確定)</param>
    ''' <remarks></remarks>
    Private Sub subDetailsChk(ByRef dtError As DataTable, intChkFlg As Integer)
        ' Every finding is appended to dtError and the loop goes on, so one call reports all
        ' problems on all rows. Row numbers in messages are 1-based (i + 1), and the field name
        ' comes from column-header row 1, except for the territory and version checks, which use
        ' header row 0.
        CommonLog.Loggers.Out().Info("subDetailsChk(DataTable,Integer) start")

        ' intChkFlg filters the rows: 1 skips rows whose column 4 fails P_FuncNullChk, 2 skips
        ' rows whose column 0 check box is not ticked, and any other value validates every row.
        For i As Integer = 0 To (BasicSpread_Sheet.RowCount - 1) Step 1

            '仮保存の場合
            If intChkFlg = 1 Then
                If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 4).Value) Then
                    Continue For
                End If
            ElseIf intChkFlg = 2 Then
                ' CBool of an untouched cell (Nothing) gives False, so a never-ticked box skips
                ' the row just like an unticked one.
                If Not CBool(BasicSpread_Sheet.Cells(i, 0).Value) Then
                    Continue For
                End If
            End If

            ' Column 23 pairs with display column 15 and column 24 with column 16 (&HF and &H10 on
            ' the next line). When neither flag is "1", one AE00259 message names both headers
            ' joined by a comma, and both cells are coloured with the last argument True, unlike
            ' the field checks below, which pass False.
            If CStr(BasicSpread_Sheet.Cells(i, 23).Value) <> "1" AndAlso CStr(BasicSpread_Sheet.Cells(i, 24).Value) <> "1" Then
                Dim strParams As String = String.Concat(BasicSpread_Sheet.ColumnHeader.Cells(1, &HF).Text, ",", BasicSpread_Sheet.ColumnHeader.Cells(1, &H10).Text)
                P_SubSetMsg("AE00259", strFormName, (i + 1).ToString, strParams, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 15, True)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 16, True)
            End If

            '0.JAN/ISBNの必須入力チェックを行う
            If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 1).Value, 128) Then
                '入力形式と入力桁数をチェックする
                P_SubSetMsg("AE00144", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 1).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 1, False)
            End If

            '1.Book Titleの入力チェック基本チェック
            If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 2).Value, 128) Then
                '入力形式と入力桁数をチェックする
                P_SubSetMsg("AE00145", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 2, False)
            End If

            '1.Book Titleの入力チェック(BoochTitleに全角ダブルクオーーテションのチェック)
            If Not P_FuncCheckDabbuluAllHalf(BasicSpread_Sheet.Cells(i, 2).Value) Then
                ' This check is an independent If, so a Book Title (column 2) can collect both the
                ' length message and this one for the same row.
                P_SubSetMsg("AE00194", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 2).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 2, False)
            End If

            '2.Author 1必須入力チェック
            If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 3).Value) Then
                '未入力の場合、エラーメッセージを表示する
                P_SubSetMsg("AE00242", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 3).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 3, False)
            Else
                ' The length check sits in the Else branch, so a blank column 3 yields only the
                ' required-field message.
                If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 3).Value, 128) Then
                    '入力形式と入力桁数をチェックする
                    P_SubSetMsg("AE00146", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 3).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 3, False)
                End If
            End If

            '2.Author 2の入力必須チェック
            If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 4).Value) Then
                '未入力の場合、エラーメッセージを表示する
                P_SubSetMsg("AE00023", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Text, dtError)
                ' Under flag 1, rows whose column 4 fails the same P_FuncNullChk were already
                ' skipped at the top, so this message can only appear on confirm or with another
                ' flag value.
                P_SubSetErrorColor(BasicSpread_Sheet, i, 4, False)
            Else
                '一覧「Author 2」に記号のチェックロジックを追加する
                If Not funcCheckSplKigo(BasicSpread_Sheet.Cells(i, 4).Value) Then
                    ' In the non-empty branch, column 4 runs three independent checks
                    ' (funcCheckSplKigo, length 128, P_FuncCheckDabbuluAllHalf), so one cell can
                    ' add up to three messages.
                    P_SubSetMsg("AE00237", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 4, False)
                End If

                '2.Author 2入力限界桁数チェック
                If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 4).Value, 128) Then
                    '入力形式と入力桁数をチェックする
                    P_SubSetMsg("AE00147", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 4, False)
                End If
                '一覧「Author 2」に全角ダブルクオーーテションのチェック
                If Not P_FuncCheckDabbuluAllHalf(BasicSpread_Sheet.Cells(i, 4).Value) Then
                    P_SubSetMsg("AE00195", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 4).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 4, False)
                End If
            End If

            '3.Subtitleの入力限界桁数チェック
            If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 5).Value, 128) Then
                '入力形式と入力桁数をチェックする
                P_SubSetMsg("AE00148", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 5).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 5, False)
            End If

            '4.Pagesのチェック
            Dim str As String = String.Empty
            '計量データ
            If Not String.IsNullOrEmpty(BasicSpread_Sheet.Cells(i, 6).Value) Then
                ' The cell is normalised before validation: CDec, then the "0.####" format, keeps
                ' at most four decimals and drops trailing zeros (12.50000 gives "12.5", 1.23456
                ' gives "1.2346"), and that text goes through convertDecimalNumber with mode 1.
                ' str stays in scope for the mass-ratio check at the end of the row.
                str = convertDecimalNumber(CDec(BasicSpread_Sheet.Cells(i, 6).Value).ToString("0.####"), 1)
            End If

            ' The three branches are exclusive, so only the first failure is reported: empty gives
            ' AE00024, non-numeric gives AE00033, and zero or less or a failed
            ' P_FuncNumCntChk(str, 5, 4) gives AE00034.
            If Not P_FuncNullChk(str) Then
                P_SubSetMsg("AE00024", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 6, False)
            ElseIf Not P_FunCheckNum(str) Then
                P_SubSetMsg("AE00033", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 6, False)
            ElseIf CDec(str) <= 0 OrElse Not P_FuncNumCntChk(str, 5, 4) Then
                P_SubSetMsg("AE00034", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 6, False)
            End If

            ' Column 7 holds the unit of the column 6 quantity; the unit-consistency and
            ' gram-conversion steps below compare it with C_KG, C_MG and "g".
            If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 7).Text) Then
                P_SubSetMsg("AE00025", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 7).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 7, False)
            End If

            '5.Handling Inst入力限界桁数チェック
            If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 8).Value, 128) Then
                '入力形式と入力桁数をチェックする
                P_SubSetMsg("AE00149", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 8).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 8, False)
            End If

            '6. Weight必須入力チェック
            If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 9).Text) Then
                '未入力の場合、エラーメッセージを表示する
                P_SubSetMsg("AE00026", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 9).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 9, False)
            Else
                ' AE00241 is raised for these unit pairs: column 9 "g" with column 7 C_KG, column
                ' 9 C_KG with column 7 "g", or column 7 C_MG with column 9 C_KG or "g". Equal
                ' units, and any row with column 9 C_MG, pass this check.
                If ("g".Equals(CStr(BasicSpread_Sheet.Cells(i, 9).Value)) AndAlso C_KG.Equals(BasicSpread_Sheet.Cells(i, 7).Text)) _
                    OrElse (C_KG.Equals(CStr(BasicSpread_Sheet.Cells(i, 9).Value)) AndAlso "g".Equals(BasicSpread_Sheet.Cells(i, 7).Text)) _
                    OrElse (C_MG.Equals(CStr(BasicSpread_Sheet.Cells(i, 7).Value)) AndAlso (C_KG.Equals(BasicSpread_Sheet.Cells(i, 9).Text) OrElse "g".Equals(BasicSpread_Sheet.Cells(i, 9).Text))) Then
                    P_SubSetMsg("AE00241", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 9).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 9, False)
                End If
            End If

            '7.Book Remarks入力限界桁数チェック
            If Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 10).Value, 1024) Then
                '入力形式と入力桁数をチェックする
                P_SubSetMsg("AE00150", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 10).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 10, False)
            End If

            '8.必須入力 Design Desired Dimensionsのチェック
            If Not P_FuncNullChk(BasicSpread_Sheet.Cells(i, 12).Value) Then
                P_SubSetMsg("AE00027", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 12).Text, dtError)
                P_SubSetErrorColor(BasicSpread_Sheet, i, 12, False)
            End If

            'バージョン  1.4   項目No.24
            Select Case True
                ' Select Case True runs only the first Case whose expression is True, so column 14
                ' gets either the length error AE00239 or, only when the length passes, the
                ' P_FuncCheckAllHalf error AE00196, never both; Case Else does nothing.
                Case Not P_FuncTrussNumChk(BasicSpread_Sheet.Cells(i, 14).Value, 128)
                    '限界桁数を超過した場合:
                    P_SubSetMsg("AE00239", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 14).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 14, False)
                Case Not P_FuncCheckAllHalf(BasicSpread_Sheet.Cells(i, 14).Value)
                    '全角チェック:
                    P_SubSetMsg("AE00196", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 14).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 14, False)
                Case Else
            End Select

            ' &H17 and &H18 are columns 23 and 24, the same flags tested at the top of the row. A
            ' "2" in either adds an error against column 15 or 16. For example, column 23 = "2"
            ' with an empty column 24 yields AE00040 here and, since neither is "1", AE00259 as
            ' well.
            Select Case CStr(BasicSpread_Sheet.Cells(i, &H17).Value)
                Case "2" '2: Sales Restriction
                    P_SubSetMsg("AE00040", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 15).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 15, True)
            End Select

            Select Case CStr(BasicSpread_Sheet.Cells(i, &H18).Value)
                Case "2" '2: Sales Restriction
                    P_SubSetMsg("AE00209", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 16).Text, dtError)
                    P_SubSetErrorColor(BasicSpread_Sheet, i, 16, True)
                Case Else
            End Select

            Dim blnResult As Boolean

            ' blnErrFlg stays False when column 19 is empty or column 24 is "3", so the territory
            ' comparison is skipped in those cases.
            Dim blnErrFlg As Boolean = False
            '一覧【Restricted Sales Territory】に許諾区域をスペースで入力している項目が【Sales Restriction】で指定した業務データの許諾区域を含むかチェックする
            Dim strPSalesTarget As String = Me.BasicSpread_Sheet.Cells(i, 19).Value
            Dim strPSalesRestriction As String = Me.BasicSpread_Sheet.Cells(i, 24).Value

            If String.IsNullOrEmpty(strPSalesTarget) Or "3".Equals(strPSalesRestriction) Then
                blnErrFlg = False
            Else
                ' blnResult only records whether a name has been appended yet, so commas go
                ' between names and never before the first.
                blnResult = False
                Dim strNewRestrictionStr As String = String.Empty
                ' The texts of the ticked chk_P_Eria boxes are joined in fixed order 1 to 6 with
                ' bare commas. With boxes 2 and 5 ticked and texts X and Y, the string is "X,Y".
                If Me.chk_P_Eria_1.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_1.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_1.Text
                    End If
                End If
                If Me.chk_P_Eria_2.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_2.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_2.Text
                    End If
                End If
                If Me.chk_P_Eria_3.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_3.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_3.Text
                    End If
                End If
                If Me.chk_P_Eria_4.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_4.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_4.Text
                    End If
                End If
                If Me.chk_P_Eria_5.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_5.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_5.Text
                    End If
                End If
                If Me.chk_P_Eria_6.Checked Then
                    If Not blnResult Then
                        strNewRestrictionStr += Me.chk_P_Eria_6.Text
                        blnResult = True
                    Else
                        strNewRestrictionStr += "," + Me.chk_P_Eria_6.Text
                    End If
                End If
                ' The comparison is exact and case-sensitive, so column 19 must list the same
                ' names in the same order without spaces: "Y,X" or "X, Y" against "X,Y" sets the
                ' error. The check boxes belong to the form, so every row is compared with the
                ' same string.
                If Not strNewRestrictionStr.Equals(strPSalesTarget) Then
                    blnErrFlg = True
                End If
            End If

            If blnErrFlg Then
                P_SubSetMsg("AE00042", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(0, 19).Text, dtError)
                P_SubSetErrorColor(Me.BasicSpread_Sheet, i, 19, True)
            End If

            '一覧のVersion列がバージョン情報より古い場合、警告を表示する
            If Not intChkFlg = 2 Then
                ' The version warning is skipped on confirm (flag 2) and when column 20 fails
                ' P_FuncNullChk. strVer.CompareTo compares text character by character, not as
                ' numbers; strVer "1.5" against a row value "1.4" gives a positive result and adds
                ' warning AW00002.
                If P_FuncNullChk(BasicSpread_Sheet.Cells(i, 20).Value) Then
                    If strVer.CompareTo(CStr(BasicSpread_Sheet.Cells(i, 20).Value)) > 0 Then
                        P_SubSetMsg("AW00002", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(0, 20).Text, dtError)
                        P_SubSetErrorColor(Me.BasicSpread_Sheet, i, 20, True)
                    End If
                End If
            End If

            '一覧「Restricted Sales Territory」に下記の項目を入力した場合、Sales Restrictionのデータを必須にする。
            Dim blnTerritoryFlg As Boolean = False
            ' blnTerritoryFlg depends only on the form's check boxes, so it has the same value for
            ' every row.
            If Me.chk_P_Eria_1.Checked Or Me.chk_P_Eria_2.Checked Or Me.chk_P_Eria_3.Checked _
                Or Me.chk_P_Eria_4.Checked Or Me.chk_P_Eria_5.Checked Or Me.chk_P_Eria_6.Checked Then
                blnTerritoryFlg = True
            End If
            Dim strRestrictionSalesFlg As String = Me.BasicSpread_Sheet.Cells(i, 24).Value
            ' Only on confirm: when any territory box is ticked, a row whose column 24 is empty or
            ' "3" gets AE00255 on column 16.
            If intChkFlg = 2 Then
                If blnTerritoryFlg Then
                    If String.IsNullOrEmpty(strRestrictionSalesFlg) Or strRestrictionSalesFlg = "3" Then
                        P_SubSetMsg("AE00255", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 16).Text, dtError)
                        P_SubSetErrorColor(BasicSpread_Sheet, i, 16, True)
                    End If
                End If
            End If

            Dim strSalesRestrictionFlg As String = Me.BasicSpread_Sheet.Cells(i, 23).Value
            ' The mass-ratio check needs column 23 set to something other than "3", a non-blank
            ' column 21, and column 6 (via str) and column 7 passing P_FuncNullChk. str is still
            ' empty when column 6 was empty, so such rows skip the check.
            If Not String.IsNullOrEmpty(strSalesRestrictionFlg) AndAlso strSalesRestrictionFlg <> "3" Then
                Dim strIngType As String = Me.BasicSpread_Sheet.Cells(i, 21).Value
                Dim strWeight As String = Me.BasicSpread_Sheet.Cells(i, 7).Value
                If Not String.IsNullOrWhiteSpace(strIngType) AndAlso P_FuncNullChk(str) AndAlso P_FuncNullChk(strWeight) Then
                    '内容物の質量合計と重量の比率をチェックする
                    Dim objIngredientInfo As New A_IngredientInfo
                    Dim decMass As Decimal = 0
                    Dim decWeight As Decimal = 0
                    Dim strErrMsg As String = String.Empty

                    ' Column 21 selects which element data CommonXMLFileNORREZA loads into the new
                    ' A_IngredientInfo's IngredientInfoDataTable. On failure the message is shown
                    ' and Exit Sub ends the whole check: later rows are not validated and the end
                    ' log line is not written, while messages already in dtError remain.
                    If Not CommonXMLFileNORREZA.funcblnGetElementInfo(strIngType, objIngredientInfo.DetailDataSet.IngredientInfoDataTable, strErrMsg) Then
                        P_FuncMsgDisp(strErrMsg, 0, "")
                        Exit Sub
                    End If
                    ' These two calls run after the table is loaded and before the mass total is
                    ' built from that same table.
                    objIngredientInfo.subSetAllNullFlg(-1)
                    objIngredientInfo.subSetMargeFlg()

                    'グラム単位に換算する
                    If C_MG.Equals(strWeight) Then
                        ' Converts the column 6 quantity to grams by its column 7 unit: C_MG
                        ' divides by 1000, C_KG multiplies by 1000, and anything else is taken as
                        ' grams. For example, 0.25 with C_KG gives 250.
                        decWeight = CDec(str) / 1000
                    ElseIf C_KG.Equals(strWeight) Then
                        decWeight = CDec(str) * 1000
                    Else
                        decWeight = CDec(str)
                    End If

                    Dim dtbMass As DataTable = objIngredientInfo.funcdtbPrintMassTotail(objIngredientInfo.DetailDataSet.IngredientInfoDataTable)
                    decMass = objIngredientInfo.funGetMass(dtbMass)

                    Dim decRate As Decimal = 0
                    ' decRate is the mass total as a percentage of the weight in grams. A zero
                    ' weight leaves decRate at 0, which lands in the below-90 branch.
                    If decWeight <> 0 Then
                        decRate = (decMass / decWeight) * 100
                    End If

                    ' For a weight of 200 g: mass 230 gives 115 and error AE00243; 210 gives 105
                    ' and warning AW00030; 170 gives 85 and warning AW00031; 180 to 200 (90 to 100
                    ' inclusive) gives nothing. Exactly 110 is a warning, not an error. None of
                    ' these messages colours a cell.
                    If decRate > 110 Then
                        P_SubSetMsg("AE00243", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                    ElseIf 100 < decRate AndAlso decRate <= 110 Then
                        P_SubSetMsg("AW00030", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                    ElseIf decRate < 90 Then
                        P_SubSetMsg("AW00031", strFormName, (i + 1).ToString(), BasicSpread_Sheet.ColumnHeader.Cells(1, 6).Text, dtError)
                    End If
                End If
            End If
        Next

        CommonLog.Loggers.Out().Info("subDetailsChk(DataTable,Integer) end")
    End Sub

    ''' <summary>
    ''' 変数 チェックONの行数をカウントする
    ''' </summary>
    ''' <returns>行数</returns>
    ''' <remarks></remarks>
    Private Function funcSelectRowsCnt() As Integer
        ' Counts rows whose column 0 box is ticked; an untouched cell converts to False and is not
        ' counted, and an empty sheet returns 0.
        funcSelectRowsCnt = 0

        For i As Integer = 0 To (BasicSpread_Sheet.RowCount - 1) Step 1
            If CBool(BasicSpread_Sheet.Cells(i, 0).Value) = True Then
                funcSelectRowsCnt = funcSelectRowsCnt + 1
            End If
        Next
    End Function

    ''' <summary>
    ''' 変数 Export対象の行数を取得する
    ''' </summary>
    ''' <returns>行数</returns>
    ''' <remarks></remarks>
    Private Function funcNoDataExportedRowsCnt(ByRef strProductRowNo As String) As Integer
        ' Both outputs are reset first, so nothing from an earlier call carries over. A row counts
        ' when column 4 has text and column 17 is empty. strProductRowNo lists those rows 1-based
        ' and comma-separated; for example, rows 0 and 2 give "1,3".
        funcNoDataExportedRowsCnt = 0
        strProductRowNo = String.Empty

        If Me.BasicSpread_Sheet.RowCount > 0 Then
            For i As Integer = 0 To (Me.BasicSpread_Sheet.RowCount - 1) Step 1
                '1.(Export対象）
                If Not String.IsNullOrEmpty(Me.BasicSpread_Sheet.Cells(i, 4).Value) _
                    AndAlso String.IsNullOrEmpty(Me.BasicSpread_Sheet.Cells(i, 17).Value) Then
                    funcNoDataExportedRowsCnt = funcNoDataExportedRowsCnt + 1
                    If Not String.IsNullOrEmpty(strProductRowNo) Then strProductRowNo += ","
                    strProductRowNo += CStr(i + 1)
                End If
            Next
        End If
    End Function

    ''' <summary>
    ''' 変数 エクスポート対象）行の行数及び選択行の行数を取得する
    ''' </summary>
    ''' <param name="intProductRowCnt"></param>
    ''' <param name="intSelectRowCnt"></param>
    ''' <remarks></remarks>
    Private Sub subGetSelectRowsCntOfProduct(ByRef intProductRowCnt As Integer, ByRef intSelectRowCnt As Integer)
        intProductRowCnt = 0
        intSelectRowCnt = 0

        If Me.BasicSpread_Sheet.RowCount > 0 Then
            For i As Integer = 0 To (Me.BasicSpread_Sheet.RowCount - 1) Step 1
                ' intProductRowCnt is incremented for every row, so it ends equal to RowCount.
                ' intSelectRowCnt counts ticked column 0 boxes the same way funcSelectRowsCnt
                ' does.
                intProductRowCnt = intProductRowCnt + 1

                If CBool(Me.BasicSpread_Sheet.Cells(i, 0).Value) = True Then
                    intSelectRowCnt = intSelectRowCnt + 1
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 購入届　顧客情報　国設定
    ''' [顧客情報]画面より引数をセットする
    ''' </summary>
    ''' <param name="strCompanyName_E">Company Name(E):[会社名(英)]</param>
    ''' <param name="strCompanyName_L">Company Name(Local):[会社名(現地)]</param>
    ''' <param name="strClientName_E">Client Name(E):[顧客名(英)]</param>
    ''' <param name="strClientName_L">Client Name(Local):[顧客名(現地)]</param>
    ''' <remarks></remarks>
    Public Sub subSetClientInfo(ByVal strCompanyName_E As String, ByVal strCompanyName_L As String, _
        ByVal strClientName_E As String, ByVal strClientName_L As String)
        CommonLog.Loggers.Out().Info("subSetClientInfo(String, String, String, String) start")

        ' The four names are copied into this form's text boxes. The client country is not an
        ' argument; it is read from aClientInfo's pul_C_Country at call time, so that drop-down
        ' must already hold the choice before this is called.
        Me.txt_C_CompanyName_E.Text = strCompanyName_E
        Me.txt_C_CompanyName_L.Text = strCompanyName_L
        Me.txt_ClientName_E.Text = strClientName_E
        Me.txt_ClientName_L.Text = strClientName_L

        Me.strCCountry = Me.aClientInfo.pul_C_Country.SelectedValue

        CommonLog.Loggers.Out().Info("subSetClientInfo(String, String, String, String) end")
    End Sub

    ''' <summary>
    ''' 購入届　見出し情報　国設定
    ''' [見出し情報]画面より引数をセットする
    ''' </summary>
    ''' <param name="strCompanyName_E">Company Name(E):[会社名(英)]</param>
    ''' <param name="strCompanyName_L">Company Name(Local):[会社名(現地)]</param>
    ''' <param name="strPublisherName_E">Publisher Name(E):[出版社]</param>
    ''' <param name="strPublisherName_L">Publisher Name(Local):[出版社]</param>
    ''' <param name="strAuthorizerName_E">Authorizer Name(E):[出版許諾者]</param>
    ''' <param name="strAuthorizerName_L">Authorizer Name(Local):[出版許諾者]</param>
    ''' <remarks></remarks>
    Public Sub subSetHeadTitleInfo(ByVal strCompanyName_E As String, ByVal strCompanyName_L As String, _
        ByVal strPublisherName_E As String, ByVal strPublisherName_L As String, _
        ByVal strAuthorizerName_E As String, ByVal strAuthorizerName_L As String)
        CommonLog.Loggers.Out().Info("subSetHeadTitleInfo(String, String, String, String, String, String) start")

        Me.txt_P_CompanyName_E.Text = strCompanyName_E
        Me.txt_P_CompanyName_L.Text = strCompanyName_L
        Me.txt_PublisherName_E.Text = strPublisherName_E
        Me.txt_PublisherName_L.Text = strPublisherName_L
        Me.txt_AuthorizerName_E.Text = strAuthorizerName_E
        Me.txt_AuthorizerName_L.Text = strAuthorizerName_L

        ' strPCountry and strACountry are read from aPublishAuthorizerInfo's two drop-downs at
        ' call time, not from the arguments, so both selections must be set before the call.
        Me.strPCountry = Me.aPublishAuthorizerInfo.pul_P_Country.SelectedValue
        Me.strACountry = Me.aPublishAuthorizerInfo.pul_A_Country.SelectedValue

        CommonLog.Loggers.Out().Info("subSetHeadTitleInfo(String, String, String, String, String, String) end")
    End Sub

    ''' <summary>
    ''' メイン一覧に指定の列数を追加及び表示
    ''' </summary>
    ''' <param name="intAddRowCount">追加する行数</param>
    Public Sub subAddBasicSpreadRow(ByVal intAddRowCount As Integer)
        ' New rows are inserted at position RowCount, after the current last row, and
        ' subSpreadDisplay then reapplies the sheet's display setup so the added rows match the
        ' existing ones.
        CommonLog.Loggers.Out().Info("subAddBasicSpreadRow(Integer) start")

        'メイン一覧に行を追加
        BasicSpread_Sheet.Rows.Add(BasicSpread_Sheet.RowCount, intAddRowCount)

        '初期表示
        subSpreadDisplay()

        CommonLog.Loggers.Out().Info("subAddBasicSpreadRow(Integer) end")
    End Sub

End Class
