' Shared helpers for reading and normalising compliance data. One part guesses a file's text
' encoding from its raw bytes. Another turns compliance XML elements into regulation rows by
' joining them against reference tables loaded from SQLite. The rest sum and rescale masses across
' units, clamp and format decimal values, and read a version string from an XML header.
' funcFixRegulationInfo chains funcGetChangeUnitVal, funcFixValidContainValue and
' funcDecToStringByRZeroSuppress. Two CommonUtils flags, P_blnNotExistIDFlg and P_blnConvMaxFlg,
' are set here and never cleared here, so callers must reset them between runs.
Option Explicit On
Imports System.Xml
Imports FarPoint.Excel
Partial Public Class CommonXMLFileNORREZA

   ''' <summary>
   ''' Reads the whole file and classifies it in stages: binary or UTF-16, plain ASCII, ISO-2022-JP
   ''' escape sequences, then a byte-pattern vote between EUC-JP, Shift_JIS and UTF-8. Returns
   ''' Nothing when the file looks binary or the vote has no single winner.
   ''' </summary>
   Private Shared Function funcencodingGetFileEncoding(ByVal strfilename As String) As System.Text.Encoding
      Dim b1, b2, b3, b4 As Byte
      Dim bytes As Byte()
      Dim euc As Integer
      ' The file is read into one array in a single Read call, so the array size is bounded by
      ' Integer via CInt.
      Dim fs As New System.IO.FileStream(strfilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
      bytes = New Byte(CInt(fs.Length - 1)) {}
      fs.Read(bytes, 0, bytes.Length)
      fs.Close()
      Dim i As Integer
      Dim isBinary As Boolean
      Dim intLen As Integer = bytes.Length
      isBinary = False
      Dim notJapanese As Boolean
      Dim sjis, utf8 As Integer

      ' Any byte at or below 6, or equal to 127 or 255, marks the data as binary, but the scan
      ' keeps going so a later UTF-16 pattern can still win.
      For i = 0 To intLen - 1
         b1 = bytes(i)
         If b1 <= 6 OrElse b1 = 127 OrElse b1 = 255 Then
            isBinary = True
            ' A zero byte followed by a byte at or below 127 is read as UTF-16 little-endian text
            ' (Encoding.Unicode). The first such pair returns at once, even if other control bytes
            ' came earlier.
            If b1 = 0 AndAlso i < intLen - 1 AndAlso bytes(i + 1) <= 127 Then
               Return System.Text.Encoding.Unicode
            End If
         End If
      Next
      If isBinary Then
         Return Nothing
      End If

      ' With no byte 27 and no byte of 128 or more, the text is pure 7-bit and ASCII is returned.
      ' An empty file also ends here, because neither earlier loop runs.
      notJapanese = True
      For i = 0 To intLen - 1
         b1 = bytes(i)
         If b1 = 27 OrElse 128 <= b1 Then
            notJapanese = False
            Exit For
         End If
      Next
      If notJapanese Then
         Return System.Text.Encoding.ASCII
      End If

      ' Looks for escape sequences that begin with byte 27; any match returns code page 50220. The
      ' loop stops at intLen-3 so that b3 is always in range, and the four- and six-byte forms
      ' check their own bounds.
      For i = 0 To intLen - 3
         b1 = bytes(i)
         b2 = bytes(i + 1)
         b3 = bytes(i + 2)
         If b1 = 27 Then
            If b2 = 36 AndAlso b3 = 64 Then
               Return System.Text.Encoding.GetEncoding(50220)
            End If
            If b2 = 36 AndAlso b3 = 66 Then
               Return System.Text.Encoding.GetEncoding(50220)
            End If
            If b2 = 40 Then
               If b3 = 66 OrElse b3 = 74 Then
                  Return System.Text.Encoding.GetEncoding(50220)
               End If
            End If
            If b2 = 40 AndAlso b3 = 73 Then
               Return System.Text.Encoding.GetEncoding(50220)
            End If
            ' The four-byte and six-byte sequences need bytes past i+2, so they are tested only
            ' when those bytes exist.
            If i < intLen - 3 Then
               b4 = bytes(i + 3)
               If b2 = 36 AndAlso b3 = 40 AndAlso b4 = 68 Then
                  Return System.Text.Encoding.GetEncoding(50220)
               End If
               If i < intLen - 5 AndAlso b2 = 38 AndAlso b3 = 64 AndAlso b4 = 27 AndAlso bytes(i + 4) = 36 AndAlso bytes(i + 5) = 66 Then
                  Return System.Text.Encoding.GetEncoding(50220)
               End If
            End If
         End If
      Next

      ' Each of the three passes scores bytes that fit one encoding's lead/trail pattern. Raising
      ' i inside the For, together with Next, consumes the trail bytes so they are not read again
      ' as leads.
      sjis = 0
      euc = 0
      utf8 = 0
      For i = 0 To intLen - 2
         b1 = bytes(i)
         b2 = bytes(i + 1)
         ' Shift_JIS lead ranges 129–159 and 224–252 paired with trail ranges 64–126 or 128–252
         ' add 2 to the score.
         If (129 <= b1 AndAlso b1 <= 159) OrElse (224 <= b1 AndAlso b1 <= 252) Then
            If (64 <= b2 AndAlso b2 <= 126) OrElse (128 <= b2 AndAlso b2 <= 252) Then
               sjis += 2
               i += 1
            End If
         End If
      Next
      For i = 0 To intLen - 2
         b1 = bytes(i)
         b2 = bytes(i + 1)
         ' EUC pairs both in 161–254, or lead 142 with trail 161–223, add 2. The three-byte form
         ' with lead 143 is tried only when a third byte exists.
         If (161 <= b1 AndAlso b1 <= 254 AndAlso 161 <= b2 AndAlso b2 <= 254) OrElse (b1 = 142 AndAlso 161 <= b2 AndAlso b2 <= 223) Then
            euc += 2
            i += 1
         ElseIf i < intLen - 2 Then
            b3 = bytes(i + 2)
            If b1 = 143 AndAlso 161 <= b2 AndAlso b2 <= 254 AndAlso 161 <= b3 AndAlso b3 <= 254 Then
               euc += 3
               i += 2
            End If
         End If
      Next
      For i = 0 To intLen - 2
         b1 = bytes(i)
         b2 = bytes(i + 1)
         ' Only UTF-8 two-byte (lead 192–223) and three-byte (lead 224–239) sequences with 128–191
         ' continuation bytes are counted.
         If 192 <= b1 AndAlso b1 <= 223 AndAlso 128 <= b2 AndAlso b2 <= 191 Then
            utf8 += 2
            i += 1
         ElseIf i < intLen - 2 Then
            b3 = bytes(i + 2)
            If 224 <= b1 AndAlso b1 <= 239 AndAlso 128 <= b2 AndAlso b2 <= 191 AndAlso 128 <= b3 AndAlso b3 <= 191 Then
               utf8 += 3
               i += 2
            End If
         End If
      Next

      ' A strict winner is needed. For example, bytes 227,129,130 score sjis 2 (227 and 129 form a
      ' pair, and 130 is past the loop end), euc 0 and utf8 3, so UTF-8 is returned. Any tie for
      ' the top score falls through to Nothing.
      If euc > sjis AndAlso euc > utf8 Then
         Return System.Text.Encoding.GetEncoding(51932)
      End If
      If sjis > euc AndAlso sjis > utf8 Then
         Return System.Text.Encoding.GetEncoding(932)
      End If
      If utf8 > euc AndAlso utf8 > sjis Then
         Return System.Text.Encoding.UTF8
      End If
      Return Nothing
   End Function

   ''' <summary>
   ''' Builds one regulation row per compliance element. Reference tables are loaded lazily from
   ''' SQLite on first need and reused for later elements. If a required table comes back empty,
   ''' strMsg is set to AE00198 and False is returned, and rows already added stay in
   ''' dtbComplianceInfo.
   ''' </summary>
   Private Shared Function funcblnGetComplianceInfo(ByVal arrNodeList As XmlNodeList, ByVal nsMgr As XmlNamespaceManager, ByVal SQLite As SQLiteDBHelper, ByRef dtbComplianceInfo As CommonDataSet.RegulationDataTableDataTable, ByRef strMsg As String, ByRef strCurIECVer As String) As Boolean
      Dim nodeExemptions As XmlNodeList
      Dim blnRet As Boolean
      Dim drRelation As DataRow()
      Dim drRegulation As DataRow()
      Dim drNew As CommonDataSet.RegulationDataTableRow
      Dim drArea As DataRow()
      Dim drSubstance As DataRow()
      Dim dtbArea, dtbRelation, dtbRegulation, dtbSubstance, dtbUseList As DataTable
      Dim nodeExemption, nodeMatMassPercent, nodeMassPercent, nodeThreshold, nodeUniqueID As XmlNode
      Dim strAuthority, strChemicalCd As String
      Dim arrComment As String()
      Dim strAboveLevel As String = String.Empty
      Dim strNewReportID, strDescription, strRegulationID, strIdentity, strExemptionID, strUseID As String
      Dim strUseCode As String = String.Empty

      strNewReportID = String.Empty
      strAuthority = String.Empty
      strChemicalCd = String.Empty
      strIdentity = String.Empty
      strExemptionID = String.Empty
      strDescription = String.Empty
      strUseID = String.Empty
      strRegulationID = String.Empty
      ' These local tables act as a per-call cache: each query runs only while its table is still
      ' empty, so a full table is loaded at most once per call.
      dtbUseList = New DataTable
      dtbRegulation = New DataTable
      dtbArea = New DataTable
      dtbSubstance = New DataTable
      dtbRelation = New DataTable
      blnRet = False

      For Each elmCompliance As XmlElement In arrNodeList
         drNew = dtbComplianceInfo.NewRegulationDataTableRow()
         ' Per-element strings are reset so that values from the previous element cannot leak into
         ' this row.
         strExemptionID = String.Empty
         strDescription = String.Empty
         strUseCode = String.Empty
         strNewReportID = String.Empty
         strChemicalCd = String.Empty
         strIdentity = String.Empty
         strAuthority = String.Empty
         strUseID = String.Empty
         strRegulationID = String.Empty
         Dim params As System.Data.SQLite.SQLiteParameter()
         With drNew
            ' The comment attribute is split on "@". Five parts give comment, content, unit, use
            ' and part; three parts leave use and part empty; any other count blanks all five
            ' fields.
            arrComment = elmCompliance.Attributes(C_TAB_COMMENT).Value.Split("@"c)
            If arrComment.Length = 5 OrElse arrComment.Length = 3 Then
               .規制コメント = arrComment(0)
               .規制含有量 = CommonUtils.convertDecimalNumber(arrComment(1), 1)
               .単位 = arrComment(2)
               If arrComment.Length = 5 Then
                  .規制使用用途 = arrComment(3)
                  .規制使用部位 = arrComment(4)
               Else
                  .規制使用用途 = String.Empty
                  .規制使用部位 = String.Empty
               End If
            Else
               .規制コメント = String.Empty
               .規制含有量 = String.Empty
               .単位 = String.Empty
               .規制使用用途 = String.Empty
               .規制使用部位 = String.Empty
            End If

            ' Only the first UniqueID child is used. Its identity and authority attributes drive
            ' every lookup that follows.
            nodeUniqueID = elmCompliance.SelectNodes("ns:UniqueID", nsMgr)(0)
            strIdentity = nodeUniqueID.Attributes(C_TAB_IDENTITY).Value
            strAuthority = nodeUniqueID.Attributes(C_TAB_AUTHORITY).Value

            If dtbRelation.Rows.Count <= 0 Then
               ReDim params(0)
               params(0) = New System.Data.SQLite.SQLiteParameter("@IEC62474_DB_VER")
               params(0).Value = strCurIECVer
               ' The relation table is filtered by the IEC62474 DB version passed in strCurIECVer,
               ' so the report-ID mapping follows that version.
               SQLite.subExecuteDataTable(C_IEC_RELATION_SQL, params, dtbRelation)
               If dtbRelation.Rows.Count <= 0 Then
                  strMsg = "AE00198"
                  Return False
               End If
            End If
            ' Single quotes are doubled because DataTable.Select parses the filter as an
            ' expression with quoted string literals.
            drRelation = dtbRelation.Select("AREA_ID = '" & strAuthority.Replace("'", "''") & "' AND REPORT_ID = '" & strIdentity.Replace("'", "''") & "'")
            If drRelation.Length > 0 Then
               strNewReportID = drRelation(0)(C_REPORT_ID).ToString()
            Else
               ' If no mapping exists, the event is only logged and the new report ID stays empty,
               ' so the area lookup below runs with an empty ID.
               CommonLog.Loggers.Out().Info(strIdentity & "は" & strCurIECVer & "のDBに存在しません")
            End If
            .規制新スキーム報告ID = strNewReportID

            If dtbArea.Rows.Count <= 0 Then
               SQLite.subExecuteDataTable(C_AREA_SQL, Nothing, dtbArea)
               If dtbArea.Rows.Count <= 0 Then
                  strMsg = "AE00198"
                  Return False
               End If
            End If
            drArea = dtbArea.Select("NS_REPORT_ID = '" & strNewReportID.Replace("'", "''") & "' AND AREA_ID = '" & strAuthority.Replace("'", "''") & "'")
            If drArea.Length > 0 Then
               strChemicalCd = drArea(0)(C_CHEMICAL_CD).ToString()
               .規制CAS番号 = strChemicalCd
               ' The sort order is copied as the raw column object rather than as a string.
               .Item("並び順") = drArea(0)(C_SORT_NO)
               .物質コード種別 = drArea(0)(C_CHEMICAL_TYPE).ToString()
               ' Chemical type "G" takes the substance name from the area table, "C" looks it up
               ' by chemical code in the substance table, and any other type clears it. A language
               ' other than the three listed leaves the name unset.
               If "G".Equals(.物質コード種別) Then
                  Select Case CommonUtils.P_strLanName
                     Case "Chinese"
                        .規制物質 = drArea(0)(C_AREA_CHEMICAL_NAME_C).ToString()
                     Case "Japanese"
                        .規制物質 = drArea(0)(C_AREA_CHEMICAL_NAME_J).ToString()
                     Case "English"
                        .規制物質 = drArea(0)("AREA_CHEMICAL_NAME_E").ToString()
                  End Select
               ElseIf "C".Equals(.物質コード種別) Then
                  If dtbSubstance.Rows.Count <= 0 Then
                     SQLite.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, dtbSubstance)
                     If dtbSubstance.Rows.Count <= 0 Then
                        strMsg = "AE00198"
                        Return False
                     End If
                  End If
                  drSubstance = dtbSubstance.Select("CHEMICAL_CD = '" & strChemicalCd.Replace("'", "''") & "'")
                  If drSubstance.Length > 0 Then
                     Select Case CommonUtils.P_strLanName
                        Case "Chinese"
                           .規制物質 = drSubstance(0)(C_SUBSTANCE_NMC).ToString()
                        Case "Japanese"
                           .規制物質 = drSubstance(0)(C_SUBSTANCE_NMJ).ToString()
                        Case "English"
                           .規制物質 = drSubstance(0)(C_SUBSTANCE_NME).ToString()
                     End Select
                  End If
               Else
                  .規制物質 = String.Empty
               End If
            Else
               ' A missing area match sets a shared flag instead of failing, and the row is still
               ' added.
               CommonUtils.P_blnNotExistIDFlg = True
            End If
            .IEC報告ID = strIdentity

            nodeMassPercent = elmCompliance.SelectNodes("ns:MassPercent", nsMgr)(0)
            nodeMatMassPercent = elmCompliance.SelectNodes("ns:MatMassPercent", nsMgr)(0)
            ' MassPercent is preferred and MatMassPercent is the fallback; blank values and the
            ' literal "0" are skipped. The value is multiplied by 10000, so "0.05" becomes 500
            ' before being formatted with C_DEC_FORMAT.
            If nodeMassPercent IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(nodeMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) AndAlso Not "0".Equals(nodeMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) Then
               .規制含有率 = CommonUtils.convertDecimalNumber((CDec(CommonUtils.convertDecimalNumber(nodeMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value, 1)) * 10000).ToString(C_DEC_FORMAT), 1)
            ElseIf nodeMatMassPercent IsNot Nothing AndAlso Not String.IsNullOrWhiteSpace(nodeMatMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) AndAlso Not "0".Equals(nodeMatMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) Then
               .規制含有率 = CommonUtils.convertDecimalNumber((CDec(CommonUtils.convertDecimalNumber(nodeMatMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value, 1)) * 10000).ToString(C_DEC_FORMAT), 1)
            Else
               .規制含有率 = String.Empty
            End If

            nodeThreshold = elmCompliance.SelectNodes("ns:Threshold", nsMgr)(0)
            ' TRUE and FALSE markers map to Y and N, the EY marker maps to the entry constant, and
            ' any other text is stored unchanged.
            strAboveLevel = nodeThreshold.Attributes(C_TAB_ABOVELEVEL).Value
            If C_VALUE_TRUE.Equals(strAboveLevel) Then
               strAboveLevel = "Y"
            ElseIf C_VALUE_FALSE.Equals(strAboveLevel) Then
               strAboveLevel = "N"
            ElseIf C_TAB_ABOVELEVEL_EY.Equals(strAboveLevel) Then
               strAboveLevel = C_TAB_ABOVELEVEL_ENTRY
            End If
            .規制含有判定 = strAboveLevel

            nodeExemptions = elmCompliance.SelectNodes("ns:Exemptions", nsMgr)
            ' Only the first Exemption inside each Exemptions node is read. Exemptions with an
            ' empty ID or description are ignored.
            For Each nodeWork As XmlNode In nodeExemptions
               nodeExemption = nodeWork.SelectNodes("ns:Exemption", nsMgr)(0)
               strExemptionID = nodeExemption.Attributes(C_TAB_IDENTITY).Value
               If Not String.IsNullOrEmpty(nodeExemption.Attributes(C_TAB_DESCRIPTION).Value) Then
                  strDescription = nodeExemption.Attributes(C_TAB_DESCRIPTION).Value
               Else
                  strDescription = String.Empty
               End If
               If Not String.IsNullOrEmpty(strExemptionID) AndAlso Not String.IsNullOrEmpty(strDescription) Then
                  If dtbRegulation.Rows.Count <= 0 Then
                     SQLite.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbRegulation)
                     If dtbRegulation.Rows.Count <= 0 Then
                        strMsg = "AE00198"
                        Return False
                     End If
                  End If
                  If dtbUseList.Rows.Count <= 0 Then
                     SQLite.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)
                     If dtbUseList.Rows.Count <= 0 Then
                        strMsg = "AE00198"
                        Return False
                     End If
                  End If
                  ' drArea is reused to hold use-list rows matched by description. The regulation
                  ' is then found through that row's REGULATION_ID.
                  drArea = dtbUseList.Select("DESCRIPTION = '" & strDescription.Replace("'", "''") & "'")
                  If drArea.Length > 0 Then
                     drRegulation = dtbRegulation.Select("REGULATION_ID = '" & drArea(0)(C_REGULATION_ID).ToString().Replace("'", "''") & "'")
                     If drRegulation.Length > 0 Then
                        ' Each match is appended with a leading comma. Two matches give
                        ' ",A-x,B-y", and Substring(1) below trims this to "A-x,B-y".
                        strUseCode = strUseCode & "," & drRegulation(0)(C_REGULATION_ABB).ToString() & "-" & drArea(0)(C_DISPLAY_STRING).ToString()
                        strUseID = strUseID & "," & drArea(0)(C_USE_ID).ToString()
                        strRegulationID = strRegulationID & "," & drArea(0)(C_REGULATION_ID).ToString()
                     End If
                  End If
               End If
            Next

            If Not String.IsNullOrEmpty(strUseCode) Then
               .規制用途コード = strUseCode.Substring(1)
            End If
            If Not String.IsNullOrEmpty(strRegulationID) Then
               .規制種別ID = strRegulationID.Substring(1)
            End If
            If Not String.IsNullOrEmpty(strUseID) Then
               .用途コードID = strUseID.Substring(1)
            End If
            ' ItemArray adds a new row that copies drNew's values; drNew itself is never attached
            ' to the table.
            dtbComplianceInfo.Rows.Add(drNew.ItemArray)
         End With
      Next

      ' A result of exactly one row with an empty report ID is treated as no compliance data, and
      ' the table is emptied.
      If dtbComplianceInfo.Rows.Count = 1 AndAlso String.IsNullOrEmpty(dtbComplianceInfo(0).IEC報告ID) Then
         dtbComplianceInfo.Clear()
      End If
      blnRet = True
      Return blnRet
   End Function

   ''' <summary>
   ''' Sums material masses in grams for the rows whose NewPartsNo equals intParts. The total is
   ''' then rescaled to a readable unit, returned through strTotalMassOfMeature, and truncated to
   ''' four decimals.
   ''' </summary>
   Private Shared Function funcSUMProductsMass(ByVal intParts As Integer, ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, ByRef strTotalMassOfMeature As String) As Decimal
      Dim decRet, decTotal As Decimal
      decTotal = 0
      Dim decMass As Decimal
      Dim intQualiNo As Integer = 0
      Dim decWork As Decimal

      For Each drElement As CommonDataSet.IngredientInfoDataTableRow In dtbElementData
         ' A row is skipped when its NewQualiNo equals the last one counted, so repeated rows for
         ' the same material add their mass once. Because intQualiNo starts at 0, rows with
         ' NewQualiNo 0 are skipped until another material has been counted.
         If Not String.IsNullOrEmpty(drElement.材質質量) AndAlso intParts.Equals(drElement.NewPartsNo) AndAlso Not intQualiNo.Equals(drElement.NewQualiNo) Then
            decMass = 0
            ' Any unit not listed adds 0. A non-numeric mass makes Decimal.Parse throw.
            Select Case drElement.材質単位
               Case "mg"
                  decMass = Decimal.Parse(drElement.材質質量) / 1000
               Case "g"
                  decMass = Decimal.Parse(drElement.材質質量)
               Case C_MASSUNIT_KG
                  decMass = Decimal.Parse(drElement.材質質量) * 1000
               Case C_UNIT_UG
                  decMass = Decimal.Parse(drElement.材質質量) / 1000000
            End Select
            decTotal = decTotal + decMass
            intQualiNo = drElement.NewQualiNo
         End If
      Next

      ' Totals above 1000 g become C_MASSUNIT_KG, and totals below 0.001 g, including 0, become
      ' mg. For example, 1500 mg plus 2 g gives 3.5 g, and 2500 g gives 2.5 with C_MASSUNIT_KG.
      If decTotal > 1000 Then
         decRet = decTotal / 1000
         strTotalMassOfMeature = C_MASSUNIT_KG
      ElseIf decTotal < 0.001D Then
         decRet = decTotal * 1000
         strTotalMassOfMeature = "mg"
      Else
         decRet = decTotal
         strTotalMassOfMeature = "g"
      End If
      ' Truncates rather than rounds: 3.123456 becomes 3.1234.
      decWork = Math.Truncate(decRet * 10000)
      decRet = decWork / 10000
      Return decRet
   End Function

   ''' <summary>
   ''' Rewrites a C_UNIT_UG mass as mg in place, treating an empty mass as 0; for example, "2500"
   ''' becomes "2.5" mg. Masses in any other unit are left untouched.
   ''' </summary>
   Private Shared Sub SubConvertMaterialMassUnitUgToMg(ByRef strMass As String, ByRef strUnitOfMass As String)
      Dim decMass As Decimal
      Dim strWork As String = strMass
      If C_UNIT_UG.Equals(strUnitOfMass) Then
         If String.IsNullOrEmpty(strWork) Then
            strWork = "0"
         End If
         decMass = Decimal.Parse(strWork) / 1000
         strMass = funcDecToStringByRZeroSuppress(decMass)
         strUnitOfMass = "mg"
      End If
   End Sub

   ''' <summary>
   ''' Rewrites a small mg mass as C_UNIT_UG in place, and only when it is above 0, below 100 and
   ''' has at least five decimal digits.
   ''' </summary>
   Private Shared Sub SubConvertMaterialMassUnitMgToUg(ByRef strMass As String, ByRef strUnitOfMass As String)
      Dim decMass As Decimal
      Dim intDigits, intPos As Integer
      Dim strWork As String = strMass
      intPos = 0
      intDigits = 0
      If "mg".Equals(strUnitOfMass) Then
         If String.IsNullOrEmpty(strWork) Then
            strWork = "0"
         End If
         decMass = Decimal.Parse(strWork)
         ' Decimal.ToString keeps the parsed scale, so trailing zeros count as digits: "0.00012"
         ' and "1.50000" both have five. The search assumes "." as the separator in that text.
         intPos = InStr(decMass.ToString(), ".")
         If intPos <> 0 Then
            intDigits = decMass.ToString().Length - intPos
         End If
         ' For example, "0.00012" mg becomes "0.12" in C_UNIT_UG, while "0.0012" mg has only four
         ' digits and stays in mg.
         If decMass > 0 AndAlso 100 > decMass AndAlso intDigits >= 5 Then
            decMass = decMass * 1000
            strMass = funcDecToStringByRZeroSuppress(decMass)
            strUnitOfMass = C_UNIT_UG
         End If
      End If
   End Sub

   ''' <summary>
   ''' Formats a decimal without trailing zeros and re-applies the sign afterwards.
   ''' </summary>
   Private Shared Function funcDecToStringByRZeroSuppress(ByVal decValue As Decimal) As String
      Dim strRet As String = String.Empty
      ' Val yields a Double, whose ToString drops trailing zeros for most values.
      strRet = Val(Math.Abs(decValue)).ToString()
      ' For magnitudes between 0 and 1, Double formatting could switch to exponent form (0.00001
      ' prints as "1E-05"), so the Decimal text is trimmed instead: "0.000010" becomes "0.00001".
      If 0 < Math.Abs(decValue) And Math.Abs(decValue) < 1 Then
         strRet = Math.Abs(decValue).ToString().TrimEnd("0"c)
      End If
      If decValue < 0 Then
         strRet = "-" & strRet
      End If
      Return strRet
   End Function

   ''' <summary>
   ''' Normalises every regulation row in place. The rate is clamped with the default range, and the
   ''' content is first moved to a better-fitting unit and then clamped with the "other" range. A
   ''' clamped content of 0 is stored as Nothing.
   ''' </summary>
   Private Shared Sub funcFixRegulationInfo(ByRef dtbRegulation As CommonDataSet.RegulationDataTableDataTable)
      Dim decContent, decRate As Decimal
      Dim arrUnitVal As String()
      For Each drRegulation As CommonDataSet.RegulationDataTableRow In dtbRegulation
         If Not String.IsNullOrEmpty(drRegulation.規制含有率) AndAlso Decimal.TryParse(drRegulation.規制含有率, decRate) Then
            drRegulation.規制含有率 = CommonUtils.convertDecimalNumber(funcDecToStringByRZeroSuppress(funcFixValidContainValue(decRate, "")), 1)
         End If
         If Not String.IsNullOrEmpty(drRegulation.規制含有量) AndAlso Decimal.TryParse(drRegulation.規制含有量, decContent) Then
            ' funcGetChangeUnitVal may change both the value and the unit. The new unit is written
            ' back only when a two-element-or-longer result comes back.
            arrUnitVal = funcGetChangeUnitVal(decContent, drRegulation.単位)
            If arrUnitVal IsNot Nothing AndAlso arrUnitVal.Length > 1 Then
               Decimal.TryParse(arrUnitVal(0), decContent)
               drRegulation.単位 = arrUnitVal(1)
            End If
            ' "other" matches no Case, so the range is 0.0001 to 99999.9999. A value above that
            ' becomes 0 here and the content is blanked.
            If funcFixValidContainValue(decContent, "other") = 0 Then
               drRegulation.規制含有量 = Nothing
            Else
               drRegulation.規制含有量 = CommonUtils.convertDecimalNumber(funcDecToStringByRZeroSuppress(funcFixValidContainValue(decContent, "other")), 1)
            End If
         End If
      Next
   End Sub

   ''' <summary>
   ''' Clamps a value to a range chosen by unit. Positive values above the maximum become 0 and set
   ''' P_blnConvMaxFlg, while positive values below the minimum are raised to it. Negative values
   ''' keep their sign and are only formatted.
   ''' </summary>
   Private Shared Function funcFixValidContainValue(ByVal decVal As Decimal, Optional ByVal strUnit As String = "") As Decimal
      Dim decMax As Decimal
      Dim decMin As Decimal = 0.0001D
      decMax = 99999.9999D
      Dim decRet As Decimal
      Select Case strUnit
         Case C_MASSUNIT_KG
            decMin = 0.0000000001D
            decMax = 99999.9999D
         Case "g"
            decMin = 0.0000001D
            decMax = 99999999.9000D
         Case "mg"
            decMin = 0.0001D
            decMax = 99999999900.0000D
      End Select
      ' An empty unit uses a maximum of 9999999.9999 instead of the default, while the default
      ' minimum of 0.0001 stays.
      If String.IsNullOrEmpty(strUnit) Then
         decMax = 9999999.9999D
      End If
      decRet = decVal
      If decVal > 0 AndAlso decVal > decMax Then
         decRet = 0
         CommonUtils.P_blnConvMaxFlg = True
      End If
      If decVal > 0 AndAlso decVal < decMin Then
         decRet = decMin
      End If
      If decRet <> 0 Then
         ' The custom format rounds to four decimals: 123.456789 becomes 123.4568.
         decRet = CDec(decRet.ToString("#####.####"))
      End If
      Return decRet
   End Function

   ''' <summary>
   ''' Reads forward to the main, business-info and tool-version elements in that order, then
   ''' returns the text after the first "@" in the identity attribute. If there is no "@", an empty
   ''' string is returned.
   ''' </summary>
   Public Shared Function funcGetxmlAllver(ByVal strFilePath As String) As String
      Dim reader As XmlReader = Nothing
      Dim strVer As String = ""
      reader = XmlReader.Create(strFilePath)
      Try
         reader.ReadToFollowing(C_TAB_MAIN)
         reader.ReadToFollowing(C_TAB_BUSINESSINFO)
         reader.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
         Dim arrIdentity As String() = Split(reader.GetAttribute(C_TAB_IDENTITY), "@")
         If arrIdentity.Length > 1 Then
            strVer = arrIdentity(1)
         End If
         Return strVer
      Finally
         ' Finally closes the reader whether the read succeeds or throws.
         reader.Close()
      End Try
   End Function

   ''' <summary>
   ''' Moves a mass to a neighbouring unit when the number gets too large or too small. It returns
   ''' the value text in slot 0 and the unit in slot 1; the third slot is left Nothing.
   ''' </summary>
   Public Shared Function funcGetChangeUnitVal(ByVal decVal As Decimal, Optional ByVal strUnit As String = "") As String()
      Dim arrRet(2) As String
      arrRet(0) = CommonUtils.convertDecimalNumber(CStr(decVal), 1)
      arrRet(1) = strUnit
      ' Above 1, mg over 99999.9999 steps to g, and g over that limit steps to C_MASSUNIT_KG. Both
      ' steps can happen in one call: 250000000 mg becomes 250000 g and then 250.
      If decVal > 1 Then
         If "mg".Equals(strUnit) AndAlso decVal > 99999.9999D Then
            strUnit = "g"
            decVal = decVal / 1000
         End If
         If "g".Equals(strUnit) AndAlso decVal > 99999.9999D Then
            strUnit = C_MASSUNIT_KG
            decVal = decVal / 1000
         End If
         arrRet(0) = CStr(decVal)
         arrRet(1) = strUnit
      ElseIf decVal > 0 Then
         If C_MASSUNIT_KG.Equals(strUnit) AndAlso decVal < 0.0001D Then
            strUnit = "g"
            decVal = decVal * 1000
         End If
         If "g".Equals(strUnit) AndAlso decVal < 0.0001D Then
            strUnit = "mg"
            decVal = decVal * 1000
         End If
         arrRet(0) = CommonUtils.convertDecimalNumber(CStr(decVal), 1)
         arrRet(1) = strUnit
      End If
      Return arrRet
   End Function

   ''' <summary>
   ''' Rounds away from zero at the fourth decimal using Double arithmetic. For example, "1.234561"
   ''' becomes 12345.61, is ceilinged to 12346 and returns 1.2346.
   ''' </summary>
   Public Shared Function funcToRoundUp(ByVal number As String) As String
      Dim dblNumber, dblPow As Double
      Try
         ' VB compares a string with Nothing as an empty string, so both Nothing and "" come back
         ' unchanged.
         If number <> Nothing Then
            If number.Contains(CommonUtils.SYS_DECIMAL_SEPARATOR) Then
               ' A value with fewer than five fraction characters already fits four decimals and
               ' is returned as written, so formatting such as trailing zeros is kept.
               If Len(number.Split(CChar(CommonUtils.SYS_DECIMAL_SEPARATOR))(1)) < 5 Then
                  Return number
               End If
            End If
            dblNumber = CDbl(number)
            dblPow = Math.Pow(10, 4)
            ' Ceiling for positives and Floor for negatives both move away from zero: -1.23451
            ' becomes -1.2346.
            If dblNumber > 0 Then
               dblNumber = Math.Ceiling(dblNumber * dblPow) / dblPow
            Else
               dblNumber = Math.Floor(dblNumber * dblPow) / dblPow
            End If
            Return CStr(dblNumber)
         End If
         Return number
      Catch ex As Exception
         Return number
      End Try
   End Function

