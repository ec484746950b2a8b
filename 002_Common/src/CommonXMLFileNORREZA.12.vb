' Turns ingredient rows for one product into nested XML elements for product parts, materials and
' substances, writes the query-list element, and prepares the per-product output file before
' handing it to the XML writer. It also records validation messages as rows of an error table. The
' node builder walks rows grouped by class, part and material number, opening and closing elements
' each time a number changes. It looks up material, substance and exemption-use master data from
' the SQLite database, loading each master table at most once per call. Failures come back to the
' caller as message codes through the ByRef error-message argument, together with a False return
' value.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports log4net
Imports FarPoint.Win.Spread
Imports System.IO
Imports System.Xml
Imports System.ComponentModel


Partial Public Class CommonXMLFileNORREZA

#Region "定数"

#Region "SQL"

#End Region

#Region "タグ"

#End Region

#Region "Filename"

#End Region

#Region "フォーマット"

#End Region

#End Region

 
#Region "Func: XML関連"

    ''' <summary>
    ''' 製品セットノード情報.
    ''' </summary>
    ''' <param name="xmlDoc">xmlDoc</param>
    ''' <param name="eleProductData">elemetProductData</param>
    ''' <param name="dtbElementData">ElementTable</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>True or false</returns>
    Private Shared Function funcblnSetProductNode(ByRef xmlDoc As XmlDocument _
                                               , ByRef eleProductData As XmlElement _
                                               , ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable _
                                               , ByRef strErrMsg As String, Optional ByVal strNameSpace As String = "") As Boolean
        ' Builds one ProductPart element per class number. Each holds one ProductPart per part
        ' number, each of those holds one Material per material number, and each Material holds
        ' that row's Substance elements. Every finished class element is inserted into
        ' eleProductData. Rows must arrive ordered so that equal class, part and material numbers
        ' sit next to each other, because a group is closed only when its number changes. A
        ' Nothing or empty table adds nothing and returns True without opening the database.
        CommonLog.Loggers.Out().Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) start")
        Dim blnRtn As Boolean = False

        Dim subEleParts As Xml.XmlElement = Nothing
        Dim subProductNode As Xml.XmlElement = Nothing
        Dim subElementParts As Xml.XmlElement = Nothing
        Dim subMaterialNode As Xml.XmlElement = Nothing
        Dim subMaterialMassNode As Xml.XmlElement = Nothing
        Dim subSubstanceNode As Xml.XmlElement = Nothing
        Dim subElement As Xml.XmlElement = Nothing
        Dim subExemptionsNode As Xml.XmlElement = Nothing
        Dim subExemptionNode As Xml.XmlElement = Nothing
        Dim subSubstanceMassPergroupNode As Xml.XmlElement = Nothing
        Dim dtrFound_Material() As DataRow
        Dim dtrFound_Substance() As DataRow
        Dim dtrFound_Regulation() As DataRow
        Dim strIdentity As String = String.Empty
        Dim strJAMPDescription As String = String.Empty
        Dim strDescription As String = String.Empty
        ' The three previous-number trackers start at 0, meaning no group is open yet, so a row
        ' whose number is itself 0 does not open a new group.
        Dim intPreProductStructNo As Integer
        Dim intPrePartsNo As Integer
        Dim intPreQualiNo As Integer
        Dim dtbParentNode As Xml.XmlNode
        Dim objDBCommon As SQLiteDBHelper = Nothing
        Dim ProductMassTotal As Decimal

        intPreProductStructNo = 0
        intPrePartsNo = 0
        intPreQualiNo = 0
        Dim strProductNameJ As String = String.Empty
        Dim strProductNameE As String = String.Empty
        Dim dtbSubstance As New DataTable
        Dim dtbMaterial As New DataTable
        Dim dtbRegulation As New DataTable
        Dim dtbRegulationCommon As New DataTable
        Dim blnOutMaterial As Boolean = False
        Dim subProductMassNode As Xml.XmlElement = Nothing

        ' The part-mass unit starts as "g" and is handed to funcSUMProductsMass before being
        ' written as the Mass unit attribute.
        Dim strProductMassFOM As String = "g"
        Try
            ' The first QueryList element under the product element is the anchor, and each class
            ' element is inserted before it so the query list stays after the product data. If no
            ' QueryList exists, the indexer yields Nothing and InsertBefore then appends at the
            ' end.
            dtbParentNode = eleProductData.GetElementsByTagName(C_TAB_QUERYLIST)(0)

            If Not dtbElementData Is Nothing AndAlso dtbElementData.Rows.Count > 0 Then
                ' The connection is opened only when there are rows to process, and the Finally
                ' block closes it on every exit, including the early Return False paths.
                objDBCommon = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                objDBCommon.subOpenDB()
                For Each dtrElement As CommonDataSet.IngredientInfoDataTableRow In dtbElementData

                    With dtrElement

                        ' A class break: when the class number differs from the previous row's,
                        ' the previously open class element is completed before the new one
                        ' starts.
                        If Not intPreProductStructNo.Equals(.NewClassNo) Then
                            If Not intPreProductStructNo = 0 Then
                                ' Closing the previous class appends its last material to its last
                                ' part and that part to the class. It then adds a ProductID named
                                ' after the previous class and an empty Material element.
                                ' strProductNameE still holds the old class name here because it
                                ' is overwritten only after this block.
                                subProductNode.AppendChild(subMaterialNode)
                                subEleParts.AppendChild(subProductNode)
                                subElementParts = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                                subCreateAttribute(subElementParts, C_TAB_NAME, strProductNameE)
                                subEleParts.AppendChild(subElementParts)
                                subMaterialNode = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                                subCreateAttribute(subMaterialNode, C_TAB_NAME, String.Empty)
                                subCreateAttribute(subMaterialNode, C_TAB_MATERIALCLASSID, String.Empty)
                                subCreateAttribute(subMaterialNode, C_TAB_COMMENT, String.Empty)
                                subEleParts.AppendChild(subMaterialNode)
                                eleProductData.InsertBefore(subEleParts, dtbParentNode)
                                ' Resetting the part and material trackers forces the next row to
                                ' open a fresh part and material even when its numbers repeat. For
                                ' example, part 1 in class 1 followed by part 1 in class 2 still
                                ' yields two separate part elements.
                                intPrePartsNo = 0

                                intPreQualiNo = 0

                            End If
                            strProductNameE = .階層名称
                            intPreProductStructNo = .NewClassNo


                            ' The class element uses the same ProductPart tag as the parts nested
                            ' inside it, with its unit count taken from the class quantity.
                            subEleParts = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)

                            '員数
                            If String.IsNullOrEmpty(.階層員数) Then
                                ' An empty class quantity is written as "0".
                                subCreateAttribute(subEleParts, C_TAB_NUMBEROFUNITS, "0")
                            Else
                                ' The rounded-up quantity is written back into the row, so the
                                ' caller's table keeps the changed value; it is then formatted
                                ' with 2 decimals.
                                .階層員数 = funcToRoundUp(.階層員数)
                                subCreateAttribute(subEleParts, C_TAB_NUMBEROFUNITS, CommonUtils.convertDecimalNumber(.階層員数, 2))
                            End If

                        End If
                        ' A part break works the same way one level down, and can fire on the same
                        ' row as a class break.
                        If Not intPrePartsNo.Equals(.NewPartsNo) Then

                            ' Closing the previous part attaches its open material and clears the
                            ' material tracker, so material numbers may restart within each part.
                            If Not intPrePartsNo = 0 Then
                                subProductNode.AppendChild(subMaterialNode)
                                subEleParts.AppendChild(subProductNode)
                                intPreQualiNo = 0
                            End If
                            intPrePartsNo = .NewPartsNo

                            subProductNode = xmlDoc.CreateElement(C_TAB_PRODUCTPART, strNameSpace)
                            ' As with the class quantity, the rounded part quantity replaces the
                            ' row's own value before formatting.
                            .部品員数 = funcToRoundUp(.部品員数)
                            subCreateAttribute(subProductNode, C_TAB_NUMBEROFUNITS, CommonUtils.convertDecimalNumber(.部品員数, 2))
                            subElementParts = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                            subCreateAttribute(subElementParts, C_TAB_NAME, .部品名称)

                            subProductMassNode = xmlDoc.CreateElement(C_TAB_MASS, strNameSpace)

                            ' The part's mass total is computed over the whole table for this part
                            ' number rather than summed from rows as they pass, so it is available
                            ' before the part's materials are built.
                            ProductMassTotal = funcSUMProductsMass(intPrePartsNo, dtbElementData, strProductMassFOM)


                            ' The total is turned into text with trailing zeros suppressed, then
                            ' formatted to 2 decimals.
                            subCreateAttribute(subProductMassNode, C_TAB_MASSVALUE, CommonUtils.convertDecimalNumber(funcDecToStringByRZeroSuppress(ProductMassTotal), 2))
                            subCreateAttribute(subProductMassNode, C_TAB_UNITOFMEASURE, strProductMassFOM)
                            subElementParts.AppendChild(subProductMassNode)
                            subProductNode.AppendChild(subElementParts)
                        End If

                        '材質
                        If Not intPreQualiNo.Equals(.NewQualiNo) Then
                            ' A material break: the previously open material is attached to the
                            ' current part before a new Material element replaces it.
                            If Not intPreQualiNo = 0 Then
                                subProductNode.AppendChild(subMaterialNode)
                            End If
                            intPreQualiNo = .NewQualiNo
                            subMaterialNode = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                            ' The material master is loaded on first need. If it is still empty
                            ' after the query, the method stops with AE00198, and class elements
                            ' already inserted into eleProductData stay there.
                            If dtbMaterial.Rows.Count <= 0 Then
                                objDBCommon.subExecuteDataTable(C_MATLST_SQL, Nothing, dtbMaterial)
                                If dtbMaterial.Rows.Count <= 0 Then
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            ' Apostrophes are doubled so the value cannot break the DataTable
                            ' filter expression; only the first matching master row is used.
                            dtrFound_Material = dtbMaterial.Select("CLASS_ID = '" & Replace(.材質分類記号, "'", "''") & "'")
                            If dtrFound_Material.Length > 0 Then
                                subCreateAttribute(subMaterialNode, C_TAB_NAME, dtrFound_Material(0)(C_CLASS_SYMBOL_E).ToString())
                                subCreateAttribute(subMaterialNode, C_TAB_MATERIALCLASSID, dtrFound_Material(0)(C_IEC_MATERIAL_ID).ToString())
                            Else
                                subCreateAttribute(subMaterialNode, C_TAB_NAME, String.Empty)
                                subCreateAttribute(subMaterialNode, C_TAB_MATERIALCLASSID, String.Empty)
                            End If
                            ' The comment joins four fields with "@" whenever any of them is
                            ' non-empty, keeping a slot for each empty one. For example, ID "M1"
                            ' and symbol "PBT" with the rest empty give "M1@PBT@@".
                            If Not String.IsNullOrEmpty(.材質分類ID) OrElse Not String.IsNullOrEmpty(.材質分類記号) _
                                OrElse Not String.IsNullOrEmpty(.材質公的規格) OrElse Not String.IsNullOrEmpty(.材質コメント) Then
                                subCreateAttribute(subMaterialNode, C_TAB_COMMENT, .材質分類ID & "@" & .材質分類記号 & "@" & .材質公的規格 & "@" & .材質コメント)
                            Else
                                subCreateAttribute(subMaterialNode, C_TAB_COMMENT, String.Empty)
                            End If
                            subMaterialMassNode = xmlDoc.CreateElement(C_TAB_MASS, strNameSpace)
                            ' Copies of the mass and unit go to the unit conversion, so the row's
                            ' own values stay untouched; the converted pair becomes the Mass value
                            ' and unit.
                            Dim strMaterialMass As String = .材質質量
                            Dim strMaterialUnit As String = .材質単位
                            SubConvertMaterialMassUnitUgToMg(strMaterialMass, strMaterialUnit)
                            subCreateAttribute(subMaterialMassNode, C_TAB_MASSVALUE, CommonUtils.convertDecimalNumber(strMaterialMass, 2))
                            subCreateAttribute(subMaterialMassNode, C_TAB_UNITOFMEASURE, strMaterialUnit)
                            subMaterialNode.AppendChild(subMaterialMassNode)
                        End If

                        '物質
                        subSubstanceNode = xmlDoc.CreateElement(C_TAB_SUBSTANCE, strNameSpace)
                        ' Every row yields a Substance element, which may be removed again at the
                        ' end if it carries nothing. The substance master is loaded once, and an
                        ' empty result stops with AE10007.
                        If dtbSubstance.Rows.Count <= 0 Then
                            objDBCommon.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                            If dtbSubstance.Rows.Count <= 0 Then
                                strErrMsg = "AE10007"
                                Return False
                            End If
                        End If
                        ' The substance is looked up by CAS number. The master's name is used when
                        ' found; otherwise the row's substance-group text is used.
                        dtrFound_Substance = dtbSubstance.Select("CHEMICAL_CD = '" & Replace(.CAS番号, "'", "''") & "'")
                        If dtrFound_Substance.Length > 0 Then
                            subCreateAttribute(subSubstanceNode, C_TAB_NAME, dtrFound_Substance(0)(C_SUBSTANCE_NME).ToString())
                        Else
                            subCreateAttribute(subSubstanceNode, C_TAB_NAME, .物質群)
                        End If
                        ' The comment is the substance comment, "@", then "1" or "0" from the
                        ' optional-report flag, for example "note@1".
                        subCreateAttribute(subSubstanceNode, C_TAB_COMMENT, .物質コメント & "@" & IIf(.任意報告物質該当, "1", "0").ToString())

                        'ELV適用除外
                        strIdentity = String.Empty
                        ' The ELV Exemptions element is always built, then removed further down
                        ' when the row has no ELV value, so it appears only for rows that carry
                        ' one.
                        strJAMPDescription = String.Empty
                        strDescription = String.Empty
                        subExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)
                        subExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                        If Not String.IsNullOrEmpty(.ELV_Inapplicability) Then
                            ' One regulation master table serves the ELV, RoHS and other-exemption
                            ' lookups and is queried at most once per call.
                            If dtbRegulation.Rows.Count <= 0 Then
                                objDBCommon.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulation)
                                If dtbRegulation.Rows.Count <= 0 Then
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            ' Period flag "1" keeps uses whose term date is after today and whose
                            ' effective date is before today. Flag "2" keeps uses that have ended
                            ' or are not yet effective, and any other value ignores dates. The
                            ' dates are compared as strings in the C_FORMAT_DATE layout.
                            If "1".Equals(CStr(.ELV適用除外期間)) Then
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 _
                                                                           & "' AND USE_ID = '" & Replace(.EVL用途コード, "'", "''") _
                                                                           & "' AND TERM_DATE > '" & Now.ToString(C_FORMAT_DATE) _
                                                                           & "'  AND EFFECTIVE_DATE < '" & Now.ToString(C_FORMAT_DATE) & "'")
                            ElseIf "2".Equals(CStr(.ELV適用除外期間)) Then
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 _
                                                                           & "' AND USE_ID = '" & Replace(.EVL用途コード, "'", "''") _
                                                                           & "' AND (TERM_DATE<= '" & Now.ToString(C_FORMAT_DATE) _
                                                                           & "'  OR EFFECTIVE_DATE>= '" & Now.ToString(C_FORMAT_DATE) & "')")
                            Else
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_03 _
                                                                           & "' AND USE_ID = '" & Replace(.EVL用途コード, "'", "''") & "'")
                            End If
                            ' The first matching row supplies identity, description and JAMP
                            ' description. With no match, all three stay empty and are still
                            ' written as empty attributes.
                            If dtrFound_Regulation.Length > 0 Then
                                strIdentity = dtrFound_Regulation(0)(C_USE_ID).ToString()
                                strDescription = dtrFound_Regulation(0)(C_DESCRIPTION).ToString()
                                strJAMPDescription = dtrFound_Regulation(0)(C_JAMP_DESCRIPTION).ToString()
                            End If
                        End If
                        subCreateAttribute(subExemptionNode, C_TAB_IDENTITY, strIdentity)
                        subCreateAttribute(subExemptionNode, C_TAB_DESCRIPTION, strDescription)
                        subExemptionsNode.AppendChild(subExemptionNode)
                        ' The UniqueID inside Exemptions carries the JAMP description as identity
                        ' and C_TOOLSYSTEM_NM as authority.
                        subElement = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(subElement, C_TAB_IDENTITY, strJAMPDescription)
                        subCreateAttribute(subElement, C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
                        subExemptionsNode.AppendChild(subElement)
                        subSubstanceNode.AppendChild(subExemptionsNode)
                        If String.IsNullOrEmpty(.ELV_Inapplicability) Then
                            subSubstanceNode.RemoveChild(subExemptionsNode)
                        End If

                        'RoHS適用除外
                        strIdentity = String.Empty
                        ' RoHS follows exactly the ELV steps, using regulation type 04 and the
                        ' RoHS fields.
                        strJAMPDescription = String.Empty
                        strDescription = String.Empty
                        subExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)
                        subExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                        If Not String.IsNullOrEmpty(.RoHS_Inapplicability) Then
                            If dtbRegulation.Rows.Count <= 0 Then
                                objDBCommon.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulation)
                                If dtbRegulation.Rows.Count <= 0 Then
                                    strErrMsg = "AE00198"
                                    Return False
                                End If
                            End If
                            If "1".Equals(CStr(.RoHS適用除外期間)) Then
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 _
                                                                           & "' AND USE_ID = '" & Replace(.RoHS用途コード, "'", "''") _
                                                                           & "' AND TERM_DATE > '" & Now.ToString(C_FORMAT_DATE) _
                                                                           & "'  AND EFFECTIVE_DATE < '" & Now.ToString(C_FORMAT_DATE) & "'")
                            ElseIf "2".Equals(CStr(.RoHS適用除外期間)) Then
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 _
                                                                           & "' AND USE_ID = '" & Replace(.RoHS用途コード, "'", "''") _
                                                                           & "' AND (TERM_DATE<= '" & Now.ToString(C_FORMAT_DATE) _
                                                                           & "'  OR EFFECTIVE_DATE>= '" & Now.ToString(C_FORMAT_DATE) & "')")
                            Else
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & CommonUtils.P_strRegulation_Type_04 _
                                                                           & "' AND USE_ID = '" & Replace(.RoHS用途コード, "'", "''") & "'")
                            End If
                            If dtrFound_Regulation.Length > 0 Then
                                strIdentity = dtrFound_Regulation(0)(C_USE_ID).ToString()
                                strDescription = dtrFound_Regulation(0)(C_DESCRIPTION).ToString()
                                strJAMPDescription = dtrFound_Regulation(0)(C_JAMP_DESCRIPTION).ToString()
                            End If
                        End If
                        subCreateAttribute(subExemptionNode, C_TAB_IDENTITY, strIdentity)
                        subCreateAttribute(subExemptionNode, C_TAB_DESCRIPTION, strDescription)
                        subExemptionsNode.AppendChild(subExemptionNode)
                        subElement = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(subElement, C_TAB_IDENTITY, strJAMPDescription)
                        subCreateAttribute(subElement, C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
                        subExemptionsNode.AppendChild(subElement)
                        subSubstanceNode.AppendChild(subExemptionsNode)
                        If String.IsNullOrEmpty(.RoHS_Inapplicability) Then
                            subSubstanceNode.RemoveChild(subExemptionsNode)
                        End If

                        'その他適用除外
                        Dim strInapplicability(7) As String
                        ' The arrays are declared with upper bound 7, giving eight slots, but only
                        ' slots 0 to 6 are filled, so slot 7 stays Nothing and the loop skips it.
                        ' Slot i of the values pairs with slot i of the regulation types, for
                        ' example the LR05 value with type 05 and the IC01 value with type 08.
                        Dim strRegulationType(7) As String
                        Dim strLR01 As String = .LR01_Inapplicability
                        Dim strLR02 As String = .LR02_Inapplicability
                        Dim strLR05 As String = .LR05_Inapplicability
                        Dim strLR06 As String = .LR06_Inapplicability
                        Dim strLR07 As String = .LR07_Inapplicability
                        Dim strIC01 As String = .IC01_Inapplicability
                        Dim strIC02 As String = .IC02_Inapplicability
                        strInapplicability(0) = strLR01
                        strInapplicability(1) = strLR02
                        strInapplicability(2) = strLR05
                        strInapplicability(3) = strLR06
                        strInapplicability(4) = strLR07
                        strInapplicability(5) = strIC01
                        strInapplicability(6) = strIC02
                        strRegulationType(0) = CommonUtils.P_strRegulation_Type_01
                        strRegulationType(1) = CommonUtils.P_strRegulation_Type_02
                        strRegulationType(2) = CommonUtils.P_strRegulation_Type_05
                        strRegulationType(3) = CommonUtils.P_strRegulation_Type_06
                        strRegulationType(4) = CommonUtils.P_strRegulation_Type_07
                        strRegulationType(5) = CommonUtils.P_strRegulation_Type_08
                        strRegulationType(6) = CommonUtils.P_strRegulation_Type_09
                        ' Unlike ELV and RoHS, these uses are matched by DISPLAY_STRING with no
                        ' date filter. Each Exemptions element is appended only when its value is
                        ' non-empty, so nothing needs removing afterwards.
                        For intIdx As Integer = 0 To strInapplicability.Count - 1
                            strIdentity = String.Empty
                            strJAMPDescription = String.Empty
                            strDescription = String.Empty
                            subExemptionsNode = xmlDoc.CreateElement(C_TAB_EXEMPTIONS, strNameSpace)
                            subExemptionNode = xmlDoc.CreateElement(C_TAB_EXEMPTION, strNameSpace)
                            Dim strValue As String = strInapplicability(intIdx)
                            If Not String.IsNullOrEmpty(strValue) Then
                                If dtbRegulation.Rows.Count <= 0 Then
                                    objDBCommon.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbRegulation)
                                    If dtbRegulation.Rows.Count <= 0 Then
                                        strErrMsg = "AE00198"
                                        Return False
                                    End If
                                End If
                                dtrFound_Regulation = dtbRegulation.Select("REGULATION_ID = '" & strRegulationType(intIdx) _
                                                                           & "' AND DISPLAY_STRING = '" & Replace(strValue, "'", "''") & "'")
                                If dtrFound_Regulation.Length > 0 Then
                                    strIdentity = dtrFound_Regulation(0)(C_USE_ID).ToString()
                                    strDescription = dtrFound_Regulation(0)(C_DESCRIPTION).ToString()
                                    strJAMPDescription = dtrFound_Regulation(0)(C_JAMP_DESCRIPTION).ToString()
                                End If
                                subCreateAttribute(subExemptionNode, C_TAB_IDENTITY, strIdentity)
                                subCreateAttribute(subExemptionNode, C_TAB_DESCRIPTION, strDescription)
                                subExemptionsNode.AppendChild(subExemptionNode)
                                subElement = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                                subCreateAttribute(subElement, C_TAB_IDENTITY, strJAMPDescription)
                                subCreateAttribute(subElement, C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)
                                subExemptionsNode.AppendChild(subElement)
                                subSubstanceNode.AppendChild(subExemptionsNode)
                            End If
                        Next

                        '含有率
                        subSubstanceMassPergroupNode = xmlDoc.CreateElement(C_TAB_MATMASSPERCENT, strNameSpace)
                        ' An empty content rate is written as "0"; otherwise it is formatted to 2
                        ' decimals.
                        If String.IsNullOrEmpty(.含有率) Then
                            subCreateAttribute(subSubstanceMassPergroupNode, C_TAB_VALMASSPERCENT, "0")
                        Else
                            subCreateAttribute(subSubstanceMassPergroupNode, C_TAB_VALMASSPERCENT, CommonUtils.convertDecimalNumber(.含有率, 2))
                        End If
                        subSubstanceNode.AppendChild(subSubstanceMassPergroupNode)
                        subElement = xmlDoc.CreateElement(C_TAB_UNIQUEID, strNameSpace)
                        subCreateAttribute(subElement, C_TAB_IDENTITY, .CAS番号)
                        ' The CAS authority is written only when a CAS number is present, so a
                        ' substance without one gets an empty identity and authority.
                        If String.IsNullOrEmpty(.CAS番号) Then
                            subCreateAttribute(subElement, C_TAB_AUTHORITY, String.Empty)
                        Else
                            subCreateAttribute(subElement, C_TAB_AUTHORITY, C_CAS)
                        End If
                        subSubstanceNode.AppendChild(subElement)
                        ' Inserting before the material's Mass element keeps all substances ahead
                        ' of Mass and in row order.
                        subMaterialNode.InsertBefore(subSubstanceNode, subMaterialMassNode)
                        ' The substance is dropped when it carries no information at all: no CAS,
                        ' no master match, no group, no rate, no comment and the flag off. Such a
                        ' row still takes part in the class, part and material breaks above.
                        If String.IsNullOrEmpty(.CAS番号) AndAlso dtrFound_Substance.Length = 0 AndAlso String.IsNullOrEmpty(.物質群) _
                            AndAlso String.IsNullOrEmpty(.含有率) AndAlso String.IsNullOrEmpty(.物質コメント) AndAlso Not .任意報告物質該当 Then
                            subMaterialNode.RemoveChild(subSubstanceNode)
                        End If
                    End With

                Next
                ' After the loop, the elements left open by the last row are closed in the same
                ' sequence as a class break, and the final class element is inserted before the
                ' anchor.
                subProductNode.AppendChild(subMaterialNode)
                subEleParts.AppendChild(subProductNode)
                subElementParts = xmlDoc.CreateElement(C_TAB_PRODUCTID, strNameSpace)
                subCreateAttribute(subElementParts, C_TAB_NAME, strProductNameE)
                subEleParts.AppendChild(subElementParts)
                subMaterialNode = xmlDoc.CreateElement(C_TAB_MATERIAL, strNameSpace)
                subCreateAttribute(subMaterialNode, C_TAB_NAME, String.Empty)
                subCreateAttribute(subMaterialNode, C_TAB_MATERIALCLASSID, String.Empty)
                subCreateAttribute(subMaterialNode, C_TAB_COMMENT, String.Empty)
                subEleParts.AppendChild(subMaterialNode)
                eleProductData.InsertBefore(subEleParts, dtbParentNode)
            End If
            blnRtn = True
        Catch ex As Exception
            ' Any exception is logged, kept in CommonUtils.errorContent and reported as AE00198.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False
        Finally
            If Not objDBCommon Is Nothing Then
                objDBCommon.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetProductNode(XmlDocument,XmlElement,DataTable,String,String) end Return =" & blnRtn)
        End Try

        Return blnRtn
    End Function

