' Builds and reads parts of an XML report file: regulation entries, the tool-version element, the
' product section and the header fields. When writing, regulation rows are enriched from an area
' table in the SQLite database, sorted, and streamed as substance-group or substance elements
' through an XmlTextWriter owned by the caller. The tool identity is a fixed label joined by "@"
' to a version read from the database. The product methods load the whole file into an
' XmlDocument, pass the first Product element to funcblnSetProductNode, and save the file over
' itself as UTF-8 without a byte order mark. Reading uses a forward-only XmlReader for header
' attributes and funcblnGetQueryListInfo for the rest, and every method signals failure by
' returning False with the error code in its message argument.
Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Data.SQLite
Imports Common.CommonDataSet
Imports Common.CommonLog
Imports Common.CommonUtils
Imports Common.SQLiteDBHelper

Partial Public Class CommonXMLFileNORREZA

#Region "法令ファイル情報を設定する"
    ''' <summary>
    ''' 法令ファイル情報を設定する
    ''' </summary>
    ''' <param name="wtWriter">XmlTextWriter</param>
    ''' <param name="dtbRegulationData">法令ファイルデータ</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetRegulationInfo(ByRef wtWriter As XmlTextWriter,
                                                       ByVal dtbRegulationData As CommonDataSet.RegulationDataTableDataTable,
                                                        ByRef strMsg As String) As Boolean

        ' Writes one element per regulation row, in sorted order, inside whatever element the
        ' caller has open on wtWriter. It works on a copy of the input table. Each row gets its
        ' code type, threshold text, denominator and sort key from the area table, then the rows
        ' are re-sorted and written. A Nothing or empty table writes nothing and still returns
        ' True. A missing area list or use list returns False with the error code. The database is
        ' opened only when there are rows, and Finally closes it on every path.
        Loggers.Out.Info("funcblnSetRegulationInfo(XmlTextWriter,DataTable,String) start")

        '変数を初期宣言
        Dim blnRet As Boolean = False
        Dim dtrAreaSelect() As DataRow
        Dim dtrUseListSelect() As DataRow
        Dim dtbArea As New DataTable
        Dim dtbRegulation As New CommonDataSet.RegulationDataTableDataTable
        Dim sqlDBHelper As SQLiteDBHelper = Nothing
        Dim strComment As String = String.Empty
        Dim dtbUseData As New DataTable
        Dim dtbRegulationData_NORMAL As New DataTable
        Dim dtbUseList As New DataTable
        Dim dtbToolinfo As New DataTable
        Dim dtbToolinfo1 As New DataTable
        Dim strRegulationType() As String
        Dim strUseCode As String = String.Empty
        Dim strUseId As String = String.Empty
        Dim strUseSeq As String = String.Empty
        Dim strUseName As String = String.Empty
        Dim strUSE_DISCRIPITON_E As String = String.Empty
        Dim strStandardno As String = String.Empty
        Dim strRegulationCheck As String = String.Empty
        Dim strRegulationContain As String = String.Empty
        Dim strUseCodeList() As String
        Dim strUseCodeIDList() As String

        Try
            ' Nothing and zero-row input skip all database work, so execution falls through to
            ' blnRet = True below.
            If Not dtbRegulationData Is Nothing AndAlso dtbRegulationData.Rows.Count <> 0 Then
                sqlDBHelper = New SQLiteDBHelper(P_strDataPath & P_strDbName)
                sqlDBHelper.subOpenDB()


                '成分色分けありデータ
                dtbRegulation = CType(dtbRegulationData.Copy(), CommonDataSet.RegulationDataTableDataTable)
                For Each dr As CommonDataSet.RegulationDataTableRow In dtbRegulation.Rows
                    With dr
                        ' The area table is loaded on the first row and reused for every later
                        ' row. An empty result fails the whole call before any regulation element
                        ' is written.
                        If dtbArea.Rows.Count <= 0 Then
                            sqlDBHelper.subExecuteDataTable(C_AREA_SQL, Nothing, dtbArea)
                            '物質リストが取得できませんでした。
                            If dtbArea.Rows.Count <= 0 Then
                                strMsg = "AE00198"
                                Return False
                            End If
                        End If
                        ' The filter matches on the row's area ID and new-scheme report ID, quoted
                        ' as string literals in the DataTable filter expression, and only the
                        ' first match is used. A row with no match keeps its own code type,
                        ' threshold text, denominator and sort key.
                        dtrAreaSelect = dtbArea.Select("AREA_ID = '" & .規制エリアID & "' AND NS_REPORT_ID = '" & .規制新スキーム報告ID & "'")
                        If 0 < dtrAreaSelect.Length Then
                            .物質コード種別 = dtrAreaSelect(0).Item(C_CHEMICAL_TYPE).ToString
                            .閾値分母 = dtrAreaSelect(0).Item(C_TRESHOLD_NAME_E).ToString
                            .分母 = dtrAreaSelect(0).Item(C_DENOMINATORE).ToString
                            .Item("並び順") = dtrAreaSelect(0).Item(C_SORT_NO)
                        End If
                    End With
                Next
                ' Rows are ordered by code type, then CAS number, then the area sort key, so
                ' ascending order puts all "C" rows before all "G" rows. The sorted view is
                ' materialised, the table is cleared, and the sorted rows are merged back so the
                ' loop below walks them in that order.
                dtbRegulation.DefaultView.Sort = "物質コード種別 ASC,規制CAS番号 ASC, 並び順 ASC"
                dtbRegulationData_NORMAL = dtbRegulation.DefaultView.ToTable().Copy()
                dtbRegulation.Clear()
                ' MissingSchemaAction.Ignore keeps the typed schema of dtbRegulation as it is
                ' while the sorted rows are merged back in.
                dtbRegulation.Merge(dtbRegulationData_NORMAL, True, MissingSchemaAction.Ignore)

                For Each dr As CommonDataSet.RegulationDataTableRow In dtbRegulation.Rows

                    ' These values are reset for every row so the previous row's values cannot
                    ' reach this row's attributes. In particular, an unrecognised containment flag
                    ' below writes an empty aboveLevel value rather than the last row's value.
                    strUseId = String.Empty
                    strUseName = String.Empty
                    strStandardno = String.Empty
                    strRegulationCheck = String.Empty
                    strRegulationContain = String.Empty
                    strComment = String.Empty
                    strRegulationContain = String.Empty

                    With dr
                        '物質リストから該当物質を検索する
                        If "G".Equals(dr.物質コード種別) Then
                            '物質群を設定する。
                            wtWriter.WriteStartElement(C_TAB_SUBSTANCEGROUP)

                            ' Rows typed "G" become a substance-group element and rows typed "C" a
                            ' substance element. Rows of any other type write nothing. Here the
                            ' area lookup is repeated to take the English chemical name, and no
                            ' match writes an empty name attribute.
                            dtrAreaSelect = dtbArea.Select("AREA_ID = '" & dr.規制エリアID & "' AND NS_REPORT_ID = '" & dr.規制新スキーム報告ID & "'")

                            If 0 < dtrAreaSelect.Length Then
                                wtWriter.WriteAttributeString(C_TAB_NAME, dtrAreaSelect(0).Item("AREA_CHEMICAL_NAME_E").ToString)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                            End If

                            ' The comment attribute packs five fields separated by "@" whenever at
                            ' least one of them is non-empty. For example, comment "A", amount
                            ' "5", unit "g" and empty use and part give "A@" &
                            ' convertDecimalNumber("5", 2) & "@g@@". Empty fields still take their
                            ' slot, so each field keeps a fixed position.
                            If Not String.IsNullOrEmpty(dr.規制コメント) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制含有量) OrElse _
                                 Not String.IsNullOrEmpty(dr.単位) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制使用用途) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制使用部位) Then
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, _
                                  dr.規制コメント & "@" & convertDecimalNumber(dr.規制含有量, 2) & "@" & dr.単位 & "@" & _
                                  dr.規制使用用途 & "@" & dr.規制使用部位)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                            End If
                            ' The three comma lists are read in step: entry i of the use codes,
                            ' use code IDs and regulation type IDs belongs to the same exemption.
                            ' If the ID or type list is shorter, indexing throws, and the Catch
                            ' turns that into a False return. Split always returns at least one
                            ' element, so the use list is loaded on the first G or C row.
                            strUseCodeList = dr.規制用途コード.Split(","c)
                            strUseCodeIDList = dr.用途コードID.Split(","c)
                            strRegulationType = dr.規制種別ID.Split(","c)

                            If strUseCodeList.Length > 0 Then
                                ' Like the area table, the use list is fetched once per call and
                                ' shared by both branches.
                                If dtbUseList.Rows.Count <= 0 Then
                                    sqlDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                    '物質リストが取得できませんでした。
                                    If dtbUseList.Rows.Count <= 0 Then
                                        strMsg = "AE00198"
                                        Return False
                                    End If
                                End If

                                For i As Integer = 0 To strUseCodeList.Length - 1
                                    ' Empty entries, such as those from "" or ",," in the code
                                    ' list, are skipped. The index still advances, so later
                                    ' entries stay aligned with the ID and type lists.
                                    If String.IsNullOrEmpty(strUseCodeList(i)) Then
                                        Continue For
                                    End If
                                    ' The lookup key is the regulation type and the use code ID;
                                    ' the use code itself only decides whether position i is
                                    ' skipped.
                                    dtrUseListSelect = dtbUseList.Select("REGULATION_ID = '" & strRegulationType(i) & "' AND USE_ID = '" & strUseCodeIDList(i) & "'")

                                    If dtrUseListSelect.Length > 0 Then
                                        strStandardno = dtrUseListSelect(0).Item(C_USE_ID).ToString
                                        strUseName = dtrUseListSelect(0).Item(C_DESCRIPTION).ToString
                                        strUSE_DISCRIPITON_E = dtrUseListSelect(0).Item(C_JAMP_DESCRIPTION).ToString
                                    Else
                                        ' A pair with no match still writes a full exemptions
                                        ' block, with empty identity, description and unique ID
                                        ' values.
                                        strStandardno = String.Empty
                                        strUseName = String.Empty
                                        strUSE_DISCRIPITON_E = String.Empty
                                    End If
                                    ' Each use code gets its own exemptions wrapper. The wrapper
                                    ' holds an exemption element and a sibling uniqueID element,
                                    ' and the last WriteEndElement closes the wrapper.
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strStandardno) 'USE_ID
                                    wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, strUseName)
                                    wtWriter.WriteEndElement()
                                    wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strUSE_DISCRIPITON_E)    'USE_DISCRIPITON_E 
                                    ' The authority is the same tool system constant that
                                    ' funcblnSetToolInfo writes.
                                    wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)     'TOOL_VER_AU
                                    wtWriter.WriteEndElement() '/uniqueID
                                    wtWriter.WriteEndElement()
                                Next
                            End If

                            ' The percentage is written only for a non-blank rate. The rate is
                            ' scaled by 0.0001, so "2500" becomes 0.25 before C_DEC_FORMAT and
                            ' convertDecimalNumber with two places. A non-numeric rate makes CDec
                            ' throw, which ends in the Catch with a False return.
                            If (Not String.IsNullOrWhiteSpace(dr.規制含有率)) Then
                                ' A denominator of "2" or "3" writes the value as a material mass
                                ' percentage. Any other denominator, including an empty one,
                                ' writes the same number under the range element.
                                If "2".Equals(dr.分母) OrElse "3".Equals(dr.分母) Then
                                    ' 具体値を出力する。
                                    wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, convertDecimalNumber((CDec(dr.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                    wtWriter.WriteEndElement() '/MatMassPercent
                                Else
                                    '範囲を出力する。
                                    wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, convertDecimalNumber((CDec(dr.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                    wtWriter.WriteEndElement() '/massPercent
                                End If
                            End If

                            ' The threshold text filled from the area table becomes the
                            ' reporting-threshold attribute.
                            strComment = dr.閾値分母

                            wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                            ' "Y" maps to C_VALUE_TRUE, "N" to C_VALUE_FALSE and
                            ' C_TAB_ABOVELEVEL_ENTRY to C_TAB_ABOVELEVEL_EY. Any other value
                            ' writes the empty string set at the top of the loop.
                            If "Y".Equals(dr.規制含有判定) Then
                                strRegulationContain = C_VALUE_TRUE
                            ElseIf "N".Equals(dr.規制含有判定) Then
                                strRegulationContain = C_VALUE_FALSE
                            ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(dr.規制含有判定) Then
                                strRegulationContain = C_TAB_ABOVELEVEL_EY
                            End If
                            wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, strRegulationContain)

                            ' Both branches write the English reporting-use text, so this
                            ' attribute is present whatever the use and part fields hold.
                            If (Not String.IsNullOrEmpty(dr.規制使用用途)) OrElse (Not String.IsNullOrEmpty(dr.規制使用部位)) Then

                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, dr.報告用途_英)

                            Else
                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, dr.報告用途_英)
                            End If

                            wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, strComment)
                            wtWriter.WriteEndElement() '/ValMassPercentageThresh
                            ' Closing the threshold element first makes uniqueID its sibling.
                            ' uniqueID pairs the IEC report ID with the area ID as its authority.
                            wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                            wtWriter.WriteAttributeString(C_TAB_IDENTITY, dr.IEC報告ID)    'IEC_REGULATION_REQUIREMENT_ID
                            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, dr.規制エリアID)     'REGULATION_AREA_ID
                            wtWriter.WriteEndElement() '/uniqueID
                            wtWriter.WriteEndElement() 'g


                        ElseIf "C".Equals(dr.物質コード種別) Then
                            '物質を設定する。
                            wtWriter.WriteStartElement(C_TAB_SUBSTANCE)

                            ' This branch writes the same attributes and children in the same
                            ' order as the group branch, so any change to the output layout has to
                            ' be made in both.
                            dtrAreaSelect = dtbArea.Select("AREA_ID = '" & dr.規制エリアID & "' AND NS_REPORT_ID = '" & dr.規制新スキーム報告ID & "'")

                            If 0 < dtrAreaSelect.Length Then
                                wtWriter.WriteAttributeString(C_TAB_NAME, dtrAreaSelect(0).Item("AREA_CHEMICAL_NAME_E").ToString)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                            End If
                            If Not String.IsNullOrEmpty(dr.規制コメント) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制含有量) OrElse _
                                 Not String.IsNullOrEmpty(dr.単位) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制使用用途) OrElse _
                                 Not String.IsNullOrEmpty(dr.規制使用部位) Then
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, _
                                  dr.規制コメント & "@" & convertDecimalNumber(dr.規制含有量, 2) & "@" & dr.単位 & "@" & _
                                  dr.規制使用用途 & "@" & dr.規制使用部位)
                            Else
                                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Empty)
                            End If

                            strUseCodeList = dr.規制用途コード.Split(","c)
                            strUseCodeIDList = dr.用途コードID.Split(","c)
                            strRegulationType = dr.規制種別ID.Split(","c)
                            If strUseCodeList.Length > 0 Then
                                If dtbUseList.Rows.Count <= 0 Then
                                    sqlDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                    '物質リストが取得できませんでした。
                                    If dtbUseList.Rows.Count <= 0 Then
                                        strMsg = "AE00198"
                                        Return False
                                    End If
                                End If

                                For i As Integer = 0 To strUseCodeList.Length - 1
                                    If String.IsNullOrEmpty(strUseCodeList(i)) Then
                                        Continue For
                                    End If
                                    dtrUseListSelect = dtbUseList.Select("REGULATION_ID = '" & strRegulationType(i) & "' AND USE_ID = '" & strUseCodeIDList(i) & "'")

                                    If dtrUseListSelect.Length > 0 Then
                                        strStandardno = dtrUseListSelect(0).Item(C_USE_ID).ToString
                                        strUseName = dtrUseListSelect(0).Item(C_DESCRIPTION).ToString
                                        strUSE_DISCRIPITON_E = dtrUseListSelect(0).Item(C_JAMP_DESCRIPTION).ToString
                                    Else
                                        strStandardno = String.Empty
                                        strUseName = String.Empty
                                        strUSE_DISCRIPITON_E = String.Empty
                                    End If

                                    wtWriter.WriteStartElement(C_TAB_EXEMPTIONS)
                                    wtWriter.WriteStartElement(C_TAB_EXEMPTION)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strStandardno) 'USE_ID
                                    wtWriter.WriteAttributeString(C_TAB_DESCRIPTION, strUseName)
                                    wtWriter.WriteEndElement()
                                    wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                                    wtWriter.WriteAttributeString(C_TAB_IDENTITY, strUSE_DISCRIPITON_E)    'USE_DISCRIPITON_E 
                                    wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)     'TOOL_VER_AU
                                    wtWriter.WriteEndElement() '/uniqueID
                                    wtWriter.WriteEndElement()
                                Next
                            End If

                            ' Same scaling as the group branch: a rate of "500" becomes 0.05, and
                            ' the denominator again chooses between the concrete and range
                            ' elements.
                            If (Not String.IsNullOrWhiteSpace(dr.規制含有率)) Then
                                If "2".Equals(dr.分母) OrElse "3".Equals(dr.分母) Then
                                    ' 具体値を出力する。
                                    wtWriter.WriteStartElement(C_TAB_MATMASSPERCENT)
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, convertDecimalNumber((CDec(dr.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                    wtWriter.WriteEndElement() '/MatMassPercent
                                Else
                                    '範囲を出力する。
                                    wtWriter.WriteStartElement(C_TAB_MASSPERCENT)
                                    wtWriter.WriteAttributeString(C_TAB_VALMASSPERCENT, convertDecimalNumber((CDec(dr.規制含有率) * 0.0001D).ToString(C_DEC_FORMAT), 2))
                                    wtWriter.WriteEndElement() '/massPercent
                                End If
                            End If

                            strComment = dr.閾値分母

                            wtWriter.WriteStartElement(C_TAB_THRESHOLD)
                            If "Y".Equals(dr.規制含有判定) Then
                                strRegulationContain = C_VALUE_TRUE
                            ElseIf "N".Equals(dr.規制含有判定) Then
                                strRegulationContain = C_VALUE_FALSE
                            ElseIf C_TAB_ABOVELEVEL_ENTRY.Equals(dr.規制含有判定) Then
                                strRegulationContain = C_TAB_ABOVELEVEL_EY
                            End If
                            wtWriter.WriteAttributeString(C_TAB_ABOVELEVEL, strRegulationContain)

                            If (Not String.IsNullOrEmpty(dr.規制使用用途)) OrElse (Not String.IsNullOrEmpty(dr.規制使用部位)) Then

                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, dr.報告用途_英)

                            Else

                                wtWriter.WriteAttributeString(C_TAB_REPORTAPP, dr.報告用途_英)
                            End If
                            wtWriter.WriteAttributeString(C_TAB_REPORTTHRESHOLD, strComment)
                            wtWriter.WriteEndElement() '/ValMassPercentageThresh

                            wtWriter.WriteStartElement(C_TAB_UNIQUEID)
                            wtWriter.WriteAttributeString(C_TAB_IDENTITY, dr.IEC報告ID)    'IEC_REGULATION_REQUIREMENT_ID
                            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, dr.規制エリアID)     'REGULATION_AREA_ID
                            wtWriter.WriteEndElement() '/uniqueID
                            ' Closes the substance element, so wtWriter is back at the caller's
                            ' level for the next row.
                            wtWriter.WriteEndElement() 's
                        End If

                    End With
                Next
            End If

            ' This line is also reached for empty input, so "nothing to write" counts as success.
            blnRet = True

        Catch ex As Exception
            ' The exception is logged and kept in errorContent, and the caller receives only the
            ' error code. Finally still runs after this Return.
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            ' Finally also runs after the early Return False paths for a missing area or use list,
            ' so the connection opened above is always closed.
            If Not sqlDBHelper Is Nothing Then
                sqlDBHelper.subCloseDB()
            End If

            Loggers.Out.Info("funcblnSetRegulationInfo(XmlTextWriter,DataTable,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region


#Region "Elementタグ情報を設定する"
    ''' <summary>
    ''' Elementタグ情報を設定する
    ''' </summary>
    ''' <param name="strXmlPath">Xmlファイルパス</param>
    ''' <param name="dtbElementData">Product用商品データ</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnSetElementInfo(ByVal strXmlPath As String, _
                                                 ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                                 ByRef strErrMsg As String) As Boolean

        ' Replaces the product contents of an existing XML file and writes the result back to the
        ' same path. Exceptions from a file that fails to load, or that lacks a Main element with
        ' a namespace attribute or a Product element, all end in the Catch with the error code.
        Loggers.Out.Info("funcblnSetElementInfo(String,DataTable,String) start")

        Dim blnRet As Boolean = False
        Dim xmlNodeMainList As XmlNodeList
        Dim xmlmReferencenode As XmlNode
        Dim xmlDoc As New XmlDocument
        Dim xmlNodePrductList As XmlNodeList
        Dim xmlElementProduct As XmlElement
        Dim blnRetCopy As Boolean
        Dim xmlNodeProductPartList As XmlNodeList
        Dim xmlName As XmlNamespaceManager
        Dim sqlDBHelper As SQLiteDBHelper = Nothing
        Dim strMainPath As String = String.Empty
        Dim objEncoding As Encoding = New UTF8Encoding(False)
        Dim objStreamWriter As StreamWriter = Nothing

        Try
            'Xmlファイルを読み込む
            xmlDoc.Load(strXmlPath)

            'タグMain情報を取得する
            xmlNodeMainList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)

            '名前空間は定数に取得する場合
            strMainPath = xmlNodeMainList(0).Attributes(C_TAB_XMLNS).Value
            ' The document's default namespace is bound to the prefix "ns" because XPath 1.0
            ' cannot match elements in a default namespace by bare name.
            xmlName = New XmlNamespaceManager(xmlDoc.NameTable)
            xmlName.AddNamespace("ns", strMainPath)

            'タグProduct情報を取得する
            xmlNodePrductList = xmlDoc.SelectNodes("//ns:Product", xmlName)

            ' Only the first Product element is edited; any later Product elements are saved
            ' unchanged.
            xmlElementProduct = CType(xmlNodePrductList(0), Global.System.Xml.XmlElement)

            xmlNodeProductPartList = xmlNodePrductList(0).SelectNodes("ns:ProductPart", xmlName)

            ' Removal runs from the last index down. Every existing ProductPart is removed, so no
            ' earlier part reaches the saved file unless funcblnSetProductNode writes it again.
            For i As Integer = xmlNodeProductPartList.Count - 1 To 0 Step -1
                '削除
                xmlElementProduct.RemoveChild(xmlNodeProductPartList(i))
            Next

            'Product情報を設定する
            blnRetCopy = funcblnSetProductNode(xmlDoc, xmlElementProduct, dtbElementData, strErrMsg, strMainPath)
            ' On failure, strErrMsg already holds funcblnSetProductNode's message, and the file on
            ' disk is untouched because nothing has been written yet.
            If blnRetCopy = False Then
                Return False
            End If

            xmlmReferencenode = xmlNodeMainList(0)

            xmlNodeMainList(0).ReplaceChild(xmlElementProduct, xmlNodePrductList(0))
            xmlDoc.ReplaceChild(xmlmReferencenode, xmlNodeMainList(0))

            '書き込む
            objStreamWriter = New StreamWriter(strXmlPath, False, objEncoding)

            xmlDoc.Save(objStreamWriter)

            objStreamWriter.Close()
            objStreamWriter.Dispose()
            blnRet = True

        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strErrMsg = "AE00198"
            Return False

        Finally
            ' This second Close covers a Save that throws. Calling Close and Dispose again on an
            ' already closed writer is allowed.
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
                objStreamWriter.Dispose()
            End If
            Loggers.Out.Info("funcblnSetElementInfo(String,DataTable,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region

#Region "Elementタグ情報を設定する"
    ''' <summary>
    ''' Elementタグ情報を設定する
    ''' </summary>
    ''' <param name="strXmlPath">Xmlファイルパス</param>
    ''' <param name="dtbElementData">Product用商品データ</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnAddElementInfo(ByVal strXmlPath As String, _
                                                 ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                                 ByRef strErrMsg As String) As Boolean

        ' Does the same as funcblnSetElementInfo except that existing ProductPart children are
        ' kept. Whatever funcblnSetProductNode adds therefore sits alongside the parts already in
        ' the file. The choice between the two methods decides whether old parts survive.
        Loggers.Out.Info("funcblnAddElementInfo(String,DataTable,String) start")

        Dim blnRet As Boolean = False
        Dim xmlNodeMainList As XmlNodeList
        Dim xmlmReferencenode As XmlNode
        Dim xmlDoc As New XmlDocument
        Dim xmlNodePrductList As XmlNodeList
        Dim xmlElementProduct As XmlElement
        Dim blnRetCopy As Boolean
        Dim xmlName As XmlNamespaceManager
        Dim sqlDBHelper As SQLiteDBHelper = Nothing
        Dim strMainPath As String = String.Empty
        Dim objEncoding As Encoding = New UTF8Encoding(False)
        Dim objStreamWriter As StreamWriter = Nothing

        Try
            'Xmlファイルを読み込む
            xmlDoc.Load(strXmlPath)

            'タグMain情報を取得する
            xmlNodeMainList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)

            '名前空間は定数に取得する場合
            strMainPath = xmlNodeMainList(0).Attributes(C_TAB_XMLNS).Value
            xmlName = New XmlNamespaceManager(xmlDoc.NameTable)
            xmlName.AddNamespace("ns", strMainPath)

            'タグProduct情報を取得する
            xmlNodePrductList = xmlDoc.SelectNodes("//ns:Product", xmlName)

            xmlElementProduct = CType(xmlNodePrductList(0), Global.System.Xml.XmlElement)

            'Product情報を設定する
            blnRetCopy = funcblnSetProductNode(xmlDoc, xmlElementProduct, dtbElementData, strErrMsg, strMainPath)
            If blnRetCopy = False Then
                Return False
            End If

            ' Main is looked up again after the edit and is the same element as before; it is then
            ' put back together with the edited Product.
            xmlNodeMainList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            xmlmReferencenode = xmlNodeMainList(0)

            xmlNodeMainList(0).ReplaceChild(xmlElementProduct, xmlNodePrductList(0))
            xmlDoc.ReplaceChild(xmlmReferencenode, xmlNodeMainList(0))

            '書き込む
            objStreamWriter = New StreamWriter(strXmlPath, False, objEncoding)

            xmlDoc.Save(objStreamWriter)

            objStreamWriter.Close()
            objStreamWriter.Dispose()

            blnRet = True

        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strErrMsg = "AE00198"
            Return False

        Finally
            If Not objStreamWriter Is Nothing Then
                objStreamWriter.Close()
                objStreamWriter.Dispose()
            End If
            Loggers.Out.Info("funcblnAddElementInfo(String,DataTable,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region

#Region "データ作成ツール・データセット、バージョン情報を設定する"
    ''' <summary>
    ''' データ作成ツール・データセット、バージョン情報を設定する
    ''' </summary>
    ''' <param name="wtWriter">XmlTextWriter</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetToolInfo(ByRef wtWriter As XmlTextWriter, ByRef strMsg As String) As Boolean

        ' Writes one toolNameVersionID element. Its identity is the combined ID from
        ' funcGetToolIDInfo and its authority is the tool system constant. It writes into whatever
        ' element the caller has open on wtWriter.
        Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) start")

        Dim blnRet As Boolean = False
        Dim strToolID As String = String.Empty
        Try
            'ツール・データセットのバージョン情報を出力する。
            wtWriter.WriteStartElement(C_TAB_TOOLNAMEVERSIONID)
            ' The start tag is already written when the ID is fetched, and attributes must follow
            ' the start tag before any content. The lookup therefore sits between the two.
            If Not funcGetToolIDInfo(strToolID, strMsg) Then
                Return False
            End If
            wtWriter.WriteAttributeString(C_TAB_IDENTITY, strToolID)
            wtWriter.WriteAttributeString(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
            wtWriter.WriteEndElement() ' /toolNameVersionID
            blnRet = True
        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            Loggers.Out.Info("funcblnSetToolInfo(XmlTextWriter,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region

#Region "データ作成ツール・データセット、バージョン情報を取得する"
    ''' <summary>
    ''' データ作成ツール・データセット、バージョン情報を取得する
    ''' </summary>
    ''' <param name="strToolInfo">ToolID情報</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcGetToolIDInfo(ByRef strToolInfo As String, ByRef strMsg As String) As Boolean

        ' Opens its own database connection, separate from the one in funcblnSetRegulationInfo,
        ' and closes it in Finally. Only the VER_ALL column of the first version row is used.
        Loggers.Out.Info("funcGetToolIDInfo(String,String) start")

        Dim blnRet As Boolean = False
        Dim dtbVersionList As New DataTable
        Dim sqlDBHelper As SQLiteDBHelper = Nothing
        Dim lstToolNo As New List(Of String)
        Dim strToolNo As String = String.Empty

        Try

            sqlDBHelper = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            sqlDBHelper.subOpenDB()

            'バージョン情報を取得する。
            sqlDBHelper.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbVersionList)

            ' No version row means the identity cannot be built, so the error code is returned and
            ' nothing is assigned to strToolInfo.
            If dtbVersionList.Rows.Count <= 0 Then
                '物質リストが取得できませんでした。
                strMsg = "AE00198"
                Return False
            End If

            ' The identity is the fixed label followed by "@" and the version text.
            ' funcblnGetBaseInfo later splits the stored identity on "@" and keeps only the part
            ' before it.
            lstToolNo.Add("chemSHERPA-A1.07.00")
            lstToolNo.Add(dtbVersionList.Rows(0)("VER_ALL").ToString)

            strToolNo = String.Join("@", lstToolNo.ToArray())

            strToolInfo = strToolNo

            blnRet = True

        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            If Not sqlDBHelper Is Nothing Then
                sqlDBHelper.subCloseDB()
            End If

            Loggers.Out.Info("funcGetToolIDInfo(String,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region

#Region "成分情報を取得する"
    ''' <summary>
    ''' 成分情報を取得する
    ''' </summary>
    ''' <param name="strXmlPath">xmlファイルパス</param>
    ''' <param name="struBaseData">基本情報</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>True：成功、False：失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnGetBaseInfo(ByVal strXmlPath As String, ByRef struBaseData As struBaseInfo, ByRef strMsg As String) As Boolean

        ' Reads header fields in a single forward pass without loading the whole document.
        ' struBaseData is replaced only on success, so on False the caller's structure is left as
        ' it was.
        Loggers.Out.Info("funcblnGetBaseInfo(String,struBaseInfo,String) start")

        Dim blnRet As Boolean = False
        Dim reader As XmlReader = Nothing
        Dim strModeValue As String = String.Empty
        Dim struBaseDataRet As New struBaseInfo()
        Dim strToolIdSelect() As String
        Dim struPublisher As struPublisherInfo
        Dim struConfirmer As struConfirmerInfo
        Dim struClientData As struClientInfo

        Try

            ' The result is built in a local copy, prepared by subNew, and copied to the caller
            ' only at the end.
            struBaseDataRet.subNew()

            'スキーマバージョンを取得する。
            reader = XmlReader.Create(strXmlPath)
            ' ReadToFollowing only moves forward, so Main, the business-info element and
            ' toolNameVersionID must appear in this document order. If one is missing, the reader
            ' reaches the end and later GetAttribute calls yield Nothing.
            reader.ReadToFollowing(C_TAB_MAIN)
            struBaseDataRet.スキーマバージョン = reader.GetAttribute(C_TAB_SCHEMADATABASEVERSION)
            struBaseDataRet.物質リストバージョン = reader.GetAttribute(C_TAB_SUBSTANCEDATABASEVERSION)

            'DistributedReport、RequestReplyフラグを設定する
            reader.ReadToFollowing(C_TAB_BUSINESSINFO)
            struBaseDataRet.フィールドロック = reader.GetAttribute(C_TAB_FIELDLOCK)
            strModeValue = reader.GetAttribute(C_TAB_MODE)
            ' A distribute mode or a missing or blank mode gives "0", and request-reply gives "1".
            ' Any other value leaves the flag as subNew set it.
            If C_FLG_DISTRIBUTE.Equals(strModeValue) OrElse String.IsNullOrWhiteSpace(strModeValue) Then
                '0:依頼者情報　入力不可
                struBaseDataRet.依頼者情報入力フラグ = "0"

            ElseIf C_FLG_REQUESTREPLY.Equals(strModeValue) Then
                '1:依頼者情報　入力可
                struBaseDataRet.依頼者情報入力フラグ = "1"
            End If

            'ツール・データセットのバージョン情報を設定する。
            reader.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
            ' VB Split on Nothing or a string without "@" returns one element, so the version ID
            ' is set only when "@" is present. For example, "X@Y" gives "X".
            strToolIdSelect = Split(reader.GetAttribute(C_TAB_IDENTITY), "@")

            If 1 < strToolIdSelect.Length Then
                struBaseDataRet.ツールバージョンID = strToolIdSelect(0)
            End If
            struBaseDataRet.ツールバージョンAU = reader.GetAttribute(C_TAB_AUTHORITY)

            '照会内容地域情報を取得する
            If Not funcblnGetQueryListInfo(strXmlPath, struBaseDataRet, struPublisher, struConfirmer, struClientData, Nothing, strMsg) Then

                Return False

            End If

            struBaseData = struBaseDataRet

            blnRet = True

        Catch ex As Exception
            Loggers.Out.Error(ex.ToString)
            '致命的なエラーが発生しました。（{0}）
            errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            ' Closing the reader in Finally releases the file on every path, including the early
            ' False return after the query-list read.
            If Not reader Is Nothing Then
                reader.Close()

            End If

            Loggers.Out.Info("funcblnGetBaseInfo(String,struBaseInfo,String) end " & _
                        "Return =" & blnRet)
        End Try

        Return blnRet

    End Function
#End Region

End Class
