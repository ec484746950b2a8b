' Reads the split rows of an IEC62474 sheet into product, use-part, substance and error tables,
' and writes chemSHERPA XML files. The import loop keeps one product row and dispatches each row
' by its leading line code: 200 fills product fields, 300 holds a part code and content, 600 adds
' a use-part row from them, and 700 adds a substance row tied to the latest use-part row.
' funcblnJGPSSIConvert receives those tables at each 200 row and once after the loop. The writer
' emits its sections through one XmlTextWriter in a fixed order, then closes the file before
' element data is added by path. The public funcblnSetBaseInfo overload instead reloads a saved
' file and refreshes its version attributes and ToolNameVersionID.
Option Strict On

Imports System.Text
Imports System.IO
Imports System.Xml

Imports Common.CommonLog
Imports Common.ComCConstNORREZA
Imports Common.CommonDataSet


Partial Public Class CommonXMLFileNORREZA


    '行コード：200

    '行コード：300

    '行コード：600

    '行コード：700

    '画面名：基本情報

    '画面名：適用規制

    'コントロール名：製品品番依頼者情報

    'コントロール名：製品名依頼者情報

    'コントロール名：製品品番

    'コントロール名：製品名

    'コントロール名：メーカ名

    'コントロール名：質量

    'コントロール名：報告単位

    'コントロール名：改訂日

    'コントロール名：改訂履歴

    'コントロール名：規制ID

    'コントロール名：含有量

    'コントロール名：最大含有率

    'コントロール名：用途

    'コントロール名：使用部位

    '列番号：発行日

    '列番号：改訂日

    '列番号：改訂履歴

    'タブ名：ToolNameVersionID

    'タブ名：Main

    'タブ名：schemaDatabaseVersion

    'タブ名：substanceDatabaseVersion

    'タブ名：xmlns

    'タブ名：xmlns:xsi

    'タブ名：fieldLock

    'タブ名：mode

    'タブ名：BusinessInfo

    'タブ名：authority

    'タブ名：identity

    'URL：XMLNS

    '単位：cm

    '単位：cm2

    '単位：mm

    '単位：mm2

    '単位：cc

    '単位：liter

    'URL:XSI

    '文字列：chemSHERPA

    '文字列:Distribute

    '文字列:Request/Reply

    'False

    '小数部出力フォーマット



    ''' <summary>
    ''' IEC62474(Jig,Pig,Sig,SSI,ICA)の該当シート部分を分割
    ''' </summary>
    ''' <param name="arrReader">IEC62474の該当シート部分</param>
    ''' <param name="struClientData">依頼者データ</param>
    ''' <param name="struPublisher">発行者データ</param>
    ''' <param name="dtbProductData">Product</param>
    Private Shared Function funcblnJGPSSIGetDetail(ByVal arrReader As List(Of String()), ByRef struClientData As struClientInfo, _
                                               ByVal struPublisher As struPublisherInfo, _
                                               ByRef dtbProductData As ProductDataTableDataTable, _
                                               ByRef strMsg As String) As Boolean

        'ログ出力
        CommonLog.Loggers.Out.Info("funcblnJGPSSIGetDetail(List(Of String()),struClientInfo,struPublisherInfo,DataTable,DataTable,String) start")

        ' Only set True on the success path, and this is the value the Finally block logs, so
        ' every early return (which uses blnResults) logs as False.
        Dim blnResult As Boolean = False

        ' drProduct is created once, not per line: every 200 line overwrites fields on this same
        ' row before it is handed to funcblnJGPSSIConvert.
        Dim drProduct As CommonDataSet.ProductDataTableRow = Nothing
        Dim drSubstance As CommonDataSet.SubstanceDataTableRow = Nothing
        Dim drUsePart As CommonDataSet.UsePartDataTableRow = Nothing

        ' Holds only the warnings of the most recent 300 line; they are copied, with a row number,
        ' into dtbErrorData when a 600 line follows.
        Dim dtbErrData As CommonDataSet.ErrorDataTableDataTable = Nothing
        Dim dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable
        Dim dtbErrorData As CommonDataSet.ErrorDataTableDataTable
        Dim dtbRegulationData As CommonDataSet.RegulationDataTableDataTable
        Dim dtbUsePartData As CommonDataSet.UsePartDataTableDataTable
        Dim dtbSubstanceData As CommonDataSet.SubstanceDataTableDataTable

        Dim blnResults As Boolean

        Dim sqlhelper As SQLiteDBHelper = Nothing
        ' These working tables start empty and grow across the whole loop; the same instances go
        ' to every funcblnJGPSSIConvert call, so rows from earlier product lines are still present
        ' on later calls.
        dtbRegulationData = New CommonDataSet.RegulationDataTableDataTable
        dtbUsePartData = New CommonDataSet.UsePartDataTableDataTable
        dtbSubstanceData = New CommonDataSet.SubstanceDataTableDataTable
        dtbElementData = New CommonDataSet.IngredientInfoDataTableDataTable
        dtbErrorData = New CommonDataSet.ErrorDataTableDataTable

        dtbErrData = New CommonDataSet.ErrorDataTableDataTable
        '''''''''20130319 ２次再開発 Start''''''''''''''''''''''''''''''''
        Dim strHyouzi As String = String.Empty
        ' Carried from a 300 line to the 600 lines after it; if a 600 line arrives before any 300
        ' line, both stay empty.
        Dim strBuhinCode As String = String.Empty

        Dim bytlen As Integer = 0

        Dim struBaseData As New struBaseInfo
        '行番号
        Dim intlineNo As Integer = 0
        ' One list instance shared by every funcblnJGPSSIConvert call in this method, so anything
        ' it collects persists across product lines.
        Dim strMaterialID As New List(Of String)
        Try
            drProduct = dtbProductData.NewProductDataTableRow
            ' Only the request-input flag is copied into struBaseData here; the rest of the
            ' structure keeps its defaults when passed on.
            struBaseData.依頼者情報入力フラグ = struClientData.依頼者情報入力フラグ
            ' The connection is opened for the duration of the import and closed in the Finally
            ' block, so early returns also release it.
            sqlhelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            '''''''''20130319 ２次再開発 End''''''''''''''''''''''''''''''''

            'DataBaseへ接続
            sqlhelper.subOpenDB()
            '''''''20130530 ２次再開発 Start'''''''''''''''''''''
            For Each strReader As String() In arrReader
                '''''''''20130528 始まりEnd''''''''''''''''''''''''''''''

                'Substanceテープルの初期化
                drSubstance = dtbSubstanceData.NewSubstanceDataTableRow
                'UsePartテープルの初期化
                drUsePart = dtbUsePartData.NewUsePartDataTableRow


                ''''''''''20130426　測定値対応 Start'''''''''''''''''''
                If strReader.Length > 0 AndAlso C_LINECODE_200.Equals(strReader(0)) Then

                    ' Called at every 200 line with the tables built so far, before this line's
                    ' fields are read, and with intlineNo still counting the 200 lines already
                    ' processed (0 on the first one); a False result ends the import with whatever
                    ' strMsg it set.
                    If funcblnJGPSSIConvert(dtbErrorData, dtbUsePartData, dtbSubstanceData, _
                                             dtbRegulationData, struBaseData, dtbProductData, struClientData, struPublisher, drProduct, intlineNo, strMaterialID, strMsg) = False Then

                        blnResults = False
                        Return blnResults
                    End If

                    '第三版:Regulationがないの場合、追加Area情報を検索する
                    If dtbRegulationData.Rows.Count <= 0 Then

                        'Area情報の取得
                        SubAreaInfo(dtbRegulationData)

                        ' When neither the sheet nor SubAreaInfo yields any regulation rows, the
                        ' import stops with AE10007.
                        If dtbRegulationData.Rows.Count <= 0 Then
                            strMsg = "AE10007"
                            blnResults = False
                            Return blnResults
                        End If
                    End If

                    ' Count > n means index n exists: a row with 8 fields has indexes 0 to 7, so
                    ' fields up to index 7 are read and later ones such as index 29 raise AW10007
                    ' warnings.
                    If strReader.Count > 1 Then
                        drProduct.製品品番依頼者情報 = strReader(1)
                        '製品品番依頼者情報フォルめている
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("\", "_")
                        ' This chain replaces each character Windows forbids in file names with an
                        ' underscore, e.g. "A/B:1" becomes "A_B_1", so the value can be used in a
                        ' file name.
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("/", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace(":", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("*", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("?", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("""", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("<", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace(">", "_")
                        drProduct.製品品番依頼者情報 = drProduct.製品品番依頼者情報.Replace("|", "_")
                    Else
                        ' A missing field is not fatal: a warning keyed to the next product row
                        ' number (current row count plus one) is recorded and the field keeps its
                        ' default.
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_PRODUCTNO, "AW10007", String.Empty, String.Empty, 2, (dtbProductData.Rows.Count + 1), "")
                    End If
                    If strReader.Count > 2 Then
                        drProduct.製品名依頼者情報 = CStr(strReader(2))
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_PRODUCTNAME, "AW10007", String.Empty, String.Empty, 1, (dtbProductData.Rows.Count + 1), "")
                    End If
                    ' The maker name is taken from index 6; indexes 3 to 5 are not read for the
                    ' product here.
                    If strReader.Count > 6 Then
                        drProduct.メーカ名 = CStr(strReader(6))

                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_MAKERNAME, "AW10007", String.Empty, String.Empty, 5, (dtbProductData.Rows.Count + 1), "")
                    End If

                    If strReader.Count > 7 Then
                        drProduct.製品品番 = CStr(strReader(7))

                        ''''''20130530 始まり'''
                        bytlen = System.Text.Encoding.GetEncoding(("Shift_JIS")).GetByteCount(drProduct.製品品番)
                        ' Len counts characters while GetByteCount counts Shift_JIS bytes, so they
                        ' differ whenever a double-byte character is present, e.g. "AB-12" gives 5
                        ' and 5 and passes, while a three-character full-width name gives 3
                        ' against 6 and is rejected with AW00023.
                        If Len(drProduct.製品品番) <> bytlen Then
                            subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_P_PRODUCTNO, "AW00023", _
                                                                             String.Empty, String.Empty, 4, _
                                                                             dtbProductData.Rows.Count + 1, "")
                            ' The rejected part number is blanked; the underscore replacement
                            ' below then runs on the empty string.
                            drProduct.製品品番 = ""
                        End If
                        ''''''20130530 終わり''''''''

                        'NORREZA RoHS2対応　20140108　Start
                        '製品品番依頼者情報フォルめている
                        drProduct.製品品番 = drProduct.製品品番.Replace("\", "_")
                        ' Same file-name character replacement as for the requester part number,
                        ' applied after the Shift_JIS check.
                        drProduct.製品品番 = drProduct.製品品番.Replace("/", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace(":", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace("*", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace("?", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace("""", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace("<", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace(">", "_")
                        drProduct.製品品番 = drProduct.製品品番.Replace("|", "_")
                        'NORREZA RoHS2対応　20140108　End
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_P_PRODUCTNO, "AW10007", String.Empty, String.Empty, 4, (dtbProductData.Rows.Count + 1), "")
                    End If
                    If strReader.Count > 29 Then
                        drProduct.製品名 = CStr(strReader(29))

                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_P_PRODUCTNAME, "AW10007", String.Empty, String.Empty, 3, (dtbProductData.Rows.Count + 1), "")
                    End If

                    If strReader.Count > 11 Then
                        ' Units are normalised to larger ones: mm becomes cm, mm2 becomes cm2 and
                        ' cc becomes l, each with its own warning code, while liter maps to l
                        ' silently; piece is replaced by the translated label.
                        Select Case CStr(strReader(11))
                            Case "piece"
                                drProduct.報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, "lbl_Com_Entries", "個")
                            Case C_UNIT_MM
                                drProduct.報告単位 = C_UNIT_CM
                                subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_REPORTINGUNIT, "AW10008", String.Empty, String.Empty, 9, (dtbProductData.Rows.Count + 1), "")
                            Case C_UNIT_MM2
                                drProduct.報告単位 = C_UNIT_CM2
                                subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_REPORTINGUNIT, "AW10009", String.Empty, String.Empty, 9, (dtbProductData.Rows.Count + 1), "")
                            Case C_UNIT_CC
                                drProduct.報告単位 = "l"
                                subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_REPORTINGUNIT, "AW10010", String.Empty, String.Empty, 9, (dtbProductData.Rows.Count + 1), "")
                            Case C_UNIT_LITER
                                drProduct.報告単位 = "l"

                            Case Else
                                drProduct.報告単位 = CStr(strReader(11))
                        End Select
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_REPORTINGUNIT, "AW10007", String.Empty, String.Empty, 9, (dtbProductData.Rows.Count + 1), "")
                    End If
                    If strReader.Count > C_COLNO_PUBLISHDATE Then
                        ' The raw value is normalised in place first so the conversions below and
                        ' the piece case all start from the same formatted string.
                        strReader(C_COLNO_PUBLISHDATE) = CommonUtils.convertDecimalNumber(strReader(C_COLNO_PUBLISHDATE), 1)

                        ' The unit at index 11 decides the scaling, matching the unit change
                        ' above: 25 with mm becomes 2.5, 250 with mm2 becomes 2.5 and 2500 with cc
                        ' becomes 2.5, while liter and other units keep the value unchanged.
                        Select Case CStr(strReader(11))
                            Case "piece"
                                drProduct.質量 = strReader(C_COLNO_PUBLISHDATE)
                            Case C_UNIT_MM
                                ' CDec throws on a non-numeric value; the exception ends the whole
                                ' import in the Catch block with AE10007.
                                drProduct.質量 = CommonUtils.convertDecimalNumber((CDec(strReader(C_COLNO_PUBLISHDATE)) * 0.1D).ToString(C_DEC_FORMAT), 1)
                            Case C_UNIT_MM2
                                drProduct.質量 = CommonUtils.convertDecimalNumber((CDec(strReader(C_COLNO_PUBLISHDATE)) * 0.01D).ToString(C_DEC_FORMAT), 1)
                            Case C_UNIT_CC
                                drProduct.質量 = CommonUtils.convertDecimalNumber((CDec(strReader(C_COLNO_PUBLISHDATE)) * 0.001D).ToString(C_DEC_FORMAT), 1)
                            Case Else
                                drProduct.質量 = CommonUtils.convertDecimalNumber(strReader(C_COLNO_PUBLISHDATE), 1)
                        End Select

                        ' The mass is taken as grams before funcGetChangeUnitVal may pick a
                        ' different unit for it.
                        drProduct.質量単位 = "g"

                        'データ単位の変換処理
                        'NORREZA RoHS2対応　20131227　Start

                        Dim strReturn() As String = funcGetChangeUnitVal(CDec(drProduct.質量), drProduct.質量単位)
                        ' The result is used only when it holds at least a value and a unit;
                        ' otherwise the mass stays as computed, in grams.
                        If strReturn IsNot Nothing AndAlso strReturn.Length > 1 Then
                            drProduct.質量 = strReturn(0)
                            drProduct.質量単位 = strReturn(1)
                        End If

                        'NORREZA RoHS2対応　20131227　End
                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_MASS, "AW10007", String.Empty, String.Empty, 6, (dtbProductData.Rows.Count + 1), "")
                    End If
                    If strReader.Count > 21 Then
                        drProduct.改訂履歴 = CStr(strReader(21))

                        bytlen = System.Text.Encoding.GetEncoding(("Shift_JIS")).GetByteCount(drProduct.改訂履歴)
                        ' Same Shift_JIS character-width check as for the part number; a revision
                        ' history with double-byte characters is blanked with AW00023.
                        If Len(drProduct.改訂履歴) <> bytlen Then
                            subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_AMENDMENTHISTRY, "AW00023", _
                                                                             String.Empty, String.Empty, C_COLNO_AMENDMENTHISTRY, _
                                                                             dtbProductData.Rows.Count + 1, "")
                            drProduct.改訂履歴 = ""
                        End If


                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_AMENDMENTHISTRY, "AW10007", String.Empty, String.Empty, C_COLNO_AMENDMENTHISTRY, (dtbProductData.Rows.Count + 1), "")
                    End If
                    If strReader.Count > 22 Then
                        ' The revision date is reformatted by P_FuncDateFormat from the Slash date
                        ' type to the ShortLine type.
                        drProduct.改訂日 = CommonUtils.P_FuncDateFormat(CStr(strReader(22)), enmDateType.Slash, enmDateType.ShortLine)

                    Else
                        subSetErrInfo((dtbProductData.Rows.Count + 1).ToString, C_FORM_NM_NORREZA01, C_CONNM_CHANGEDATE, "AW10007", String.Empty, String.Empty, C_COLNO_CHANGEDATE, (dtbProductData.Rows.Count + 1), "")
                    End If
                    'IAC01
                    intlineNo = intlineNo + 1

                End If


                ' A 300 line resets the carried part code and content and clears the previous 300
                ' line's warnings, so stale values never reach a later 600 line.
                If strReader.Length > 0 AndAlso C_LINECODE_300.Equals(strReader(0)) Then
                    strHyouzi = String.Empty
                    strBuhinCode = String.Empty

                    '一行目のエラー情報クリア
                    dtbErrData.Clear()

                    If strReader.Count > 1 Then
                        strBuhinCode = CStr(strReader(1))
                    Else
                        ' These warnings go into dtbErrData without a row number; the row number
                        ' is filled in only when a 600 line adds its use-part row.
                        subSetErrInfo(String.Empty, C_FORM_NM_IAC01, C_CONNM_REGULATIONID, "AW10007", C_LINECODE_300, dtbErrData)
                    End If

                    '含有量
                    If strReader.Count > 3 Then
                        ' The content is normalised here, then normalised once more when stored in
                        ' the use-part row.
                        strHyouzi = CommonUtils.convertDecimalNumber(CStr(strReader(3)), 1)
                    Else
                        subSetErrInfo(String.Empty, C_FORM_NM_IAC01, C_CONNM_CONTENT, "AW10007", C_LINECODE_300, dtbErrData)
                    End If
                End If
                ' A 600 line is processed only when it has at least two fields; otherwise no
                ' use-part row is added and no warning is recorded.
                If strReader.Length > 0 AndAlso C_LINECODE_600.Equals(strReader(0)) Then

                    If strReader.Length > 1 Then
                        drUsePart.使用用途分類コード = CStr(strReader(1))
                        '用途
                        If strReader.Count > 2 Then
                            drUsePart.使用用途 = CStr(strReader(2))
                        Else
                            ' The row number used here is the count before this row is added,
                            ' which equals the index the new row will get.
                            subSetErrInfo(dtbUsePartData.Rows.Count.ToString, C_FORM_NM_IAC01, C_CONNM_USE, "AW10007", C_LINECODE_600, dtbErrorData)
                        End If


                        '使用部位
                        If strReader.Count > 3 Then
                            drUsePart.使用部位 = CStr(strReader(3))
                        Else
                            subSetErrInfo(dtbUsePartData.Rows.Count.ToString, C_FORM_NM_IAC01, C_CONNM_USEPART, "AW10007", C_LINECODE_600, dtbErrorData)
                        End If


                        '濃度上限
                        If strReader.Count > 5 Then
                            drUsePart.最大均質材料含有率 = CommonUtils.convertDecimalNumber(CStr(strReader(5)), 1)
                        Else
                            subSetErrInfo(dtbUsePartData.Rows.Count.ToString, C_FORM_NM_IAC01, C_CONNM_MAXCONTENT, "AW10007", C_LINECODE_600, dtbErrorData)
                        End If

                        ' Content and part code come from the most recent 300 line, linking this
                        ' use-part row to it.
                        drUsePart.含有量 = CommonUtils.convertDecimalNumber(CStr(strHyouzi), 1)
                        drUsePart.物質群分類No = CStr(strBuhinCode)

                        ''''''''''20130426　NORREZA01PUpg対応 Start
                        dtbUsePartData.Rows.Add(drUsePart.ItemArray)
                        ''''''''''20130426　NORREZA01P2対応 End
                        If dtbErrData.Rows.Count > 0 Then
                            ' dtbErrData is not cleared here, so each 600 line that follows the
                            ' same 300 line gets its own copy of that 300 line's warnings.
                            For Each drError As CommonDataSet.ErrorDataTableRow In dtbErrData
                                ' The row number becomes the index of the use-part row just added,
                                ' e.g. 0 for the first one.
                                drError.行番号 = (dtbUsePartData.Rows.Count - 1).ToString
                                dtbErrorData.Rows.Add(drError.ItemArray)
                            Next
                        End If
                    End If
                End If


                If strReader.Length > 0 AndAlso C_LINECODE_700.Equals(strReader(0)) Then
                    If Not dtbUsePartData Is Nothing OrElse dtbUsePartData.Rows.Count > 0 Then

                        If strReader.Count > 1 Then
                            ' A missing CAS number leaves the field at its default without a
                            ' warning, unlike the other substance fields.
                            drSubstance.CASNo = CStr(strReader(1))

                        End If

                        If strReader.Count > 2 Then
                            drSubstance.化合物含有量 = CommonUtils.convertDecimalNumber(CStr(strReader(2)), 1)
                        Else
                            ' Warnings point at the last added use-part row, the one this
                            ' substance belongs to.
                            subSetErrInfo((dtbUsePartData.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_MAXCONTENT, "AW10007", C_LINECODE_700, dtbErrorData)
                        End If

                        If strReader.Count > 3 Then
                            drSubstance.使用用途 = CStr(strReader(3))
                        Else
                            subSetErrInfo((dtbUsePartData.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_USE, "AW10007", C_LINECODE_700, dtbErrorData)
                        End If
                        If strReader.Count > 4 Then
                            drSubstance.使用部位 = CStr(strReader(4))
                        Else
                            subSetErrInfo((dtbUsePartData.Rows.Count - 1).ToString, C_FORM_NM_IAC01, C_CONNM_USEPART, "AW10007", C_LINECODE_700, dtbErrorData)
                        End If
                        ' Links the substance to the latest use-part row by its index, e.g. 2 when
                        ' three 600 lines have been read; this is -1 if no 600 line came before.
                        drSubstance.使用用途単位行 = (dtbUsePartData.Rows.Count - 1)


                        dtbSubstanceData.Rows.Add(drSubstance.ItemArray)


                    End If
                End If

                '''''''''20130528 始まりEnd''''''''''''''''''''''''''''''
            Next


            ''''''''''20130528 終わりEnd''''''''''''''''''''''''''''''
            If funcblnJGPSSIConvert(dtbErrorData, dtbUsePartData, dtbSubstanceData, _
                                     dtbRegulationData, struBaseData, dtbProductData, struClientData, struPublisher, drProduct, intlineNo, strMaterialID, strMsg) = False Then

                ' The final call covers the last product line, since the per-line call happens
                ' only when the next 200 line starts.
                blnResults = False
                Return blnResults
            End If
            ''''''''''20130426　NORREZA01PUpg対応 End
            blnResult = True
            Return blnResult
        Catch ex As Exception
            'エラーログ出力
            CommonLog.Loggers.Out.Error(ex.ToString())
            ' The exception is kept in CommonUtils.errorContent so callers can read details beyond
            ' the AE10007 code.
            CommonUtils.errorContent = ex
            strMsg = "AE10007"
            blnResults = False
            Return blnResults
        Finally

            'ログ出力
            If sqlhelper Is Nothing = False Then
                ' Closes the connection opened before the loop on every exit path, including the
                ' early returns.
                sqlhelper.subCloseDB()
            End If

            CommonLog.Loggers.Out.Info("funcblnJGPSSIGetDetail(List(Of String()),struClientInfo,struPublisherInfo,DataTable,DataTable,String) end Return =" + CStr(blnResult))
        End Try
    End Function

    ''' <summary>
    ''' XMLファイル作成
    ''' </summary>
    ''' <param name="strXmlPath">XMLファイルパス</param>
    ''' <param name="struBaseData">基本情報データ</param>
    ''' <param name="struClientData">依頼者情報データ</param>
    ''' <param name="struConfirmerData">確認者情報データ</param>
    ''' <param name="struPublisherData">発行者情報データ</param>
    ''' <param name="drProductData">Product情報データ</param>
    ''' <param name="dtbElementData">IngredientInfo情報データ</param>
    ''' <param name="dtbRegulationData">Regulation情報データ</param>
    ''' <returns>True：成功、False：失敗</returns>
    Public Shared Function funcblnWriteXml(ByVal strXmlPath As String, _
                                           ByVal struBaseData As struBaseInfo, _
                                           ByVal struClientData As struClientInfo, _
                                           ByVal struConfirmerData As struConfirmerInfo, _
                                           ByVal struPublisherData As struPublisherInfo, _
                                           ByVal drProductData As CommonDataSet.ProductDataTableRow, _
                                           ByVal dtbElementData As CommonDataSet.IngredientInfoDataTableDataTable, _
                                           ByVal dtbRegulationData As CommonDataSet.RegulationDataTableDataTable, _
                                      ByRef strMsg As String) As Boolean

        'ログ出力
        CommonLog.Loggers.Out.Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,DataTable,String) start")

        Dim blnResult As Boolean = False
        ' One writer is shared by all section methods, so each must write in document order and
        ' leave the element nesting as the next one expects.
        Dim wtWriter As XmlTextWriter = Nothing

        Dim blnResults As Boolean
        ' UTF8Encoding(False) writes UTF-8 without a byte order mark.
        Try
            '変数定義
            Dim text As Encoding = New UTF8Encoding(False)

            'XMLファイル作成時にDataTable情報を出力する
            wtWriter = New XmlTextWriter(strXmlPath, text)

            'XMLヘッダ
            wtWriter.WriteStartDocument()

            'インデント付きでXML出力
            wtWriter.Formatting = Formatting.Indented

            '基本情報を書込み先XMLファイルに書込む
            If funcblnSetBaseInfo(wtWriter, struBaseData, strMsg) = False Then
                ' The writer-based overload opens Main and BusinessInfo and leaves both open for
                ' the sections that follow.
                blnResults = False
                Return blnResults
            End If

            ' Requester information is written only when the flag is "1", the same value that
            ' makes funcblnSetBaseInfo write the Request/Reply mode.
            If struClientData.依頼者情報入力フラグ = "1" Then
                '依頼者情報を書込み先XMLファイルに書込む
                If funcblnSetClientInfo(wtWriter, struClientData, struPublisherData, strMsg) = False Then
                    blnResults = False
                    Return blnResults
                End If
            End If

            '確認者情報を書込み先XMLファイルに書込む
            If funcblnSetConfirmerInfo(wtWriter, struPublisherData, struConfirmerData, strMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            '製品情報を書込み先XMLファイルに書込む
            If funcblnSetProductInfo(wtWriter, drProductData, strMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            '適用規制情報を書込み先XMLファイルに書込む
            If funcblnSetRegulationInfo(wtWriter, dtbRegulationData, strMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            'QueryListを書込み先XMLファイルに書込む
            If funcblnSetQueryListInfo(wtWriter, struPublisherData, struConfirmerData, struClientData, drProductData, strMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            ' WriteFullEndElement closes the innermost open element. Each section writer above
            ' must leave its own elements balanced for this to close Product (left open by
            ' funcblnSetProductInfo), so that ToolNameVersionID lands directly under Main.
            wtWriter.WriteFullEndElement()

            'ToolNameVersionIDを書込み先XMLファイルに書込む
            If funcblnSetToolInfo(wtWriter, strMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            ' Closes the element that is innermost after ToolNameVersionID has been written.
            wtWriter.WriteFullEndElement()

            ' The writer is closed here, not only in Finally, so everything written is on disk
            ' before funcblnSetElementInfo opens the same file by path.
            wtWriter.Close()
            ' Clearing the variable stops the Finally block from closing the writer a second time.
            wtWriter = Nothing

            'Element情報をXMLに書込む
            If funcblnSetElementInfo(strXmlPath, dtbElementData, strMsg) = False Then
                ' Element data is added in a separate step that works on the saved file rather
                ' than the writer.
                blnResults = False
                Return blnResults
            End If
            blnResult = True
            Return blnResult
        Catch ex As Exception
            'エラーログ出力
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            ' Any exception during writing, including from the section methods, maps to AE00198.
            strMsg = "AE00198"
            blnResults = False
            Return blnResults
        Finally
            ' Runs only when an early return or exception left the writer open, so the file is
            ' still released.
            If wtWriter Is Nothing = False Then
                wtWriter.Close()
            End If

            'ログ出力
            CommonLog.Loggers.Out.Info("funcblnWriteXml(String,struBaseInfo,struClientInfo,struConfirmerInfo,struPublisherInfo,DataTable,DataTable,DataTable,String) end Return =" + CStr(blnResult))
        End Try
    End Function

    ''' <summary>
    '''    基本情報をXMLに書込む
    ''' </summary>
    ''' <param name="strXmlPath">XMLファイルパス</param>
    Public Shared Function funcblnSetBaseInfo(ByVal strXmlPath As String, ByRef strErrMsg As String) As Boolean

        'ログ出力
        CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")

        ' Loads an existing XML file, overwrites the version and namespace attributes of the first
        ' Main element, replaces its ToolNameVersionID with a freshly built one, and saves the
        ' file back to the same path.
        Dim blnResult As Boolean = False
        ' Only the first row of the version query is read, so the order of rows returned by
        ' C_VERSION_SQL decides which versions are written.
        Dim dtbVersion As New DataTable
        Dim elementBaseInfo As XmlNodeList
        Dim elementRoot As XmlElement

        Dim elementToolNameVersionID As XmlElement
        Dim elementToolNameVersionIDs As XmlNodeList

        Dim blnResults As Boolean
        Dim sqlhelper As SQLiteDBHelper = Nothing

        Dim strToolSystemIDManager As String = String.Empty
        Dim strToolVersionIDManager As String = String.Empty
        Dim encEncoding As Encoding = New UTF8Encoding(False)
        Dim strWriter As StreamWriter = Nothing
        'xmlファイルの読込
        Dim xmlDocument As New XmlDocument

        Try
            'DataBaseへ接続
            sqlhelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlhelper.subOpenDB()

            '基本情報を書き込むため、最新バージョンを取得する
            sqlhelper.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbVersion)

            ' With no version row there is nothing to write, so the method fails before touching
            ' the file.
            If dtbVersion.Rows.Count <= 0 Then
                strErrMsg = "AE00198"
                blnResults = False
                Return blnResults
            End If

            Try
                ' Clearing the resolver stops Load from fetching external resources the file
                ' refers to.
                xmlDocument.XmlResolver = Nothing
                xmlDocument.Load(strXmlPath)
            Catch ex As Exception
                ' Load failures return AE00198 directly, without logging the exception or setting
                ' errorContent as the outer Catch does.
                strErrMsg = "AE00198"
                blnResults = False
                Return blnResults
            End Try

            elementBaseInfo = xmlDocument.GetElementsByTagName(C_TAB_MAIN)
            ' GetElementsByTagName searches the whole document; the first Main found is the one
            ' updated.
            elementRoot = CType(elementBaseInfo(0), XmlElement)

            elementRoot.SetAttribute(C_TAB_SCHEMADATABASEVERSION, dtbVersion.Rows(0).Item("VER_XSD").ToString)
            elementRoot.SetAttribute(C_TAB_SUBSTANCEDATABASEVERSION, dtbVersion.Rows(0).Item("VER_SUBSTANCE_LIST").ToString)
            elementRoot.SetAttribute(C_TAB_XMLNS, C_URL_XMLNS)
            elementRoot.SetAttribute(C_TAB_XSI, C_URL_XSI)


            '第二版処理
            elementToolNameVersionIDs = elementRoot.GetElementsByTagName(C_TAB_TOOLNAMEVERSIONID)

            elementToolNameVersionID = CType(elementToolNameVersionIDs(0), XmlElement)
            ' RemoveChild needs the first ToolNameVersionID found to be a direct child of Main;
            ' otherwise it throws and the outer Catch returns AE00198.
            elementRoot.RemoveChild(elementToolNameVersionID)

            'ToolNameVersionIDを作成
            elementToolNameVersionID = xmlDocument.CreateElement(C_TAB_TOOLNAMEVERSIONID, elementRoot.NamespaceURI)
            ' Creating it in Main's namespace keeps it from being saved with an empty default
            ' namespace; it is appended as Main's last child, wherever the old one stood.
            elementRoot.AppendChild(elementToolNameVersionID)

            ' The identity value comes from funcGetToolIDInfo; if it fails, the file has not been
            ' saved yet and stays unchanged on disk.
            If funcGetToolIDInfo(strToolVersionIDManager, strErrMsg) = False Then
                blnResults = False
                Return blnResults
            End If

            elementToolNameVersionID.SetAttribute(C_TAB_IDENTITY, strToolVersionIDManager)
            elementToolNameVersionID.SetAttribute(C_TAB_AUTHORITY, C_TOOLSYSTEM_NM)

            xmlDocument.ReplaceChild(elementRoot, elementBaseInfo(0))

            ' The file is overwritten (append is False) with UTF-8 without a byte order mark,
            ' matching how funcblnWriteXml creates it.
            strWriter = New StreamWriter(strXmlPath, False, encEncoding)
            xmlDocument.Save(strWriter)
            strWriter.Close()
            strWriter.Dispose()

            blnResult = True
            Return blnResult
        Catch ex As Exception
            'エラーログ出力
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex

            strErrMsg = "AE00198"
            blnResults = False
            Return blnResults
        Finally
            If sqlhelper Is Nothing = False Then
                sqlhelper.subCloseDB()
            End If

            'データStreamが作成された場合
            If strWriter IsNot Nothing Then
                ' Covers exits after the writer was opened but before the explicit close above.
                strWriter.Close()
                strWriter.Dispose()
            End If

            'ログ出力
            CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" + CStr(blnResult))
        End Try
    End Function
    ''' <summary>
    ''' 基本情報をXMLに書込む
    ''' </summary>
    ''' <param name="wtWriter">書込み先XML</param>
    ''' <param name="struBaseData">基本情報</param>
    Private Shared Function funcblnSetBaseInfo(ByRef wtWriter As XmlTextWriter, ByVal struBaseData As struBaseInfo, ByRef strMsg As String) As Boolean

        'ログ出力
        CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) start")

        Dim blnResult As Boolean = False

        ' Same version query as the public overload; only its first row is used.
        Dim dtbVersion As New DataTable
        Dim blnResults As Boolean

        Dim sqlhelper As SQLiteDBHelper = Nothing

        Try
            'DataBaseへ接続
            sqlhelper = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlhelper.subOpenDB()

            '基本情報を書き込むため、最新バージョンを取得する
            sqlhelper.subExecuteDataTable(C_VERSION_SQL, Nothing, dtbVersion)

            ' Fails before any element is written, so the writer is left with only the document
            ' header.
            If dtbVersion.Rows.Count <= 0 Then
                strMsg = "AE00198"
                blnResults = False
                Return blnResults
            End If

            ' Main is opened here and not closed in this method.
            wtWriter.WriteStartElement(C_TAB_MAIN)
            wtWriter.WriteAttributeString(C_TAB_SCHEMADATABASEVERSION, dtbVersion.Rows(0).Item("VER_XSD").ToString)
            wtWriter.WriteAttributeString(C_TAB_SUBSTANCEDATABASEVERSION, dtbVersion.Rows(0).Item("VER_SUBSTANCE_LIST").ToString)
            wtWriter.WriteAttributeString(C_TAB_XMLNS, C_URL_XMLNS)
            wtWriter.WriteAttributeString(C_TAB_XSI, C_URL_XSI)

            ' BusinessInfo is also left open; later section writers depend on this nesting.
            wtWriter.WriteStartElement(C_TAB_BUSINESSINFO)
            wtWriter.WriteAttributeString(C_TAB_FIELDLOCK, C_VALUE_FALSE)


            ' The mode follows the request-input flag: "0" gives the Distribute value, "1" gives
            ' Request/Reply, and any other value, including empty, gives an empty mode attribute.
            If "0".Equals(struBaseData.依頼者情報入力フラグ) Then
                '流通モードの場合
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_DISTRIBUTE)
            ElseIf "1".Equals(struBaseData.依頼者情報入力フラグ) Then
                '情報伝達モードの場合
                wtWriter.WriteAttributeString(C_TAB_MODE, C_FLG_REQUESTREPLY)
            Else
                wtWriter.WriteAttributeString(C_TAB_MODE, String.Empty)
            End If


            ' Success only means the two start elements and their attributes were queued on the
            ' writer; nothing is flushed to the file here.
            blnResult = True
            Return blnResult
        Catch ex As Exception
            'エラーログ出力
            CommonLog.Loggers.Out.Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            blnResults = False
            Return blnResults

        Finally
            If sqlhelper Is Nothing = False Then
                sqlhelper.subCloseDB()
            End If

            'ログ出力
            CommonLog.Loggers.Out.Info("funcblnSetBaseInfo(XmlTextWriter,struBaseInfo,String) end Return =" + CStr(blnResult))
        End Try
    End Function

End Class