#End Region

#Region "Sub: Xml関連"

    ''' <summary>
    ''' 問い合わせ一覧情報ノード書き込み処理
    ''' </summary>
    ''' <param name="wtWriter">xmlDoc</param>
    ''' <param name="strIdentify">identify</param>
    ''' <param name="strResponse">response</param>
    ''' <param name="strStatement">statement</param>
    ''' <remarks></remarks>
    Private Shared Sub subWriteQueryList(ByRef wtWriter As Xml.XmlTextWriter, ByVal strIdentify As String, _
                                         ByVal strResponse As String, ByVal strStatement As String)
        ' Writes a QueryList element with an identity attribute, containing one Query element with
        ' statement and response attributes, at the writer's current position. Each element's
        ' attributes are written right after WriteStartElement, before any content.
        wtWriter.WriteStartElement(C_TAB_QUERYLIST)
        wtWriter.WriteAttributeString(C_TAB_IDENTITY, strIdentify)
        wtWriter.WriteStartElement(C_TAB_QUERY)
        wtWriter.WriteAttributeString(C_TAB_STATEMENT, strStatement)
        wtWriter.WriteAttributeString(C_TAB_RESPONSE, strResponse)

        ' The first end call closes Query and the second closes QueryList, leaving the writer at
        ' the same depth as before the call.
        wtWriter.WriteEndElement()

        wtWriter.WriteEndElement()
    End Sub

