' Moves the form's data both ways between the basic-information grid, its text boxes and the two
' detail sub-forms, and the structures that are later written out as XML. subSetRegulation writes
' regulation status, area, judgement, file path, weight and version into the grid row held in
' intRowNo. subSetProductXML reads any given grid row back into a product data row, including
' status columns 23 to 26 written earlier by subSetRegulation. The publisher, authorizer and
' client methods copy text boxes from this form, aPublishAuthorizerInfo and aClientInfo, plus the
' country fields and area tables, into the caller's structure.
Imports Common

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    '-------------------------------------
    ' 定数定義
    '-------------------------------------

    '国コード

    '規制情報入力など多回選択対応

    ''' <summary>
    ''' 概要:規制情報保存
    ''' </summary>
    ''' <param name="strInputReInFoId"></param>
    ''' <param name="strInputInInFoId"></param>
    ''' <param name="strReDecisionTime"></param>
    ''' <param name="strInDecisionTime"></param>
    ''' <param name="strArea"></param>
    ''' <param name="strContentSynthesisJudge"></param>
    ''' <param name="strXMLFile"></param>
    ''' <param name="strProWeight"></param>
    ''' <param name="blnCompounding"></param>
    ''' <remarks></remarks>
    Public Sub subSetRegulation(ByVal strInputReInFoId As String,
                                ByVal strInputInInFoId As String,
                                ByVal strReDecisionTime As String,
                                ByVal strInDecisionTime As String,
                                ByVal strArea As String,
                                ByVal strContentSynthesisJudge As String,
                                ByVal strXMLFile As String,
                                ByVal strProWeight As String,
                                ByVal blnCompounding As Boolean)
        ' Writes every result into row intRowNo of BasicSpread_Sheet, so that field must point at
        ' the target row before the call. Non-numeric text in strProWeight makes CDbl throw, which
        ' stops the method part way with earlier cells already changed.
        CommonLog.Loggers.Out().Info("subSetRegulation(String, String) start")

        ' The unit column is rechosen only for compounded items with a weight. Otherwise the unit
        ' already in column 7 is kept and drives the scaling further down.
        If (blnCompounding AndAlso Not String.IsNullOrEmpty(strProWeight)) Then
            ' For example, 2500 selects C_KG, 0.25 selects C_MG, and 5 selects "g"; the boundaries
            ' are 1000 inclusive and 1 exclusive.
            If (CDbl(strProWeight) >= 1000) Then
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = C_KG
            ElseIf (CDbl(strProWeight) < 1) Then
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = C_MG
            Else
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = "g"
            End If
        End If

        ' 20170105 ADD S 規制情報入力状況追加
        '再計算規制の規制日
        If strInputReInFoId = "1" Then
            ' Status "1" shows the decision time joined to the status text from funcInputInfo in
            ' column 16, and keeps the raw code in column 24 and the bare time in column 26.
            ' subSetProductXML reads columns 24 and 26 back as the regulation status and
            ' confirmation time.
            BasicSpread_Sheet.Cells(intRowNo, 16).Value = (strReDecisionTime & funcInputInfo(strInputReInFoId))
            BasicSpread_Sheet.Cells(intRowNo, 24).Value = strInputReInFoId
            BasicSpread_Sheet.Cells(intRowNo, 26).Value = strReDecisionTime
        ElseIf strInputReInFoId = "2" Then
            ' Status "2" shows only the status text and blanks the stored time. Status "3" blanks
            ' both and keeps only the code. Any other value, including empty, leaves columns 16,
            ' 24 and 26 as they were.
            BasicSpread_Sheet.Cells(intRowNo, 16).Value = funcInputInfo(strInputReInFoId)
            BasicSpread_Sheet.Cells(intRowNo, 24).Value = strInputReInFoId
            BasicSpread_Sheet.Cells(intRowNo, 26).Value = String.Empty
        ElseIf strInputReInFoId = "3" Then
            BasicSpread_Sheet.Cells(intRowNo, 16).Value = String.Empty
            BasicSpread_Sheet.Cells(intRowNo, 24).Value = strInputReInFoId
            BasicSpread_Sheet.Cells(intRowNo, 26).Value = String.Empty
        End If
        '過去の規制の規制日
        If (Not String.IsNullOrEmpty(strInputInInFoId)) Then
            ' Same three-way rule as above, for the past-regulation columns 15, 23 and 25.
            ' subSetProductXML later reads columns 23 and 25 as the component status and
            ' confirmation time.
            If strInputInInFoId = "1" Then
                BasicSpread_Sheet.Cells(intRowNo, 15).Value = (strInDecisionTime & funcInputInfo(strInputInInFoId))
                BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInInFoId
                BasicSpread_Sheet.Cells(intRowNo, 25).Value = strInDecisionTime
            ElseIf strInputInInFoId = "2" Then
                BasicSpread_Sheet.Cells(intRowNo, 15).Value = funcInputInfo(strInputInInFoId)
                BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInInFoId
                BasicSpread_Sheet.Cells(intRowNo, 25).Value = String.Empty
            ElseIf strInputInInFoId = "3" Then
                BasicSpread_Sheet.Cells(intRowNo, 15).Value = String.Empty
                BasicSpread_Sheet.Cells(intRowNo, 23).Value = strInputInInFoId
                BasicSpread_Sheet.Cells(intRowNo, 25).Value = String.Empty
            End If
        End If
        ' 20170105 ADD E 規制情報入力状況追加

        'エリア
        BasicSpread_Sheet.Cells(intRowNo, 19).Value = strArea

        '含有量判定
        BasicSpread_Sheet.Cells(intRowNo, 11).Value = strContentSynthesisJudge

        '分析結果ファイル
        BasicSpread_Sheet.Cells(intRowNo, 21).Value = strXMLFile

        '質量
        Dim strTempUnit As String
        ' Reads the unit as displayed text, so it sees either the value just set above or the one
        ' already in the row. If that text matches none of the three units, the weight cell is not
        ' written.
        strTempUnit = BasicSpread_Sheet.Cells(intRowNo, 7).Text
        If (Not String.IsNullOrEmpty(strProWeight)) Then
            If (C_MG.Equals(strTempUnit)) Then
                ' Scales the weight to the chosen unit: with C_MG, 0.25 becomes 250, and with
                ' C_KG, 2500 becomes 2.5 below. The multiply goes through Decimal first, which
                ' avoids binary floating-point error in the product before it is stored as Double.
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = CDbl(CDec(strProWeight) * 1000)
            ElseIf (C_KG.Equals(strTempUnit)) Then
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = CDbl(strProWeight) / 1000
            ElseIf ("g".Equals(strTempUnit)) Then
                BasicSpread_Sheet.Cells(intRowNo, 6).Value = CDbl(strProWeight)
                ' Rewrites the unit cell as the literal "g" so its value matches the text just
                ' compared.
                BasicSpread_Sheet.Cells(intRowNo, 7).Value = "g"
            End If
        End If

        'IEC62474_DBバージョン（制御用）
        BasicSpread_Sheet.Cells(intRowNo, 28).Value = CommonUtils.P_IECSubStanceListCurVersion

        '統合バージョン
        BasicSpread_Sheet.Cells(intRowNo, 20).Value = CommonUtils.P_getConsolidatedVersion(CommonUtils.P_strConsolidatedVersion,
                                                                                         CommonUtils.P_strSubStanceCurVersion,
                                                                                         CommonUtils.P_MIECRelationCurVersion,
                                                                                         CStr(BasicSpread_Sheet.Cells(intRowNo, 23).Value),
                                                                                         CStr(BasicSpread_Sheet.Cells(intRowNo, 24).Value))
        ' Column 20 was just filled by P_getConsolidatedVersion from columns 23 and 24 as left by
        ' the status branches, so that step must stay after them. This line then gives the cell
        ' its column's back colour, replacing any cell-level colour.
        BasicSpread_Sheet.Cells(intRowNo, 20).BackColor = BasicSpread_Sheet.Columns(20).BackColor

        CommonLog.Loggers.Out().Info("subSetRegulation(String, String) end")
    End Sub

    ''' <summary>
    ''' 組成情報クリア
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subClearCompoundingInfo()
        ' Input is disabled around the grid refresh so the user cannot edit the form while
        ' subDataGridView(1) rebuilds it. The area-clear flag is reset first, so the refresh runs
        ' with it false.
        CommonLog.Loggers.Out().Info("subClearCompoundingInfo() start")

        '入力制御
        CommonUtils.P_SubDisable(Me)

        'エリアクリアフラグ初期化
        blnAreaCleaeFlg = False

        'ウインドを再表示する
        subDataGridView(1)

        '入力制御
        CommonUtils.P_SubEnable(Me)

        CommonLog.Loggers.Out().Info("subClearCompoundingInfo() end")
    End Sub

    ''' <summary>
    ''' 概要:xml制御_発行者
    ''' </summary>
    ''' <param name="struPublisherInfo"></param>
    ''' <remarks></remarks>
    Public Sub subSetPublishXML(ByRef struPublisherInfo As CommonXMLFileNORREZA.struPublisherInfo)
        ' Fills the publisher structure from a mix of this form's boxes and
        ' aPublishAuthorizerInfo's boxes. Because the parameter is ByRef, the caller's variable
        ' holds the values afterwards.
        CommonLog.Loggers.Out().Info("subSetPublishXML(struPublisherInfo) start")

        'テキストボックス
        struPublisherInfo.整理番号 = txt_P_ReferenceNo.Text
        struPublisherInfo.作成日 = txt_P_CreationDate.Text
        struPublisherInfo.機関ID = aPublishAuthorizerInfo.txt_P_OrganizationID.Text
        struPublisherInfo.会社ID = aPublishAuthorizerInfo.txt_P_CompanyID.Text
        struPublisherInfo.会社名英 = aPublishAuthorizerInfo.txt_P_CompanyName_E.Text
        struPublisherInfo.会社名ローカル = aPublishAuthorizerInfo.txt_P_CompanyName_L.Text
        struPublisherInfo.部署名英 = aPublishAuthorizerInfo.txt_P_DepartmentName_E.Text
        struPublisherInfo.部署名ローカル = aPublishAuthorizerInfo.txt_P_DepartmentName_L.Text
        struPublisherInfo.役職英 = aPublishAuthorizerInfo.txt_P_Post_E.Text
        struPublisherInfo.役職ローカル = aPublishAuthorizerInfo.txt_P_Post_L.Text
        struPublisherInfo.発行者英 = txt_PublisherName_E.Text
        struPublisherInfo.発行者名ローカル = txt_PublisherName_L.Text
        struPublisherInfo.emailアドレス = aPublishAuthorizerInfo.txt_P_Mail.Text
        struPublisherInfo.電話番号 = aPublishAuthorizerInfo.txt_P_TelNo.Text
        struPublisherInfo.内線番号 = aPublishAuthorizerInfo.txt_P_ExtensionNo.Text
        struPublisherInfo.郵便番号 = aPublishAuthorizerInfo.txt_P_PostalNo.Text
        ' The country is taken from the strPCountry field rather than from a text box, so that
        ' field must already hold the current selection.
        struPublisherInfo.国 = strPCountry
        struPublisherInfo.都道府県英 = aPublishAuthorizerInfo.txt_P_Prefectures_E.Text
        struPublisherInfo.都道府県ローカル = aPublishAuthorizerInfo.txt_P_Prefectures_L.Text
        struPublisherInfo.市町村英 = aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text
        struPublisherInfo.市町村ローカル = aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text
        struPublisherInfo.番地英 = aPublishAuthorizerInfo.txt_P_Address_E.Text
        struPublisherInfo.番地ローカル = aPublishAuthorizerInfo.txt_P_Address_L.Text
        struPublisherInfo.コメント英 = txt_PublishComment_E.Text
        struPublisherInfo.コメントローカル = txt_PublishComment_L.Text

        ' Joins the first-column values of dtbAreaChk with commas, in row order, skipping empty
        ' ones. For example, rows "A", "" and "B" give "A,B", and a table with no non-empty rows
        ' gives an empty string.
        Dim strArea As String = String.Empty
        '発行者チェックボックス
        'チェックがある場合、データテーブルにデータを追加
        For i As Integer = 0 To dtbAreaChk.Rows.Count - 1
            If Not String.IsNullOrEmpty(CStr(dtbAreaChk.Rows(i)(0))) Then
                If String.IsNullOrEmpty(strArea) Then
                    strArea = CStr(dtbAreaChk.Rows(i)(0))
                Else
                    strArea = strArea & "," & CStr(dtbAreaChk.Rows(i)(0))
                End If
            End If
        Next i
        struPublisherInfo.エリア = strArea
        CommonLog.Loggers.Out().Info("subSetPublishOutPut(struPublisherInfo) end")
    End Sub

    ''' <summary>
    ''' 概要:xml制御_承認者
    ''' </summary>
    ''' <param name="struConfirmerInfo"></param>
    ''' <remarks></remarks>
    Public Sub subSetAuthorizerXML(ByRef struConfirmerInfo As CommonXMLFileNORREZA.struConfirmerInfo)
        ' Fills the authorizer structure the same way as the publisher one, but with no area list
        ' and no comments. Its country comes from the strACountry field.
        CommonLog.Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) start")

        '承認者情報
        struConfirmerInfo.承認日 = txt_ApprovalDate.Text
        struConfirmerInfo.承認者名英 = txt_AuthorizerName_E.Text
        struConfirmerInfo.承認者名ローカル = txt_AuthorizerName_L.Text
        struConfirmerInfo.部署名英 = aPublishAuthorizerInfo.txt_A_DepartmentName_E.Text
        struConfirmerInfo.部署名ローカル = aPublishAuthorizerInfo.txt_A_DepartmentName_L.Text
        struConfirmerInfo.役職英 = aPublishAuthorizerInfo.txt_A_Post_E.Text
        struConfirmerInfo.役職ローカル = aPublishAuthorizerInfo.txt_A_Post_L.Text
        struConfirmerInfo.emailアドレス = aPublishAuthorizerInfo.txt_A_Mail.Text
        struConfirmerInfo.電話番号 = aPublishAuthorizerInfo.txt_A_TelNo.Text
        struConfirmerInfo.内線番号 = aPublishAuthorizerInfo.txt_A_ExtensionNo.Text
        struConfirmerInfo.郵便番号 = aPublishAuthorizerInfo.txt_A_PostalNo.Text
        struConfirmerInfo.国 = strACountry
        struConfirmerInfo.都道府県英 = aPublishAuthorizerInfo.txt_A_Prefectures_E.Text
        struConfirmerInfo.都道府県ローカル = aPublishAuthorizerInfo.txt_A_Prefectures_L.Text
        struConfirmerInfo.市町村英 = aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text
        struConfirmerInfo.市町村ローカル = aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text
        struConfirmerInfo.番地英 = aPublishAuthorizerInfo.txt_A_Address_E.Text
        struConfirmerInfo.番地ローカル = aPublishAuthorizerInfo.txt_A_Address_L.Text

        CommonLog.Loggers.Out().Info("subSetAuthorizerXML(struConfirmerInfo) end")
    End Sub

    ''' <summary>
    ''' 概要:xml制御_依頼者
    ''' </summary>
    ''' <param name="struClientInfo"></param>
    ''' <remarks></remarks>
    Public Sub subSetClientXML(ByRef struClientInfo As CommonXMLFileNORREZA.struClientInfo)
        CommonLog.Loggers.Out().Info("subSetClientXML(struClientInfo) start")

        struClientInfo.整理番号 = txt_C_ReferenceNo.Text
        struClientInfo.依頼日 = txt_RequestDate.Text
        struClientInfo.回答期限 = txt_ReplyDeadLine.Text
        '伝達事項チェック有なら「1」
        If txt_C_Message.Checked Then
            ' Flags are stored as the strings "1" for checked and "0" for unchecked, not as
            ' Booleans.
            struClientInfo.伝達事項 = "1"
        Else
            struClientInfo.伝達事項 = "0"
        End If
        ' Identifiers and contact details come from aClientInfo, while names, comments and dates
        ' come from this form's own boxes.
        struClientInfo.機関ID = aClientInfo.txt_C_OrganizationID.Text
        struClientInfo.会社ID = aClientInfo.txt_C_CompanyID.Text
        struClientInfo.会社名英 = txt_C_CompanyName_E.Text
        struClientInfo.会社名ローカル = txt_C_CompanyName_L.Text
        struClientInfo.依頼者名英 = txt_ClientName_E.Text
        struClientInfo.依頼者名ローカル = txt_ClientName_L.Text
        struClientInfo.部署名英 = aClientInfo.txt_C_DepartmentName_E.Text
        struClientInfo.部署名ローカル = aClientInfo.txt_C_DepartmentName_L.Text
        struClientInfo.役職英 = aClientInfo.txt_C_Post_E.Text
        struClientInfo.役職ローカル = aClientInfo.txt_C_Post_L.Text
        struClientInfo.emailアドレス = aClientInfo.txt_C_Mail.Text
        struClientInfo.電話番号 = aClientInfo.txt_C_TelNo.Text
        struClientInfo.内線番号 = aClientInfo.txt_C_ExtensionNo.Text
        struClientInfo.郵便番号 = aClientInfo.txt_C_PostalNo.Text
        ' The country is taken from the strCCountry field, as with the other two roles.
        struClientInfo.国 = strCCountry
        struClientInfo.都道府県英 = aClientInfo.txt_C_Prefectures_E.Text
        struClientInfo.都道府県ローカル = aClientInfo.txt_C_Prefectures_L.Text
        struClientInfo.市町村英 = aClientInfo.txt_C_CitiesTownsVillages_E.Text
        struClientInfo.市町村ローカル = aClientInfo.txt_C_CitiesTownsVillages_L.Text
        struClientInfo.番地英 = aClientInfo.txt_C_Address_E.Text
        struClientInfo.番地ローカル = aClientInfo.txt_C_Address_L.Text
        struClientInfo.コメント英 = txt_ClientComment_E.Text
        struClientInfo.コメントローカル = txt_ClientComment_L.Text
        '依頼者情報入力有なら「1」
        If chk_ClientInfoInputted.Checked Then
            struClientInfo.依頼者情報入力フラグ = "1"
        Else
            struClientInfo.依頼者情報入力フラグ = "0"
        End If

        ' Each of the six area check boxes maps to a fixed row of dtbAreaDB, box n to row n-1. A
        ' row is read only when its box is checked, so dtbAreaDB must hold a row at each checked
        ' box's index.
        Dim strArea As String = String.Empty
        'チェックボックス（エリア）
        'チェックがある場合、データテーブルにデータを追加
        If chk_C_Eria_1.Checked = True Then
            ' Values are appended in box order, not click order: boxes 2 and 5 checked give the
            ' first-column values of rows 1 and 4 as "row1value,row4value".
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(0)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(0)(0))
            End If
        End If
        If chk_C_Eria_2.Checked = True Then
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(1)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(1)(0))
            End If
        End If
        If chk_C_Eria_3.Checked = True Then
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(2)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(2)(0))
            End If
        End If
        If chk_C_Eria_4.Checked = True Then
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(3)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(3)(0))
            End If
        End If
        If chk_C_Eria_5.Checked = True Then
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(4)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(4)(0))
            End If
        End If
        If chk_C_Eria_6.Checked = True Then
            If String.IsNullOrEmpty(strArea) Then
                strArea = CStr(dtbAreaDB.Rows(5)(0))
            Else
                strArea = strArea & "," & CStr(dtbAreaDB.Rows(5)(0))
            End If
        End If
        struClientInfo.エリア = strArea

        CommonLog.Loggers.Out().Info("subSetClientXML(struClientInfo) end")
    End Sub

    ''' <summary>
    ''' 概要:SheetViewの値を構造化データへセットしていく
    ''' </summary>
    ''' <param name="dtrProductData"></param>
    ''' <remarks></remarks>
    Public Sub subSetProductXML(ByRef dtrProductData As CommonDataSet.ProductDataTableRow,
                                ByVal rowNum As Integer)
        ' Reads the row given by rowNum, not intRowNo, so it can copy every grid row in turn.
        ' Because the parameter is ByRef, the caller's row reference receives the assignments.
        CommonLog.Loggers.Out().Info("subSetProductXML(ProductDataTableRow) start")

        ' Columns 1 to 14 map to the product fields in order. Column 27 holds the import status,
        ' 21 the XML path, 23 to 26 the two status codes and times, 20 the version and 28 the IEC
        ' 62474 version.
        dtrProductData.製品名依頼者情報 = CStr(BasicSpread_Sheet.Cells(rowNum, 1).Value)
        dtrProductData.製品品番依頼者情報 = CStr(BasicSpread_Sheet.Cells(rowNum, 2).Value)
        dtrProductData.製品名 = CStr(BasicSpread_Sheet.Cells(rowNum, 3).Value)
        dtrProductData.製品品番 = CStr(BasicSpread_Sheet.Cells(rowNum, 4).Value)
        dtrProductData.メーカ名 = CStr(BasicSpread_Sheet.Cells(rowNum, 5).Value)
        Dim strWeight As String = String.Empty
        ' An empty weight cell leaves the weight as an empty string rather than zero.
        If Not String.IsNullOrEmpty(CStr(BasicSpread_Sheet.Cells(rowNum, 6).Value)) Then
            ' The format "0.####" keeps at most four decimals and drops trailing zeros, so 2.5
            ' gives "2.5" and 0.123456 gives "0.1235" before convertDecimalNumber is applied.
            strWeight = CommonUtils.convertDecimalNumber(CDec(BasicSpread_Sheet.Cells(rowNum, 6).Value).ToString("0.####"), 1)
        End If
        dtrProductData.質量 = strWeight
        ' The unit, reporting unit and dates are read through Text, the formatted display string,
        ' while the other cells are read as Value.
        dtrProductData.質量単位 = BasicSpread_Sheet.Cells(rowNum, 7).Text
        dtrProductData.シリーズ品名 = CStr(BasicSpread_Sheet.Cells(rowNum, 8).Value)
        dtrProductData.報告単位 = BasicSpread_Sheet.Cells(rowNum, 9).Text
        dtrProductData.コメント = CStr(BasicSpread_Sheet.Cells(rowNum, 10).Value)
        dtrProductData.含有判定 = CStr(BasicSpread_Sheet.Cells(rowNum, 11).Value)
        dtrProductData.発行日 = BasicSpread_Sheet.Cells(rowNum, 12).Text
        dtrProductData.改訂日 = BasicSpread_Sheet.Cells(rowNum, 13).Text
        dtrProductData.改訂履歴 = CStr(BasicSpread_Sheet.Cells(rowNum, 14).Value)
        dtrProductData.取込XMLステータス = CStr(BasicSpread_Sheet.Cells(rowNum, 27).Value)
        dtrProductData.XMLパス = CStr(BasicSpread_Sheet.Cells(rowNum, 21).Value)
        ' Column 23, filled from the past-regulation status in subSetRegulation, becomes the
        ' component input status here, and column 24 becomes the regulation input status.
        dtrProductData.成分情報入力状況 = CStr(BasicSpread_Sheet.Cells(rowNum, 23).Value)
        dtrProductData.規制情報入力状況 = CStr(BasicSpread_Sheet.Cells(rowNum, 24).Value)
        dtrProductData.成分情報確定日時 = CStr(BasicSpread_Sheet.Cells(rowNum, 25).Value)
        dtrProductData.規制情報確定日時 = CStr(BasicSpread_Sheet.Cells(rowNum, 26).Value)
        'V0.41 統合Verを登録した際に括弧以降削除
        dtrProductData.統合バージョン = BasicSpread_Sheet.Cells(rowNum, 20).Text
        Dim lngIndex As Integer
        ' An empty version cell falls back to the strVer field.
        If String.IsNullOrEmpty(dtrProductData.統合バージョン) Then
            dtrProductData.統合バージョン = strVer
        Else
            ' Anything from the first "(" onward is cut and the rest trimmed, so "3.10 (x)"
            ' becomes "3.10". A "(" at position 0 fails the > 0 test, and the text is then kept
            ' whole.
            lngIndex = dtrProductData.統合バージョン.IndexOf("(")
            If lngIndex > 0 Then
                dtrProductData.統合バージョン = Trim(dtrProductData.統合バージョン.Substring(0, lngIndex))
            End If
        End If

        'IEC62474_DBバージョン（制御用）
        dtrProductData.IEC62474_DBバージョン = BasicSpread_Sheet.Cells(rowNum, 28).Text

        CommonLog.Loggers.Out().Info("subSetProductXML(ProductDataTableRow) end")
    End Sub

End Class
