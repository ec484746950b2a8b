' Turns the product tree of an IAA XML document into flat ingredient rows. It walks product, part,
' material, substance and legal-entry elements in nesting order, adding one row per substance, or
' one row for a product, part or material that has no children. A single row object per product
' carries values down through the levels. Lookup tables read from the SQLite database on first use
' supply material names, converted CAS numbers, substance groups and regulation use entries. Data
' problems are recorded through subSetErrInfo against the row they belong to, and the walk
' continues. Rows reach the caller's table only after the whole walk succeeds; an empty lookup
' table or any exception returns False with AE10007.
Option Strict Off
Option Explicit On

Imports System
Imports System.Xml

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
''' <summary>
''' IAAデータインポート
''' </summary>

Partial Public Class CommonXMLFileNORREZA
    ''' <summary>
    ''' 【内部処理】IAAファイルを読み込む
    ''' </summary>
    ''' <param name="xmlDoc">XML Dom</param>
    ''' <param name="dtbEle">データーテーブル(IngredientInfo分)</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnGetXmlElementData(ByVal xmlDoc As XmlDocument, _
                                       ByRef dtbEle As CommonDataSet.IngredientInfoDataTableDataTable, _
                                       ByRef strMsg As String) As Boolean

        ' The start entry and the end entry written in the Finally block bracket the call in the
        ' log, and the end entry is written on every exit path, including the early returns.
        CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) start")

        ' These three lists are scratch variables reused at every level of the walk. A For Each
        ' that has already started over one of them keeps its own enumeration when the variable is
        ' reassigned inside that loop.
        Dim XmlList As XmlNodeList = Nothing
        Dim XmlList_List As XmlNodeList = Nothing
        Dim XmlList_Sub As XmlNodeList = Nothing
        ' Each flag marks one legal code seen for the current substance: 003 for EU02, 004 for
        ' EU01, 002 for EU04 and 001 for EU06.
        Dim blnNORREZA_003_Flag As Boolean = False
        Dim blnNORREZA_004_Flag As Boolean = False
        Dim blnNORREZA_002_Flag As Boolean = False
        Dim blnNORREZA_001_Flag As Boolean = False
        ' All rows collect here and are merged into dtbEle only at the end, so an early False
        ' return leaves the caller's table untouched by this call.
        Dim tmp_dtbEle As New CommonDataSet.IngredientInfoDataTableDataTable
        ' These five tables are lookup caches. Each is filled from SQLite the first time it is
        ' needed, while it still has no rows, and is then reused for every later element. A query
        ' that still yields no rows aborts the import with AE10007.
        Dim tmp_dtbConMat As New DataTable
        Dim tmp_dtbMatList As New DataTable
        Dim tmp_dtbUseList As New DataTable
        Dim tmp_dtbSubStance As New DataTable
        Dim tmp_dtbConCAS As New DataTable
        Dim tmp_drConMat() As DataRow
        Dim tmp_drMatList() As DataRow
        Dim rowEle As CommonDataSet.IngredientInfoDataTableRow
        Dim drSubstance() As DataRow
        Dim drResult() As DataRow
        Dim drSub() As DataRow
        Dim blnFLAG As Boolean = False
        Dim strSubClassName As String
        Dim strSubClassValue As String = String.Empty
        Dim strSubClassPro As String = String.Empty
        Dim strEXEMPTION_ID As String = String.Empty
        Dim strMat As String = String.Empty
        Dim strClass As String = String.Empty
        Dim strUseKey As String = String.Empty
        Dim strMatCL As String = String.Empty
        Dim strMassUnit As String = String.Empty
        Dim strMassTmp As String = String.Empty
        Dim strMass As String = String.Empty
        ' These are per-material results: material ID found, material name found, and class ID
        ' found. Each one that stays False produces its own error entry.
        Dim blnNORREZA_003_MatCheck As Boolean = False
        Dim blnNORREZA_003_MatListCheck As Boolean = False
        Dim blnNORREZA_003_CASCheck As Boolean = False
        ' db1 is created only when the document has at least one product element, which is why the
        ' Finally block tests it for Nothing before closing.
        Dim db1 As SQLiteDBHelper = Nothing
        ' The numbering counters run across the whole document and are never reset at a parent
        ' boundary. For example, two products with two parts each give the parts NewPartsNo 1, 2,
        ' 3 and 4.
        Dim ClassNo As Integer = 0
        Dim QualiNo As Integer = 0
        Dim PartsNo As Integer = 0

        Try

            ' GetElementsByTagName searches every descendant of the root, not only direct
            ' children. When no product element exists, no database is opened and an empty table
            ' is merged, so the call still returns True.
            XmlList = xmlDoc.DocumentElement.GetElementsByTagName(C_CLASS_027)
            If XmlList.Count > 0 Then
                db1 = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
                db1.subOpenDB()
                For Each xmlEle As XmlElement In XmlList

                    ' One row object per product accumulates values as the walk descends. Each
                    ' Rows.Add(rowEle.ItemArray) adds a new row built from the current values, so
                    ' product fields repeat on every row of that product, and deeper fields must
                    ' be cleared by hand before the next element reuses the object.
                    rowEle = tmp_dtbEle.NewIngredientInfoDataTableRow()
                    strMat = String.Empty
                    strClass = String.Empty
                    strMatCL = String.Empty
                    strMassUnit = String.Empty
                    strMass = String.Empty
                    Dim strNameKey As String = String.Empty
                    ' Count = 1 demands exactly one sub-class element anywhere under this product;
                    ' zero or several leave the product name and quantity empty.
                    XmlList_Sub = xmlEle.GetElementsByTagName(C_SUB_CLASS_027)
                    If XmlList_Sub.Count = 1 Then
                        'ProductNo=1
                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_055)
                        If XmlList_List.Count = 1 Then
                            ' Property values are read throughout from the second child node of
                            ' the property element. A property element with fewer than two child
                            ' nodes makes this throw, which ends in the Catch with AE10007. Line
                            ' breaks are stripped so the value stays on one line.
                            rowEle.階層名称 = XmlList_List(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                        End If

                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_057)
                        If XmlList_List.Count = 1 Then
                            ' The quantity is converted with convertDecimalNumber and then passed
                            ' through funcToRoundUp before the trailing-zero check below.
                            rowEle.階層員数 = CommonUtils.convertDecimalNumber(XmlList_List(0).FirstChild.NextSibling.InnerText, 1)

                            rowEle.階層員数 = funcToRoundUp(rowEle.階層員数)
                            ' This drops an all-zero fractional part. For example, "3.00" splits
                            ' on the system decimal separator into "3" and "00"; CInt("00") is 0,
                            ' so the value becomes "3". "2.50" keeps its fraction because
                            ' CInt("50") is not 0.
                            If IsNumeric(rowEle.階層員数) Then
                                If rowEle.階層員数.Contains(CommonUtils.SYS_DECIMAL_SEPARATOR) Then
                                    strNameKey = String.Empty
                                    strNameKey = rowEle.階層員数.Split(CChar(CommonUtils.SYS_DECIMAL_SEPARATOR))(1)
                                    If CInt(strNameKey) = 0 Then
                                        rowEle.階層員数 = rowEle.階層員数.Split(CChar(CommonUtils.SYS_DECIMAL_SEPARATOR))(0)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' ClassNo increments even when the sub-class element is missing or duplicated,
                    ' so every product element gets a number.
                    ClassNo = ClassNo + 1
                    rowEle.NewClassNo = ClassNo

                    ' These are the parts of this product. The loop below clears only the part
                    ' fields, so the product values already on rowEle appear on every part row.
                    XmlList_List = xmlEle.GetElementsByTagName(C_CLASS_028)

                    If XmlList_List.Count > 0 Then
                        For Each newXmlList As XmlElement In XmlList_List
                            ' The part name and quantity are cleared per part so a part lacking
                            ' these properties does not inherit the previous part's values.
                            rowEle.部品員数 = String.Empty
                            rowEle.部品名称 = String.Empty
                            XmlList_Sub = newXmlList.GetElementsByTagName(C_SUB_CLASS_028)
                            If XmlList_Sub.Count = 1 Then
                                'PartsNo=2
                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_059)
                                If XmlList.Count = 1 Then
                                    rowEle.部品名称 = XmlList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                End If
                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_185)
                                If XmlList.Count = 1 Then
                                    ' The part quantity gets the same conversion, rounding and
                                    ' trailing-zero trimming as the product quantity.
                                    rowEle.部品員数 = CommonUtils.convertDecimalNumber(XmlList(0).FirstChild.NextSibling.InnerText, 1)
                                    rowEle.部品員数 = funcToRoundUp(rowEle.部品員数)
                                    If IsNumeric(rowEle.部品員数) Then
                                        If rowEle.部品員数.Contains(CommonUtils.SYS_DECIMAL_SEPARATOR) Then
                                            strNameKey = String.Empty
                                            strNameKey = rowEle.部品員数.Split(CChar(CommonUtils.SYS_DECIMAL_SEPARATOR))(1)
                                            If CInt(strNameKey) = 0 Then
                                                rowEle.部品員数 = rowEle.部品員数.Split(CChar(CommonUtils.SYS_DECIMAL_SEPARATOR))(0)
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' PartsNo increments for every part element, whether or not its
                            ' sub-class element was usable.
                            PartsNo = PartsNo + 1
                            rowEle.NewPartsNo = PartsNo
                            ' Reassigning XmlList here does not disturb the outer product loop,
                            ' whose enumeration was fixed when it started.
                            XmlList = newXmlList.GetElementsByTagName(C_CLASS_029)

                            If XmlList.Count > 0 Then
                                For Each xmlEle_material As XmlElement In XmlList
                                    'Material=3
                                    rowEle.材質コメント = String.Empty
                                    rowEle.材質質量 = String.Empty
                                    rowEle.材質単位 = String.Empty
                                    rowEle.材質公的規格 = String.Empty
                                    rowEle.材質用途 = String.Empty
                                    rowEle.材質分類ID = String.Empty
                                    rowEle.材質分類記号 = String.Empty
                                    rowEle.材質名称 = String.Empty

                                    strMat = String.Empty
                                    strClass = String.Empty
                                    XmlList_Sub = xmlEle_material.GetElementsByTagName(C_SUB_CLASS_029)
                                    If XmlList_Sub.Count = 1 Then

                                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_187)
                                        If XmlList_List.Count = 1 Then
                                            strMat = XmlList_List(0).FirstChild.NextSibling.InnerText
                                        End If

                                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_189)
                                        If XmlList_List.Count = 1 Then
                                            strClass = XmlList_List(0).FirstChild.NextSibling.InnerText
                                        End If
                                        ' The database checks run only when both the material ID
                                        ' and the class ID are present. If either is missing, no
                                        ' lookup and no error entry happens, and the material
                                        ' fields stay empty.
                                        If Not String.IsNullOrEmpty(strMat) AndAlso Not String.IsNullOrEmpty(strClass) Then
                                            blnNORREZA_003_MatCheck = False
                                            blnNORREZA_003_MatListCheck = False
                                            blnNORREZA_003_CASCheck = False
                                            ' The conversion table is loaded lazily on the first
                                            ' material that needs it, as with the other caches.
                                            If tmp_dtbConMat.Rows.Count <= 0 Then
                                                db1.subExecuteDataTable(C_CONMAT_SQL, Nothing, tmp_dtbConMat)
                                                If tmp_dtbConMat.Rows.Count <= 0 Then
                                                    strMsg = "AE10007"
                                                    Return False
                                                End If
                                            End If
                                            ' Single quotes are doubled because DataTable.Select
                                            ' parses the filter as an expression in which '
                                            ' delimits string literals. Only the first matching
                                            ' row is used.
                                            tmp_drConMat = tmp_dtbConMat.Select("JAMP_MATERIAL_ID =" & "'" & strMat.Replace("'", "''") & "'")
                                            If tmp_drConMat.Length > 0 Then
                                                blnNORREZA_003_MatCheck = True
                                                ' The usage field and the classification-ID field
                                                ' both receive the same C_MATERIAL_ID value. That
                                                ' classification ID then becomes the key for the
                                                ' material-name lookup further down.
                                                rowEle.材質用途 = tmp_drConMat(0)(C_MATERIAL_ID).ToString
                                                rowEle.材質分類ID = tmp_drConMat(0)(C_MATERIAL_ID).ToString
                                            End If

                                            ' The class ID is matched against another column of
                                            ' the same cached table, whether or not the material
                                            ' ID matched.
                                            tmp_drConMat = tmp_dtbConMat.Select("JAMP_CLASS_ID =" & "'" & strClass.Replace("'", "''") & "'")
                                            If tmp_drConMat.Length > 0 Then
                                                blnNORREZA_003_CASCheck = True
                                                rowEle.材質分類記号 = tmp_drConMat(0)(C_CLASS_ID).ToString
                                            End If

                                            If blnNORREZA_003_MatCheck Then
                                                If tmp_dtbMatList.Rows.Count <= 0 Then
                                                    db1.subExecuteDataTable(C_MATLST_SQL, Nothing, tmp_dtbMatList)
                                                    If tmp_dtbMatList.Rows.Count <= 0 Then
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If
                                                ' The key here comes from the database row rather
                                                ' than from the file, and no quote doubling is
                                                ' applied to it.
                                                tmp_drMatList = tmp_dtbMatList.Select("MATERIAL_ID = '" & rowEle.材質分類ID & "'")

                                                If tmp_drMatList.Length > 0 Then
                                                    blnNORREZA_003_MatListCheck = True

                                                    ' The name column is chosen by the UI language. Any
                                                    ' other value of P_strLanName leaves the name empty,
                                                    ' as cleared at the start of the material.
                                                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                                                        rowEle.材質名称 = tmp_drMatList(0)(C_MATERIAL_NMC).ToString
                                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                                        rowEle.材質名称 = tmp_drMatList(0)(C_MATERIAL_NMJ).ToString
                                                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                                        rowEle.材質名称 = tmp_drMatList(0)(C_MATERIAL_NME).ToString
                                                    End If

                                                Else
                                                    rowEle.材質名称 = String.Empty
                                                    ' The error row number is tmp_dtbEle.Rows.Count + 1,
                                                    ' which is the 1-based position of the next row to
                                                    ' be added and therefore the first row this material
                                                    ' produces.
                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                           C_CONNM_QUALITYMATERIAL, "AE10037", C_CONNM_QMNM, "", -1, -1, "")
                                                End If
                                            End If

                                            ' When the material ID is not found, the name lookup
                                            ' never runs. Both this entry and the name entry below
                                            ' are then recorded.
                                            If Not blnNORREZA_003_MatCheck Then
                                                Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                       C_CONNM_QUALITYMATERIAL, "AE10037", C_CONNM_QMUSE, "", -1, -1, "")
                                            End If

                                            If Not blnNORREZA_003_CASCheck Then

                                                Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                       C_CONNM_QUALITYMATERIAL, "AE10038", C_CONNM_QMCL, "", -1, -1, "")
                                            End If

                                            If Not blnNORREZA_003_MatListCheck Then
                                                Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                       C_CONNM_QUALITYMATERIAL, "AE10037", C_CONNM_QMNM, "", -1, -1, "")
                                            End If

                                        End If
                                        ' The public standard is set from the property when it is
                                        ' present and otherwise explicitly cleared.
                                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_190)
                                        If XmlList_List.Count = 1 Then
                                            rowEle.材質公的規格 = XmlList_List(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                        Else
                                            rowEle.材質公的規格 = String.Empty
                                        End If
                                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_128)
                                        If XmlList_List.Count = 1 Then
                                            ' strMass holds the value as written in the file. Only
                                            ' the micro branch below replaces it with a rescaled
                                            ' number.
                                            strMass = CommonUtils.convertDecimalNumber(XmlList_List(0).FirstChild.NextSibling.InnerText, 1)

                                            ' The unit prefix is an attribute on the value node.
                                            ' When the attribute is absent, grams are assumed and
                                            ' the Select falls into the empty-prefix case.
                                            If XmlList_List(0).FirstChild.NextSibling.Attributes(C_PREFIX) Is Nothing Then
                                                strMassUnit = "g"
                                                strMassTmp = ""
                                            Else
                                                strMassTmp = XmlList_List(0).FirstChild.NextSibling.Attributes(C_PREFIX).InnerText
                                            End If

                                            ' The prefix maps as follows: k gives C_MASSUNIT_KG, m
                                            ' gives mg, no prefix gives g, and C_MICRO gives mg
                                            ' after conversion. Any other prefix leaves
                                            ' strMassUnit unchanged, which is the unit of an
                                            ' earlier material in this product, or empty as set
                                            ' when the product began.
                                            Select Case strMassTmp
                                                Case "k"
                                                    strMassUnit = C_MASSUNIT_KG
                                                Case "m"
                                                    strMassUnit = "mg"
                                                Case ""
                                                    strMassUnit = "g"
                                                Case C_MICRO
                                                    strMassUnit = "mg"

                                                    ' Micro values are rescaled to milligrams by
                                                    ' multiplying by 0.001. For example, 250 becomes
                                                    ' 0.250, is formatted with C_DEC_FORMAT, and is then
                                                    ' normalised by convertDecimalNumber. A non-numeric
                                                    ' value makes CDec throw into the Catch.
                                                    strMass = CommonUtils.convertDecimalNumber(CDec(CDec(XmlList_List(0).FirstChild.NextSibling.InnerText) * CDec(0.001)).ToString(C_DEC_FORMAT), 1)
                                                    ' Warning AW10002 is recorded when the milligram
                                                    ' value is zero or at least 0.001; the 250 example
                                                    ' gives 0.25, which triggers it. Or is used rather
                                                    ' than OrElse, so both Parse calls run.
                                                    If Decimal.Parse(strMass) = 0 Or Decimal.Parse(strMass) >= CDec(0.001) Then
                                                        Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                               C_CONNM_QUALITYMATERIAL, "AW10002", C_CONNM_QMUNIT, "", -1, -1, "")
                                                    End If
                                            End Select
                                            ' When the mass property is absent these assignments
                                            ' are skipped, and mass and unit stay empty as cleared
                                            ' for the material.
                                            rowEle.材質質量 = strMass
                                            rowEle.材質単位 = strMassUnit


                                        End If
                                        XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_296)
                                        If XmlList_List.Count = 1 Then
                                            rowEle.材質コメント = XmlList_List(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                        End If


                                    End If
                                    ' QualiNo increments for every material element, including one
                                    ' without a usable sub-class element.
                                    QualiNo = QualiNo + 1
                                    rowEle.NewQualiNo = QualiNo
                                    XmlList_List = xmlEle_material.GetElementsByTagName(C_CLASS_030)
                                    If XmlList_List.Count > 0 Then
                                        For Each newxmlList_substance As XmlElement In XmlList_List

                                            'Substance=4

                                            rowEle.物質コメント = String.Empty
                                            ' The substance fields, including the integer
                                            ' classifications reset to 0, are cleared per
                                            ' substance so one substance's legal results never
                                            ' carry into the next substance's row.
                                            rowEle.含有率 = String.Empty
                                            rowEle.CAS番号 = String.Empty
                                            rowEle.物質群 = String.Empty
                                            rowEle.ELV_Inapplicability = String.Empty
                                            rowEle.RoHS_Inapplicability = String.Empty
                                            rowEle.LR05_Inapplicability = String.Empty
                                            rowEle.LR07_Inapplicability = String.Empty
                                            rowEle.LR05用途コード = String.Empty
                                            rowEle.LR07用途コード = String.Empty
                                            rowEle.EVL用途コード = String.Empty
                                            rowEle.RoHS用途コード = String.Empty
                                            rowEle.ELV選択条件区分 = 0
                                            rowEle.ELV適用除外期間 = 0
                                            rowEle.RoHS選択条件区分 = 0
                                            rowEle.RoHS適用除外期間 = 0

                                            XmlList_Sub = newxmlList_substance.GetElementsByTagName(C_SUB_CLASS_030)
                                            ' Cleared per substance. Together these four
                                            ' flags control the early exit from the
                                            ' legal-entry loop below.
                                            blnNORREZA_004_Flag = False
                                            blnNORREZA_003_Flag = False
                                            blnNORREZA_002_Flag = False
                                            blnNORREZA_001_Flag = False
                                            ' strUseKey is rebuilt per substance; it stays empty
                                            ' unless the substance table supplies usage
                                            ' conditions.
                                            strMat = String.Empty
                                            strMatCL = String.Empty
                                            strUseKey = String.Empty

                                            If XmlList_Sub.Count = 1 Then
                                                'substance infomation

                                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_071)
                                                If XmlList.Count = 1 Then
                                                    ' Property 071 supplies the identifier stored as
                                                    ' CAS番号, and property 070 supplies the substance
                                                    ' group name taken from the file.
                                                    strMat = XmlList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                                End If

                                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_070)
                                                If XmlList.Count = 1 Then
                                                    strMatCL = XmlList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                                End If
                                                ' Without an identifier, no conversion lookup is
                                                ' made and the group name from the file is kept as
                                                ' it is.
                                                If String.IsNullOrEmpty(strMat) Then
                                                    rowEle.CAS番号 = strMat
                                                    rowEle.物質群 = strMatCL
                                                Else
                                                    If tmp_dtbConCAS.Rows.Count <= 0 Then
                                                        db1.subExecuteDataTable(C_CONCAS_SQL, Nothing, tmp_dtbConCAS)
                                                        If tmp_dtbConCAS.Rows.Count <= 0 Then
                                                            strMsg = "AE10007"
                                                            Return False
                                                        End If
                                                    End If

                                                    ' On a conversion hit, the converted number replaces
                                                    ' the file identifier, and the group name comes from
                                                    ' the substance table. The file's group name is used
                                                    ' as a fallback when the converted number has no
                                                    ' substance entry.
                                                    drSub = tmp_dtbConCAS.Select("JAMP_CAS_NO =" & "'" & strMat.Replace("'", "''") & "'")
                                                    If drSub.Length > 0 Then
                                                        rowEle.CAS番号 = drSub(0)(C_NEWCAS_NO).ToString
                                                        If tmp_dtbSubStance.Rows.Count <= 0 Then
                                                            db1.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, tmp_dtbSubStance)
                                                            If tmp_dtbSubStance.Rows.Count <= 0 Then
                                                                strMsg = "AE10007"
                                                                Return False
                                                            End If
                                                        End If

                                                        tmp_drMatList = tmp_dtbSubStance.Select("CHEMICAL_CD =" & "'" & drSub(0)(C_NEWCAS_NO).ToString & "'")
                                                        If tmp_drMatList.Length > 0 Then
                                                            rowEle.物質群 = tmp_drMatList(0)(C_SUBSTANCE_NME).ToString

                                                        Else
                                                            rowEle.物質群 = strMatCL
                                                        End If
                                                    Else
                                                        ' Without a conversion entry, both values from the
                                                        ' file are kept unchanged.
                                                        rowEle.CAS番号 = strMat
                                                        rowEle.物質群 = strMatCL
                                                    End If

                                                End If

                                                ' A group name that P_FuncNullChk accepts but
                                                ' P_FuncCheckAllHalfforSubstance rejects is reported
                                                ' as warning AW10057, with the offending text
                                                ' attached, and is then cleared from the row.
                                                If CommonUtils.P_FuncNullChk(rowEle.物質群) AndAlso Not CommonUtils.P_FuncCheckAllHalfforSubstance(rowEle.物質群) Then
                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                           C_CONNM_SUBSTANCE, "AW10057", C_CONNM_SBNM, String.Empty, -1, tmp_dtbEle.Rows.Count + 1, rowEle.物質群)
                                                    rowEle.物質群 = String.Empty
                                                End If


                                                ' The substance table can still be unloaded at this
                                                ' point, for example when the identifier was empty
                                                ' or had no conversion entry. It is therefore loaded
                                                ' here as well.
                                                If tmp_dtbSubStance.Rows.Count <= 0 Then
                                                    db1.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, tmp_dtbSubStance)
                                                    If tmp_dtbSubStance.Rows.Count <= 0 Then
                                                        strMsg = "AE10007"
                                                        Return False
                                                    End If
                                                End If

                                                ' The substance entry found by CAS number supplies
                                                ' usage conditions. These become an extra filter for
                                                ' the legal lookups below; when there is no entry,
                                                ' strUseKey stays empty.
                                                drSubstance = tmp_dtbSubStance.Select("CHEMICAL_CD =" & "'" & rowEle.CAS番号.Replace("'", "''") & "'")
                                                If drSubstance.Count > 0 Then
                                                    strSubClassName = CommonUtils.P_FuncGetString(drSubstance(0)("USAGE_CONDITION_05"))
                                                    strSubClassValue = CommonUtils.P_FuncGetString(drSubstance(0)("USAGE_CONDITION_07"))
                                                    ' USAGE_CONDITION_03 and 04 are joined with ";" and
                                                    ' upper-cased, then each flag constant is tested as
                                                    ' a substring. Each hit appends " FLAG_x = '1' OR".
                                                    ' The DEHP, BBP, DBP and DIBP constants map to
                                                    ' FLAG_1 through FLAG_4.
                                                    strSubClassPro = CommonUtils.P_FuncGetString(drSubstance(0)("USAGE_CONDITION_03")) & ";" & CommonUtils.P_FuncGetString(drSubstance(0)("USAGE_CONDITION_04"))
                                                    If CommonUtils.P_FuncNullChk(strSubClassPro) Then
                                                        strSubClassPro = strSubClassPro.ToUpper
                                                        If strSubClassPro.Contains(C_FLAG_HG) Then
                                                            strUseKey += " FLAG_HG = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_CD) Then
                                                            strUseKey += " FLAG_CD = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_PB) Then
                                                            strUseKey += " FLAG_PB = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_CR) Then
                                                            strUseKey += " FLAG_CR = '1' OR"
                                                        End If


                                                        If strSubClassPro.Contains(C_FLAG_PBB) Then
                                                            strUseKey += " FLAG_PBB = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_PBDE) Then
                                                            strUseKey += " FLAG_PBDE = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_DEHP) Then
                                                            strUseKey += " FLAG_1 = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_BBP) Then
                                                            strUseKey += " FLAG_2 = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_DBP) Then
                                                            strUseKey += " FLAG_3 = '1' OR"
                                                        End If
                                                        If strSubClassPro.Contains(C_FLAG_DIBP) Then
                                                            strUseKey += " FLAG_4 = '1' OR"
                                                        End If

                                                    End If

                                                    ' USAGE_CONDITION_05 adds a CATEGORY test using the
                                                    ' segment after the first ";", falling back to PFOS
                                                    ' when there is no ";". For example, "A;B" gives
                                                    ' CATEGORY = 'B', and "A;B;C" also gives 'B'.
                                                    If CommonUtils.P_FuncNullChk(strSubClassName) Then
                                                        Dim arrStr As String()
                                                        Dim str As String
                                                        arrStr = strSubClassName.Split(";"c)
                                                        If arrStr.Count > 1 Then
                                                            str = " CATEGORY = " & "'" & arrStr(1) & "' OR"
                                                        Else
                                                            str = " CATEGORY = " & "'" & "PFOS" & "' OR"
                                                        End If

                                                        strUseKey += str
                                                    End If
                                                    ' USAGE_CONDITION_07 is handled the same way, but
                                                    ' its fallback is the three categories DBT, PFOS and
                                                    ' CR6.
                                                    If CommonUtils.P_FuncNullChk(strSubClassValue) Then
                                                        Dim arrStr As String()
                                                        Dim str As String
                                                        arrStr = strSubClassValue.Split(";"c)
                                                        If arrStr.Count > 1 Then
                                                            str = " CATEGORY = " & "'" & arrStr(1) & "' OR"
                                                        Else
                                                            str = " CATEGORY IN ('DBT','PFOS','CR6')" & " OR"
                                                        End If

                                                        strUseKey += str
                                                    End If

                                                    ' The trailing "OR" is cut off and the result is
                                                    ' wrapped. For example, " FLAG_PB = '1' OR CATEGORY
                                                    ' = 'B' OR" loses its last two characters and
                                                    ' becomes " AND ( FLAG_PB = '1' OR CATEGORY = 'B'
                                                    ' )", which is appended to each use-list filter.
                                                    If CommonUtils.P_FuncNullChk(strUseKey) Then
                                                        strUseKey = Microsoft.VisualBasic.Left(strUseKey, Len(strUseKey) - 2)
                                                        strUseKey = " AND " & "(" & strUseKey & ")"
                                                    End If

                                                End If

                                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_131)
                                                If XmlList.Count = 1 Then
                                                    ' The content value is multiplied by 0.0001 before
                                                    ' formatting. For example, 1500 becomes 0.15. A
                                                    ' non-numeric value makes CDec throw into the Catch.
                                                    rowEle.含有率 = CommonUtils.convertDecimalNumber(CDec(CDec(XmlList(0).FirstChild.NextSibling.InnerText) * CDec(0.0001)).ToString(C_DEC_FORMAT), 1)
                                                End If

                                                XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_191)
                                                If XmlList.Count = 1 Then
                                                    rowEle.物質コメント = XmlList(0).FirstChild.NextSibling.InnerText.Replace(vbCr, "").Replace(vbLf, "")
                                                End If
                                            End If
                                            ' The legal-entry loop runs even when the substance
                                            ' lacked a single sub-class element; strUseKey is then
                                            ' empty and the identifier fields stay blank.
                                            Dim strEx As String
                                            For Each xmlEle_legal_info As XmlElement In newxmlList_substance.GetElementsByTagName(C_CLASS_031)
                                                strEx = String.Empty

                                                XmlList_Sub = xmlEle_legal_info.GetElementsByTagName(C_SUB_CLASS_031)
                                                If XmlList_Sub.Count = 1 Then
                                                    XmlList = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_192)
                                                    If XmlList.Count = 1 Then
                                                        ' The code in property 192 decides which regulation
                                                        ' columns this entry fills, and unrecognised codes
                                                        ' are ignored. A code that appears twice overwrites
                                                        ' the earlier result for this substance.
                                                        strEx = XmlList(0).FirstChild.NextSibling.InnerText

                                                        If "EU02".Equals(strEx) Then
                                                            ' The flag is set as soon as the code is seen, even
                                                            ' if the entry lacks a use-ID property, so such an
                                                            ' entry still counts toward the early exit.
                                                            blnNORREZA_003_Flag = True
                                                            XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                            If XmlList_List.Count > 0 Then
                                                                If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                    db1.subExecuteDataTable(C_USELIST_SQL, Nothing, tmp_dtbUseList)
                                                                    If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                        strMsg = "AE10007"
                                                                        Return False
                                                                    End If
                                                                End If
                                                                strEXEMPTION_ID = XmlList_List(0).FirstChild.NextSibling.InnerText
                                                                ' The filter combines the regulation type for this
                                                                ' code, the use ID from property 195 with its quotes
                                                                ' doubled, and the usage-condition clause in
                                                                ' strUseKey. Only the first matching row is used.
                                                                drResult = tmp_dtbUseList.Select("REGULATION_ID = '" + CommonUtils.P_strRegulation_Type_03 + "' AND USE_ID = '" + strEXEMPTION_ID.Replace("'", "''") + "'" + strUseKey)
                                                                If drResult.Length > 0 Then
                                                                    rowEle.ELV選択条件区分 = 0
                                                                    rowEle.ELV適用除外期間 = 0
                                                                    ' The no-exemption use ID sets the selection class
                                                                    ' to 1, and the below-threshold ID sets it to 2. Any
                                                                    ' other use ID sets the exemption period to 1 when
                                                                    ' today lies strictly between the effective and term
                                                                    ' dates, and to 2 otherwise. The dates are compared
                                                                    ' as C_FORMAT_DATE strings, so the ordering is
                                                                    ' character order.
                                                                    If C_USE_ID_NO_EXEMPTION.Equals(strEXEMPTION_ID) Then
                                                                        rowEle.ELV選択条件区分 = 1
                                                                    ElseIf C_USE_ID_BELOW_THRESHOLD.Equals(strEXEMPTION_ID) Then
                                                                        rowEle.ELV選択条件区分 = 2
                                                                    ElseIf CStr(drResult(0)(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And CStr(drResult(0)(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE) Then
                                                                        rowEle.ELV適用除外期間 = 1
                                                                    Else
                                                                        rowEle.ELV適用除外期間 = 2
                                                                    End If
                                                                    rowEle.ELV_Inapplicability = drResult(0)(C_DISPLAY_STRING).ToString
                                                                    rowEle.EVL用途コード = drResult(0)(C_USE_ID).ToString
                                                                Else
                                                                    ' When no use row matches, error AE10039 is recorded
                                                                    ' and the ELV text and code fields stay empty.
                                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                                           C_CONNM_LAWHEADER, "AE10039", C_CONNM_LR03, String.Empty, -1, -1, "")
                                                                End If
                                                            End If
                                                        End If

                                                        ' EU01 fills the RoHS columns through regulation
                                                        ' type 04, applying the same classification rules as
                                                        ' EU02.
                                                        If "EU01".Equals(strEx) Then
                                                            blnNORREZA_004_Flag = True
                                                            XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                            If XmlList_List.Count > 0 Then
                                                                If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                    db1.subExecuteDataTable(C_USELIST_SQL, Nothing, tmp_dtbUseList)
                                                                    If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                        strMsg = "AE10007"
                                                                        Return False
                                                                    End If
                                                                End If
                                                                strEXEMPTION_ID = XmlList_List(0).FirstChild.NextSibling.InnerText
                                                                drResult = tmp_dtbUseList.Select("REGULATION_ID = '" + CommonUtils.P_strRegulation_Type_04 + "' AND USE_ID = '" + strEXEMPTION_ID.Replace("'", "''") + "'" + strUseKey)
                                                                If drResult.Length > 0 Then
                                                                    rowEle.RoHS選択条件区分 = 0
                                                                    rowEle.RoHS適用除外期間 = 0
                                                                    If C_USE_ID_NO_EXEMPTION.Equals(strEXEMPTION_ID) Then
                                                                        rowEle.RoHS選択条件区分 = 1
                                                                    ElseIf C_USE_ID_BELOW_THRESHOLD.Equals(strEXEMPTION_ID) Then
                                                                        rowEle.RoHS選択条件区分 = 2
                                                                    ElseIf CStr(drResult(0)(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And CStr(drResult(0)(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE) Then
                                                                        rowEle.RoHS適用除外期間 = 1
                                                                    Else
                                                                        rowEle.RoHS適用除外期間 = 2
                                                                    End If
                                                                    rowEle.RoHS_Inapplicability = drResult(0)(C_DISPLAY_STRING).ToString
                                                                    rowEle.RoHS用途コード = drResult(0)(C_USE_ID).ToString
                                                                Else
                                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                                           C_CONNM_LAWHEADER, "AE10039", C_CONNM_LR04, String.Empty, -1, -1, "")
                                                                End If
                                                            End If
                                                        End If
                                                        ' EU04 fills only the LR07 display string and use
                                                        ' code, through regulation type 07; no
                                                        ' classification or period is set.
                                                        If "EU04".Equals(strEx) Then
                                                            blnNORREZA_002_Flag = True
                                                            XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                            If XmlList_List.Count > 0 Then
                                                                If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                    db1.subExecuteDataTable(C_USELIST_SQL, Nothing, tmp_dtbUseList)
                                                                    If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                        strMsg = "AE10007"
                                                                        Return False
                                                                    End If
                                                                End If
                                                                strEXEMPTION_ID = XmlList_List(0).FirstChild.NextSibling.InnerText
                                                                drResult = tmp_dtbUseList.Select("REGULATION_ID = '" + CommonUtils.P_strRegulation_Type_07 + "' AND USE_ID = '" + strEXEMPTION_ID.Replace("'", "''") + "'" + strUseKey)
                                                                If drResult.Length > 0 Then
                                                                    rowEle.LR07_Inapplicability = drResult(0)(C_DISPLAY_STRING).ToString
                                                                    rowEle.LR07用途コード = drResult(0)(C_USE_ID).ToString
                                                                Else
                                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                                           C_CONNM_LAWHEADER, "AE10039", C_CONNM_LR07, String.Empty, -1, -1, "")
                                                                End If
                                                            End If
                                                        End If

                                                        ' EU06 fills only the LR05 display string and use
                                                        ' code, through regulation type 05.
                                                        If "EU06".Equals(strEx) Then
                                                            blnNORREZA_001_Flag = True
                                                            XmlList_List = CType(XmlList_Sub(0), XmlElement).GetElementsByTagName(C_PROPERTY_195)
                                                            If XmlList_List.Count > 0 Then
                                                                If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                    db1.subExecuteDataTable(C_USELIST_SQL, Nothing, tmp_dtbUseList)
                                                                    If tmp_dtbUseList.Rows.Count <= 0 Then
                                                                        strMsg = "AE10007"
                                                                        Return False
                                                                    End If
                                                                End If
                                                                strEXEMPTION_ID = XmlList_List(0).FirstChild.NextSibling.InnerText
                                                                drResult = tmp_dtbUseList.Select("REGULATION_ID = '" + CommonUtils.P_strRegulation_Type_05 + "' AND USE_ID = '" + strEXEMPTION_ID.Replace("'", "''") + "'" + strUseKey)
                                                                If drResult.Length > 0 Then
                                                                    rowEle.LR05_Inapplicability = drResult(0)(C_DISPLAY_STRING).ToString
                                                                    rowEle.LR05用途コード = drResult(0)(C_USE_ID).ToString
                                                                Else
                                                                    Call subSetErrInfo((tmp_dtbEle.Rows.Count + 1).ToString, C_FORM_NM_IAB01, _
                                                                                           C_CONNM_LAWHEADER, "AE10039", C_CONNM_LR05, String.Empty, -1, -1, "")
                                                                End If
                                                            End If

                                                        End If

                                                        ' Scanning stops once all four codes have been seen
                                                        ' for this substance; any later legal entries of the
                                                        ' substance are not read.
                                                        If blnNORREZA_004_Flag Then
                                                            If blnNORREZA_003_Flag Then
                                                                If blnNORREZA_001_Flag Then
                                                                    If blnNORREZA_002_Flag Then
                                                                        Exit For
                                                                    End If
                                                                End If
                                                            End If
                                                        End If

                                                    End If
                                                End If
                                            Next
                                            ' Exactly one row is added per substance, after all of
                                            ' its legal entries have been processed.
                                            tmp_dtbEle.Rows.Add(rowEle.ItemArray)
                                        Next
                                    Else
                                        ' A material without substances still yields one row, with
                                        ' its substance and legal text fields blank.
                                        rowEle.物質コメント = String.Empty
                                        rowEle.含有率 = String.Empty
                                        rowEle.CAS番号 = String.Empty
                                        rowEle.物質群 = String.Empty
                                        rowEle.LR05_Inapplicability = String.Empty
                                        rowEle.LR05用途コード = String.Empty
                                        rowEle.LR07_Inapplicability = String.Empty
                                        rowEle.LR07用途コード = String.Empty
                                        rowEle.ELV_Inapplicability = String.Empty
                                        rowEle.EVL用途コード = String.Empty
                                        rowEle.RoHS_Inapplicability = String.Empty
                                        rowEle.RoHS用途コード = String.Empty
                                        tmp_dtbEle.Rows.Add(rowEle.ItemArray)
                                    End If
                                Next
                            Else
                                ' A part without materials yields one row with blank material
                                ' fields, which keeps the part visible in the output.
                                rowEle.材質コメント = String.Empty
                                rowEle.材質質量 = String.Empty
                                rowEle.材質単位 = String.Empty
                                rowEle.材質公的規格 = String.Empty
                                rowEle.材質用途 = String.Empty
                                rowEle.材質分類ID = String.Empty
                                rowEle.材質分類記号 = String.Empty
                                rowEle.材質名称 = String.Empty
                                tmp_dtbEle.Rows.Add(rowEle.ItemArray)
                            End If
                        Next

                    Else
                        ' A product without parts yields one row carrying only the product values.
                        rowEle.部品員数 = String.Empty
                        rowEle.部品名称 = String.Empty
                        tmp_dtbEle.Rows.Add(rowEle.ItemArray)
                    End If

                Next
            End If



            ' AcceptChanges marks the collected rows as unchanged. Merge with preserveChanges True
            ' and MissingSchemaAction.Ignore then copies them into dtbEle without adding any
            ' column that dtbEle lacks.
            tmp_dtbEle.AcceptChanges()
            dtbEle.Merge(tmp_dtbEle, True, MissingSchemaAction.Ignore)
            blnFLAG = True

        Catch ex As Exception
            ' Any exception ends here, including a missing value node or a non-numeric number. It
            ' is logged, stored in CommonUtils.errorContent, and reported as AE10007, with nothing
            ' merged into dtbEle.
            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            strMsg = "AE10007"
            Return False
        Finally
            ' The database is closed on every exit path, including the early Return False when a
            ' lookup table comes back empty.
            If Not db1 Is Nothing Then
                db1.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetXmlElementData(XmlDocument,DataTable,String) end " + "Return =" + CStr(True))


        End Try

        ' This line is reached only after the merge, because every failure path has already
        ' returned False.
        Return True

    End Function


End Class