#End Region

#Region "Func: IEC作成処理"

    ''' <summary>
    ''' IECフォームを作成
    ''' </summary>
    ''' <param name="struBaseData">ベース情報</param>
    ''' <param name="struClientData">取引先情報</param>
    ''' <param name="struPubData">発行者情報</param>
    ''' <param name="drProductData">Productデータ行</param>
    ''' <param name="dtbEleData">Elementデータ</param>
    ''' <param name="dtbRegulation">Regulation情報</param>
    ''' <param name="intRowNo">対象行数</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>True or false</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnCreatIECFile(ByVal struBaseData As struBaseInfo _
                                        , ByVal struClientData As struClientInfo _
                                        , ByVal struPubData As struPublisherInfo _
                                        , ByRef drProductData As CommonDataSet.ProductDataTableRow _
                                        , ByVal dtbEleData As CommonDataSet.IngredientInfoDataTableDataTable _
                                        , ByVal dtbRegulation As CommonDataSet.RegulationDataTableDataTable _
                                        , ByVal intRowNo As Integer _
                                        , ByRef strErrMsg As String) As Boolean

        ' Creates the output file for one product in the work folder under the temp path, records
        ' its path on the product row, then fills the file through funcblnWriteXml.
        CommonLog.Loggers.Out().Info("funcblnCreatIECFile(XmlDocument,struClientInfo,struPublisherInfo,DataRow,DataTable,DataTable,Integer,String) start")
        Dim strWorkFolder As String = String.Empty
        Dim strTargetProductFile As String = String.Empty
        Dim strTargetProductPath As String = String.Empty
        Dim strArticleNo As String = String.Empty
        Dim comFile As New CommonFileIo()
        Dim blnRtn As Boolean = False
        Try
            strWorkFolder = IO.Path.Combine(ComCConstNORREZA.P_strTempPath, C_FLODER_WORK)
            ' The work folder is created on first use if it does not exist yet.
            If Not comFile.funcBoolExistsFolder(strWorkFolder) Then
                comFile.funcBoolCreateFolder(strWorkFolder)
            End If
            Dim DateTimeNowValue As Date = Now
            strArticleNo = CommonUtils.P_FuncDateFormat(DateTimeNowValue.ToShortDateString, ComCConstNORREZA.enmDateType.Slash, ComCConstNORREZA.enmDateType.Original)
            ' The file name is "Article_", the processed product number, "_", and the row number
            ' formatted with C_ALLZERO. The row number keeps files distinct for rows that share a
            ' product number.
            strTargetProductFile = "Article_" & CommonUtils.P_StrProductAfterNm(drProductData.製品品番) & "_" & intRowNo.ToString(C_ALLZERO) & ".xml"
            strTargetProductPath = IO.Path.Combine(strWorkFolder, strTargetProductFile)


            If Not comFile.funcBoolExistsFile(strTargetProductPath) Then
                ' File.Create returns an open stream, which is closed at once so the writer can
                ' open the file later; an existing file is left as it is at this step.
                System.IO.File.Create(strTargetProductPath).Close()
            End If
            ' Because the row is passed ByRef, the path stored in XMLパス is visible to the caller,
            ' and that same column is passed on as the write target.
            drProductData.XMLパス = strTargetProductPath

            If Not IsNothing(dtbRegulation) Then
                ' The regulation table is adjusted by funcFixRegulationInfo before writing; when
                ' it is Nothing, the adjustment is skipped and Nothing is passed on.
                funcFixRegulationInfo(dtbRegulation)
            End If

            If Not funcblnWriteXml(drProductData.XMLパス, struBaseData, struClientData, Nothing _
                                                  , struPubData, drProductData, dtbEleData, dtbRegulation, strErrMsg) Then
                ' When writing fails, the work folder's contents are removed, and AE10007 replaces
                ' whatever message funcblnWriteXml had set.
                If comFile.funcBoolRemoveAll(strWorkFolder, True) Then
                    IO.File.Delete(strWorkFolder)
                End If
                strErrMsg = "AE10007"
                Return False
            End If
            blnRtn = True
        Catch ex As Exception
            ' An exception anywhere in the steps above is logged, stored in
            ' CommonUtils.errorContent and reported as AE00198 instead.
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strErrMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnCreatIECFile(XmlDocument,struClientInfo,struPublisherInfo,DataRow,DataTable,DataTable,Integer,String) end Return =" & blnRtn)
        End Try

        Return blnRtn
    End Function

