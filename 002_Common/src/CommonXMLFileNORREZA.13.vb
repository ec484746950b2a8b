' Records validation errors as translated rows in the shared dtbErrInfo table, adds attributes to
' XML elements, judges from an XML file whether any substance of its product is above its
' threshold, and loads IEC 62474 regulation rows from the SQLite database into a caller's table.
' The error helper picks the wording for screen, item and message by form name. It takes labels
' from clsLanManager and message text from CommonUtils.P_FuncMsgGet. The judging and loading
' routines each open their own SQLiteDBHelper connection and close it in a Finally block, so no
' connection is shared between calls. Exceptions are passed back to the caller.
Option Strict On
Imports System.Text
Imports System.Data.Common
Imports System.Data.SQLite
Imports System.Windows.Forms

Imports FarPoint.Win.Spread
Imports System.Xml
Imports System.Linq
Partial Public Class CommonXMLFileNORREZA

#Region "変数"
    ''エラー情報格納データテーブル


#End Region

#Region "セット共通メソッド"

    ''' <summary>
    ''' エラー情報の格納するメソッド
    ''' </summary>
    ''' <param name="strRowIdx">行数</param>
    ''' <param name="strFormName">画面名:項目名の対応言語取得用</param>
    ''' <param name="strItem">項目名</param>
    ''' <param name="strErrCode">エラーコード</param>
    ''' <remarks>エラー情報をエラー情報格納データテーブルに追加する</remarks>
    Private Shared Sub subSetErrInfo(ByVal strRowIdx As String,
                                     ByVal strFormName As String,
                                     ByVal strItem As String,
                                     ByVal strErrCode As String,
                                     Optional ByVal strLan As String = "",
                                     Optional ByVal strItemID As String = "",
                                     Optional ByVal intColumnNo As Integer = -1,
                                     Optional ByVal intRowNo As Integer = -1,
                                     Optional ByVal strMsgVal As String = "")


        Dim drError As CommonDataSet.ErrorDataTableRow
        Dim strMsg As String = String.Empty
        Dim strErrType As String = String.Empty
        Dim strItemName As String = String.Empty
        Dim strAddMsg As String = String.Empty

        ' The row is filled field by field from dtbErrInfo's schema, and which fields get set
        ' depends on strFormName. A form name that matches no branch below leaves screen name,
        ' item name and message empty, but the row is still added.
        drError = dtbErrInfo.NewErrorDataTableRow

        '種別をセットする
        If String.IsNullOrEmpty(strErrCode) Then
            ' With no code, the empty code itself is passed to the message lookup, so the type
            ' label is whatever P_FuncMsgGet returns for it.
            CommonUtils.P_FuncMsgGet(strErrCode, strErrType)
        Else
            ' The type comes from the second character (index 1) of the code, so codes must be at
            ' least two characters long. An E there gives the ERROR label, and any other character
            ' gives the WARN label.
            Select Case strErrCode.Substring(1, 1)
                Case "E"
                    CommonUtils.P_FuncMsgGet("ERROR", strErrType)
                Case Else
                    CommonUtils.P_FuncMsgGet("WARN", strErrType)
            End Select
        End If

        drError.種別 = strErrType

        drError.行番号 = strRowIdx

        If C_FORM_NM_NORREZA01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, "lbl_Title2", String.Empty)
            ' -1 is the "not given" default, so ColumnNo and RowNo keep the row's default unless
            ' the caller passes a position.
            If Not intColumnNo = -1 Then
                drError.ColumnNo = intColumnNo
            End If

            If Not intRowNo = -1 Then
                drError.RowNo = intRowNo
            End If
            drError.項目ID = strItemID

            ' strLan is an optional suffix key, always translated from NORREZA01 resources, and
            ' appended after the translated item name.
            If Not String.IsNullOrEmpty(strLan) Then
                strAddMsg = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, strLan, String.Empty)
            End If
            strItemName = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) + strAddMsg
            '改訂履歴の場合、項目名から空白を除く
            If intColumnNo = C_COLNO_AMENDMENTHISTRY Then
                strItemName = strItemName.Replace(" ", String.Empty)
                strItemName = strItemName.Replace("　", String.Empty)
            End If
            drError.項目名 = strItemName
            ' The message here is looked up by code alone, with no parameter inserted.
            Call CommonUtils.P_FuncMsgGet(strErrCode, strMsg)
        ElseIf C_FORM_NM_IMA01.Equals(strFormName) OrElse C_FORM_NM_IMB01.Equals(strFormName) Then
            ' IMA01 and IMB01 build the name like NORREZA01, but without position or space
            ' stripping. Their suffix is still looked up under NORREZA01, not under the calling
            ' form.
            drError.画面名 = clsLanManager.funcstrTranslatestr(strFormName, "lbl_Title2", String.Empty)
            drError.項目ID = strItemID
            If Not String.IsNullOrEmpty(strLan) Then
                strAddMsg = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, strLan, String.Empty)
            End If
            drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) + strAddMsg
            Call CommonUtils.P_FuncMsgGet(strErrCode, strMsg)
        ElseIf C_FORM_NM_IAB01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAB01, "lbl_Title2", String.Empty)

            ' For IAB01 the roles swap: strItem becomes a bracketed suffix and strLan is the main
            ' item key. An empty strItem gives no brackets at all.
            If Not String.IsNullOrEmpty(strItem) Then
                strAddMsg = CommonUtils.P_FuncLeftBrackets() _
                            & clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty) _
                            & CommonUtils.P_FuncRightBrackets()
            End If
            ' For the four regulation keys LR03, LR04, LR05 and LR07, the name is prefixed with
            ' the matching regulation abbreviation. That full name is then inserted into the
            ' message as its parameter, so the message text names the regulation.
            If C_CONNM_LR03.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR03 + clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg
                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strMsg)
            ElseIf C_CONNM_LR04.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR04 + clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg
                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strMsg)
            ElseIf C_CONNM_LR05.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR05 + clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg
                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strMsg)
            ElseIf C_CONNM_LR07.Equals(strLan) Then
                drError.項目名 = C_REGULATIONABB_LR07 + clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg
                CommonUtils.P_FuncMsgGet(strErrCode, drError.項目名, String.Empty, String.Empty, strMsg)
            Else
                ' Any other key gets no prefix, and the message parameter is strMsgVal when given,
                ' else the message is looked up by code alone.
                drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg

                If Not String.IsNullOrEmpty(strMsgVal) Then
                    CommonUtils.P_FuncMsgGet(strErrCode, strMsgVal, String.Empty, String.Empty, strMsg)
                Else
                    Call CommonUtils.P_FuncMsgGet(strErrCode, strMsg)
                End If
            End If

        ElseIf C_FORM_NM_IAC01.Equals(strFormName) Then
            drError.画面名 = clsLanManager.funcstrTranslatestr(C_FORM_NM_IAC01, "lbl_Title2", String.Empty)
            ' For IAC01 the translated strItem is appended without brackets after the translated
            ' strLan. The message is parameterised by strMsgVal when one is given.
            strAddMsg = clsLanManager.funcstrTranslatestr(strFormName, strItem, String.Empty)

            If Not String.IsNullOrEmpty(strMsgVal) Then
                CommonUtils.P_FuncMsgGet(strErrCode, strMsgVal, String.Empty, String.Empty, strMsg)
            Else
                Call CommonUtils.P_FuncMsgGet(strErrCode, strMsg)
            End If
            drError.項目名 = clsLanManager.funcstrTranslatestr(strFormName, strLan, String.Empty) + strAddMsg
        End If

        drError.エラー内容 = strMsg
        drError.FormID = strFormName

        ' Rows.Add with the ItemArray adds a new row built from drError's values rather than
        ' drError itself.
        dtbErrInfo.Rows.Add(drError.ItemArray)

    End Sub

    ''' <summary>
    ''' 属性新規作成
    ''' </summary>
    ''' <param name="nodEdit">属性新規作成する要素</param>
    ''' <param name="strAttributeName">属性名</param>
    ''' <param name="strvalue">値</param>
    ''' <remarks></remarks>
    Private Shared Sub subCreateAttribute(ByRef nodEdit As XmlElement _
                                        , ByVal strAttributeName As String _
                                        , ByVal strvalue As String)

        Dim attr As XmlAttribute = Nothing
        ' The attribute is created through the element's owner document. SetNamedItem replaces any
        ' existing attribute of the same name, so two calls with one name leave only the last
        ' value.
        Dim xmldoc As XmlDocument = nodEdit.OwnerDocument

        '属性を新規作成する
        attr = xmldoc.CreateAttribute(strAttributeName)
        '値をセットする
        attr.Value = strvalue
        '属性をセットする
        nodEdit.Attributes.SetNamedItem(attr)

    End Sub
#End Region

#Region "規制判定処理"

    ''' <summary>
    ''' 規制物質判定を行う(含有閾値超え化学物質のみ)
    ''' </summary>
    ''' <param name="strXmlPath">XMLパス</param>
    ''' <returns>含有閾値超え化学物質の規制判定結果(Y= YES, N= No, 空= 判定無し)</returns>
    ''' <remarks></remarks>
    Private Shared Function funcstrJudgeYN _
        (ByVal strXmlPath As String) As String
        Dim xmldoc As New XmlDocument
        Dim tmpdtbRegulation As New CommonDataSet.RegulationDataTableDataTable
        Dim strJudgeFlg As String = String.Empty
        Dim nodOnSubList As XmlNodeList
        Dim nodSubList As XmlNodeList
        Dim nodelistChildfOnSub As XmlNodeList
        Dim drRegulation As CommonDataSet.RegulationDataTableRow
        Dim blnAbove As Boolean = False
        Dim clsDBHelper As SQLiteDBHelper = Nothing
        Dim nodFirstSub As XmlNodeList

        Dim strNamespace As String = String.Empty
        Dim nsmgrAll As XmlNamespaceManager
        Dim intChildRowCount As Integer = 0
        Dim nodParentWt As XmlNode
        Dim intJudgeFalseCount As Integer = 0

        '初期化
        strJudgeFlg = String.Empty
        blnAbove = False
        intJudgeFalseCount = 0

        Try
            clsDBHelper = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)
            clsDBHelper.subOpenDB()

            'xmlを読み込み
            xmldoc.Load(strXmlPath)
            ''データを項目分ける
            nodFirstSub = xmldoc.GetElementsByTagName(C_TAB_MAIN)
            ' The namespace URI is read from the namespace attribute of the first C_TAB_MAIN
            ' element and registered under the prefix ns, which every XPath below needs to match
            ' namespaced elements. A file lacking that element or attribute throws here.
            strNamespace = nodFirstSub(0).Attributes(C_TAB_XMLNS).Value
            nsmgrAll = New XmlNamespaceManager(xmldoc.NameTable)
            nsmgrAll.AddNamespace("ns", strNamespace)
            ' Only the first Product element is examined. Its direct SubstanceGroup children
            ' (detection survey) and Substance children (individual survey) are collected
            ' separately.
            nodSubList = xmldoc.SelectNodes("//ns:Product", nsmgrAll)
            '製品直下の物質群データ(検出調査)
            nodOnSubList = nodSubList.Item(0).SelectNodes("ns:SubstanceGroup", nsmgrAll)

            '製品直下の物質データ(個別調査)
            nodelistChildfOnSub = nodSubList.Item(0).SelectNodes("ns:Substance", nsmgrAll)

            For Each nodEdit As XmlElement In nodOnSubList

                drRegulation = tmpdtbRegulation.NewRegulationDataTableRow
                ''判定列(検出調査)
                nodParentWt = nodEdit.SelectNodes("ns:Threshold", nsmgrAll)(0)

                strJudgeFlg = nodParentWt.Attributes(C_TAB_ABOVELEVEL).Value

                ' The first true value settles the result and stops this loop. False values are
                ' counted, and any other value is counted as neither, which later prevents an N.
                If C_VALUE_TRUE.Equals(strJudgeFlg) Then
                    blnAbove = True
                    Exit For
                Else
                    If C_VALUE_FALSE.Equals(strJudgeFlg) Then
                        intJudgeFalseCount = intJudgeFalseCount + 1
                    End If
                End If
            Next

            ' This loop runs even when the first loop already found a true value; blnAbove stays
            ' set either way, so the outcome is still Y.
            For Each nodEdit As XmlElement In nodelistChildfOnSub
                ''判定列(個別調査)
                nodParentWt = nodEdit.SelectNodes("ns:Threshold", nsmgrAll)(0)

                strJudgeFlg = nodParentWt.Attributes(C_TAB_ABOVELEVEL).Value

                If C_VALUE_TRUE.Equals(strJudgeFlg) Then
                    blnAbove = True
                    Exit For
                Else
                    If C_VALUE_FALSE.Equals(strJudgeFlg) Then
                        intJudgeFalseCount = intJudgeFalseCount + 1
                    End If
                End If
            Next
            intChildRowCount = nodOnSubList.Count + nodelistChildfOnSub.Count
            ''判定結果を判定する
            If blnAbove Then
                strJudgeFlg = "Y"
            ElseIf intChildRowCount = intJudgeFalseCount Then
                If intChildRowCount > 0 Then
                    strJudgeFlg = "N"
                Else
                    strJudgeFlg = String.Empty
                End If
            Else
                strJudgeFlg = String.Empty
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If clsDBHelper IsNot Nothing Then
                clsDBHelper.subCloseDB()
            End If
        End Try

        funcstrJudgeYN = strJudgeFlg
    End Function

#End Region

#Region "地域情報決定"
    '''' <summary>
    '''' 地域情報決定(該当地域情報)
    '''' </summary>
    '''' <param name="dtbAreaInfo">出力先該当地域情報</param>
    '''' <remarks></remarks>
    Private Shared Sub SubAreaInfo(ByRef dtbAreaInfo As CommonDataSet.RegulationDataTableDataTable)
        CommonLog.Loggers.Out().Info("SubAreaInfo(DataTable) start")

        Dim sbSql As New StringBuilder
        Dim TmpParams() As SQLiteParameter
        Dim db As SQLiteDBHelper = Nothing
        Dim tmpdtbAreaInfo As New DataTable

        ' The end log is written in Finally, so it appears even when the query fails.
        Try
            db = New SQLiteDBHelper(CommonUtils.P_strDataPath + CommonUtils.P_strDbName)

            db.subOpenDB()

            ReDim TmpParams(0)
            ' The relation version is bound as a parameter from P_IECSubStanceListMaxVersion, so
            ' only relation rows for that one version take part in the join.
            TmpParams(0) = New SQLiteParameter("@IEC62474_DB_VER", CommonUtils.P_IECSubStanceListMaxVersion)

            With sbSql
                .Append("SELECT                             ")

                '地域情報：規制地域ID
                .Append("    MAI.AREA_ID                    AS 規制エリアID ")
                ' The aliases are the Japanese column names of the target table. Merge with
                ' MissingSchemaAction.Ignore drops any column whose alias has no match there, so a
                ' renamed alias silently loses that value.
                .Append("   ,MAI.NS_REPORT_ID               AS 規制新スキーム報告ID ")
                .Append("   ,MAI.REPORT_ID                  AS IEC報告ID ")
                .Append("   ,MAI.CHEMICAL_CD                AS 規制CAS番号 ")
                .Append("   ,MAI.DENOMINATOR                AS 閾値分母 ")

                .Append("FROM M_AREA_INFO MAI, M_IEC_RELATION MIR      ")
                ' The area is fixed to IEC62474, and both tables are joined on area, new-scheme
                ' report ID and report ID together.
                .Append("WHERE MAI.AREA_ID = 'IEC62474'     ")
                .Append("    AND MAI.AREA_ID = MIR.AREA_ID             ")
                .Append("    AND MAI.NS_REPORT_ID = MIR.NS_REPORT_ID   ")
                .Append("    AND MAI.REPORT_ID = MIR.REPORT_ID         ")
                .Append("    AND MIR.IEC62474_DB_VER = @IEC62474_DB_VER ")
                ' Rows come out grouped by chemical type descending, then by CAS number and sort
                ' number ascending. Callers reading in order see that sequence.
                .Append("ORDER BY CHEMICAL_TYPE DESC, CHEMICAL_CD ASC, SORT_NO ASC ")

            End With

            Call db.subExecuteDataTable(sbSql.ToString, TmpParams, tmpdtbAreaInfo)

            ' Merge with preserveChanges True keeps the target's pending changes where rows match
            ' on a primary key. The query result is added to what dtbAreaInfo already holds rather
            ' than replacing it.
            dtbAreaInfo.Merge(tmpdtbAreaInfo.DefaultView.ToTable, True, MissingSchemaAction.Ignore)

        Catch ex As Exception
            Throw ex

        Finally
            If db IsNot Nothing Then
                db.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("SubAreaInfo(DataTable) end")
        End Try

    End Sub


#End Region
End Class
