Option Strict Off

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports log4net
Imports System.Data.SQLite
Imports System.IO.Compression

Imports Common.CommonAPI
Imports Common.CommonDataSet

Partial Public Class CommonXMLFileNORREZA


    ''' <summary>
    ''' Builds the IEC 62474 regulation rows for one product from its 600 and 700 rows, sets the
    ''' product's content judgment, writes the file and appends the product to dtbProductData.
    ''' Returns False with strMsg "AE10007" when a needed master table is empty, and also returns
    ''' False when file creation fails.
    ''' </summary>
    Private Shared Function funcblnJGPSSIConvert(ByRef dtb300Error As CommonDataSet.ErrorDataTableDataTable, _
                                                  ByRef dtbLineCode600 As CommonDataSet.UsePartDataTableDataTable, _
                                                  ByRef dtbLineCode700 As CommonDataSet.SubstanceDataTableDataTable, _
                                                  ByRef dtbFormAreaInfo As CommonDataSet.RegulationDataTableDataTable, _
                                                  ByVal struBaseInfo As CommonXMLFileNORREZA.struBaseInfo, _
                                                  ByRef dtbProductData As CommonDataSet.ProductDataTableDataTable, _
                                                  ByRef struClientData As CommonXMLFileNORREZA.struClientInfo, _
                                                  ByRef struPublisher As CommonXMLFileNORREZA.struPublisherInfo, _
                                                  ByRef drProduct As CommonDataSet.ProductDataTableRow, _
                                                  ByVal intIdx As Integer, _
                                                  ByRef arrErrList As List(Of String), _
                                                  ByRef strMsg As String) As Boolean
        ' The working tables are declared here and created empty below. dtbCase,
        ' dtbTempAreaSubstance, dtbUseList and dtbTempRegulation are filled by a query only while
        ' they hold no rows. None of them is cleared later, so each is read at most once per call.
        ' dtbTemp differs, because it is cleared after every use.
        Dim intJ As Integer
        Dim drTemp As DataRow
        Dim drDeletePart() As DataRow
        Dim drArea() As DataRow
        Dim drUsePart() As DataRow
        Dim drSubstance() As DataRow
        Dim drDeleteUse() As DataRow
        Dim drSetAreaInfo As CommonDataSet.RegulationDataTableRow
        Dim drAreaSubstance As CommonDataSet.SubstanceDataTableRow
        Dim dtbUseList As DataTable
        Dim dtbTempAreaSubstance As DataTable
        Dim dtbTempRegulation As DataTable
        Dim dtbCase As DataTable
        Dim dtbTempUse As DataTable
        Dim drInput As DataRow()
        Dim dtbIngredientInfoDataTable As CommonDataSet.IngredientInfoDataTableDataTable
        Dim drErr() As DataRow
        Dim dtbErrWork As CommonDataSet.ErrorDataTableDataTable
        Dim dtbTemp As DataTable
        Dim dtbJGPSSITempData As CommonDataSet.RegulationDataTableDataTable
        Dim dtbTempData As CommonDataSet.RegulationDataTableDataTable

        '' JGPのリストORSSIのリストを判断するフラグー
        Dim blnJGPSSIFlg As Boolean

        ' dtbTempData gathers the finished rows of every regulation for this product, and the file
        ' is built from it. dtbJGPSSITempData holds only the rows of the regulation now being
        ' processed, and it is merged into dtbTempData at the end of each pass.
        dtbTempData = New CommonDataSet.RegulationDataTableDataTable
        dtbJGPSSITempData = New CommonDataSet.RegulationDataTableDataTable
        ' No rows are added to this table anywhere in this method, so it reaches
        ' funcblnCreatIECFile exactly as created here.
        dtbIngredientInfoDataTable = New CommonDataSet.IngredientInfoDataTableDataTable
        ' DataTable is a reference type, so dtbErrWork and dtb300Error are the same table. Every
        ' row removed or renumbered through dtbErrWork, and the Clear at the end, act on the
        ' caller's table.
        dtbErrWork = dtb300Error
        dtbTemp = New DataTable
        dtbTempUse = New DataTable
        dtbTempRegulation = New DataTable
        dtbTempAreaSubstance = New DataTable
        dtbUseList = New DataTable
        ' A new DataTable has no rows, so whenever intIdx is not 0 the empty check on dtbCase
        ' below is true and its query runs once.
        dtbCase = New DataTable
        ' Each row array that the code later reads is first assigned by a Select.
        drInput = Nothing
        drDeleteUse = Nothing
        drDeletePart = Nothing
        drErr = Nothing
        drSubstance = Nothing
        drUsePart = Nothing
        drArea = Nothing

        Dim strDisplay As String = String.Empty
        Dim strAbb As String = String.Empty
        Dim strOut As String = String.Empty
        Dim strRegulationId As String = String.Empty
        Dim strUseId As String = String.Empty
        Dim strComment As String = String.Empty
        ' strYnFalg holds the running content judgment for one regulation. It is reset to "N" for
        ' every regulation, and from there it can only become empty or C_TAB_ABOVELEVEL_ENTRY.
        Dim strYnFalg As String = "N"
        ' intCodeIndex is a zero-based position in dtbLineCode600. It is used both to find the
        ' linked 700 rows and to match error rows by 行番号.
        Dim intCodeIndex As Integer = 0

        Dim dbhelper As SQLiteDBHelper = Nothing
        blnJGPSSIFlg = False

        ' The database path is P_strDataPath and P_strDbName joined with no separator. Every
        ' Return in this method, the early error returns included, calls subCloseDB first.
        dbhelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
        dbhelper.subOpenDB()

        '' 情報初期化
        drSetAreaInfo = dtbJGPSSITempData.NewRegulationDataTableRow

        ' When intIdx is 0, nothing is converted and the method returns True. The database is
        ' still opened and then closed.
        If (intIdx <> 0) Then
            ''''''''''''''''''''''''''''''''''''''' start 2014/10/16 iPad機能改善(通信量削減) ADD ''''''''''''''''''''''''''''''''''''''''''''''
            '' 初回のみタブ用中位レベルテーブルを取得する
            If dtbCase.Rows.Count <= 0 Then
                ' C_CON_USEYN_SQL supplies the case rows. The code below reads their AREA_ID,
                ' NS_REPORT_ID, C_USE_ID and YN_FALG columns.
                dbhelper.subExecuteDataTable(C_CON_USEYN_SQL, Nothing, dtbCase)

                ''更新データ（タブ用中位レベル）が存在しない場合、エラー
                If dtbCase.Rows.Count <= 0 Then
                    ' The same code "AE10007" is returned when any of the four master queries
                    ' comes back empty, so strMsg alone does not say which table was empty.
                    strMsg = "AE10007"
                    dbhelper.subCloseDB()
                    Return False
                End If
            End If

            '''''''''''''''''''''''''''''''''''''''' end 2014/10/16 iPad機能改善(通信量削減) ADD ''''''''''''''''''''''''''''''''''''''''''''''

            For Each itemFormArea As CommonDataSet.RegulationDataTableRow In dtbFormAreaInfo

                ' The flag marks that this regulation already holds a row, so placeholders are
                ' added at most once.
                blnJGPSSIFlg = False

                ' The previous regulation's rows were merged into dtbTempData before this Clear.
                ' Clearing keeps the placeholder checks below limited to the current regulation.
                dtbJGPSSITempData.Clear()

                ' Each regulation's judgment starts again at "N", whatever earlier regulations
                ' ended with.
                strYnFalg = "N"

                ' strComment is rebuilt for each regulation from the use IDs of its stored
                ' entries.
                strComment = String.Empty
                ''条件該当する行をフラグを設置
                drDeleteUse = dtbCase.Select("AREA_ID = 'IEC62474' AND NS_REPORT_ID = '" & itemFormArea.規制新スキーム報告ID & "'")
                ' The report ID is placed inside quotes in the filter text. Only case rows for
                ' AREA_ID 'IEC62474' are considered.
                If drDeleteUse.Length > 0 Then
                    ' Each case row supplies the use ID that selects 600 rows and conversion rows,
                    ' plus a YN_FALG that moves the judgment. Several case rows for one regulation
                    ' all add entries to the same dtbJGPSSITempData.
                    For Each DrT In drDeleteUse
                        ' Reset to the regulation row once per use ID. Fields that are not
                        ' reassigned below keep values from earlier 600 rows and substances under
                        ' the same use ID.
                        drSetAreaInfo.ItemArray = itemFormArea.ItemArray

                        ' Wherever 用途コードID is set below, strUseId has already been replaced by the
                        ' conversion row's own C_USE_ID, so the stored ID comes from the
                        ' conversion row and not from this case row.
                        strUseId = DrT.Item(C_USE_ID).ToString()

                        ''前の使用用途レベルと一致する行を探す
                        drUsePart = dtbLineCode600.Select("使用用途分類コード = '" & DrT.Item(C_USE_ID).ToString() & "'")
                        ' 600 rows are matched on 使用用途分類コード equal to the case row's use ID. With
                        ' no match, the Else branch adds at most one placeholder.
                        If drUsePart.Length > 0 Then
                            ' Each matching 600 row is processed once for every conversion row of
                            ' the use ID, through the intJ loop below.
                            For Each DrK As CommonDataSet.UsePartDataTableRow In drUsePart
                                ' Master tables are read on first need and reused for the rest of
                                ' the call.
                                If dtbTempAreaSubstance.Rows.Count <= 0 Then
                                    ' C_CON_USE_SQL gives the conversion rows. They are searched
                                    ' by JGP_USE and supply the REGULATION_ID and USE_ID used to
                                    ' build 規制用途コード.
                                    dbhelper.subExecuteDataTable(C_CON_USE_SQL, Nothing, dtbTempAreaSubstance)

                                    ''更新データ（タブ用中位レベル）が存在しない場合、エラー
                                    If dtbTempAreaSubstance.Rows.Count <= 0 Then
                                        strMsg = "AE10007"
                                        dbhelper.subCloseDB()
                                        Return False
                                    End If
                                End If

                                ' Each conversion row for this use ID gives one pass of the loop
                                ' below. A 600 row that takes its amounts from itself and has two
                                ' conversion rows therefore yields two entries, one per regulation
                                ' and use pair.
                                drDeletePart = dtbTempAreaSubstance.Select("JGP_USE = '" & DrT.Item(C_USE_ID).ToString() & "'")
                                ' The bound runs one past the last index on purpose. With no
                                ' M_CONV_USE rows it still makes a single pass at intJ = 0, so the
                                ' 600 row is recorded, and every drDeletePart(intJ) access below
                                ' is guarded by Length > 0. With rows present it exits before intJ
                                ' reaches Length.
                                For intJ = 0 To drDeletePart.Length
                                    ' With three conversion rows the passes run at intJ = 0, 1 and
                                    ' 2 and leave at 3. With none, the first test is false and the
                                    ' single pass at 0 goes ahead.
                                    If (drDeletePart.Length > 0 And intJ = drDeletePart.Length) Then
                                        ' Exit For leaves only the intJ loop, and the next 600 row
                                        ' in drUsePart follows.
                                        Exit For
                                    End If

                                    ' Rows whose use and part are both "-" take amounts per
                                    ' substance from table 700. Other rows take them from the A17
                                    ' substance or from the 600 row itself.
                                    If ("-".Equals(DrK.使用用途) AndAlso "-".Equals(DrK.使用部位)) Then

                                        ' 700 rows link to their 600 row through 使用用途単位行, which
                                        ' holds the 600 row's zero-based position as text. The
                                        ' Select compares it as a quoted string.
                                        intCodeIndex = dtbLineCode600.Rows.IndexOf(DrK)

                                        '' 使用用途単位行が同じテーブル７００のデーターを取得
                                        drSubstance = dtbLineCode700.Select("使用用途単位行 = '" & intCodeIndex & "'")
                                        ' With no linked substances, the Else branch stores at
                                        ' most one placeholder and skips the shared add at the
                                        ' bottom of the loop.
                                        If drSubstance.Length > 0 Then

                                            ' Every substance reuses drSetAreaInfo, so any value
                                            ' not overwritten for one substance carries over from
                                            ' the substance before it.
                                            For intI As Integer = 0 To drSubstance.Length - 1
                                                ' The Select returns plain DataRow objects.
                                                ' Assigning one to the typed SubstanceDataTableRow
                                                ' variable compiles because Option Strict is Off,
                                                ' and it works at run time because the rows come
                                                ' from the typed 700 table.
                                                drAreaSubstance = drSubstance(intI)

                                                ' For report ID "00007", a substance's values are
                                                ' taken only when its CAS number matches a row from
                                                ' C_AREA_SUBSTANCE. With no match, the values left
                                                ' from the regulation row or the previous substance
                                                ' are still stored for it below.
                                                If itemFormArea.規制新スキーム報告ID.Equals("00007") Then
                                                    ' This test is true for each substance, because
                                                    ' dtbTemp is cleared at the end of this block.
                                                    If dtbTemp.Rows.Count <= 0 Then
                                                        ' The rows of C_AREA_SUBSTANCE are scanned for a
                                                        ' CAS_NO equal to this substance's CASNo.
                                                        dbhelper.subExecuteDataTable(C_AREA_SUBSTANCE, Nothing, dtbTemp)
                                                        For Each drTemp In dtbTemp.Rows
                                                            ' Item returns Object, so this is Object.Equals on
                                                            ' the column value, and a DBNull CAS_NO never equals
                                                            ' a string. If two rows share the CAS number, this
                                                            ' block runs twice and the use ID goes into
                                                            ' strComment twice, but the substance is still
                                                            ' stored once.
                                                            If drTemp.Item("CAS_NO").Equals(drAreaSubstance.CASNo) Then
                                                                '規制含有率
                                                                If String.IsNullOrEmpty(drAreaSubstance.化合物含有量) OrElse String.IsNullOrWhiteSpace(drProduct.質量) OrElse CDec(drProduct.質量) = 0 Then
                                                                    ' An empty amount, a blank mass, or a mass equal
                                                                    ' to zero gives "0" instead of dividing.
                                                                    drSetAreaInfo.規制含有率 = "0"
                                                                Else
                                                                    ' Concentration is 化合物含有量 × 0.001 ÷ 質量 × 1,000,000,
                                                                    ' which is ppm when 質量 is in grams. For example, 5
                                                                    ' mg in a 50 g product gives 5 × 0.001 ÷ 50 ×
                                                                    ' 1,000,000 = 100, and that figure is then passed to
                                                                    ' convertDecimalNumber with 1.
                                                                    drSetAreaInfo.規制含有率 = CommonUtils.convertDecimalNumber((CDec(drAreaSubstance.化合物含有量) * CDec(0.001) / CDec(drProduct.質量) * CDec(1000000)).ToString(), 1)
                                                                End If

                                                                ''規制含有量
                                                                drSetAreaInfo.規制含有量 = drAreaSubstance.化合物含有量

                                                                ''単位
                                                                drSetAreaInfo.単位 = "mg"

                                                                ''規制使用用途
                                                                drSetAreaInfo.規制使用用途 = drAreaSubstance.使用用途

                                                                ''規制使用部位 
                                                                drSetAreaInfo.規制使用部位 = drAreaSubstance.使用部位

                                                                ''規制用途コード用途表示名称と規制用途略語から取得
                                                                If (drDeletePart.Length > 0) Then
                                                                    ' intJ selects the current conversion row, so each
                                                                    ' pass of the intJ loop records the regulation and
                                                                    ' use of a different conversion row.
                                                                    strUseId = drDeletePart(intJ).Item(C_USE_ID).ToString()
                                                                    strRegulationId = drDeletePart(intJ).Item(C_REGULATION_ID).ToString

                                                                    If dtbUseList.Rows.Count <= 0 Then
                                                                        ' C_USELIST_SQL gives the display strings, which are
                                                                        ' looked up by REGULATION_ID and USE_ID together.
                                                                        dbhelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                                                        ''マスタが存在しない場合エラー
                                                                        If dtbUseList.Rows.Count <= 0 Then
                                                                            strMsg = "AE10007"
                                                                            dbhelper.subCloseDB()
                                                                            Return False
                                                                        End If
                                                                    End If

                                                                    ' Only the first match is used. With no match
                                                                    ' strDisplay is empty, and that blocks the code
                                                                    ' assignment further down.
                                                                    drArea = dtbUseList.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")

                                                                    If drArea.Length > 0 Then
                                                                        strDisplay = drArea(0).Item(C_DISPLAY_STRING).ToString()
                                                                    Else
                                                                        strDisplay = String.Empty
                                                                    End If

                                                                    If dtbTempRegulation.Rows.Count <= 0 Then
                                                                        ' C_REGULATION_SQL gives the regulation
                                                                        ' abbreviations, which are keyed by REGULATION_ID
                                                                        ' alone.
                                                                        dbhelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbTempRegulation)

                                                                        ''マスタが存在しない場合エラー
                                                                        If dtbTempRegulation.Rows.Count <= 0 Then
                                                                            strMsg = "AE10007"
                                                                            dbhelper.subCloseDB()
                                                                            Return False
                                                                        End If
                                                                    End If

                                                                    ' For example, an abbreviation "AB" and a display
                                                                    ' string "12" give 規制用途コード "AB-12".
                                                                    drArea = dtbTempRegulation.Select("REGULATION_ID = '" & strRegulationId & "'")

                                                                    If drArea.Length > 0 Then
                                                                        strAbb = drArea(0).Item(C_REGULATION_ABB).ToString()
                                                                    Else
                                                                        strAbb = String.Empty
                                                                    End If

                                                                    ' The code is built as abbreviation, "-", display
                                                                    ' string. When either lookup misses, all three
                                                                    ' fields keep their earlier values.
                                                                    If Not String.IsNullOrEmpty(strAbb) AndAlso Not String.IsNullOrEmpty(strDisplay) Then

                                                                        ''規制用途コード
                                                                        drSetAreaInfo.規制用途コード = strAbb & "-" & strDisplay

                                                                        ''用途コードID
                                                                        drSetAreaInfo.用途コードID = strUseId

                                                                        ''規制種別ID
                                                                        drSetAreaInfo.規制種別ID = strRegulationId
                                                                    End If
                                                                End If

                                                                ' strComment collects the use ID once per stored
                                                                ' entry, so two substances under the same use give
                                                                ' "X/X". It replaces every row's comment at the end
                                                                ' of this regulation.
                                                                If String.IsNullOrEmpty(strComment) Then
                                                                    ' The first stored entry starts the comment, so a
                                                                    ' use ID "U1" gives "U1".
                                                                    strComment = DrT.Item(C_USE_ID).ToString()
                                                                Else
                                                                    ' Later entries are joined with "/", so use IDs U1,
                                                                    ' U1 and U2 give "U1/U1/U2".
                                                                    strComment = strComment & "/" & DrT.Item(C_USE_ID).ToString()
                                                                End If
                                                                ''規制コメント
                                                                drSetAreaInfo.規制コメント = DrT.Item(C_USE_ID).ToString()

                                                                ''規制含有判定
                                                                If IsDBNull(DrT.Item("YN_FALG")) OrElse String.IsNullOrEmpty(DrT.Item("YN_FALG").ToString()) Then
                                                                    ''テーブル300 規制含有判定は空白場合
                                                                    strYnFalg = String.Empty
                                                                Else
                                                                    ' A blank YN_FALG above clears the judgment for the
                                                                    ' rest of this regulation row, because "EY" here
                                                                    ' only upgrades a non-empty value. "EY" turns "N"
                                                                    ' into "Entry Y", and any other value leaves the
                                                                    ' judgment unchanged.
                                                                    If (C_TAB_ABOVELEVEL_EY.Equals(DrT.Item("YN_FALG").ToString())) Then
                                                                        If (Not String.IsNullOrEmpty(strYnFalg)) Then
                                                                            ' Once set, C_TAB_ABOVELEVEL_ENTRY is kept by later
                                                                            ' "EY" rows and by rows with other non-blank flags.
                                                                            ' Only a blank flag replaces it, and then with the
                                                                            ' empty string.
                                                                            strYnFalg = C_TAB_ABOVELEVEL_ENTRY
                                                                        End If
                                                                    End If
                                                                End If
                                                                ''75867
                                                                drErr = dtbErrWork.Select("項目ID IN ('600','300') AND 行番号 = '" & intCodeIndex & "'")
                                                                ' drErr is an array returned by Select, so removing
                                                                ' its rows from dtbErrWork inside this loop does not
                                                                ' disturb the iteration. Item 600 and 300 errors at
                                                                ' this position are dropped because an entry for the
                                                                ' row is about to be stored.
                                                                For Each drDeleteErr As CommonDataSet.ErrorDataTableRow In drErr
                                                                    dtbErrWork.Rows.Remove(drDeleteErr)
                                                                Next
                                                            End If
                                                        Next
                                                        ' Clearing here makes the empty check above true
                                                        ' again. As a result, M_AREA_SUBSTANCE is queried
                                                        ' once per substance row, not once per call.
                                                        dtbTemp.Clear()
                                                    End If
                                                    ''用途部位単位で物質情報を格納
                                                Else
                                                    '規制含有率
                                                    If String.IsNullOrEmpty(drAreaSubstance.化合物含有量) OrElse String.IsNullOrWhiteSpace(drProduct.質量) OrElse CDec(drProduct.質量) = 0 Then
                                                        ' CDec raises InvalidCastException for text it
                                                        ' cannot read as a number. These checks cover only a
                                                        ' blank amount and a blank or zero mass.
                                                        drSetAreaInfo.規制含有率 = "0"
                                                    Else
                                                        ' Same concentration formula and zero guard as the
                                                        ' "00007" path.
                                                        drSetAreaInfo.規制含有率 = CommonUtils.convertDecimalNumber((CDec(drAreaSubstance.化合物含有量) * CDec(0.001) / CDec(drProduct.質量) * CDec(1000000)).ToString(), 1)
                                                    End If

                                                    ''規制含有量
                                                    drSetAreaInfo.規制含有量 = drAreaSubstance.化合物含有量

                                                    ''単位
                                                    drSetAreaInfo.単位 = "mg"

                                                    ''規制使用用途
                                                    drSetAreaInfo.規制使用用途 = drAreaSubstance.使用用途

                                                    ''規制使用部位 
                                                    drSetAreaInfo.規制使用部位 = drAreaSubstance.使用部位

                                                    ''規制用途コード用途表示名称と規制用途略語から取得
                                                    If (drDeletePart.Length > 0) Then
                                                        ' As in the "00007" path, the conversion row at intJ
                                                        ' decides 用途コードID and 規制種別ID. Here every substance
                                                        ' is stored, whatever its CAS number.
                                                        strUseId = drDeletePart(intJ).Item(C_USE_ID).ToString()
                                                        strRegulationId = drDeletePart(intJ).Item(C_REGULATION_ID).ToString

                                                        If dtbUseList.Rows.Count <= 0 Then
                                                            ' The dtbUseList cache is shared by all paths, so
                                                            ' whichever path runs first performs the single
                                                            ' query.
                                                            dbhelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                                            ''マスタが存在しない場合エラー
                                                            If dtbUseList.Rows.Count <= 0 Then
                                                                strMsg = "AE10007"
                                                                dbhelper.subCloseDB()
                                                                Return False
                                                            End If
                                                        End If

                                                        drArea = dtbUseList.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")

                                                        If drArea.Length > 0 Then
                                                            strDisplay = drArea(0).Item(C_DISPLAY_STRING).ToString()
                                                        Else
                                                            strDisplay = String.Empty
                                                        End If

                                                        If dtbTempRegulation.Rows.Count <= 0 Then
                                                            dbhelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbTempRegulation)

                                                            ''マスタが存在しない場合エラー
                                                            If dtbTempRegulation.Rows.Count <= 0 Then
                                                                strMsg = "AE10007"
                                                                dbhelper.subCloseDB()
                                                                Return False
                                                            End If
                                                        End If

                                                        drArea = dtbTempRegulation.Select("REGULATION_ID = '" & strRegulationId & "'")

                                                        If drArea.Length > 0 Then
                                                            strAbb = drArea(0).Item(C_REGULATION_ABB).ToString()
                                                        Else
                                                            strAbb = String.Empty
                                                        End If

                                                        If Not String.IsNullOrEmpty(strAbb) AndAlso Not String.IsNullOrEmpty(strDisplay) Then

                                                            ''規制用途コード
                                                            drSetAreaInfo.規制用途コード = strAbb & "-" & strDisplay

                                                            ''用途コードID
                                                            drSetAreaInfo.用途コードID = strUseId

                                                            ''規制種別ID
                                                            drSetAreaInfo.規制種別ID = strRegulationId
                                                        End If
                                                    End If

                                                    ' The comment is built as in the other paths: one
                                                    ' use ID per substance stored.
                                                    If String.IsNullOrEmpty(strComment) Then
                                                        strComment = DrT.Item(C_USE_ID).ToString()
                                                    Else
                                                        strComment = strComment & "/" & DrT.Item(C_USE_ID).ToString()
                                                    End If
                                                    ''規制コメント
                                                    drSetAreaInfo.規制コメント = DrT.Item(C_USE_ID).ToString()

                                                    ''規制含有判定
                                                    If IsDBNull(DrT.Item("YN_FALG")) OrElse String.IsNullOrEmpty(DrT.Item("YN_FALG").ToString()) Then
                                                        ''テーブル300 規制含有判定は空白場合
                                                        strYnFalg = String.Empty
                                                    Else
                                                        ' The judgment follows the same "EY" rule as the
                                                        ' other paths, so the order of the case rows can
                                                        ' change the result.
                                                        If (C_TAB_ABOVELEVEL_EY.Equals(DrT.Item("YN_FALG").ToString())) Then
                                                            If (Not String.IsNullOrEmpty(strYnFalg)) Then
                                                                strYnFalg = C_TAB_ABOVELEVEL_ENTRY
                                                            End If
                                                        End If
                                                    End If

                                                    ''75867
                                                    drErr = dtbErrWork.Select("項目ID IN ('600','300') AND 行番号 = '" & intCodeIndex & "'")
                                                    ' After the first substance has removed this row's
                                                    ' errors, the Selects for later substances find none
                                                    ' left.
                                                    For Each drDeleteErr As CommonDataSet.ErrorDataTableRow In drErr
                                                        dtbErrWork.Rows.Remove(drDeleteErr)
                                                    Next
                                                End If

                                                '最後の行を除く
                                                If drSubstance.Length > 1 AndAlso intI < drSubstance.Length - 1 Then
                                                    ' Every substance except the last is added here. The
                                                    ' last one stays in drSetAreaInfo and is added by
                                                    ' the shared add after this If block. With three
                                                    ' substances, intI 0 and 1 are added here and intI 2
                                                    ' below. With one substance, nothing is added here.
                                                    dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)

                                                End If

                                            Next
                                        Else
                                            ''20160617
                                            If (blnJGPSSIFlg) Then
                                                ' Continue For moves to the next intJ pass and
                                                ' bypasses the add and error handling below. Only
                                                ' the first empty match for a regulation leaves a
                                                ' placeholder row.
                                                Continue For
                                            End If

                                            ' The placeholder copies drSetAreaInfo as it stands:
                                            ' the regulation row plus any values left by earlier
                                            ' 600 rows under the same use ID.
                                            dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)
                                            ' Later 600 rows without substances for this
                                            ' regulation see the flag and add nothing.
                                            blnJGPSSIFlg = True
                                            ' Continue For skips the shared add and the error
                                            ' renumbering for this intJ pass.
                                            Continue For

                                        End If

                                    Else
                                        ' The position rule is the same as in the "-" branch: the
                                        ' 700 rows are found through this 600 row's index.
                                        intCodeIndex = dtbLineCode600.Rows.IndexOf(DrK)

                                        ''使用用途単位行が同じテーブル700のデーターを取集
                                        drSubstance = dtbLineCode700.Select("使用用途単位行 = '" & intCodeIndex & "'")

                                        ''物質群分類No A17が存在する場合
                                        If C_SUBSTANCEGROUP_NO_A17.Equals(DrK.物質群分類No) AndAlso drSubstance.Length > 0 Then
                                            ' Only the first 700 row is compared for A17 entries.
                                            drAreaSubstance = drSubstance(0)

                                            ''CAS番号が一致場合
                                            If drSetAreaInfo.規制CAS番号.Equals(drAreaSubstance.CASNo) Then

                                                ''規制含有率
                                                If String.IsNullOrEmpty(drAreaSubstance.化合物含有量) OrElse String.IsNullOrWhiteSpace(drProduct.質量) OrElse CDec(drProduct.質量) = 0 Then
                                                    ' CDec(質量) runs only when 質量 is not blank, because
                                                    ' OrElse stops at the first true test.
                                                    drSetAreaInfo.規制含有率 = "0"
                                                Else
                                                    ' Same concentration formula, applied to the first
                                                    ' substance only.
                                                    drSetAreaInfo.規制含有率 = CommonUtils.convertDecimalNumber((CDec(drAreaSubstance.化合物含有量) * CDec(0.001) / CDec(drProduct.質量) * CDec(1000000)).ToString(), 1)
                                                End If

                                                ''規制含有量
                                                drSetAreaInfo.規制含有量 = drAreaSubstance.化合物含有量

                                                ''単位
                                                drSetAreaInfo.単位 = "mg"

                                                ''規制使用用途
                                                drSetAreaInfo.規制使用用途 = drAreaSubstance.使用用途

                                                ''規制使用部位 
                                                drSetAreaInfo.規制使用部位 = drAreaSubstance.使用部位

                                                ''規制用途コード用途表示名称と規制用途略語から取得
                                                If (drDeletePart.Length > 0) Then
                                                    ' Only the first substance's CAS number is compared
                                                    ' with 規制CAS番号. A mismatch goes to the placeholder
                                                    ' branch, not to the 600 row's own amounts.
                                                    strUseId = drDeletePart(intJ).Item(C_USE_ID).ToString()
                                                    strRegulationId = drDeletePart(intJ).Item(C_REGULATION_ID).ToString

                                                    If dtbUseList.Rows.Count <= 0 Then
                                                        dbhelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                                        ''マスタが存在しない場合エラー
                                                        If dtbUseList.Rows.Count <= 0 Then
                                                            strMsg = "AE10007"
                                                            dbhelper.subCloseDB()
                                                            Return False
                                                        End If
                                                    End If

                                                    drArea = dtbUseList.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")

                                                    If drArea.Length > 0 Then
                                                        strDisplay = drArea(0).Item(C_DISPLAY_STRING).ToString()
                                                    Else
                                                        strDisplay = String.Empty
                                                    End If

                                                    If dtbTempRegulation.Rows.Count <= 0 Then
                                                        dbhelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbTempRegulation)

                                                        ''マスタが存在しない場合エラー
                                                        If dtbTempRegulation.Rows.Count <= 0 Then
                                                            strMsg = "AE10007"
                                                            dbhelper.subCloseDB()
                                                            Return False
                                                        End If
                                                    End If

                                                    drArea = dtbTempRegulation.Select("REGULATION_ID = '" & strRegulationId & "'")

                                                    If drArea.Length > 0 Then
                                                        strAbb = drArea(0).Item(C_REGULATION_ABB).ToString()
                                                    Else
                                                        strAbb = String.Empty
                                                    End If

                                                    If Not String.IsNullOrEmpty(strAbb) AndAlso Not String.IsNullOrEmpty(strDisplay) Then

                                                        ''規制用途コード
                                                        drSetAreaInfo.規制用途コード = strAbb & "-" & strDisplay

                                                        ''用途コードID
                                                        drSetAreaInfo.用途コードID = strUseId

                                                        ''規制種別ID
                                                        drSetAreaInfo.規制種別ID = strRegulationId
                                                    End If
                                                End If

                                                ' One use ID is appended for this A17 entry, as for
                                                ' each substance in the other paths.
                                                If String.IsNullOrEmpty(strComment) Then
                                                    strComment = DrT.Item(C_USE_ID).ToString()
                                                Else
                                                    strComment = strComment & "/" & DrT.Item(C_USE_ID).ToString()
                                                End If
                                                ''規制コメント
                                                drSetAreaInfo.規制コメント = DrT.Item(C_USE_ID).ToString()

                                                ''規制含有判定
                                                If IsDBNull(DrT.Item("YN_FALG")) OrElse String.IsNullOrEmpty(DrT.Item("YN_FALG").ToString()) Then
                                                    ''テーブル300 規制含有判定は空白場合
                                                    strYnFalg = String.Empty
                                                Else
                                                    ' The judgment update is the same as in the
                                                    ' substance paths.
                                                    If (C_TAB_ABOVELEVEL_EY.Equals(DrT.Item("YN_FALG").ToString())) Then
                                                        If (Not String.IsNullOrEmpty(strYnFalg)) Then
                                                            strYnFalg = C_TAB_ABOVELEVEL_ENTRY
                                                        End If
                                                    End If
                                                End If

                                                ' As in the substance paths, item 600 and 300 errors
                                                ' for this position are dropped.
                                                drErr = dtbErrWork.Select("項目ID IN ('600','300') AND 行番号 = '" & intCodeIndex & "'")
                                                For Each drDeleteErr As CommonDataSet.ErrorDataTableRow In drErr
                                                    dtbErrWork.Rows.Remove(drDeleteErr)
                                                Next
                                            Else
                                                ''20160617
                                                If (blnJGPSSIFlg) Then
                                                    ' Same single-placeholder rule as for a 600 row with
                                                    ' no substances.
                                                    Continue For
                                                End If

                                                ' This uses the same single placeholder per
                                                ' regulation as the branch for a 600 row with no
                                                ' substances.
                                                dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)
                                                blnJGPSSIFlg = True
                                                Continue For
                                            End If
                                        Else
                                            '' 閾値の分母が１場合 
                                            If ("1".Equals(drSetAreaInfo.閾値分母)) Then
                                                '規制含有量
                                                drSetAreaInfo.規制含有量 = DrK.含有量

                                                '単位
                                                drSetAreaInfo.単位 = "mg"

                                                '規制含有率
                                                drSetAreaInfo.規制含有率 = String.Empty

                                            ElseIf ("2".Equals(drSetAreaInfo.閾値分母)) Then
                                                '規制含有率
                                                drSetAreaInfo.規制含有率 = DrK.最大均質材料含有率

                                                '規制含有量
                                                drSetAreaInfo.規制含有量 = String.Empty

                                                '単位
                                                drSetAreaInfo.単位 = String.Empty
                                            Else
                                                ' A denominator other than "1" or "2", empty
                                                ' included, writes no amount, rate or unit, so the
                                                ' entry carries only use, part and code fields. For
                                                ' "1", the 600 row's 含有量 in mg is used. For "2", its
                                                ' 最大均質材料含有率 becomes the rate.
                                                drSetAreaInfo.規制含有率 = String.Empty
                                                drSetAreaInfo.規制含有量 = String.Empty
                                                drSetAreaInfo.単位 = String.Empty
                                            End If

                                            ''規制使用用途
                                            drSetAreaInfo.規制使用用途 = DrK.使用用途

                                            ''規制使用部位 
                                            drSetAreaInfo.規制使用部位 = DrK.使用部位

                                            ''規制用途コード用途表示名称と規制用途略語から取得
                                            If (drDeletePart.Length > 0) Then
                                                ' The same conversion-row lookups run here, so a 600
                                                ' row that holds its own amounts still gets its
                                                ' 規制用途コード from the intJ row.
                                                strUseId = drDeletePart(intJ).Item(C_USE_ID).ToString()
                                                strRegulationId = drDeletePart(intJ).Item(C_REGULATION_ID).ToString

                                                If dtbUseList.Rows.Count <= 0 Then
                                                    dbhelper.subExecuteDataTable(C_USELIST_SQL, Nothing, dtbUseList)

                                                    ''マスタが存在しない場合エラー
                                                    If dtbUseList.Rows.Count <= 0 Then
                                                        strMsg = "AE10007"
                                                        dbhelper.subCloseDB()
                                                        Return False
                                                    End If
                                                End If

                                                drArea = dtbUseList.Select("REGULATION_ID = '" & strRegulationId & "' AND USE_ID = '" & strUseId & "'")

                                                If drArea.Length > 0 Then
                                                    strDisplay = drArea(0).Item(C_DISPLAY_STRING).ToString()
                                                Else
                                                    strDisplay = String.Empty
                                                End If

                                                If dtbTempRegulation.Rows.Count <= 0 Then
                                                    dbhelper.subExecuteDataTable(C_REGULATION_SQL, Nothing, dtbTempRegulation)

                                                    ''マスタが存在しない場合エラー
                                                    If dtbTempRegulation.Rows.Count <= 0 Then
                                                        strMsg = "AE10007"
                                                        dbhelper.subCloseDB()
                                                        Return False
                                                    End If
                                                End If

                                                drArea = dtbTempRegulation.Select("REGULATION_ID = '" & strRegulationId & "'")

                                                If drArea.Length > 0 Then
                                                    strAbb = drArea(0).Item(C_REGULATION_ABB).ToString()
                                                Else
                                                    strAbb = String.Empty
                                                End If

                                                If Not String.IsNullOrEmpty(strAbb) AndAlso Not String.IsNullOrEmpty(strDisplay) Then

                                                    ''規制用途コード
                                                    drSetAreaInfo.規制用途コード = strAbb & "-" & strDisplay

                                                    ''用途コードID
                                                    drSetAreaInfo.用途コードID = strUseId

                                                    ''規制種別ID
                                                    drSetAreaInfo.規制種別ID = strRegulationId
                                                End If
                                            End If

                                            ' The use ID is collected here too, so 600 rows with
                                            ' their own amounts appear in the joined comment.
                                            If String.IsNullOrEmpty(strComment) Then
                                                strComment = DrT.Item(C_USE_ID).ToString()
                                            Else
                                                strComment = strComment & "/" & DrT.Item(C_USE_ID).ToString()
                                            End If
                                            ''規制コメント
                                            drSetAreaInfo.規制コメント = DrT.Item(C_USE_ID).ToString()

                                            ''規制含有判定
                                            If IsDBNull(DrT.Item("YN_FALG")) OrElse String.IsNullOrEmpty(DrT.Item("YN_FALG").ToString()) Then
                                                ''テーブル300 規制含有判定は空白場合
                                                strYnFalg = String.Empty
                                            Else
                                                ' The judgment rule matches the substance paths, so
                                                ' every stored entry moves strYnFalg in the same
                                                ' way.
                                                If (C_TAB_ABOVELEVEL_EY.Equals(DrT.Item("YN_FALG").ToString())) Then
                                                    If (Not String.IsNullOrEmpty(strYnFalg)) Then
                                                        strYnFalg = C_TAB_ABOVELEVEL_ENTRY
                                                    End If
                                                End If
                                            End If

                                            ''75867
                                            drErr = dtbErrWork.Select("項目ID = '700' AND 行番号 = '" & intCodeIndex & "'")
                                            ' The substance paths drop item 600 and 300 errors,
                                            ' but this path drops only item 700 errors for the
                                            ' row's position.
                                            For Each drDeleteErr As CommonDataSet.ErrorDataTableRow In drErr
                                                dtbErrWork.Rows.Remove(drDeleteErr)
                                            Next
                                        End If
                                    End If

                                    ' A lone row with no 規制コメント is a placeholder added earlier for
                                    ' this regulation. It is overwritten rather than left beside
                                    ' real data.
                                    If dtbJGPSSITempData.Rows.Count = 1 AndAlso String.IsNullOrEmpty(dtbJGPSSITempData.Item(0).規制コメント()) Then
                                        ' Overwriting works only while the placeholder is the sole
                                        ' row. Once two or more rows exist, new entries are
                                        ' appended and an earlier placeholder stays in place.
                                        dtbJGPSSITempData.Rows(0).ItemArray = drSetAreaInfo.ItemArray
                                    Else
                                        ' Each real entry is appended as a copy of drSetAreaInfo's
                                        ' values, so later changes to drSetAreaInfo do not alter
                                        ' rows already stored.
                                        dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)
                                    End If

                                    ' Both branches that reach this line have already set
                                    ' intCodeIndex to this same position, and the error lookup
                                    ' below relies on it.
                                    intCodeIndex = dtbLineCode600.Rows.IndexOf(DrK)

                                    ' Every error still left at this position is copied out,
                                    ' whatever its item ID. The removals above decide which errors
                                    ' survive to this point.
                                    drErr = dtbErrWork.Select("行番号 = '" & intCodeIndex & "'")
                                    If drErr.Length > 0 Then
                                        For Each drdel As CommonDataSet.ErrorDataTableRow In drErr
                                            ' Errors still held for this 600 row are renumbered as
                                            ' product number, "-", entry count before going into
                                            ' the shared dtbErrInfo. With two products already
                                            ' stored and three entries collected so far, the
                                            ' number becomes "3-3".
                                            drdel.行番号 = (dtbProductData.Rows.Count + 1).ToString() & "-" & (dtbTempData.Rows.Count() + dtbJGPSSITempData.Rows.Count()).ToString()
                                            ' 項目ID is cleared before the copy, so entries in
                                            ' dtbErrInfo are known only by their new 行番号.
                                            drdel.項目ID = String.Empty
                                            ' Rows.Add with ItemArray copies the values and leaves
                                            ' the row in dtbErrWork. Its 行番号 now contains "-" and
                                            ' can never equal a plain position again, so later
                                            ' passes for the same 600 row do not select it, and
                                            ' each error is copied once.
                                            dtbErrInfo.Rows.Add(drdel.ItemArray)
                                        Next
                                    End If

                                    ' The flag records that the regulation now holds a real row,
                                    ' so later empty matches add no placeholder.
                                    blnJGPSSIFlg = True
                                Next

                            Next
                        Else

                            ' No 600 row uses this ID. One placeholder per regulation carries the
                            ' current judgment, and later unmatched use IDs are skipped.
                            If blnJGPSSIFlg Then
                                ' Continue For here moves on to the next case row.
                                Continue For
                            End If

                            ' The judgment is written now because the final update below runs only
                            ' when the first row has a non-empty 規制コメント.
                            drSetAreaInfo.規制含有判定 = strYnFalg
                            dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)
                            blnJGPSSIFlg = True
                        End If

                    Next

                Else
                    ' No conversion mapping exists for this regulation's report ID. The regulation
                    ' is still reported once, with an empty judgment.
                    If Not blnJGPSSIFlg Then
                        ' The regulation row is copied first, because drSetAreaInfo may still hold
                        ' values from an earlier regulation.
                        drSetAreaInfo.ItemArray = itemFormArea.ItemArray
                        drSetAreaInfo.規制含有判定 = String.Empty
                        dtbJGPSSITempData.Rows.Add(drSetAreaInfo.ItemArray)
                        blnJGPSSIFlg = True
                    End If
                End If

                ' The final judgment and joined comment are applied only when the first row holds
                ' real data. Placeholder rows keep the judgment set when they were added.
                If dtbJGPSSITempData.Rows.Count > 0 AndAlso Not String.IsNullOrEmpty(dtbJGPSSITempData.Item(0).規制コメント()) Then
                    ' Every row of the regulation gets the same final judgment and the joined
                    ' comment, which replaces the single use IDs set earlier. With entries for U1
                    ' and U2, both rows end with 規制コメント "U1/U2".
                    For Each JgpSSIData As CommonDataSet.RegulationDataTableRow In dtbJGPSSITempData
                        JgpSSIData.規制含有判定 = strYnFalg
                        JgpSSIData.規制コメント = strComment
                    Next
                End If


                ' Merge copies this regulation's rows into dtbTempData before the next pass clears
                ' dtbJGPSSITempData. Both tables are RegulationDataTable, so their columns match.
                dtbTempData.Merge(dtbJGPSSITempData, True, MissingSchemaAction.Ignore)
                ' The flag is also cleared at the top of the loop, so each regulation starts with
                ' no placeholder recorded.
                blnJGPSSIFlg = False
            Next

            ' One row whose judgment is exactly "Y" makes the whole product "Y". The judgments
            ' written in this method are "N", empty, C_TAB_ABOVELEVEL_ENTRY, and whatever the
            ' regulation rows brought in.
            drArea = dtbTempData.Select("規制含有判定 = 'Y'")
            If drArea.Length > 0 Then
                drProduct.含有判定 = "Y"
            Else
                ' An empty dtbTempData also passes this test (0 = 0), so a product with no
                ' regulation rows becomes "N". If neither test holds, 含有判定 keeps its incoming
                ' value.
                drArea = dtbTempData.Select("規制含有判定 = 'N'")
                ' Four rows that are all "N" give 4 = 4, and the product becomes "N". Three "N"
                ' rows and one empty row give 3 ≠ 4, and 含有判定 is left as it was.
                If drArea.Length = dtbTempData.Rows.Count Then
                    drProduct.含有判定 = "N"
                End If
            End If
            ' The input status is set before the file is written, so the file sees "2".
            drProduct.規制情報入力状況 = "2"

            ''データを生成
            If Not funcblnCreatIECFile(struBaseInfo, struClientData, struPublisher, drProduct, _
                                       dtbIngredientInfoDataTable, dtbTempData, _
                                       (dtbProductData.Rows.Count + 1), strMsg) Then

                '' phase3
                dbhelper.subCloseDB()
                ' On failure the product is not added to dtbProductData and the input tables are
                ' not cleared.
                Return False
            End If

            ' The product number passed to funcblnCreatIECFile, dtbProductData.Rows.Count + 1, is
            ' the same number used when the errors were renumbered. Adding the row here moves that
            ' number on by one for the next product.
            dtbProductData.Rows.Add(drProduct.ItemArray)
            ' drProduct is ByRef, so the caller receives a fresh empty row for the next product.
            drProduct = dtbProductData.NewProductDataTableRow()
            ' These ByRef tables are emptied for the next product. Positions in the 600 table
            ' restart, and the 700 links depend on those positions.
            dtbLineCode600.Clear()

            ' Clearing the 700 table together with the 600 table keeps their links in step,
            ' because the links are 600 positions.
            dtbLineCode700.Clear()

            ' dtbTempData is cleared once the file has been built from it.
            dtbTempData.Clear()

            ' Because dtbErrWork is dtb300Error, this empties the caller's error table. Errors
            ' still tied to a 600 row have already been copied into dtbErrInfo.
            dtbErrWork.Clear()

        End If
        ' This line is reached when intIdx is 0 as well as after a successful conversion.
        dbhelper.subCloseDB()
        ' True means either the product was written and appended, or intIdx was 0 and no
        ' conversion took place.
        Return True
    End Function

End Class
