' Builds the rows that feed the printout and maintains the status columns of the ingredient
' spreadsheet on this form. The publisher, authorizer and client methods each add one row to a
' typed DataTable passed in by the caller, and the product method adds one row per sheet row.
' Their values come from this form's controls and from the aPublishAuthorizerInfo or aClientInfo
' forms, with stored country codes resolved to names in the current UI language. The ingredient
' methods share BasicSpread_Sheet and the row index intRowNo: they write status flags to columns
' 23 and 24, and the display text that funcInputInfo builds from those flags to columns 15 and 16.
' subSetIngredientInfo writes only the row that intRowNo holds when it is called, so that index
' must already be set unless the compounding case resets it to zero.
Imports Common
Imports Common.CommonDataSet
Imports Common.CommonUtils
Imports Common.CommonLog

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "定数"
#End Region

    ''SPREADの行番
    '国別

    ''' <summary>
    ''' PublishInfoのOutPutDataTable設定
    ''' </summary>
    ''' <param name="strInfoTb"></param>
    ''' <remarks></remarks>
    Private Sub subSetPublishOutPut(ByVal strInfoTb As Norreza01PublishDataTableDataTable)
        ' Adds exactly one row. The reference, creation and approval dates and the publisher names
        ' and comments come from this form; organisation, company, department, post, contact and
        ' address come from aPublishAuthorizerInfo. Columns are addressed by index, so this order
        ' must match the column order of the publish table.
        CommonLog.Loggers.Out().Info("subSetPublishOutPut(CommonDataSet.Norreza01PublishDataTableDataTable) start")

        '①出力先Datatableに新たな行を追加する
        Dim tempRow As Norreza01PublishDataTableRow = CType(strInfoTb.NewRow, Norreza01PublishDataTableRow)

        '②新たな行に各項目の値を設定する（項目とカラムをマッピングする）
        tempRow(0) = Me.txt_P_ReferenceNo.Text()
        tempRow(1) = Me.txt_P_CreationDate.Text()
        tempRow(2) = Me.txt_ApprovalDate.Text
        tempRow(3) = aPublishAuthorizerInfo.txt_P_OrganizationID.Text
        tempRow(4) = aPublishAuthorizerInfo.txt_P_CompanyID.Text
        tempRow(5) = aPublishAuthorizerInfo.txt_P_CompanyName_E.Text
        tempRow(6) = aPublishAuthorizerInfo.txt_P_CompanyName_L.Text
        tempRow(7) = aPublishAuthorizerInfo.txt_P_DepartmentName_E.Text
        tempRow(8) = aPublishAuthorizerInfo.txt_P_DepartmentName_L.Text
        tempRow(9) = aPublishAuthorizerInfo.txt_P_Post_E.Text
        tempRow(10) = aPublishAuthorizerInfo.txt_P_Post_L.Text
        tempRow(11) = Me.txt_PublisherName_E.Text
        tempRow(12) = Me.txt_PublisherName_L.Text
        tempRow(13) = aPublishAuthorizerInfo.txt_P_Mail.Text
        tempRow(14) = aPublishAuthorizerInfo.txt_P_TelNo.Text
        tempRow(15) = aPublishAuthorizerInfo.txt_P_ExtensionNo.Text
        tempRow(16) = aPublishAuthorizerInfo.txt_P_PostalNo.Text
        ' The country pull-down's DataSource is read as a DataTable holding a code column and
        ' per-language name columns. The stored code strPCountry selects the row, so it must be
        ' present in that table or row(0) fails.
        Dim dtbCoutry As DataTable = CType(aPublishAuthorizerInfo.pul_P_Country.DataSource, DataTable)
        Dim row() As DataRow = dtbCoutry.Select(" code = " + "'" + strPCountry + "'")
        ' Only "Chinese", "Japanese" and "English" are handled; for any other language name,
        ' column 17 of the new row receives no value.
        If CommonUtils.P_strLanName.Equals("Chinese") Then
            tempRow(17) = row(0)("Name_Ch")
        ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
            tempRow(17) = row(0)("Name_Jp")
        ElseIf CommonUtils.P_strLanName.Equals("English") Then
            tempRow(17) = row(0)("Name_En")
        End If
        tempRow(18) = aPublishAuthorizerInfo.txt_P_Prefectures_E.Text
        tempRow(19) = aPublishAuthorizerInfo.txt_P_Prefectures_L.Text
        tempRow(20) = aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text
        tempRow(21) = aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text
        tempRow(22) = aPublishAuthorizerInfo.txt_P_Address_E.Text
        tempRow(23) = aPublishAuthorizerInfo.txt_P_Address_L.Text
        tempRow(24) = Me.txt_PublishComment_E.Text
        tempRow(25) = Me.txt_PublishComment_L.Text

        '③新たな行をAddNewする
        strInfoTb.Rows.Add(tempRow)

        'Printに渡す参照番号
        NORREZA01Print.ReferenceNo = Me.txt_P_ReferenceNo.Text()

        CommonLog.Loggers.Out().Info("subSetPublishOutPut(CommonDataSet.Norreza01PublishDataTableDataTable) end")

    End Sub

    ''' <summary>
    ''' AuthorizerのOutPutDataTable設定
    ''' </summary>
    ''' <param name="strInfoTb"></param>
    ''' <remarks></remarks>
    Private Sub subSetAuthorizerOutPut(ByVal strInfoTb As Norreza01AuthorizerDataTableDataTable)
        ' Follows the same steps as subSetPublishOutPut for the authorizer. The authorizer names
        ' come from this form and every other field from the A_ controls of
        ' aPublishAuthorizerInfo, filling 17 columns in index order.
        CommonLog.Loggers.Out().Info("subSetAuthorizerOutPut(CommonDataSet.Norreza01AuthorizerDataTableDataTable) start")

        '①出力先Datatableに新たな行を追加する
        Dim tempRow As Norreza01AuthorizerDataTableRow = CType(strInfoTb.NewRow, Norreza01AuthorizerDataTableRow)

        '②新たな行に各項目の値を設定する（項目とカラムをマッピングする）

        tempRow(0) = Me.txt_AuthorizerName_E.Text
        tempRow(1) = Me.txt_AuthorizerName_L.Text
        tempRow(2) = aPublishAuthorizerInfo.txt_A_DepartmentName_E.Text
        tempRow(3) = aPublishAuthorizerInfo.txt_A_DepartmentName_L.Text
        tempRow(4) = aPublishAuthorizerInfo.txt_A_Post_E.Text
        tempRow(5) = aPublishAuthorizerInfo.txt_A_Post_L.Text
        tempRow(6) = aPublishAuthorizerInfo.txt_A_Mail.Text
        tempRow(7) = aPublishAuthorizerInfo.txt_A_TelNo.Text
        tempRow(8) = aPublishAuthorizerInfo.txt_A_ExtensionNo.Text
        tempRow(9) = aPublishAuthorizerInfo.txt_A_PostalNo.Text
        Dim dtbCoutry As DataTable = CType(aPublishAuthorizerInfo.pul_A_Country.DataSource, DataTable)
        ' The country lookup works as in the publish row, but it uses strACountry and the A_
        ' pull-down and writes the language-specific name into column 10.
        Dim row() As DataRow = dtbCoutry.Select(" code = " + "'" + strACountry + "'")
        If CommonUtils.P_strLanName.Equals("Chinese") Then
            tempRow(10) = row(0)("Name_Ch")
        ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
            tempRow(10) = row(0)("Name_Jp")
        ElseIf CommonUtils.P_strLanName.Equals("English") Then
            tempRow(10) = row(0)("Name_En")
        End If
        tempRow(11) = aPublishAuthorizerInfo.txt_A_Prefectures_E.Text
        tempRow(12) = aPublishAuthorizerInfo.txt_A_Prefectures_L.Text
        tempRow(13) = aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text
        tempRow(14) = aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text
        tempRow(15) = aPublishAuthorizerInfo.txt_A_Address_E.Text
        tempRow(16) = aPublishAuthorizerInfo.txt_A_Address_L.Text

        '③新たな行をAddNewする
        strInfoTb.Rows.Add(tempRow)

        CommonLog.Loggers.Out().Info("subSetAuthorizerOutPut(CommonDataSet.Norreza01AuthorizerDataTableDataTable) end")

    End Sub

    ''' <summary>
    ''' ClientInfoのOutPutDataTable設定
    ''' </summary>
    ''' <param name="strInfoTb"></param>
    ''' <remarks></remarks>
    Private Sub subSetClientOutPut(ByVal strInfoTb As Norreza01ClientDataTableDataTable)
        ' Adds one client row of 27 columns. Reference, dates, company and client names and
        ' comments come from this form; organisation, department, post, contact and address come
        ' from aClientInfo.
        CommonLog.Loggers.Out().Info("subSetClientOutPut(CommonDataSet.Norreza01ClientDataTableDataTable) start")

        '①出力先Datatableに新たな行を追加する
        Dim tempRow As Norreza01ClientDataTableRow = CType(strInfoTb.NewRow, Norreza01ClientDataTableRow)

        '②新たな行に各項目の値を設定する（項目とカラムをマッピングする）
        tempRow(0) = Me.txt_C_ReferenceNo.Text()
        tempRow(1) = Me.txt_RequestDate.Text()
        tempRow(2) = Me.txt_ReplyDeadLine.Text
        ' The message text is carried only when the txt_C_Message control is checked; otherwise
        ' column 3 gets an empty string instead of the control's text.
        If txt_C_Message.Checked Then
            tempRow(3) = txt_C_Message.Text
        Else
            tempRow(3) = String.Empty
        End If
        tempRow(4) = aClientInfo.txt_C_OrganizationID.Text
        tempRow(5) = aClientInfo.txt_C_CompanyID.Text
        tempRow(6) = txt_C_CompanyName_E.Text
        tempRow(7) = txt_C_CompanyName_L.Text
        tempRow(8) = txt_ClientName_E.Text
        tempRow(9) = txt_ClientName_L.Text
        tempRow(10) = aClientInfo.txt_C_DepartmentName_E.Text
        tempRow(11) = aClientInfo.txt_C_DepartmentName_L.Text
        tempRow(12) = aClientInfo.txt_C_Post_E.Text
        tempRow(13) = aClientInfo.txt_C_Post_L.Text
        tempRow(14) = aClientInfo.txt_C_Mail.Text
        tempRow(15) = aClientInfo.txt_C_TelNo.Text
        tempRow(16) = aClientInfo.txt_C_ExtensionNo.Text
        tempRow(17) = aClientInfo.txt_C_PostalNo.Text
        Dim dtbCoutry As DataTable = CType(aClientInfo.pul_C_Country.DataSource, DataTable)
        ' Same country lookup as in the other rows, keyed by strCCountry, with the name going to
        ' column 18.
        Dim row() As DataRow = dtbCoutry.Select(" code = " + "'" + strCCountry + "'")
        If CommonUtils.P_strLanName.Equals("Chinese") Then
            tempRow(18) = row(0)("Name_Ch")
        ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
            tempRow(18) = row(0)("Name_Jp")
        ElseIf CommonUtils.P_strLanName.Equals("English") Then
            tempRow(18) = row(0)("Name_En")
        End If
        tempRow(19) = aClientInfo.txt_C_Prefectures_E.Text
        tempRow(20) = aClientInfo.txt_C_Prefectures_L.Text
        tempRow(21) = aClientInfo.txt_C_CitiesTownsVillages_E.Text
        tempRow(22) = aClientInfo.txt_C_CitiesTownsVillages_L.Text
        tempRow(23) = aClientInfo.txt_C_Address_E.Text
        tempRow(24) = aClientInfo.txt_C_Address_L.Text
        tempRow(25) = Me.txt_ClientComment_E.Text
        tempRow(26) = Me.txt_ClientComment_L.Text

        '③新たな行をAddNewする
        strInfoTb.Rows.Add(tempRow)

        CommonLog.Loggers.Out().Info("subSetClientOutPut(CommonDataSet.Norreza01ClientDataTableDataTable) end")

    End Sub

    ''' <summary>
    ''' ProductInfoのOutPutDataTable設定
    ''' </summary>
    ''' <param name="strInfoTb"></param>
    ''' <remarks></remarks>
    Private Sub subSetProductOutPut(ByVal strInfoTb As Norreza01ProductDataTableDataTable)
        ' Adds one DataTable row per spreadsheet row, so an empty sheet adds nothing. Sheet
        ' columns 3 to 20 fill table columns 0 to 17 in order, and sheet columns 1 and 2 go last,
        ' into 18 and 19.
        CommonLog.Loggers.Out().Info("subSetProductOutPut(CommonDataSet.Norreza01ProductDataTableDataTable) start")

        For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1

            '①出力先Datatableに新たな行を追加する
            Dim tempRow As Norreza01ProductDataTableRow = CType(strInfoTb.NewRow, Norreza01ProductDataTableRow)

            '②新たな行に各項目の値を設定する（項目とカラムをマッピングする）
            tempRow(0) = BasicSpread_Sheet.Cells(i, 3).Value
            tempRow(1) = BasicSpread_Sheet.Cells(i, 4).Value
            tempRow(2) = BasicSpread_Sheet.Cells(i, 5).Value
            ''重量の設定
            Dim strWeight As String = String.Empty

            ' The weight cell is read as a string only to test for empty, then read as Decimal.
            ' The format "0.####" rounds to at most four decimals and drops trailing zeros, so
            ' 12.50000 becomes "12.5" before convertDecimalNumber is applied with argument 1.
            If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(i, 6).Value, String)) Then
                strWeight = convertDecimalNumber(CType(BasicSpread_Sheet.Cells(i, 6).Value, Decimal).ToString("0.####"), 1)
            End If
            tempRow(3) = strWeight
            ' The unit column 7 and columns 9, 12 and 13 are taken with .Text, the formatted
            ' display text; the other columns take the raw cell .Value.
            tempRow(4) = BasicSpread_Sheet.Cells(i, 7).Text
            tempRow(5) = BasicSpread_Sheet.Cells(i, 8).Value
            tempRow(6) = BasicSpread_Sheet.Cells(i, 9).Text
            tempRow(7) = BasicSpread_Sheet.Cells(i, 10).Value
            tempRow(8) = BasicSpread_Sheet.Cells(i, 11).Value
            tempRow(9) = BasicSpread_Sheet.Cells(i, 12).Text
            tempRow(10) = BasicSpread_Sheet.Cells(i, 13).Text
            tempRow(11) = BasicSpread_Sheet.Cells(i, 14).Value
            tempRow(12) = BasicSpread_Sheet.Cells(i, 15).Value
            tempRow(13) = BasicSpread_Sheet.Cells(i, 16).Value
            tempRow(14) = BasicSpread_Sheet.Cells(i, 17).Value
            tempRow(15) = BasicSpread_Sheet.Cells(i, 18).Value
            tempRow(16) = BasicSpread_Sheet.Cells(i, 19).Value
            tempRow(17) = BasicSpread_Sheet.Cells(i, 20).Value
            tempRow(18) = BasicSpread_Sheet.Cells(i, 1).Value
            tempRow(19) = BasicSpread_Sheet.Cells(i, 2).Value

            '③新たな行をAddNewする
            strInfoTb.Rows.Add(tempRow)

        Next

        CommonLog.Loggers.Out().Info("subSetProductOutPut(CommonDataSet.Norreza01ProductDataTableDataTable) end")

    End Sub

    ''' <summary>
    ''' EriaのStatusを判定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subInputStatus(ByRef chkEria As CheckBox)

        ' Runs against the chosen area checkbox. A row is downgraded to flag "2" when its Episode
        ' flag in column 24 is "1", its area text in column 19 does not contain the checkbox text,
        ' and its version data does not match the latest relation version.
        CommonLog.Loggers.Out().Info("subInputStatus() start")

        ' Makes the confirmation message appear at most once per call. It is shown before the
        ' first row is changed, so cancelling leaves every row untouched.
        Dim isShowMag As Boolean = True
        'SWITCH変数
        Dim strInputFlg As String
        For i As Integer = 0 To BasicSpread_Sheet.RowCount() - 1

            ' A null cell converts to Nothing, and VB's = treats Nothing as "", so such rows fail
            ' the "1" test; because of AndAlso, their area cell is never read.
            strInputFlg = CType(BasicSpread_Sheet.Cells(i, 24).Value, String)
            Dim strEria = CType(BasicSpread_Sheet.Cells(i, 19).Value, String)
            ''対象エリアに、選択したエリアが含まれない場合
            If strInputFlg = "1" AndAlso (Not strEria.Contains(chkEria.Text)) Then
                ' Column 20 holds a combined version value. Element 1 of the returned array is
                ' compared with P_MIECRelationMaxVersion, and an empty element counts as not
                ' matching.
                Dim strVersions() As String = P_getSubStanceAndIECReleationVersion(CType(BasicSpread_Sheet.Cells(i, 20).Value, String))
                ''マスタが最新バージョンの場合
                If Not String.IsNullOrEmpty(strVersions(1)) AndAlso strVersions(1).Equals(P_MIECRelationMaxVersion) Then
                    ' This skips only this row, and later rows are still checked.
                    Continue For
                Else
                    If isShowMag Then
                        ' A reply of 2 to message AW10042 unchecks the area box and leaves the
                        ' method with no row changed. Any other reply lets the downgrade proceed
                        ' for this row and every later matching row, without asking again.
                        If CommonUtils.P_FuncMsgDisp("AW10042", 1, "") = 2 Then
                            chkEria.Checked = False
                            Return
                        End If
                        isShowMag = False
                    End If
                    '入力ステータスを「一時保存」にする
                    BasicSpread_Sheet.Cells(i, 24).Value = "2"
                    '判定結果(Episode)を「一時保存」にする
                    BasicSpread_Sheet.Cells(i, 16).Value = funcInputInfo("2")
                    '合議時点(episode)
                    BasicSpread_Sheet.Cells(i, 26).Value = String.Empty
                End If
            End If
        Next

        CommonLog.Loggers.Out().Info("subInputStatus() end")

    End Sub

    ''' <summary>
    ''' 入力Flagから、入力情報に変換
    ''' </summary>
    ''' <param name="strInputFlg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcInputInfo(ByVal strInputFlg As String) As String

        ' Flags "1", "2" and "3" map to the text held in strDecision, strTempSave and strNoInput.
        ' Any other value, Nothing included, returns an empty string.
        CommonLog.Loggers.Out().Info("funcInputInfo(String) start")

        Dim strStatus As String = String.Empty
        'SWITCH変数

        If strInputFlg = "1" Then
            strStatus = strDecision
        ElseIf strInputFlg = "2" Then
            strStatus = strTempSave
        ElseIf strInputFlg = "3" Then
            strStatus = strNoInput
        End If

        CommonLog.Loggers.Out().Info("funcInputInfo(String) end")

        Return strStatus

    End Function

    ''' <summary>
    ''' 出力Flagから、出力先情報に変換
    ''' </summary>
    ''' <param name="strOutputFlg"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function funcOutputInfo(ByVal strOutputFlg As String) As String

        ' Uses the same pattern for output flags "1" to "5", returning the text in the matching
        ' field; an unknown flag gives an empty string.
        CommonLog.Loggers.Out().Info("funcOutputInfo(String) start")

        Dim strDestination As String = String.Empty
        'SWITCH変数

        If strOutputFlg = "1" Then
            strDestination = strNoOutput
        ElseIf strOutputFlg = "2" Then
            strDestination = strSaveOutput
        ElseIf strOutputFlg = "3" Then
            strDestination = strClentOutput
        ElseIf strOutputFlg = "4" Then
            strDestination = strErrorOutput
        ElseIf strOutputFlg = "5" Then
            strDestination = strOutput
        End If

        CommonLog.Loggers.Out().Info("funcOutputInfo(String) end")

        Return strDestination

    End Function

    ''' <summary>
    ''' XML出力の状態状況の名称を取得
    ''' </summary>
    ''' <param name="strXmlStatus"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function funcXmlStatusInfo(ByVal strXmlStatus As String) As String

        ' Flags "1" to "3" map to strXmlStatus1 to strXmlStatus3; anything else yields an empty
        ' string.
        CommonLog.Loggers.Out().Info("funcXmlStatusInfo(String) start")

        Dim strXmlStat As String = String.Empty
        'SWITCH変数

        If strXmlStatus = "1" Then
            strXmlStat = strXmlStatus1
        ElseIf strXmlStatus = "2" Then
            strXmlStat = strXmlStatus2
        ElseIf strXmlStatus = "3" Then
            strXmlStat = strXmlStatus3
        End If

        CommonLog.Loggers.Out().Info("funcXmlStatusInfo(String) end")

        Return strXmlStat

    End Function

    ''' <summary>
    ''' Spreadに値を設定する
    ''' </summary>
    ''' <param name="strInputInFoId"></param>
    ''' <remarks></remarks>
    Public Sub subSetIngredientInfo(ByVal strInputInFoId As String, ByVal strDecisionTime As String, ByVal strArea As String _
        , ByVal strProWeight As String, ByVal strXMLFile As String, ByVal strReInputInFoId As String, ByVal strReDecisionTime As String, ByVal strRegulationContentJudge As String, ByVal blnCompounding As Boolean)

        ' Writes one ingredient's results into sheet row intRowNo. Each status group (flag,
        ' result, time) is columns 23, 15 and 25, or 24, 16 and 26. For flag "1" the result cell
        ' shows the decision time followed by the status text and the time cell keeps the time;
        ' otherwise the result is the status text alone and the time cell is cleared.
        CommonLog.Loggers.Out().Info("subSetIngredientInfo(String, String) start")

        '合剤の場合
        If blnCompounding AndAlso Not String.IsNullOrEmpty(strProWeight) Then

            ' For a compound with a weight, the row is forced to 0 and the unit is chosen from the
            ' weight taken as grams: 2500 gives kg, 0.5 gives mg, and anything from 1 up to below
            ' 1000 stays g. Without this branch, the row and unit already in the sheet are used.
            intRowNo = 0
            ''重量単位は値によってmg, kg自動的に調整する
            If CDbl(strProWeight) >= 1000 Then
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = C_KG
            ElseIf CDbl(strProWeight) < 1 Then
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = C_MG
            Else
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = "g"
            End If

        End If

        '入力状態(NORREZA)
        BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInFoId
        If strInputInFoId = "1" Then
            '判定結果(NORREZA)
            BasicSpread_Sheet.Cells(intRowNo, 15).Value = strDecisionTime + funcInputInfo(strInputInFoId)
            BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInFoId
            '合議時点(NORREZA)
            BasicSpread_Sheet.Cells(intRowNo, 25).Value = strDecisionTime
        Else
            '判定結果(NORREZA)
            BasicSpread_Sheet.Cells(intRowNo, 15).Value = funcInputInfo(strInputInFoId)
            BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInFoId
            '合議時点(NORREZA)
            BasicSpread_Sheet.Cells(intRowNo, 25).Value = String.Empty
        End If

        '入力状態(Episode)
        If strReInputInFoId = "1" Then
            '判定結果(Episode)
            BasicSpread_Sheet.Cells(intRowNo, 16).Value = strReDecisionTime + funcInputInfo(strReInputInFoId)
            BasicSpread_Sheet.Cells(intRowNo, 24).Value = strReInputInFoId
            '合議時点(Episode)
            BasicSpread_Sheet.Cells(intRowNo, 26).Value = strReDecisionTime
        Else
            '判定結果(Episode)
            BasicSpread_Sheet.Cells(intRowNo, 16).Value = funcInputInfo(strReInputInFoId)
            BasicSpread_Sheet.Cells(intRowNo, 24).Value = strReInputInFoId
            '合議時点(Episode)
            BasicSpread_Sheet.Cells(intRowNo, 26).Value = String.Empty
        End If
        ''対象なりア
        BasicSpread_Sheet.Cells(intRowNo, 19).Value = strArea
        ' The unit is read back as display text, so the conversion below uses whatever unit column
        ' 7 now shows, whether it was just set above or was already there.
        Dim strUnit As String = BasicSpread_Sheet.Cells(intRowNo, 7).Text
        ''調整規定内容判断
        BasicSpread_Sheet.Cells(intRowNo, 11).Value = strRegulationContentJudge
        ' Weights are scaled to the shown unit and then truncated, not rounded, to four decimals.
        ' A unit other than mg, kg or g leaves column 6 unchanged, and an empty weight skips this
        ' step entirely.
        If Not String.IsNullOrEmpty(strProWeight) Then
            If C_MG.Equals(strUnit) Then
                ' Converts grams to milligrams: 0.12345 scales to 1234500, the floor keeps it, and
                ' dividing by 10000 gives 123.45.
                Dim weight As Double = CDec(strProWeight) * 10000 * 1000
                Dim d As Double = Math.Floor(weight) / 10000
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = d
            ElseIf C_KG.Equals(strUnit) Then
                ' Converts grams to kilograms: 2500.56789 scales to 25005.6789, the floor gives
                ' 25005, and the result is 2.5005.
                Dim weight As Double = CDec(strProWeight) * 10000 / 1000
                Dim d As Double = Math.Floor(weight) / 10000
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = d
            ElseIf "g".Equals(strUnit) Then
                ' The value stays in grams: 12.345678 scales to 123456.78, the floor gives 123456,
                ' and the result is 12.3456.
                Dim weight As Double = CDec(strProWeight) * 10000
                Dim d As Double = Math.Floor(weight) / 10000
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = d
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = "g"
            End If
        End If

        ''対象IECリスト
        BasicSpread_Sheet.Cells(intRowNo, 28).Value = P_IECSubStanceListCurVersion
        ''合剤成分-IECリスト CurVersion
        Dim Complexiono As String = BasicSpread_Sheet.Cells(intRowNo, 23).Value
        ' The two status flags just written are read back from columns 23 and 24. They are passed,
        ' together with the consolidated, substance and relation current versions, to build the
        ' column 20 value.
        Dim Complexiono2 As String = BasicSpread_Sheet.Cells(intRowNo, 24).Value
        BasicSpread_Sheet.Cells(intRowNo, 20).Value = P_getConsolidatedVersion(P_strConsolidatedVersion, P_strSubStanceCurVersion, P_MIECRelationCurVersion, Complexiono, Complexiono2)
        ' Resets this cell's back colour to the colour set for column 20 as a whole.
        BasicSpread_Sheet.Cells(intRowNo, 20).BackColor = BasicSpread_Sheet.Columns.Item(20).BackColor
        ''XML
        BasicSpread_Sheet.Cells(intRowNo, 21).Value = strXMLFile
        CommonLog.Loggers.Out().Info("subSetIngredientInfo(String, String) end")

    End Sub

End Class