#Region "Class公用構造体"

   ''' <summary>
   ''' 発行者情報
   ''' </summary>
   Partial Public Structure struPublisherInfo
      ''' <summary>
      ''' All publisher fields are plain strings set one by one by callers.
      ''' </summary>
      Dim 作成日 As String
      Dim 整理番号 As String
      Dim 会社名英 As String
      Dim 機関ID As String
      Dim 会社ID As String
      Dim 発行者英 As String
      Dim 役職英 As String
      Dim emailアドレス As String
      Dim 電話番号 As String
      Dim 内線番号 As String
      Dim 番地英 As String
      Dim 市町村英 As String
      Dim 都道府県英 As String
      Dim 国 As String
      Dim 郵便番号 As String
      Dim コメント英 As String
      Dim 会社名ローカル As String
      Dim 発行者名ローカル As String
      Dim 部署名英 As String
      Dim 部署名ローカル As String
      Dim 役職ローカル As String
      Dim コメントローカル As String
      Dim エリア As String
      Dim 番地ローカル As String
      Dim 市町村ローカル As String
      Dim 都道府県ローカル As String
   End Structure


   ''' <summary>
   ''' 依頼者情報
   ''' </summary>
   Public Structure struClientInfo
      Dim 依頼日 As String
      Dim 整理番号 As String
      Dim 回答期限 As String
      Dim 会社名英 As String
      Dim 機関ID As String
      Dim 会社ID As String
      Dim 依頼者名英 As String
      Dim 役職英 As String
      Dim emailアドレス As String
      Dim 電話番号 As String
      Dim 内線番号 As String
      Dim 番地英 As String
      Dim 市町村英 As String
      Dim 都道府県英 As String
      Dim 国 As String
      Dim 郵便番号 As String
      Dim コメント英 As String
      Dim 依頼者情報入力フラグ As String
      Dim 会社名ローカル As String
      Dim 依頼者名ローカル As String
      Dim 部署名英 As String
      Dim 部署名ローカル As String
      Dim 役職ローカル As String
      Dim エリア As String
      Dim 伝達事項 As String
      Dim 番地ローカル As String
      Dim 市町村ローカル As String
      Dim 都道府県ローカル As String
      Dim コメントローカル As String
      ''' <summary>
      ''' 初期化
      ''' </summary>
      Public Sub subNew()
         ' Every field is set to String.Empty so that a value copied out of a fresh structure is
         ' never Nothing. A VB structure cannot declare a parameterless Sub New, so callers must
         ' call subNew explicitly.
         Me.回答期限 = String.Empty
         Me.依頼日 = String.Empty
         Me.整理番号 = String.Empty
         Me.会社名英 = String.Empty
         Me.機関ID = String.Empty
         Me.会社ID = String.Empty
         Me.依頼者名英 = String.Empty
         Me.役職英 = String.Empty
         Me.emailアドレス = String.Empty
         Me.電話番号 = String.Empty
         Me.内線番号 = String.Empty

         Me.番地英 = String.Empty
         Me.市町村英 = String.Empty
         Me.都道府県英 = String.Empty
         Me.国 = String.Empty
         Me.郵便番号 = String.Empty
         Me.コメント英 = String.Empty
         Me.会社名ローカル = String.Empty
         Me.依頼者名ローカル = String.Empty
         Me.部署名英 = String.Empty
         Me.部署名ローカル = String.Empty
         Me.役職ローカル = String.Empty
         Me.エリア = String.Empty
         Me.伝達事項 = String.Empty
         Me.番地ローカル = String.Empty
         Me.市町村ローカル = String.Empty
         Me.都道府県ローカル = String.Empty
         Me.コメントローカル = String.Empty
         Me.依頼者情報入力フラグ = String.Empty
      End Sub
   End Structure


   ''' <summary>
   ''' ArticleInformation基本情報
   ''' </summary>
   Public Structure struBaseInfo
      Dim 依頼者情報入力フラグ As String
      Dim スキーマバージョン As String
      Dim 物質リストバージョン As String
      Dim ツールバージョンID As String
      Dim ツールバージョンAU As String
      Dim フィールドロック As String
      Dim 言語フラグ As String
      ''' <summary>
      ''' 初期化
      ''' </summary>
      Public Sub subNew()
         ' Every field is cleared to String.Empty, for the same reason as in struClientInfo; call
         ' this before filling the structure.
         Me.依頼者情報入力フラグ = String.Empty
         Me.スキーマバージョン = String.Empty
         Me.物質リストバージョン = String.Empty
         Me.ツールバージョンID = String.Empty
         Me.ツールバージョンAU = String.Empty
         Me.フィールドロック = String.Empty
         Me.言語フラグ = String.Empty
      End Sub
   End Structure
#End Region
End Class
