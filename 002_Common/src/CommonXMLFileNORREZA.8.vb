' Builds the chemical-reporting content of an XML declaration. One routine streams requester,
' publisher and approver details into an open XmlTextWriter as QueryList entries through
' subWriteQueryList. The other reopens a saved XML file and rebuilds the substances under its
' first product element from regulation rows, enriched from SQLite area and use masters. It then
' writes the file back. Both routines signal failure by returning False with the message code
' AE00198, after logging the exception and storing it in CommonUtils.errorContent.
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization
Imports SpreadJ

Partial Public Class CommonXMLFileNORREZA

    ''' <summary>
    ''' QueryList単位部分を設定します。
    ''' </summary>
    ''' <param name="wtWriter">書込ストリーム</param>
    ''' <param name="struPublisher">発行者情報</param>
    ''' <param name="struConfirmer">承認者情報</param>
    ''' <param name="struClient">報告者情報 </param>
    ''' <param name="drProductData">製品単位情報</param>
    ''' <param name="strMsg">ByRef   エラーメッセージ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetQueryListInfo(ByRef wtWriter As XmlTextWriter, _
                                           struPublisher As struPublisherInfo, _
                                           struConfirmer As struConfirmerInfo, _
                                           struClient As struClientInfo, _
                                           drProductData As CommonDataSet.ProductDataTableRow, _
                                           ByRef strMsg As String) As Boolean
        ' Writes a fixed sequence of QueryList entries, each flagged with C_VALUE_TRUE and filled
        ' from the local-language fields of the three structures. The call order below fixes the
        ' order in which the entries reach wtWriter, so reordering the calls reorders the output.
        CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")
        Dim blnRet As Boolean = False
        ' Chinese maps to CN, Japanese to JP and English to US. Any other P_strLanName leaves
        ' strLang empty, so the Language entry is still written, with an empty value.
        Dim strLang As String = String.Empty
        Dim dbHelper As SQLiteDBHelper = Nothing
        Try
            '言語
            If CommonUtils.P_strLanName.Equals("Chinese") Then
                strLang = "CN"
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                strLang = "JP"
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                strLang = "US"
            End If

            'Language
            subWriteQueryList(wtWriter, C_TAB_LANGUAGE, C_VALUE_TRUE, strLang)
            '依頼者 会社名 D001
            subWriteQueryList(wtWriter, C_TAB_R_COMPANYNAME, C_VALUE_TRUE, struClient.会社名ローカル)
            '依頼者 依頼者名 D002
            subWriteQueryList(wtWriter, C_TAB_R_NAME, C_VALUE_TRUE, struClient.依頼者名ローカル)
            '依頼者 所属 D004
            subWriteQueryList(wtWriter, C_TAB_R_POST_LOCAL, C_VALUE_TRUE, struClient.部署名ローカル)
            '依頼者 役職 D006
            subWriteQueryList(wtWriter, C_TAB_R_TITLE, C_VALUE_TRUE, struClient.役職ローカル)
            '依頼者 番地 
            subWriteQueryList(wtWriter, C_TAB_R_ADDRESS, C_VALUE_TRUE, struClient.番地ローカル)
            '依頼者 市町村
            subWriteQueryList(wtWriter, C_TAB_R_CITY, C_VALUE_TRUE, struClient.市町村ローカル)
            '依頼者 都道府県
            subWriteQueryList(wtWriter, C_TAB_R_STATEPROVINCE, C_VALUE_TRUE, struClient.都道府県ローカル)
            '依頼者 コメント項目の内容
            subWriteQueryList(wtWriter, C_TAB_R_COMMENT, C_VALUE_TRUE, struClient.コメントローカル)

            '発行者 会社名 P002
            subWriteQueryList(wtWriter, C_TAB_P_COMPANYNAME, C_VALUE_TRUE, struPublisher.会社名ローカル)
            '承認者 名前 S002
            subWriteQueryList(wtWriter, C_TAB_A_NAME, C_VALUE_TRUE, struConfirmer.承認者名ローカル)
            '承認者 所属 S004
            subWriteQueryList(wtWriter, C_TAB_A_POST_LOCAL, C_VALUE_TRUE, struConfirmer.部署名ローカル)
            '承認者 役職 S007
            subWriteQueryList(wtWriter, C_TAB_A_TITLE, C_VALUE_TRUE, struConfirmer.役職ローカル)
            '承認者 番地 
            subWriteQueryList(wtWriter, C_TAB_A_ADDRESS, C_VALUE_TRUE, struConfirmer.番地ローカル)
            '承認者 市町村
            subWriteQueryList(wtWriter, C_TAB_A_CITY, C_VALUE_TRUE, struConfirmer.市町村ローカル)
            '承認者 都道府県
            subWriteQueryList(wtWriter, C_TAB_A_STATEPROVINCE, C_VALUE_TRUE, struConfirmer.都道府県ローカル)
            '発行者 発行者名 P005
            subWriteQueryList(wtWriter, C_TAB_P_NAME, C_VALUE_TRUE, struPublisher.発行者名ローカル)
            '発行者 所属 P006
            subWriteQueryList(wtWriter, C_TAB_P_POST_LOCAL, C_VALUE_TRUE, struPublisher.部署名ローカル)
            '発行者 役職 P008
            subWriteQueryList(wtWriter, C_TAB_P_TITLE, C_VALUE_TRUE, struPublisher.役職ローカル)
            '発行者 コメント項目
            subWriteQueryList(wtWriter, C_TAB_P_COMMENT, C_VALUE_TRUE, struPublisher.コメントローカル)
            '発行者 番地
            subWriteQueryList(wtWriter, C_TAB_P_ADDRESS, C_VALUE_TRUE, struPublisher.番地ローカル)
            '発行者 市町村
            subWriteQueryList(wtWriter, C_TAB_P_CITY, C_VALUE_TRUE, struPublisher.市町村ローカル)
            '発行者 都道府県
            subWriteQueryList(wtWriter, C_TAB_P_STATEPROVINCE, C_VALUE_TRUE, struPublisher.都道府県ローカル)
            ' Reached only when every write succeeded; an exception from any subWriteQueryList
            ' call skips this and leaves the caller with False and AE00198.
            blnRet = True
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            ' The caller gets a message code rather than exception text; the exception itself
            ' stays available in CommonUtils.errorContent.
            strMsg = "AE00198"
            Return False
        Finally
            ' Runs on both paths, so after an exception the end log shows False because blnRet
            ' still holds its initial value.
            CommonLog.Loggers.Out.Info("funcblnSetQueryListInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end" & " Return =" & blnRet)
        End Try
        Return blnRet
    End Function
    ''' <summary>
    ''' Rewrites the substance section of the XML file at strXmlPath in place from dtbRegulationData
    ''' and returns True once the file has been saved. Works on a copy of the input table, so the
    ''' caller's rows are neither enriched nor re-sorted.
    ''' </summary>
    Public Shared Function funcblnSetRegulationInfo(strXmlPath As String, _
                                                    dtbRegulationData As CommonDataSet.RegulationDataTableDataTable, _
                                                    ByRef strErrMsg As String) As Boolean
        CommonLog.Loggers.Out.Info("funcblnSetRegulationInfo(String,DataTable,String) start")
        Dim blnRet As Boolean = False
        Dim xmlDoc As New XmlDocument
        Dim xmllsttemp As XmlNodeList = Nothing
        Dim ndlsttemp As XmlNodeList = Nothing
        Dim ndlstDelSubgroup As XmlNodeList = Nothing
        Dim ndlstDelSubstance As XmlNodeList = Nothing
        Dim drTemp() As DataRow
        Dim drTempUse() As DataRow
        Dim dtbAreaTemp As New DataTable
        Dim dtbIecEnum As New DataTable
        Dim dtbUseList As New DataTable
        Dim strUriSpace As String = String.Empty
        Dim newSubStanceGroup As XmlElement
        Dim newMasspercent As XmlElement = Nothing
        Dim newMatMasspercent As XmlElement
        Dim newExemptions As XmlElement
        Dim newExemption As XmlElement
        Dim newThreshold As XmlElement
        Dim newSubStance As XmlElement
        Dim existQueryList As XmlNode
        Dim existProductPart As XmlNode
        Dim newRoot As XmlElement
        Dim nsManager As XmlNamespaceManager
        Dim dbHelper As SQLiteDBHelper = Nothing
        Dim recMentionFlag As String = String.Empty
        Dim report_id As String = String.Empty
        Dim Description As String = String.Empty
        Dim strJampDescription As String = String.Empty
        Dim strSubstanceClassification As String = String.Empty
        Dim strCHEMICAL_PART_CODE As String = String.Empty
        Dim strCHEMICAL_FUNCTION_CODE As String = String.Empty
        Dim regulationId As String = String.Empty
        Dim uniqueId As String
        Dim strUseCodeId As String() = Nothing
        Dim strRegulationId As String() = Nothing
        Dim strTresholdValue As String = String.Empty

        Dim dtbRegulation As New CommonDataSet.RegulationDataTableDataTable
        Dim dtbRegulationTemp As New DataTable
        Dim customCode As String = String.Empty
        Dim customCodeNote As String = String.Empty
        ' UTF-8 without a byte-order mark, used only when the document is written back at the end.
        Dim utf8WithoutBom As New UTF8Encoding(False)
        Dim sw As System.IO.StreamWriter = Nothing

        Try
            ' With no resolver, Load does not fetch external DTDs or entities referenced by the
            ' file.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(strXmlPath)
            xmllsttemp = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' The namespace URI comes from the xmlns attribute of the first main element. Every
            ' element created below is put in this namespace, and the XPath queries need it bound
            ' to the ns prefix because the children are namespace-qualified. A file lacking that
            ' element or attribute throws here and ends with AE00198.
            strUriSpace = xmllsttemp.Item(0).Attributes(C_TAB_XMLNS).Value

            nsManager = New XmlNamespaceManager(xmlDoc.NameTable)
            nsManager.AddNamespace("ns", strUriSpace)

            ndlsttemp = xmlDoc.GetElementsByTagName(C_TAB_PRODUCT)

            ' Only the first product element is rebuilt; any later product elements are left as
            ' they are.
            newRoot = CType(ndlsttemp(0), XmlElement)

            ndlstDelSubgroup = newRoot.SelectNodes("ns:SubstanceGroup", nsManager)

            ' XmlNodeList returns Nothing for an index past its end, so existProductPart and
            ' existQueryList are Nothing when the element is absent; the insertion step relies on
            ' this.
            existProductPart = newRoot.SelectNodes("ns:ProductPart", nsManager)(0)

            existQueryList = newRoot.SelectNodes("ns:QueryList", nsManager)(0)

            ' Existing groups and substances are removed before anything is generated, so the
            ' saved file holds only what this call writes. With a missing or empty regulation
            ' table, the file is saved with none at all.
            For Each tempSubgroup As XmlNode In ndlstDelSubgroup
                newRoot.RemoveChild(tempSubgroup)
            Next

            ndlstDelSubstance = newRoot.SelectNodes("ns:Substance", nsManager)

            For Each tempSubstance As XmlNode In ndlstDelSubstance
                newRoot.RemoveChild(tempSubstance)
            Next

            'custom code
            CommonUtils.P_FuncMsgGet("AW10050", customCode)

            'データあります
            If Not dtbRegulationData Is Nothing AndAlso dtbRegulationData.Rows.Count <> 0 Then

                ' The database is opened only when there are rows to process. The Finally block
                ' closes it on every exit, including the early Return False paths.
                dbHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                dbHelper.subOpenDB()

                ' Copy keeps the caller's table unchanged by the enrichment and re-sorting below.
                dtbRegulation = CType(dtbRegulationData.Copy, CommonDataSet.RegulationDataTableDataTable)

                For Each drRegulation As CommonDataSet.RegulationDataTableRow In dtbRegulation.Rows
                    With drRegulation
                        '規制エリアマスタを取得します。
                        If dtbAreaTemp.Rows.Count <= 0 Then
                            ' The area master is queried on the first row only; dtbAreaTemp starts
                            ' empty, and later rows reuse the loaded table. An empty master ends
                            ' the method with AE00198 before the file is touched.
                            dbHelper.subExecuteDataTable(C_AREA_SQL, Nothing, dtbAreaTemp)
                            If dtbAreaTemp.Rows.Count <= 0 Then
                                strErrMsg = "AE00198"
                                Return False
                            End If
                        End If

                        '物質コード種別を取得します。
                        drTemp = dtbAreaTemp.Select("AREA_ID = '" & .規制エリアID & "' AND NS_REPORT_ID = '" & .規制新スキーム報告ID & "'")

                        ' A row whose area ID and new-scheme report ID pair is missing from the
                        ' master keeps its own type, threshold and denominator values. It also
                        ' gets an empty Name attribute later, since that lookup uses the same
                        ' filter.
                        If drTemp.Length > 0 Then
                            .物質コード種別 = drTemp(0)(C_CHEMICAL_TYPE).ToString()

                            .閾値分母 = drTemp(0)(C_TRESHOLD_NAME_E).ToString()

                            .分母 = drTemp(0)(C_DENOMINATORE).ToString()

                            ' The master's sort number becomes the third sort key below.
                            .Item("並び順") = drTemp(0)(C_SORT_NO)
                        End If
                    End With
                Next
                ' Sorts by code type, then CAS number, then master order. For example, a G row
                ' with CAS A and a C row with CAS B come out C first, so all substances precede
                ' all groups in the output.
                dtbRegulation.DefaultView.Sort = "物質コード種別 ASC,規制CAS番号 ASC, 並び順 ASC"
                ' The sort only affects the view. The sorted view is copied out, the typed table
                ' is cleared and the copy is merged back, so the next loop, which enumerates Rows
                ' rather than the view, sees the sorted order.
                dtbRegulationTemp = dtbRegulation.DefaultView.ToTable.Copy
                dtbRegulation.Clear()
                dtbRegulation.Merge(dtbRegulationTemp, True, MissingSchemaAction.Ignore)
                For Each drRegulation As CommonDataSet.RegulationDataTableRow In dtbRegulation.Rows
                    ' Per-row values are reset so nothing leaks from the previous row. In
                    ' particular, an unrecognized content judgement writes an empty AboveLevel
                    ' flag instead of repeating the prior row's flag.
                    recMentionFlag = String.Empty
                    report_id = String.Empty
                    Description = String.Empty
                    strSubstanceClassification = String.Empty
                    strCHEMICAL_PART_CODE = String.Empty
                    strCHEMICAL_FUNCTION_CODE = String.Empty
                    uniqueId = String.Empty
                    strTresholdValue = String.Empty


                    With drRegulation
                        ' Amount and rate strings are reformatted through funcFixValidContainValue
                        ' and funcDecToStringByRZeroSuppress before use. A non-numeric value makes
                        ' Decimal.Parse throw, and the method ends with AE00198.
                        If Not String.IsNullOrEmpty(.規制含有量) Then
                            .規制含有量 = funcDecToStringByRZeroSuppress(funcFixValidContainValue(Decimal.Parse(.規制含有量), ""))
                        End If

                        If Not String.IsNullOrEmpty(.規制含有率) Then
                            .規制含有率 = funcDecToStringByRZeroSuppress(funcFixValidContainValue(Decimal.Parse(.規制含有率), ""))
                        End If

                        ' Type G builds a SubstanceGroup element and type C a Substance element
                        ' with the same child layout; rows of any other type produce no element.
                        If "G".Equals(.物質コード種別) Then
                            '物質群構造体作成
                            newSubStanceGroup = xmlDoc.CreateElement(C_TAB_SUBSTANCEGROUP, strUriSpace)

                            drTemp = dtbAreaTemp.Select("AREA_ID = '" & drRegulation.規制エリアID & "' AND NS_REPORT_ID = '" & drRegulation.規制新スキーム報告ID & "'")

                            If drTemp.Length > 0 Then
                                ' The English chemical name comes from the area master row matched
                                ' on the same area and report ID pair.
                                newSubStanceGroup.SetAttribute(C_TAB_NAME, drTemp(0)("AREA_CHEMICAL_NAME_E").ToString())
                            Else
                                newSubStanceGroup.SetAttribute(C_TAB_NAME, String.Empty)
                            End If

                            ' The Comment attribute is always written. It packs five fields joined
                            ' by @ in fixed order: comment, amount, unit, use, part. For comment
                            ' X, amount 1.5, unit mg and empty use and part, it becomes X@, then
                            ' the amount as formatted by convertDecimalNumber, then @mg@@. It is
                            ' empty only when all five fields are empty.
                            If String.IsNullOrEmpty(.規制コメント) AndAlso
                               String.IsNullOrEmpty(.規制含有量) AndAlso
                               String.IsNullOrEmpty(.単位) AndAlso
                               String.IsNullOrEmpty(.規制使用用途) AndAlso
                               String.IsNullOrEmpty(.規制使用部位) Then
                                newSubStanceGroup.SetAttribute(C_TAB_COMMENT, String.Empty)
                            Else
                                newSubStanceGroup.SetAttribute(C_TAB_COMMENT, .規制コメント & "@" & _
                                                                              CommonUtils.convertDecimalNumber(.規制含有量, 2) & "@" & _
                                                                              .単位 & "@" & _
                                                                              .規制使用用途 & "@" & _
                                                                              .規制使用部位)
                            End If

                            ' A use code equal to the text of message AW10050, fetched into
                            ' customCode, is cleared. Such a row therefore writes no Exemptions
                            ' elements.
                            If CommonUtils.P_FuncNullChk(drRegulation.規制用途コード) AndAlso customCode.Equals(drRegulation.規制用途コード) Then
                                drRegulation.規制用途コード = String.Empty
                            End If

                            ' Split always returns at least one element, so an empty code string
                            ' yields a single empty entry that the loop skips.
                            Dim strCodeValue As String() = (drRegulation.規制用途コード).Split(CChar(","))

                            ' MassPercent is created only when a rate is present and the
                            ' denominator is neither 2 nor 3. The rate is multiplied by 0.0001, so
                            ' 5000 becomes 0.5 before formatting with C_DEC_FORMAT and
                            ' convertDecimalNumber.
                            If Not String.IsNullOrWhiteSpace(.規制含有率) AndAlso Not "2".Equals(.分母) AndAlso Not "3".Equals(.分母) Then
                                newMasspercent = xmlDoc.CreateElement(C_TAB_MASSPERCENT, strUriSpace)
                                newMasspercent.SetAttribute(C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber((CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                newSubStanceGroup.AppendChild(newMasspercent)
                            End If

                            ' Use code IDs and regulation type IDs are parallel comma lists
                            ' matched to the use codes by position. Each must have at least as
                            ' many entries as the use code list, or the indexing below throws and
                            ' the method returns AE00198.
                            strUseCodeId = (.用途コードID).Split(CChar(","))

                            strRegulationId = (.規制種別ID).Split(CChar(","))

                            If strCodeValue.Length > 0 Then
                                ' The use master is loaded once, on the first row that reaches
                                ' here; an empty result ends the method with AE00198.
                                If dtbUseList.Rows.Count <= 0 Then
                                    ''規制種別Eマスタを取得します。
                                    dbHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)
                                    If dtbUseList.Rows.Count <= 0 Then
                                        strErrMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                For i As Integer = 0 To strCodeValue.Length - 1
                                    If String.IsNullOrEmpty(strCodeValue(i)) Then
                                        Continue For
                                    End If

                                    ' Codes a,b with regulation IDs R1,R2 and use IDs U1,U2 query
                                    ' the pair R1/U1, then R2/U2. When a pair has no match, the
                                    ' Exemption and UniqueID attributes are written as empty
                                    ' strings.
                                    drTempUse = dtbUseList.Select("REGULATION_ID = '" & strRegulationId(i) & "' AND USE_ID = '" & strUseCodeId(i) & "'")

                                    If drTempUse.Length > 0 Then
                                        report_id = drTempUse(0)(C_USE_ID).ToString()
                                        Description = drTempUse(0)(C_DESCRIPTION).ToString()
                                        strJampDescription = drTempUse(0)(C_JAMP_DESCRIPTION).ToString()
                                    Else
                                        report_id = String.Empty
                                        Description = String.Empty
                                        strJampDescription = String.Empty
                                    End If

                                    ' Each non-empty code gets its own Exemptions element. It
                                    ' holds an Exemption with the use ID and description, followed
                                    ' by a UniqueID carrying the C_JAMP_DESCRIPTION value under
                                    ' the C_TOOLSYSTEM_NM authority.
                                    newExemptions = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strUriSpace)

                                    newExemption = xmlDoc.CreateElement(C_TAB_EXEMPTION, strUriSpace)

                                    newThreshold = xmlDoc.CreateElement(C_TAB_UNIQUEID, strUriSpace)

                                    newExemption.SetAttribute(C_TAB_IDENTITY, report_id)

                                    newExemption.SetAttribute(C_TAB_DESCRIPTION, Description)

                                    newExemptions.AppendChild(newExemption)

                                    newThreshold.SetAttribute(C_TAB_IDENTITY, strJampDescription)

                                    newThreshold.SetAttribute(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)

                                    newExemptions.AppendChild(newThreshold)

                                    ' Same test as the MassPercent creation above, so
                                    ' newMasspercent here is always this row's element. Inserting
                                    ' before it keeps every Exemptions ahead of MassPercent, in
                                    ' code order; otherwise the Exemptions are appended.
                                    If Not String.IsNullOrWhiteSpace(.規制含有率) AndAlso Not "2".Equals(.分母) AndAlso Not "3".Equals(.分母) Then
                                        newSubStanceGroup.InsertBefore(newExemptions, newMasspercent)
                                    Else
                                        newSubStanceGroup.AppendChild(newExemptions)
                                    End If
                                    If String.IsNullOrEmpty(strCodeValue(i)) Then
                                        newSubStanceGroup.RemoveChild(newExemptions)
                                    End If
                                Next
                            End If
                            ' For denominators 2 and 3, MatMassPercent takes the place of
                            ' MassPercent. It uses the same 0.0001 scaling but is appended after
                            ' the Exemptions.
                            If Not String.IsNullOrWhiteSpace(drRegulation.規制含有率) Then
                                If "2".Equals(drRegulation.分母) OrElse "3".Equals(drRegulation.分母) Then
                                    newMatMasspercent = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strUriSpace)

                                    newMatMasspercent.SetAttribute(C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber((CDec(drRegulation.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))

                                    newSubStanceGroup.AppendChild(newMatMasspercent)
                                End If
                            End If
                            ' The ReportThreshold attribute carries the threshold name copied from
                            ' the area master in the enrichment loop.
                            strTresholdValue = drRegulation.閾値分母

                            newThreshold = xmlDoc.CreateElement(C_TAB_THRESHOLD, strUriSpace)

                            ' The content judgement maps Y and N to the true and false constants,
                            ' and the C_TAB_ABOVELEVEL_ENTRY value to C_TAB_ABOVELEVEL_EY.
                            If "Y".Equals(drRegulation.規制含有判定) Then
                                recMentionFlag = C_VALUE_TRUE

                            ElseIf "N".Equals(drRegulation.規制含有判定) Then
                                recMentionFlag = C_VALUE_FALSE

                            ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(drRegulation.規制含有判定) Then
                                recMentionFlag = C_TAB_ABOVELEVEL_EY

                            End If
                            newThreshold.SetAttribute(C_TAB_ABOVELEVEL, recMentionFlag)

                            If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                newThreshold.SetAttribute(C_TAB_REPORTAPP, drRegulation.報告用途_英)
                            Else
                                newThreshold.SetAttribute(C_TAB_REPORTAPP, drRegulation.報告用途_英)
                            End If

                            newThreshold.SetAttribute(C_TAB_REPORTTHRESHOLD, strTresholdValue)

                            newSubStanceGroup.AppendChild(newThreshold)

                            ' A second UniqueID closes the children, identifying the row by its
                            ' IEC report ID with the regulation area ID as authority.
                            newThreshold = xmlDoc.CreateElement(C_TAB_UNIQUEID, strUriSpace)

                            newThreshold.SetAttribute(C_TAB_IDENTITY, drRegulation.IEC報告ID)

                            newThreshold.SetAttribute(C_TAB_AUTHORITY, drRegulation.規制エリアID)

                            newSubStanceGroup.AppendChild(newThreshold)

                            ' Each element goes before ProductPart, or before QueryList when there
                            ' is no ProductPart. Inserting every row before the same fixed node
                            ' keeps the output in sorted row order. If both are absent,
                            ' InsertBefore with Nothing appends at the end of the product element.
                            If IsNothing(existProductPart) Then
                                newRoot.InsertBefore(newSubStanceGroup, existQueryList)
                            Else
                                newRoot.InsertBefore(newSubStanceGroup, existProductPart)
                            End If

                        ElseIf "C".Equals(.物質コード種別) Then
                            ' The Substance branch repeats the SubstanceGroup branch step for
                            ' step, so any change to the element layout has to be made in both
                            ' branches.
                            newSubStance = xmlDoc.CreateElement(C_TAB_SUBSTANCE, strUriSpace)
                            drTemp = dtbAreaTemp.Select("AREA_ID = '" & drRegulation.規制エリアID & "' AND NS_REPORT_ID = '" & drRegulation.規制新スキーム報告ID & "'")

                            If drTemp.Length > 0 Then
                                newSubStance.SetAttribute(C_TAB_NAME, drTemp(0)("AREA_CHEMICAL_NAME_E").ToString())
                            Else
                                newSubStance.SetAttribute(C_TAB_NAME, String.Empty)
                            End If

                            If String.IsNullOrEmpty(.規制コメント) AndAlso
                               String.IsNullOrEmpty(.規制含有量) AndAlso
                               String.IsNullOrEmpty(.単位) AndAlso
                               String.IsNullOrEmpty(.規制使用用途) AndAlso
                               String.IsNullOrEmpty(.規制使用部位) Then
                                newSubStance.SetAttribute(C_TAB_COMMENT, String.Empty)
                            Else
                                newSubStance.SetAttribute(C_TAB_COMMENT, .規制コメント & "@" & _
                                                                              CommonUtils.convertDecimalNumber(.規制含有量, 2) & "@" & _
                                                                              .単位 & "@" & _
                                                                              .規制使用用途 & "@" & _
                                                                              .規制使用部位)
                            End If

                            If CommonUtils.P_FuncNullChk(.規制用途コード) AndAlso customCode.Equals(.規制用途コード) Then
                                .規制用途コード = String.Empty
                            End If
                            ' An empty or cleared use code yields a single empty entry here, and
                            ' the loop below skips it, as in the group branch.
                            Dim strCodeValue As String() = (.規制用途コード).Split(CChar(","))

                            If Not String.IsNullOrWhiteSpace(.規制含有率) AndAlso Not "2".Equals(.分母) AndAlso Not "3".Equals(.分母) Then
                                newMasspercent = xmlDoc.CreateElement(C_TAB_MASSPERCENT, strUriSpace)
                                newMasspercent.SetAttribute(C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber((CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                newSubStance.AppendChild(newMasspercent)
                            End If

                            ' Parallel lists again: the code at position i is looked up with the
                            ' regulation ID and use ID at the same position.
                            strUseCodeId = (.用途コードID).Split(CChar(","))

                            strRegulationId = (.規制種別ID).Split(CChar(","))

                            If strCodeValue.Length > 0 Then
                                If dtbUseList.Rows.Count <= 0 Then
                                    ''規制種別Eマスタを取得します。
                                    dbHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)
                                    If dtbUseList.Rows.Count <= 0 Then
                                        strErrMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                For i As Integer = 0 To strCodeValue.Length - 1
                                    If String.IsNullOrEmpty(strCodeValue(i)) Then
                                        Continue For
                                    End If

                                    drTempUse = dtbUseList.Select("REGULATION_ID = '" & strRegulationId(i) & "' AND USE_ID = '" & strUseCodeId(i) & "'")

                                    If drTempUse.Length > 0 Then
                                        report_id = drTempUse(0)(C_USE_ID).ToString()
                                        Description = drTempUse(0)(C_DESCRIPTION).ToString()
                                        strJampDescription = drTempUse(0)(C_JAMP_DESCRIPTION).ToString()
                                    Else
                                        report_id = String.Empty
                                        Description = String.Empty
                                        strJampDescription = String.Empty
                                    End If

                                    newExemptions = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strUriSpace)

                                    newExemption = xmlDoc.CreateElement(C_TAB_EXEMPTION, strUriSpace)

                                    newThreshold = xmlDoc.CreateElement(C_TAB_UNIQUEID, strUriSpace)

                                    newExemption.SetAttribute(C_TAB_IDENTITY, report_id)

                                    newExemption.SetAttribute(C_TAB_DESCRIPTION, Description)

                                    newExemptions.AppendChild(newExemption)

                                    newThreshold.SetAttribute(C_TAB_IDENTITY, strJampDescription)

                                    newThreshold.SetAttribute(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)

                                    newExemptions.AppendChild(newThreshold)

                                    If Not String.IsNullOrWhiteSpace(.規制含有率) AndAlso Not "2".Equals(.分母) AndAlso Not "3".Equals(.分母) Then
                                        ' newMasspercent was set for this row by the identical
                                        ' test above, so Exemptions land before MassPercent in
                                        ' code order.
                                        newSubStance.InsertBefore(newExemptions, newMasspercent)
                                    Else
                                        newSubStance.AppendChild(newExemptions)
                                    End If
                                    If String.IsNullOrEmpty(strCodeValue(i)) Then
                                        newSubStance.RemoveChild(newExemptions)
                                    End If
                                Next
                            End If
                            If Not String.IsNullOrWhiteSpace(.規制含有率) Then
                                If "2".Equals(.分母) OrElse "3".Equals(.分母) Then
                                    newMatMasspercent = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strUriSpace)

                                    newMatMasspercent.SetAttribute(C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber((CDec(.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))

                                    newSubStance.AppendChild(newMatMasspercent)
                                End If
                            End If
                            ' Threshold name from the area master; the AboveLevel flag below stays
                            ' empty when the judgement matches none of the three cases.
                            strTresholdValue = .閾値分母

                            newThreshold = xmlDoc.CreateElement(C_TAB_THRESHOLD, strUriSpace)

                            If "Y".Equals(.規制含有判定) Then
                                recMentionFlag = C_VALUE_TRUE

                            ElseIf "N".Equals(.規制含有判定) Then
                                recMentionFlag = C_VALUE_FALSE

                            ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(.規制含有判定) Then
                                recMentionFlag = C_TAB_ABOVELEVEL_EY

                            End If

                            newThreshold.SetAttribute(C_TAB_ABOVELEVEL, recMentionFlag)

                            If Not String.IsNullOrEmpty(.規制使用用途) OrElse Not String.IsNullOrEmpty(.規制使用部位) Then
                                newThreshold.SetAttribute(C_TAB_REPORTAPP, drRegulation.報告用途_英)
                            Else
                                newThreshold.SetAttribute(C_TAB_REPORTAPP, drRegulation.報告用途_英)
                            End If

                            newThreshold.SetAttribute(C_TAB_REPORTTHRESHOLD, strTresholdValue)

                            newSubStance.AppendChild(newThreshold)

                            newThreshold = xmlDoc.CreateElement(C_TAB_UNIQUEID, strUriSpace)

                            newThreshold.SetAttribute(C_TAB_IDENTITY, .IEC報告ID)

                            newThreshold.SetAttribute(C_TAB_AUTHORITY, .規制エリアID)

                            newSubStance.AppendChild(newThreshold)

                            ' Substances are inserted before the same reference node as groups.
                            ' Because C rows sort before G rows, substances end up ahead of groups
                            ' in the file.
                            If IsNothing(existProductPart) Then
                                newRoot.InsertBefore(newSubStance, existQueryList)
                            Else
                                newRoot.InsertBefore(newSubStance, existProductPart)
                            End If
                        End If
                    End With
                Next drRegulation
            End If

            ' The main element is looked up again after the rebuild; the product element has been
            ' modified in place, so these steps return it under the same parent.
            xmllsttemp = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            Dim newTemp As XmlNode = xmllsttemp.Item(0)
            xmllsttemp.Item(0).ReplaceChild(newRoot, ndlsttemp(0))

            xmllsttemp = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            Dim tempElem As XmlElement = CType(xmllsttemp(0), XmlElement)

            ' Stamps the main element with CommonUtils.P_IECSubStanceListCurVersion, overwriting
            ' any value already in the file.
            tempElem.SetAttribute(C_TAB_SUBSTANCEDATABASEVERSION, CommonUtils.P_IECSubStanceListCurVersion)

            xmlDoc.ReplaceChild(newTemp, xmllsttemp(0))

            ' Opens the file for overwrite rather than append, in UTF-8 without BOM. An exception
            ' before this point leaves the file on disk as it was.
            sw = New StreamWriter(strXmlPath, False, utf8WithoutBom)
            xmlDoc.Save(sw)

            sw.Close()
            sw.Dispose()

            ' Reached only after a successful save; every failure above returns False instead.
            blnRet = True

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False

        Finally
            ' The writer and the database are released on every exit, including the early returns
            ' for empty masters.
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            If dbHelper IsNot Nothing Then
                dbHelper.subCloseDB()
            End If
            ' Logged on every path; after a failure blnRet is still False.
            CommonLog.Loggers.Out.Info("funcblnSetRegulationInfo(String,DataTable,String) end" & " Return =" & blnRet)
        End Try

        Return blnRet

    End Function
End Class
