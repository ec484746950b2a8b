' Fills a product XML document in two ways. funcblnSetProductInfo streams the Product, ProductID
' and Mass elements with their attributes through an XmlTextWriter from one product row. The
' QueryList functions edit an already loaded XmlDocument in place: each finds the first Main
' element, which supplies the namespace for new elements, and the first Product element. Each then
' walks the QueryList elements under that Product, and for every identity it handles it swaps the
' first child for a new Query element holding one local-language value. All functions share one
' failure path: the exception is logged and stored in CommonUtils.errorContent, strMsg gets
' AE00198, and the function returns False.
Option Strict On
Option Explicit On

Imports System.Xml

Partial Public Class CommonXMLFileNORREZA
#Region "定数"


#End Region

#Region "メソッド"

    ''' <summary>
    ''' シリーズ、製品、質量情報の設定(製品情報)
    ''' </summary>
    ''' <param name="wtWriter">XmlTextWriter</param>
    ''' <param name="drProductData">XMLのproductタグ内を設定するDATAROW</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>成功：true、失敗：false </returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetProductInfo(ByRef wtWriter As XmlTextWriter,
                                        drProductData As CommonDataSet.ProductDataTableRow,
                                        ByRef strMsg As String) As Boolean

        ' Writes the same element layout whether or not a row is given; without a row every
        ' attribute is empty, so the shape of the output does not depend on whether data exists.
        CommonLog.Loggers.Out().Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) start")

        Dim strComment As String = String.Empty
        ' Set to True only after every write succeeds, so the Finally log shows False whenever the
        ' Catch ran.
        Dim blnReturn As Boolean = False

        ' Collects eight fields in a fixed order for one "@"-joined attribute; inserting or
        ' removing an entry shifts the position of every field after it in the joined string.
        Dim lpStatement As New List(Of String)

        Try
            If Not drProductData Is Nothing Then
                With drProductData
                    wtWriter.WriteStartElement(C_TAB_PRODUCT)
                    wtWriter.WriteAttributeString(C_TAB_PRODUCTFAMILYNAME, .シリーズ品名)
                    ' An empty or Nothing input status is written as "3" rather than left as an
                    ' empty slot; the confirmation dates next to the statuses go in unchanged.
                    If String.IsNullOrEmpty(.規制情報入力状況) Then
                        lpStatement.Add("3")
                    Else
                        lpStatement.Add(.規制情報入力状況)
                    End If
                    ' Dates and the remaining fields are added as they are; an empty value becomes
                    ' an empty slot between two "@", which keeps later fields at their positions.
                    lpStatement.Add(.規制情報確定日時)
                    If String.IsNullOrEmpty(.成分情報入力状況) Then
                        lpStatement.Add("3")
                    Else
                        lpStatement.Add(.成分情報入力状況)
                    End If
                    lpStatement.Add(.成分情報確定日時)
                    lpStatement.Add(.取込XMLステータス)
                    lpStatement.Add(.改訂日)
                    lpStatement.Add(.メーカ名)
                    lpStatement.Add(.コメント)
                    ' For example, an empty regulation status, regulation date D1, component
                    ' status "1", date D2, then S, R, M and C give "3@D1@1@D2@S@R@M@C". An "@"
                    ' inside any value adds an extra separator, because nothing here escapes it.
                    wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", lpStatement.ToArray))

                    '換算単位の取得
                    Select Case .報告単位
                        ' The Chinese, English and Japanese forms of a per-piece unit all become
                        ' C_UNIT_EACH, and the four area and volume constants are rewritten to
                        ' their C_UNIT_*AND* counterparts.
                        Case "个"
                            strComment = C_UNIT_EACH
                        Case "piece"
                            strComment = C_UNIT_EACH
                        Case "個"
                            strComment = C_UNIT_EACH
                        Case C_UNIT_CM2
                            strComment = C_UNIT_CMAND2
                        Case C_UNIT_M2
                            strComment = C_UNIT_MAND2
                        Case C_UNIT_CM3
                            strComment = C_UNIT_CMAND3
                        Case C_UNIT_M3
                            strComment = C_UNIT_MAND3
                        ' Any other unit text, empty included, is written exactly as stored.
                        Case Else
                            strComment = .報告単位
                    End Select

                    ' Must come before ProductID is started, because once a child element is
                    ' opened the writer can no longer add attributes to Product.
                    wtWriter.WriteAttributeString(C_TAB_UNITTYPE, strComment)

                    wtWriter.WriteStartElement(C_TAB_PRODUCTID)

                    ' The ProductID attributes are name, part number, issue date, revision
                    ' history, and the requester's name and part number; they all precede the Mass
                    ' child for the same reason as the unit attribute.
                    wtWriter.WriteAttributeString(C_TAB_NAME, .製品名)
                    wtWriter.WriteAttributeString(C_TAB_IDENTIFIER, .製品品番)
                    wtWriter.WriteAttributeString(C_TAB_EFFECTIVEDATE, .発行日)
                    wtWriter.WriteAttributeString(C_TAB_VERSION, .改訂履歴)
                    wtWriter.WriteAttributeString(C_TAB_REQUESTERNAME, .製品名依頼者情報)
                    wtWriter.WriteAttributeString(C_TAB_REQUESTERIDENTIFIER, .製品品番依頼者情報)

                    wtWriter.WriteStartElement(C_TAB_MASS)
                    ' The mass goes through CommonUtils.convertDecimalNumber with 2 as its second
                    ' argument before it is written; its unit is written as stored.
                    wtWriter.WriteAttributeString(C_TAB_MASSVALUE, CommonUtils.convertDecimalNumber(.質量, 2))
                    wtWriter.WriteAttributeString(C_TAB_UNITOFMEASURE, .質量単位)

                    ' Only Mass and ProductID are closed here. Product stays open, so whatever the
                    ' writer emits next lands inside Product until another WriteEndElement.
                    wtWriter.WriteEndElement() 'End of Mass Tag 
                    wtWriter.WriteEndElement() 'End of ProductID Tag 
                End With
            Else
                ' No row: the same elements and attribute names as the branch above, each with an
                ' empty value.
                wtWriter.WriteStartElement(C_TAB_PRODUCT)
                wtWriter.WriteAttributeString(C_TAB_PRODUCTFAMILYNAME, String.Empty)

                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                lpStatement.Add(String.Empty)
                ' Eight empty entries joined with "@" give seven separators, "@@@@@@@", matching
                ' the eight-slot layout of the filled branch.
                wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", lpStatement.ToArray))

                wtWriter.WriteAttributeString(C_TAB_UNITTYPE, String.Empty)

                wtWriter.WriteStartElement(C_TAB_PRODUCTID)

                wtWriter.WriteAttributeString(C_TAB_NAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_IDENTIFIER, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_EFFECTIVEDATE, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_VERSION, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERNAME, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_REQUESTERIDENTIFIER, String.Empty)

                wtWriter.WriteStartElement(C_TAB_MASS)
                wtWriter.WriteAttributeString(C_TAB_MASSVALUE, String.Empty)
                wtWriter.WriteAttributeString(C_TAB_UNITOFMEASURE, String.Empty)

                wtWriter.WriteEndElement() 'End of Mass Tag 
                wtWriter.WriteEndElement() 'End of ProductID Tag 
            End If

            blnReturn = True

            Return blnReturn
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            ' CommonUtils.errorContent is shared state that holds the last exception caught by any
            ' of these functions; the next failure overwrites it.
            CommonUtils.errorContent = ex
            ' The caller receives this fixed message code through the ByRef parameter, and the
            ' return value is False.
            strMsg = "AE00198"

            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetProductInfo(XmlTextWriter,DataRow,String) end Return =" & blnReturn)
        End Try
    End Function

    ''' <summary>
    ''' 質問リスト(共通)
    ''' </summary>
    ''' <param name="docXml">XmlDocument</param>
    ''' <param name="struBaseData">Mainタグ内を設定する編集したdataset</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>成功：true、失敗：false </returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetQueryListBase(ByRef docXml As XmlDocument,
                            struBaseData As struBaseInfo,
                            ByRef strMsg As String) As Boolean

        ' Only the first QueryList under Product whose identity equals C_TAB_LANGUAGE is changed:
        ' its first child becomes a Query carrying a language code.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListBase(strXmlPath,struBaseInfo,String) start")

        Dim blnReturn As Boolean = False
        Dim strNamespace As String = String.Empty '名前空間用
        Dim strLanguage As String = String.Empty

        Dim xmlNodeListMain As XmlNodeList
        Dim xmlNodeListProduct As XmlNodeList
        Dim xmlNodeListQueryList As XmlNodeList
        Dim elmResponse As XmlElement
        Dim xmlQuery As XmlElement
        Dim xmlNodeXmlNode As XmlNode

        Try
            xmlNodeListProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            ' The XmlNodeList indexer returns Nothing for an index past the end, so without a
            ' Product element elmResponse is Nothing and the later GetElementsByTagName call
            ' throws into the Catch.
            elmResponse = DirectCast(xmlNodeListProduct(0), XmlElement)

            xmlNodeListMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            xmlNodeXmlNode = xmlNodeListMain(0)
            ' If the first Main has no xmlns attribute, Attributes returns Nothing and .Value
            ' throws, so the method returns False.
            strNamespace = xmlNodeListMain(0).Attributes(C_TAB_XMLNS).Value

            'QueryList
            xmlNodeListQueryList = elmResponse.GetElementsByTagName(C_TAB_QUERYLIST)
            ' The loop changes only the children of QueryList elements, never the QueryList
            ' elements themselves, so the live node list being enumerated does not shift under it.
            For Each eleElement As XmlElement In xmlNodeListQueryList
                Dim strIdentity As String = eleElement.Attributes(C_TAB_IDENTITY).Value

                '言語
                If C_TAB_LANGUAGE.Equals(strIdentity) Then
                    ' Creating the Query with the namespace read from Main places it in the same
                    ' namespace as the rest of the document.
                    xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)

                    '言語コードを設定
                    If CommonUtils.P_strLanName.Equals("Chinese") Then
                        strLanguage = "CN"
                    ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                        strLanguage = "JP"
                    ElseIf CommonUtils.P_strLanName.Equals("English") Then
                        strLanguage = "US"
                    End If
                    xmlQuery.SetAttribute(C_TAB_STATEMENT, strLanguage)
                    xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                    ' Removes only the current first child before appending. If the QueryList has
                    ' no children, FirstChild is Nothing and RemoveChild throws, which ends in the
                    ' Catch.
                    eleElement.RemoveChild(eleElement.FirstChild)
                    eleElement.AppendChild(xmlQuery)
                    ' Stops at the first language QueryList, so any later one with the same
                    ' identity keeps its original content.
                    Exit For
                End If
            Next

            ' Both calls pass the same node as new and old child. Product was edited in place, so
            ' the changes are already part of the document and the node stays where it was.
            ' ReplaceChild throws if Product is not a direct child of the first Main, or Main is
            ' not a direct child of the document.
            xmlNodeListMain(0).ReplaceChild(elmResponse, xmlNodeListProduct(0))
            docXml.ReplaceChild(xmlNodeXmlNode, xmlNodeListMain(0))

            blnReturn = True
            Return blnReturn

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetQueryListBase(strXmlPath,struBaseInfo,String) end Return =" & blnReturn)
        End Try
    End Function

    ''' <summary>
    ''' 質問リスト(発行者情報/承認者)
    ''' </summary>
    ''' <param name="docXml">XmlDocument</param>
    ''' <param name="struPublisherData">発行者情報</param>
    ''' <param name="struConfirmerData">承認者情報</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>成功：true、失敗：false </returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetQueryListPAC(ByRef docXml As XmlDocument,
                                struPublisherData As struPublisherInfo,
                                struConfirmerData As struConfirmerInfo,
                                ByRef strMsg As String) As Boolean

        ' A Select Case over every QueryList identity fills publisher entries (C_TAB_P_*) from
        ' struPublisherData and confirmer entries (C_TAB_A_*) from struConfirmerData. There is no
        ' Exit For, so each QueryList with a handled identity is rewritten, duplicates included.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) start")

        Dim blnReturn As Boolean = False
        Dim strNamespace As String = String.Empty '名前空間用

        Dim xmlNodeListMain As XmlNodeList
        Dim xmlNodeListQueryList As XmlNodeList
        Dim xmlNodeListProduct As XmlNodeList
        Dim elmResponse As XmlElement
        Dim xmlQuery As XmlElement
        Dim xmlNodeXmlNode As XmlNode

        Try
            xmlNodeListMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            xmlNodeXmlNode = xmlNodeListMain(0)
            ' Neither lookup changes the document, so reading Main before Product gives the same
            ' result as the reverse order used elsewhere.
            strNamespace = xmlNodeListMain(0).Attributes(C_TAB_XMLNS).Value

            xmlNodeListProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            elmResponse = DirectCast(xmlNodeListProduct(0), XmlElement)

            'QueryList
            xmlNodeListQueryList = elmResponse.GetElementsByTagName(C_TAB_QUERYLIST)
            For Each eleElement As XmlElement In xmlNodeListQueryList
                ' A QueryList without the identity attribute makes .Value throw. That aborts the
                ' loop with False, and QueryLists rewritten earlier in this call stay rewritten.
                Dim strIdentity As String = eleElement.Attributes(C_TAB_IDENTITY).Value

                'Query
                Select Case strIdentity

                    ' Each handled case repeats four steps: create a Query in the Main namespace,
                    ' put one local-language field in its statement, set response to C_VALUE_TRUE,
                    ' and swap it in for the first child.
                    Case C_TAB_P_COMPANYNAME
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        ' The company name comes from the publisher structure; no confirmer case
                        ' writes a company.
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.会社名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    ' Continue For has the same effect as an empty case here, because nothing
                    ' follows End Select in the loop body. Identities not listed at all also leave
                    ' their child untouched.
                    Case C_TAB_A_DATE
                        '承認日時は処理しない
                        Continue For

                    Case C_TAB_A_NAME
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.承認者名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_A_POST_ENG
                        '英語部署名は処理しない
                        Continue For

                    Case C_TAB_A_POST_LOCAL
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.部署名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_A_TITLE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.役職ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_A_ADDRESS
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.番地ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_A_CITY
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.市町村ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_A_STATEPROVINCE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struConfirmerData.都道府県ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    ' Unlike the publisher comment handled further down, the confirmer comment
                    ' keeps its existing content.
                    Case C_TAB_A_COMMENT
                        '承認者コメントは処理しない
                        Continue For

                    Case C_TAB_P_NAME
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.発行者名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_P_POST_ENG
                        '英語部署名は処理しない
                        Continue For

                    Case C_TAB_P_POST_LOCAL
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.部署名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_P_TITLE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.役職ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    ' The publisher comment is written from コメントローカル, whereas the confirmer
                    ' comment case above is skipped.
                    Case C_TAB_P_COMMENT
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.コメントローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    ' The area identity is skipped like the English department names, so its
                    ' existing child stays as it is.
                    Case C_TAB_P_AREA
                        'エリアは処理しない
                        Continue For

                    Case C_TAB_P_ADDRESS
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.番地ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_P_CITY
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.市町村ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_P_STATEPROVINCE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struPublisherData.都道府県ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)
                End Select

            Next

            ' Repeats the same-node replacement used in the language case; the rewritten
            ' QueryLists are already in the document before these calls run.
            xmlNodeListMain(0).ReplaceChild(elmResponse, xmlNodeListProduct(0))
            docXml.ReplaceChild(xmlNodeXmlNode, xmlNodeListMain(0))

            blnReturn = True
            Return blnReturn

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetQueryListPAC(XmlDocument,struPublisherInfo,struConfirmerInfo,String) end Return =" & blnReturn)
        End Try
    End Function

    ''' <summary>
    ''' 質問リスト(依頼者情報)
    ''' </summary>
    ''' <param name="docXml">XmlDocument</param>
    ''' <param name="struClientData">依頼者情報</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>成功：true、失敗：false </returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetQueryListClient(ByRef docXml As XmlDocument,
                                struClientData As struClientInfo,
                                ByRef strMsg As String) As Boolean

        ' Fills requester entries (C_TAB_R_*) from the local-language fields of struClientData
        ' with the same replace-first-child steps. The request flag, English department, area and
        ' notification identities, and any identity not listed, keep their existing child.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListClient(XmlDocument,struPublisherInfo,struConfirmerData,String) start")

        Dim blnReturn As Boolean = False
        Dim strNamespace As String = String.Empty '名前空間用
        Dim strIdentity As String
        Dim xmlNodeListMain As XmlNodeList
        Dim xmlNodeListProduct As XmlNodeList
        Dim xmlNodeListQueryList As XmlNodeList
        Dim elmResponse As XmlElement
        Dim xmlQuery As XmlElement
        Dim xmlNodeXmlNode As XmlNode

        Try
            xmlNodeListProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            elmResponse = DirectCast(xmlNodeListProduct(0), XmlElement)

            xmlNodeListMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            xmlNodeXmlNode = xmlNodeListMain(0)
            strNamespace = xmlNodeListMain(0).Attributes(C_TAB_XMLNS).Value

            'QueryList
            xmlNodeListQueryList = elmResponse.GetElementsByTagName(C_TAB_QUERYLIST)
            For Each eleElement As XmlElement In xmlNodeListQueryList
                ' Declared outside the loop but overwritten on every pass, so no value carries
                ' over from one QueryList to the next.
                strIdentity = eleElement.Attributes(C_TAB_IDENTITY).Value

                Select Case strIdentity

                    ' An empty case without Continue For still leaves the QueryList untouched,
                    ' because the loop body ends after End Select.
                    Case C_TAB_REQUEST_FLG
                        '依頼するかのフラグは処理しない

                    Case C_TAB_R_COMPANYNAME
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.会社名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_NAME
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.依頼者名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_POST_ENG
                        '英語部署名は処理しない
                        Continue For

                    Case C_TAB_R_POST_LOCAL
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.部署名ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_TITLE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.役職ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_AREA
                        'エリアは処理しない
                        Continue For

                    Case C_TAB_R_NOTIFICATION
                        '通信手段は処理しない
                        Continue For

                    Case C_TAB_R_ADDRESS
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.番地ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_CITY
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.市町村ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_STATEPROVINCE
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.都道府県ローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                    Case C_TAB_R_COMMENT
                        xmlQuery = docXml.CreateElement(C_TAB_QUERY, strNamespace)
                        xmlQuery.SetAttribute(C_TAB_STATEMENT, struClientData.コメントローカル)
                        xmlQuery.SetAttribute(C_TAB_RESPONSE, C_VALUE_TRUE)
                        eleElement.RemoveChild(eleElement.FirstChild)
                        eleElement.AppendChild(xmlQuery)

                End Select
            Next

            'Productタグの置き換え
            xmlNodeListMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            xmlNodeXmlNode = xmlNodeListMain(0)
            xmlNodeListMain(0).ReplaceChild(elmResponse, xmlNodeListProduct(0))
            ' Both arguments are the first Main from the list just above, so their order makes no
            ' difference here; Main must still be a direct child of the document.
            docXml.ReplaceChild(xmlNodeListMain(0), xmlNodeXmlNode)

            blnReturn = True
            Return blnReturn

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnGetPubAndConInfo(XmlDocument,struPublisherInfo,struConfirmerData,String) end Return =" & blnReturn)
        End Try

    End Function

    ''' <summary>
    ''' 質問リスト(報告者情報)
    ''' </summary>
    ''' <param name="docXml">XmlDocument</param>
    ''' <param name="drProductData">XMLのproductタグ内を設定するDATAROW</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>成功：true、失敗：false </returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetQueryListPro(ByRef docXml As XmlDocument,
                            drProductData As CommonDataSet.ProductDataTableRow,
                            ByRef strMsg As String) As Boolean

        ' Returns True when the first Main has an xmlns attribute, a Product element exists,
        ' Product sits directly under that Main, and Main sits directly under the document. If any
        ' of these fails, control goes to the Catch.
        CommonLog.Loggers.Out().Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) start")

        Dim blnReturn As Boolean = False
        Dim strNamespace As String = String.Empty '名前空間用
        Dim xmlNodeListMain As XmlNodeList
        Dim xmlNodeListProduct As XmlNodeList
        Dim xmlNodeListQueryList As XmlNodeList
        Dim elmResponse As XmlElement
        Dim xmlNodeXmlNode As XmlNode

        Try

            xmlNodeListMain = docXml.GetElementsByTagName(C_TAB_MAIN)
            xmlNodeXmlNode = xmlNodeListMain(0)
            strNamespace = xmlNodeListMain(0).Attributes(C_TAB_XMLNS).Value

            xmlNodeListProduct = docXml.GetElementsByTagName(C_TAB_PRODUCT)
            ' Without a Product element this cast yields Nothing, and the GetElementsByTagName
            ' call on it then throws.
            elmResponse = DirectCast(xmlNodeListProduct(0), XmlElement)

            'QueryList
            xmlNodeListQueryList = elmResponse.GetElementsByTagName(C_TAB_QUERYLIST)


            'Productタグの置き換え
            xmlNodeListMain(0).ReplaceChild(elmResponse, xmlNodeListProduct(0))
            ' Passing the same node as new and old child keeps the document as it was whenever
            ' these parent relationships hold.
            docXml.ReplaceChild(xmlNodeXmlNode, xmlNodeListMain(0))

            blnReturn = True
            Return blnReturn
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString())
            CommonUtils.errorContent = ex
            strMsg = "AE00198"

            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetQueryListPro(XmlDocument,DataRow,String) end Return =" & blnReturn)
        End Try
    End Function

#End Region


End Class
