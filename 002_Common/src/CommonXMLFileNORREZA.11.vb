' Reads a compliance declaration XML file and turns it into typed DataTables for the caller, using
' the SQLite lookup tables to translate codes into display text. Both functions follow the same
' steps: open the database, load the XML, take the default namespace from the main element and
' register it as the "ns" prefix, then query only the first Product element.
' funcblnGetRegulationInfo hands the SubstanceGroup and Substance nodes to
' funcblnGetComplianceInfo and sorts what comes back. funcblnGetElementInfo walks level, part,
' material, substance and exemption nodes itself and emits one row per substance. Both collect
' rows in a local table and merge them into the ByRef table only on success; any exception or
' empty lookup sets "AE00198", returns False, and the Finally block still closes the database.
Imports System.Xml

Partial Public Class CommonXMLFileNORREZA

    ''' <summary>
    ''' SubstanceGroupタグおよびSubstanceタグより規制情報を取得する
    ''' </summary>
    ''' <param name="strXmlPath">String[Xmlパス]</param>
    ''' <param name="dtbRegulationData">DataTable[規制情報]</param>
    ''' <param name="strMsg">String[エラーメッセージのID]</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' <para>2016/11/15　新規<br/></para>
    ''' </history>
    Public Shared Function funcblnGetRegulationInfo(strXmlPath As String, ByRef dtbRegulationData As CommonDataSet.RegulationDataTableDataTable, ByRef strMsg As String) As Boolean

        ' Builds the regulation rows for the file: SubstanceGroup nodes are processed first and
        ' Substance nodes second, both against one substance-list version. The rows are then
        ' sorted and merged into dtbRegulationData. Returns True on success, or False with strMsg
        ' set.
        CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataTable,String) start")

        ' result is set to True only after the merge, so the Finally log reports False for every
        ' early Return and for the Catch path.
        Dim result As Boolean = False
        Dim dsRegulationData As CommonDataSet.RegulationDataTableDataTable
        Dim xdsmanager As XmlNamespaceManager

        ' Starts as Nothing so the Finally block can tell whether the helper was ever created
        ' before it tries to close it.
        Dim SQLiteDBHelper As SQLiteDBHelper = Nothing ' SQLiteデータベースヘルパー

        Dim xnlComplianceDeclaList As XmlNodeList
        Dim xnlComplianceList As XmlNodeList
        Dim xnlSubstanceGroupList As XmlNodeList
        Dim xnlSubstanceList As XmlNodeList
        ' Rows are gathered in this local table and reach the caller only at the merge, so a False
        ' return leaves dtbRegulationData unchanged.
        dsRegulationData = New CommonDataSet.RegulationDataTableDataTable
        Dim strNamespace As String
        Dim xmlDoc As New XmlDocument
        strNamespace = String.Empty

        Try
            ' The connection is opened before the XML is read because the version fallback and
            ' funcblnGetComplianceInfo both use this one helper; Finally closes it even after a
            ' Return inside the Try.
            SQLiteDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            SQLiteDBHelper.subOpenDB()

            ' A missing or malformed file throws here, and the Catch turns that into "AE00198".
            xmlDoc.Load(strXmlPath)

            ' Only the first element with the main tag is used; if there is none, the attribute
            ' access on the next line fails and the Catch returns False.
            xnlComplianceDeclaList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNamespace = xnlComplianceDeclaList(0).Attributes(C_TAB_XMLNS).Value
            xdsmanager = New XmlNamespaceManager(xmlDoc.NameTable)
            ' XPath 1.0 treats unprefixed names as having no namespace, so elements in the file's
            ' default namespace can only be matched through a registered prefix, as in
            ' "//ns:Product".
            xdsmanager.AddNamespace("ns", strNamespace)
            ' Every later query starts from element 0 of this list, so a second Product element in
            ' the file is ignored.
            xnlComplianceList = xmlDoc.SelectNodes("//ns:Product", xdsmanager)

            ''①-1 SubstanceGroup

            xnlSubstanceGroupList = xnlComplianceList(0).SelectNodes("ns:SubstanceGroup", xdsmanager)

            Dim xmlAttColcVer As XmlAttribute
            Dim strVerDate As String
            Dim strVerSubstanceList As String
            ' The substance database version comes from an attribute of the main element; if that
            ' attribute is absent, reading .Value throws and the Catch handles it.
            xmlAttColcVer = DirectCast(xnlComplianceDeclaList(0).Attributes(C_TAB_SUBSTANCEDATABASEVERSION), XmlAttribute)
            strVerDate = xmlAttColcVer.Value

            ' An empty version attribute falls back to the database. The fallback takes
            ' VER_SUBSTANCE_LIST from the first row of C_VERSION_SQL, and a query with no rows
            ' ends the call with "AE00198". A non-empty attribute is used as it stands.
            If String.IsNullOrEmpty(strVerDate) Then
                Dim dtVersion As DataTable = New DataTable
                SQLiteDBHelper.subExecuteDataTable(C_VERSION_SQL, Nothing, dtVersion)
                If dtVersion.Rows.Count <= 0 Then
                    strMsg = "AE00198"
                    Return False
                End If
                strVerSubstanceList = dtVersion.Rows(0).Item("VER_SUBSTANCE_LIST").ToString
            Else
                strVerSubstanceList = strVerDate
            End If

            ' Both calls append to the same dsRegulationData with the same version string, so
            ' group rows come before single-substance rows until the sort below. A False result
            ' stops the method at once.
            If Not funcblnGetComplianceInfo(xnlSubstanceGroupList, xdsmanager, SQLiteDBHelper, dsRegulationData,
                                            strMsg, strVerSubstanceList) Then
                Return False
            End If

            ''①-2 substance
            xnlSubstanceList = xnlComplianceList(0).SelectNodes("ns:Substance", xdsmanager)

            ' Substance children directly under Product are handled here, separate from the
            ' SubstanceGroup children handled above.
            If Not funcblnGetComplianceInfo(xnlSubstanceList, xdsmanager, SQLiteDBHelper, dsRegulationData,
                                           strMsg, strVerSubstanceList) Then
                Return False
            End If

            ' DefaultView.ToTable returns a copy in the view's sort order: code type descending,
            ' then CAS number and display order ascending. For example, two rows of one type with
            ' CAS numbers "7439-92-1" and "1333-82-0" come out with "1333-82-0" first. When
            ' nothing was found, one row with default values is added instead, so the caller
            ' always gets at least one row on success.
            If dsRegulationData.Rows.Count > 0 Then
                '並び替え処理
                dsRegulationData.DefaultView.Sort = "物質コード種別 DESC,規制CAS番号 ASC, 並び順 ASC"
                Dim dt As DataTable = dsRegulationData.DefaultView.ToTable
                dtbRegulationData.Merge(dt, True, MissingSchemaAction.Ignore)
            Else
                dtbRegulationData.Rows.Add()
            End If
            ''戻りを設定
            result = True

        Catch ex As Exception
            ' Any failure in parsing, XPath access or the database is logged, kept in
            ' CommonUtils.errorContent and reported as "AE00198".
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            ''DBクローズ
            If Not SQLiteDBHelper Is Nothing Then
                ' Runs after the Catch's Return as well, so the connection is released on every
                ' path out of the method.
                SQLiteDBHelper.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(String,DataTable,String) end Return =" & result)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Substanceタグが存在すれば、そこよりElement情報を取得する
    ''' </summary>
    ''' <param name="strXmlPath">String[Xmlパス]</param>
    ''' <param name="dtbElementData">DataTable[Element情報]</param>
    ''' <param name="strMsg">String[エラーメッセージのID]</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' <para>2011/05/31　新規<br/></para>
    ''' <para>2011/07/01　改修[構成追加コメント対応]<br/></para>
    ''' </history>
    Public Shared Function funcblnGetElementInfo(strXmlPath As String, ByRef dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, ByRef strMsg As String) As Boolean

        ' Flattens the ProductPart hierarchy into one IngredientInfo row per substance, or one row
        ' per material that has no substances. Each row carries the level, part and material
        ' values above it plus the regulation exemption columns. The code lookups use four
        ' DataTables that are read from SQLite on first need.
        CommonLog.Loggers.Out().Info("funcblnGetElementInfo(strXmlPath,DataTable,String) start")

        Dim result As Boolean = False
        Dim drwIngredientInfo As CommonDataSet.IngredientInfoDataTableRow
        Dim drwMatLst() As DataRow

        ' These counters are not reset inside the loops, so numbering runs across the whole file.
        ' NewClassNo counts top-level ProductPart nodes, NewPartsNo counts nested ProductPart
        ' nodes, NewQualiNo counts Material nodes, and RowNo counts output rows starting from 0.
        Dim iClassCount As Integer
        Dim iPartsCount As Integer

        Dim iQualiCount As Integer
        Dim iRowCount As Integer

        Dim xdsmanager As XmlNamespaceManager
        Dim SQLiteDBHelper As SQLiteDBHelper

        Dim xnlComplianceDeclaList As XmlNodeList
        Dim xnlComplianceList As XmlNodeList
        Dim xnlProductPartList As XmlNodeList
        Dim xnlMaterialList As XmlNodeList
        Dim xnlSubstanceList As XmlNodeList
        Dim xnlExemptionsList As XmlNodeList

        Dim subProductPart As XmlNode
        Dim subMatMassPercent As XmlNode
        Dim subMass As XmlNode
        Dim subUniqueID As XmlNode
        Dim subExemption As XmlNode

        Dim strComment As String

        Dim arrComment() As String
        Dim strExcepDescription As String

        Dim strClassID As String = String.Empty
        Dim strClassCode As String = String.Empty
        Dim strMatID As String = String.Empty
        Dim strMatName As String = String.Empty
        Dim strWork As String = String.Empty
        Dim strWorkElvAppExp As String = String.Empty

        ' The four lookup tables start empty and are each filled by their query the first time a
        ' value needs them. Later lookups reuse the same rows for the rest of the call.
        Dim tblWork As DataTable = New DataTable
        Dim tblWorkReg As DataTable = New DataTable
        Dim tblSubstance As DataTable = New DataTable
        Dim tblMatList As DataTable = New DataTable
        Dim dtbInfo As CommonDataSet.IngredientInfoDataTableDataTable

        ' Output rows collect here and are merged into dtbElementData only after the whole walk
        ' succeeds.
        dtbInfo = New CommonDataSet.IngredientInfoDataTableDataTable
        SQLiteDBHelper = Nothing

        Dim strNamespace As String ''2017/05/09 NameSpaceを取得
        strNamespace = String.Empty

        Dim xmlDoc As New XmlDocument
        Dim lstComplianceDeclaList As New List(Of XmlNode)

        Dim strExcepElvAppExp As String = String.Empty ''2017/08/07  問No.77

        Dim blnIsGoodForExaminationFalg As Boolean ''2017/06/28 No.83_PT_情報区分のEXamination非表示対応
        blnIsGoodForExaminationFalg = False

        Try

            SQLiteDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            SQLiteDBHelper.subOpenDB()

            ' Creates a row template before the loop; the loop replaces it for each level.
            drwIngredientInfo = dtbInfo.NewIngredientInfoDataTableRow ''2017/05/08 dtbIngredientInfo から dtbInfoへ変更

            xmlDoc.Load(strXmlPath)

            xnlComplianceDeclaList = xmlDoc.GetElementsByTagName(C_TAB_MAIN)
            strNamespace = xnlComplianceDeclaList(0).Attributes(C_TAB_XMLNS).Value
            xdsmanager = New XmlNamespaceManager(xmlDoc.NameTable)
            xdsmanager.AddNamespace("ns", strNamespace)
            xnlComplianceList = xmlDoc.SelectNodes("//ns:Product", xdsmanager)

            ' Direct ProductPart children of the first Product are the levels; their own
            ' ProductPart children are treated as parts.
            xnlProductPartList = xnlComplianceList(0).SelectNodes("ns:ProductPart", xdsmanager)

            For Each xnde As XmlNode In xnlProductPartList

                lstComplianceDeclaList.Clear()

                '' Productの値をセット
                drwIngredientInfo = dtbInfo.NewIngredientInfoDataTableRow  ''2017/05/08 dtbIngredientInfo から dtbInfoへ変更

                With drwIngredientInfo

                    '1.階層員数
                    If "0".Equals(xnde.Attributes(C_TAB_NUMBEROFUNITS).Value) Then
                        .階層員数 = String.Empty
                    Else
                        .階層員数 = CommonUtils.convertDecimalNumber(xnde.Attributes(C_TAB_NUMBEROFUNITS).Value, 1)
                        .階層員数 = funcToRoundUp(.階層員数)
                    End If

                    '2.階層名称
                    subProductPart = xnde.SelectNodes("ns:ProductID", xdsmanager)(0)
                    .階層名称 = subProductPart.Attributes(C_TAB_NAME).Value

                    iClassCount = iClassCount + 1
                    .NewClassNo = iClassCount

                    ' Nested ProductPart nodes under the level are the parts, and each one
                    ' contributes its own materials.
                    xnlMaterialList = xnde.SelectNodes("ns:ProductPart", xdsmanager)

                    For Each xndeMaterial As XmlNode In xnlMaterialList

                        subProductPart = xndeMaterial.SelectNodes("ns:ProductID", xdsmanager)(0)

                        ' Unlike the level count, the part count has no "0" check, so a zero goes
                        ' through convertDecimalNumber and funcToRoundUp.
                        .部品員数 = CommonUtils.convertDecimalNumber(xndeMaterial.Attributes(C_TAB_NUMBEROFUNITS).Value, 1)

                        .部品員数 = funcToRoundUp(.部品員数)

                        .部品名称 = subProductPart.Attributes(C_TAB_NAME).Value

                        ' For Each evaluates its collection once, so reusing this variable for the
                        ' part's Material children does not change which parts the loop above
                        ' visits.
                        xnlMaterialList = xndeMaterial.SelectNodes("ns:Material", xdsmanager)

                        iPartsCount = iPartsCount + 1
                        .NewPartsNo = iPartsCount

                        For Each xndeSubMaterial As XmlNode In xnlMaterialList
                            ' Cleared per material so that a lookup miss leaves empty names rather
                            ' than the previous material's names.
                            strClassID = String.Empty
                            strClassCode = String.Empty
                            strMatName = String.Empty
                            strMatID = String.Empty
                            strComment = xndeSubMaterial.Attributes(C_TAB_COMMENT).Value
                            ' A comment such as "M01@C2@STD@note" splits into material ID "M01",
                            ' class code "C2", public standard "STD" and comment "note".
                            arrComment = strComment.Split("@"c)

                            ' Any field count other than exactly four clears all four material
                            ' columns and leaves the ID and class code empty, which skips the
                            ' database lookup below.
                            If arrComment.Length = 4 Then
                                'MaterialName
                                .材質分類ID = arrComment(0)
                                strMatID = arrComment(0)
                                'Class Symbol
                                strClassCode = arrComment(1)
                                .材質分類記号 = strClassCode
                                ' Classification
                                .材質公的規格 = arrComment(2)
                                ' Classification
                                .材質コメント = arrComment(3)
                            Else
                                .材質分類ID = String.Empty
                                .材質分類記号 = String.Empty
                                .材質公的規格 = String.Empty
                                .材質コメント = String.Empty
                            End If


                            ' The lookup runs when either the material ID or the class code is
                            ' present; the absent one simply finds no match.
                            If Not String.IsNullOrWhiteSpace(strMatID) OrElse
                                   Not String.IsNullOrWhiteSpace(strClassCode) Then

                                'tblMatList読込 
                                If tblMatList.Rows.Count <= 0 Then
                                    SQLiteDBHelper.subExecuteDataTable(C_MATLST_SQL, Nothing, tblMatList)
                                    If tblMatList.Rows.Count <= 0 Then
                                        'Material list テーブルを取得できなかった場合、処理を終わる 
                                        strMsg = "AE00198"
                                        Return False
                                    End If
                                End If

                                'check the material name  
                                drwMatLst = tblMatList.Select("MATERIAL_ID ='" & strMatID.Replace("'", "''") & "'")
                                If drwMatLst.Length > 0 Then
                                    ' The column is chosen by the UI language. Any language other
                                    ' than these three leaves the name empty.
                                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                                        strMatName = drwMatLst(0).Item(C_MATERIAL_NMC).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                        strMatName = drwMatLst(0).Item(C_MATERIAL_NMJ).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                        strMatName = drwMatLst(0).Item(C_MATERIAL_NME).ToString
                                    End If
                                End If

                                'check the class name  
                                drwMatLst = tblMatList.Select("CLASS_ID = '" & strClassCode.Replace("'", "''") & "'")
                                If drwMatLst.Length > 0 Then
                                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                                        strClassID = drwMatLst(0).Item(C_CLASS_SYMBOL_C).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                        strClassID = drwMatLst(0).Item(C_CLASS_SYMBOL_J).ToString
                                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                        strClassID = drwMatLst(0).Item(C_CLASS_SYMBOL_E).ToString
                                    End If
                                End If
                            End If


                            '2.材質名称
                            .材質名称 = strClassID
                            '2.IEC_MATERIAL_ID対応
                            .材質用途 = strMatName
                            '材質質量の単位処理
                            subMass = xndeSubMaterial.SelectNodes("ns:Mass", xdsmanager)(0)

                            .材質質量 = CommonUtils.convertDecimalNumber(subMass.Attributes(C_TAB_MASSVALUE).Value, 1)
                            ' -- 20170301 Change UnitOfMeasure attribute to unitOfMeasure
                            .材質単位 = subMass.Attributes(C_TAB_UNITOFMEASURE).Value
                            ' -- 20170228 Material Mass 単位設定 -- Start
                            SubConvertMaterialMassUnitMgToUg(.材質質量, .材質単位)
                            ' -- 20170228 Material Mass 単位設定 -- End

                            'Qualifications tag
                            xnlSubstanceList = xndeSubMaterial.SelectNodes("ns:Substance", xdsmanager)
                            ' Counted per material, so all substance rows of one material share
                            ' the same NewQualiNo.
                            iQualiCount += 1
                            .NewQualiNo = iQualiCount

                            ' A material without Substance children still yields one row. That row
                            ' has every substance and regulation column blanked so the material
                            ' appears on its own.
                            If xnlSubstanceList.Count = 0 Then

                                strWork = String.Empty : strWorkElvAppExp = String.Empty
                                .物質群 = String.Empty
                                .物質コメント = String.Empty
                                .CAS番号 = String.Empty
                                .含有率 = String.Empty
                                .任意報告物質該当 = False
                                .LR01_Inapplicability = String.Empty
                                .LR02_Inapplicability = String.Empty
                                .ELV_Inapplicability = String.Empty
                                .ELV選択条件区分 = 0
                                .ELV適用除外期間 = 0
                                .RoHS_Inapplicability = String.Empty
                                .RoHS選択条件区分 = 0
                                .RoHS適用除外期間 = 0
                                .LR05_Inapplicability = String.Empty
                                .LR06_Inapplicability = String.Empty
                                .LR07_Inapplicability = String.Empty
                                .IC01_Inapplicability = String.Empty
                                .IC02_Inapplicability = String.Empty
                                .LR01用途コード = String.Empty
                                .LR02用途コード = String.Empty
                                .RoHS用途コード = String.Empty
                                .EVL用途コード = String.Empty
                                .LR05用途コード = String.Empty
                                .LR06用途コード = String.Empty
                                .LR07用途コード = String.Empty
                                .IC01用途コード = String.Empty
                                .IC02用途コード = String.Empty

                                ' The current counter is stored before the increment, so the first
                                ' row in the table gets RowNo 0.
                                .RowNo = iRowCount
                                iRowCount += 1
                                dtbInfo.Rows.Add(drwIngredientInfo.ItemArray)

                            Else
                                ' Each Substance becomes its own output row, built on top of the
                                ' level, part and material values already in the template.
                                For Each xndeSubstance As XmlNode In xnlSubstanceList
                                    'check the regulation name
                                    strWork = String.Empty : strWorkElvAppExp = String.Empty

                                    ' The display strings, use codes, the ELV/RoHS class and
                                    ' period flags and RoHS全カテゴリー are reset per substance.
                                    .ELV選択条件区分 = 0
                                    .ELV適用除外期間 = 0
                                    .RoHS選択条件区分 = 0
                                    .RoHS適用除外期間 = 0
                                    .RoHS全カテゴリー = 0
                                    .LR01_Inapplicability = String.Empty
                                    .LR02_Inapplicability = String.Empty
                                    .ELV_Inapplicability = String.Empty
                                    .RoHS_Inapplicability = String.Empty
                                    .LR05_Inapplicability = String.Empty
                                    .LR06_Inapplicability = String.Empty
                                    .LR07_Inapplicability = String.Empty
                                    .IC01_Inapplicability = String.Empty
                                    .IC02_Inapplicability = String.Empty
                                    .LR01用途コード = String.Empty
                                    .LR02用途コード = String.Empty
                                    .RoHS用途コード = String.Empty
                                    .EVL用途コード = String.Empty
                                    .LR05用途コード = String.Empty
                                    .LR06用途コード = String.Empty
                                    .LR07用途コード = String.Empty
                                    .IC01用途コード = String.Empty
                                    .IC02用途コード = String.Empty
                                    ' The XML Name is the default substance group text; it is
                                    ' replaced below only when the substance table has a row for
                                    ' the CAS number.
                                    strWork = xndeSubstance.Attributes(C_TAB_NAME).Value
                                    'Added Area------------------------
                                    strComment = xndeSubstance.Attributes(C_TAB_COMMENT).Value
                                    arrComment = strComment.Split("@"c)

                                    ' A comment such as "note@1" gives 物質コメント "note" and sets
                                    ' 任意報告物質該当 to True. Any other field count blanks the comment
                                    ' and sets the flag to False.
                                    If arrComment.Length = 2 Then
                                        '物質コメント
                                        .物質コメント = arrComment(0)
                                        If "1".Equals(arrComment(1)) Then
                                            '報告該当
                                            .任意報告物質該当 = True
                                        ElseIf "0".Equals(arrComment(1)) Then
                                            '報告非該当
                                            .任意報告物質該当 = False
                                        End If
                                    Else
                                        .物質コメント = String.Empty
                                        .任意報告物質該当 = False
                                    End If

                                    'Added Area------------------------

                                    '5.CAS番号
                                    subUniqueID = xndeSubstance.SelectNodes("ns:UniqueID", xdsmanager)(0)
                                    strWorkElvAppExp = subUniqueID.Attributes(C_TAB_IDENTITY).Value
                                    .CAS番号 = strWorkElvAppExp

                                    '4.物質群
                                    If Not String.IsNullOrEmpty(strWorkElvAppExp) Then
                                        '20170502 全データ取得 -- START
                                        If tblSubstance.Rows.Count <= 0 Then
                                            ' The substance table is read once per call; an empty
                                            ' result stops the call with "AE00198".
                                            SQLiteDBHelper.subExecuteDataTable(C_SUBSTANCE_SQL, Nothing, tblSubstance)
                                            If tblSubstance.Rows.Count <= 0 Then
                                                'Substanceテーブルを取得できなかった場合、処理を終わる 
                                                strMsg = "AE00198"
                                                Return False
                                            End If
                                        End If
                                        '20170502 全データ取得 -- END

                                        drwMatLst = tblSubstance.Select("CHEMICAL_CD = '" & strWorkElvAppExp.Replace("'", "''") & "'")
                                        If drwMatLst.Length > 0 Then
                                            If CommonUtils.P_strLanName.Equals("Chinese") Then
                                                strWork = drwMatLst(0).Item(C_SUBSTANCE_NMC).ToString
                                            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                                                strWork = drwMatLst(0).Item(C_SUBSTANCE_NMJ).ToString
                                            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                                                strWork = drwMatLst(0).Item(C_SUBSTANCE_NME).ToString
                                            End If
                                        End If

                                    End If

                                    .物質群 = strWork

                                    '6.含有率
                                    subMatMassPercent = xndeSubstance.SelectNodes("ns:MatMassPercent", xdsmanager)(0)

                                    ' As with the level count, only the exact text "0" is shown as
                                    ' blank; other values are converted by convertDecimalNumber.
                                    If "0".Equals(subMatMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value) Then
                                        .含有率 = String.Empty
                                    Else
                                        .含有率 = CommonUtils.convertDecimalNumber(subMatMassPercent.Attributes(C_TAB_VALMASSPERCENT).Value, 1)
                                    End If

                                    'Exemptionsタブ
                                    xnlExemptionsList = xndeSubstance.SelectNodes("ns:Exemptions", xdsmanager)
                                    ' Every Exemptions element is visited in document order, and
                                    ' each can fill one regulation's column pair. A later one for
                                    ' the same regulation overwrites an earlier one.
                                    If xnlExemptionsList.Count > 0 Then
                                        ' Exemption タグが存在すれば、
                                        For Each xnlExemptions As XmlNode In xnlExemptionsList
                                            ' Only the first Exemption inside each Exemptions
                                            ' element is read. Its Identity becomes the use code
                                            ' and its Description is the lookup key.
                                            subExemption = xnlExemptions.SelectNodes("ns:Exemption", xdsmanager)(0)
                                            strExcepDescription = subExemption.Attributes(C_TAB_IDENTITY).Value

                                            ' A missing Description attribute throws and ends the
                                            ' call through the Catch; an empty one leaves the
                                            ' regulation columns untouched.
                                            If Not String.IsNullOrEmpty(subExemption.Attributes(C_TAB_DESCRIPTION).Value) Then
                                                strExcepElvAppExp = subExemption.Attributes(C_TAB_DESCRIPTION).Value
                                            Else
                                                strExcepElvAppExp = String.Empty
                                            End If

                                            ' Both the identity and the description must be
                                            ' non-empty before any table is loaded or searched.
                                            If Not String.IsNullOrEmpty(strExcepDescription) AndAlso
                                                    Not String.IsNullOrEmpty(strExcepElvAppExp) Then
                                                ' tblWork読込 
                                                If tblWork.Rows.Count <= 0 Then
                                                    ' The use list is loaded on the first usable
                                                    ' exemption; an empty result ends the call with
                                                    ' "AE00198".
                                                    SQLiteDBHelper.subExecuteDataTable(C_USELIST_SQL, Nothing, tblWork)
                                                    If tblWork.Rows.Count <= 0 Then
                                                        'Use listテーブルを取得できなかった場合、処理を終わる 
                                                        strMsg = "AE00198"
                                                        Return False
                                                    End If
                                                End If

                                                ' tblWorkReg読込 
                                                If tblWorkReg.Rows.Count <= 0 Then
                                                    ' This table must also return rows on first load; an
                                                    ' empty result from C_REGULATION_SQL stops the call
                                                    ' with "AE00198".
                                                    SQLiteDBHelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, tblWorkReg)
                                                    If tblWorkReg.Rows.Count <= 0 Then
                                                        'Regulationテーブルを取得できなかった場合、処理を終わる 
                                                        strMsg = "AE00198"
                                                        Return False
                                                    End If
                                                End If
                                                ' The use-list row is found by its DESCRIPTION text.
                                                ' Its REGULATION_ID then decides which of the nine
                                                ' column pairs receives the display string and the
                                                ' identity code. A description that matches nothing
                                                ' leaves all of them as reset above.
                                                drwMatLst = tblWork.Select("DESCRIPTION = '" & strExcepElvAppExp.Replace("'", "''") & "'")
                                                If drwMatLst.Length > 0 Then
                                                    ' Equals with an Object argument is True only when
                                                    ' the column holds a String with the same text.
                                                    If CommonUtils.P_strRegulation_Type_01.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then


                                                        .LR01_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString
                                                        .LR01用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_02.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then


                                                        .LR02_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .LR02用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_03.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then


                                                        ' ELV condition class: the no-exemption use code
                                                        ' gives 1, the below-threshold use code gives 2, and
                                                        ' any other code leaves 0 and sets the period flag
                                                        ' instead.
                                                        .ELV選択条件区分 = 0
                                                        .ELV適用除外期間 = 0
                                                        If C_USE_ID_NO_EXEMPTION.Equals(strExcepDescription) Then
                                                            .ELV選択条件区分 = 1
                                                        ElseIf C_USE_ID_BELOW_THRESHOLD.Equals(strExcepDescription) Then
                                                            .ELV選択条件区分 = 2
                                                        Else
                                                            ' The effective and term dates are compared as text
                                                            ' with today formatted by C_FORMAT_DATE. Strictly
                                                            ' between them gives 1, and anything else, including
                                                            ' a date equal to today, gives 2. And evaluates both
                                                            ' sides, and a null date makes CStr throw into the
                                                            ' Catch.
                                                            If CStr(drwMatLst(0).Item(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And
                                                                    CStr(drwMatLst(0).Item(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE) Then
                                                                .ELV適用除外期間 = 1
                                                            Else
                                                                .ELV適用除外期間 = 2
                                                            End If
                                                        End If


                                                        .ELV_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .EVL用途コード = strExcepDescription
                                                    ElseIf CommonUtils.P_strRegulation_Type_04.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then


                                                        ' RoHS follows the same rules as ELV: 1 for no
                                                        ' exemption, 2 for below threshold, otherwise a
                                                        ' period flag of 1 inside the date window and 2
                                                        ' outside it.
                                                        .RoHS選択条件区分 = 0
                                                        .RoHS適用除外期間 = 0
                                                        If C_USE_ID_NO_EXEMPTION.Equals(strExcepDescription) Then
                                                            .RoHS選択条件区分 = 1
                                                        ElseIf C_USE_ID_BELOW_THRESHOLD.Equals(strExcepDescription) Then
                                                            .RoHS選択条件区分 = 2
                                                        Else
                                                            If CStr(drwMatLst(0).Item(C_EFFECTIVE_DATE)) < Now.ToString(C_FORMAT_DATE) And
                                                                    CStr(drwMatLst(0).Item(C_TERM_DATE)) > Now.ToString(C_FORMAT_DATE) Then
                                                                .RoHS適用除外期間 = 1
                                                            Else
                                                                .RoHS適用除外期間 = 2
                                                            End If
                                                        End If

                                                        .RoHS_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .RoHS用途コード = strExcepDescription
                                                        ' The category marks whether the exemption covers
                                                        ' all categories (1) or the category 8/9 set (2);
                                                        ' any other value keeps the 0 set when the substance
                                                        ' loop reset it.
                                                        If C_ROHS_CATEGORY_ALL.Equals(CStr(drwMatLst(0).Item(C_CATEGORY))) Then
                                                            .RoHS全カテゴリー = 1
                                                        ElseIf C_ROHS_CATEGORY_89.Equals(CStr(drwMatLst(0).Item(C_CATEGORY))) Then
                                                            .RoHS全カテゴリー = 2
                                                        End If
                                                    ElseIf CommonUtils.P_strRegulation_Type_05.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then

                                                        ' The remaining regulations carry only a display
                                                        ' string and a use code, with no condition or period
                                                        ' flags.
                                                        .LR05_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .LR05用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_06.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then

                                                        .LR06_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .LR06用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_07.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then

                                                        .LR07_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .LR07用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_08.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then

                                                        .IC01_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .IC01用途コード = strExcepDescription


                                                    ElseIf CommonUtils.P_strRegulation_Type_09.Equals(drwMatLst(0).Item(C_REGULATION_ID)) Then

                                                        .IC02_Inapplicability = drwMatLst(0).Item(C_DISPLAY_STRING).ToString  '用途
                                                        .IC02用途コード = strExcepDescription


                                                    End If

                                                End If

                                            End If
                                        Next

                                    End If
                                    ' common phasing template 
                                    .RowNo = iRowCount
                                    iRowCount += 1
                                    ' Rows.Add copies the current ItemArray, so the single row
                                    ' object is reused as a template for every row. Any field not
                                    ' reassigned for this substance keeps the value from the
                                    ' previous row. This applies to 任意報告物質該当 when its flag text is
                                    ' neither 0 nor 1.
                                    dtbInfo.Rows.Add(drwIngredientInfo.ItemArray)
                                Next
                            End If
                        Next

                    Next
                End With
            Next


            ' A lone row is blanked back to new-row defaults, with its three group numbers set to
            ' 1, only when blnIsGoodForExaminationFalg is True.
            If dtbInfo.Rows.Count = 1 Then

                If blnIsGoodForExaminationFalg Then ''2017/06/28 No.83_PT_情報区分のEXamination非表示対応
                    dtbInfo(0).ItemArray = dtbInfo.NewIngredientInfoDataTableRow.ItemArray
                    dtbInfo(0).NewClassNo = 1
                    dtbInfo(0).NewPartsNo = 1
                    dtbInfo(0).NewQualiNo = 1
                End If

            End If

            ' With preserveChanges True and MissingSchemaAction.Ignore, columns the caller's table
            ' lacks are dropped and the caller's pending values are kept.
            dtbElementData.Merge(dtbInfo, True, MissingSchemaAction.Ignore)
            ''戻り値を設定
            result = True

        Catch ex As Exception
            ' Exceptions, such as a missing attribute or child node or a null date, end up here
            ' and are reported as "AE00198" after logging.
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False

        Finally
            ''DBクローズ
            If Not SQLiteDBHelper Is Nothing Then
                ' Closes the connection on every path, including the Returns made when a lookup
                ' table is empty.
                SQLiteDBHelper.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("funcblnGetElementInfo(strXmlPath,DataTable,String) end Return =" & result)
        End Try

        Return result

    End Function

#Region "定数"







    ''2017/05/08 変数定数化

#End Region

End Class