#End Region

#Region "Sub: エラー情報"

    ''' <summary>
    ''' エラー情報を設定する
    ''' </summary>
    ''' <param name="strRowIdx">行数</param>
    ''' <param name="strFormName">フォームID</param>
    ''' <param name="strItem">項目ID</param>
    ''' <param name="strErrCode">エラーコード</param>
    ''' <param name="strItemID">IECの項目ID</param>
    ''' <param name="dtbError">エラー情報DataTable</param>
    ''' <remarks></remarks>
    Private Shared Sub subSetErrInfo(ByVal strRowIdx As String _
                                    , ByVal strFormName As String _
                                    , ByVal strItem As String _
                                    , ByVal strErrCode As String _
                                    , ByVal strItemID As String _
                                    , ByRef dtbError As CommonDataSet.ErrorDataTableDataTable)
        ' Appends one row to the error table holding a severity label, the row number, the IEC
        ' item ID, translated screen and item names, the message text and the form ID.
        Dim rowNew As CommonDataSet.ErrorDataTableRow
        Dim strMSG As String = String.Empty
        Dim strTypeMsg As String
        Dim strDataTitle As String = String.Empty
        strTypeMsg = String.Empty
        rowNew = dtbError.NewErrorDataTableRow

        ' Severity comes from the code's second character: "AE00198" has "E" and gets the ERROR
        ' label, and any other second character gets WARN. A non-empty code therefore needs at
        ' least two characters for Substring to succeed. An empty code is looked up as is.
        If String.IsNullOrEmpty(strErrCode) Then
            CommonUtils.P_FuncMsgGet(strErrCode, strTypeMsg)
        Else
            Select Case strErrCode.Substring(1, 1)
                Case "E"
                    CommonUtils.P_FuncMsgGet("ERROR", strTypeMsg)
                Case Else
                    CommonUtils.P_FuncMsgGet("WARN", strTypeMsg)
            End Select
        End If

        rowNew.種別 = strTypeMsg
        rowNew.行番号 = strRowIdx
        rowNew.項目ID = strItemID
        ' The screen name always comes from the title label of C_FORM_NM_IAC01, whatever
        ' strFormName holds; strFormName is used only for the item-name translation and the FormID
        ' column.
        rowNew.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAC01, "lbl_Title2", String.Empty)
        CommonUtils.P_FuncMsgGet(strErrCode, strMSG)

        strDataTitle = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty)

        rowNew.項目名 = strDataTitle
        rowNew.エラー内容 = strMSG
        rowNew.FormID = strFormName

        ' Add with ItemArray inserts a new row built from rowNew's values, so rowNew itself stays
        ' detached from the table.
        dtbError.Rows.Add(rowNew.ItemArray)
    End Sub

#End Region

End Class
