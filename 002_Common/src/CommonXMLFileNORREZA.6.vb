' Writes requester, approver and product data into an XML document, either by editing an existing
' file in place or, in the private overloads, by streaming new elements to an XmlTextWriter that
' the caller already has open. Each path-based method follows the same steps: it loads the file
' with external resolution turned off, finds elements by tag name or by XPath under the namespace
' declared on Main, sets attributes, and builds an "@"-joined Comment attribute. It then passes
' the edited document to a query-list builder and overwrites the file as UTF-8 without a byte
' order mark only after that builder succeeds. The writer overloads depend on call order: the
' requester writer emits Request and leaves BusinessInfo open, and the approver writer closes
' P_Response and BusinessInfo. Failures return False and leave an error code in the ByRef message.
Option Strict On

Imports System.Data.SQLite
Imports System.IO
Imports System.Text
Imports System.Xml
Imports Common.CommonUtils

'------------------------------------------------------------------------------
Partial Public Class CommonXMLFileNORREZA

    ''' <summary>
    ''' XMLファイルに依頼者情報を書き込む
    ''' </summary>
    ''' <param name="strXmlPath">パス</param>
    ''' <param name="strBaseData">基本情報</param>
    ''' <param name="struClientData">依頼元企業情報</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>TRUE:成功 FALSE:失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnSetClientInfo(strXmlPath As String, strBaseData As struBaseInfo, struClientData As struClientInfo,
                                                struPublisherData As struPublisherInfo, ByRef strErrMsg As String) As Boolean
        ' Entry and exit are logged. The Finally block logs blnRtn, which stays False on every
        ' early Return, so an early exit is logged as a False result.
        CommonLog.Loggers.Out().Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) start")
        ' Set to True only after the file has been saved. Every Return False below bypasses that
        ' assignment.
        Dim blnRtn As Boolean = False

        ' The document is edited only in memory. The file on disk is overwritten at the end, after
        ' both query-list builders succeed, so any earlier failure leaves the file as it was.
        Dim xmldoc As XmlDocument = New XmlDocument()
        Dim xeBusinessInfo As XmlElement '(更新用) BusinessInfo
        Dim xeRequest As XmlElement '(更新用) Request
        Dim xeRequestCompany As XmlElement '(更新用) RequestCompany
        Dim xeContact As XmlElement '(更新用) Contact
        Dim xmlsBusinessInfo As XmlNodeList '(参照用) BusinessInfo
        Dim xmlsRequest As XmlNodeList '(参照用) Request
        Dim xmlsResponse As XmlNode '(参照用) Response
        Dim xeMain As XmlElement '(更新用) Main
        Dim xmlsMain As XmlNodeList '(参照用) Main
        Dim xeUniqueid As XmlElement '(更新用) UniqueID
        Dim strMode As String = String.Empty '(更新用) Mode
        ' Holds the default namespace URI read from Main. New elements are created in it and the
        ' XPath prefix "ns" is bound to it.
        Dim strXmlnsValue As String = String.Empty
        Dim arrayComment As New List(Of String) '(更新用) Comment

        ' UTF8Encoding(False) leaves the byte order mark out of the saved file.
        Dim ens As System.Text.Encoding = New System.Text.UTF8Encoding(False)
        ' Declared outside the Try so that Finally can close it if Save throws. It stays Nothing
        ' on every path that fails before the write step.
        Dim sw As StreamWriter = Nothing

        Try
            'XMLファイルを読込む
            Try
                ' With no resolver, Load does not fetch external DTDs or entities that the file
                ' refers to.
                xmldoc.XmlResolver = Nothing
                xmldoc.Load(strXmlPath)
            Catch ex As Exception
                ' A missing or malformed file returns this code directly. This path does not write
                ' the error log or set CommonUtils.errorContent, as the outer Catch does.
                strErrMsg = "AE00198"
                Return False
            End Try

            'ネームスペース(仮)を取得する
            xmlsMain = xmldoc.GetElementsByTagName(C_TAB_MAIN)
            ' The first Main element must carry an xmlns attribute. If Main or the attribute is
            ' missing, the null dereference throws into the outer Catch and the method returns
            ' False.
            strXmlnsValue = xmlsMain.Item(0).Attributes(C_TAB_XMLNS).Value

            ' XPath does not apply a default namespace, so the file's namespace is bound to the
            ' prefix "ns". Without it, "//BusinessInfo" would match nothing in a namespaced file.
            Dim nsmgr As New XmlNamespaceManager(xmldoc.NameTable)
            nsmgr.AddNamespace("ns", strXmlnsValue)
            'BusinessInfoの要素を取得する
            xmlsBusinessInfo = xmldoc.SelectNodes("//ns:BusinessInfo", nsmgr)
            ' Only the first BusinessInfo is edited. The cast returns the node that is already
            ' inside the document, so the attribute and child edits below act on the live tree.
            xeBusinessInfo = CType(xmlsBusinessInfo.Item(0), XmlElement)

            'Modeの出力する値を取得する
            If "0".Equals(struClientData.依頼者情報入力フラグ) Then
                '依頼者情報入力フラグが"0"の場合
                strMode = C_FLG_DISTRIBUTE
            ElseIf "1".Equals(struClientData.依頼者情報入力フラグ) Then
                '依頼者情報入力フラグが"1"の場合
                strMode = C_FLG_REQUESTREPLY
            Else
                ' With flag "0" the mode is C_FLG_DISTRIBUTE and with "1" it is
                ' C_FLG_REQUESTREPLY. Any other value, including Nothing, still writes the Mode
                ' attribute, but with an empty value; the attribute is not removed.
                strMode = String.Empty
            End If

            'Modeの設定
            xeBusinessInfo.SetAttribute(C_TAB_MODE, strMode)

            'Requestの要素を取得する
            xmlsRequest = xmlsBusinessInfo(0).SelectNodes("ns:Request", nsmgr)
            'Responseの要素を取得する
            xmlsResponse = xmlsBusinessInfo(0).SelectSingleNode("ns:Response", nsmgr)

            'REQUESTが存在する場合、REQUESTを削除する
            '一旦削除しておき、必要に応じて作り直す
            If xmlsRequest.Count > 0 Then
                ' The first existing Request is always dropped. A new one is built only for flag
                ' "1", so with any other flag the saved file has no Request under BusinessInfo.
                xeBusinessInfo.RemoveChild(xmlsRequest.Item(0))
            End If

            ' Only flag "1" rebuilds Request from struClientData and passes that data to the
            ' client query builder. The other branch passes an empty struClientInfo instead.
            If "1".Equals(struClientData.依頼者情報入力フラグ) Then

                'REQUESTの設定
                ' ==下位要素==
                'Contactの設定
                ' ==下位要素==
                'RequestCompanyの設定
                ' ==下位要素===
                'UniqueIDの設定
                '*****************************************************
                '*WORKSHEET:REQUEST
                '*****************************************************

                'Requestの要素を作成する
                xeRequest = xmldoc.CreateElement(C_TAB_REQUEST, strXmlnsValue)
                ' Date and DocID are always written, even when empty. RespondByDate below appears
                ' only when it has a value.
                xeRequest.SetAttribute(C_TAB_DATE, struClientData.依頼日) '依頼日
                xeRequest.SetAttribute(C_TAB_DOCID, struClientData.整理番号) '整理番号
                '回答期限
                If String.IsNullOrEmpty(struClientData.回答期限) Then
                    '値がない場合は属性を作成しない(属性があれば削除する)
                    If xeRequest.Attributes(C_TAB_RESPONDBYDATE) IsNot Nothing Then
                        xeRequest.RemoveAttribute(C_TAB_RESPONDBYDATE)
                    End If
                Else
                    xeRequest.SetAttribute(C_TAB_RESPONDBYDATE, struClientData.回答期限)
                End If

                '各項目を"@"区切りで連結する
                arrayComment.Add(struClientData.エリア)
                arrayComment.Add(struClientData.伝達事項)
                arrayComment.Add(struClientData.依頼者情報入力フラグ)
                arrayComment.Add(struClientData.部署名英)
                ' Comment packs four values in a fixed order: area, message, input flag and
                ' English department. For example, "E", an empty message, "1" and "QA" give
                ' "E@@1@QA". String.Join writes a Nothing entry as empty text.
                xeRequest.SetAttribute(C_TAB_COMMENT, String.Join("@", arrayComment.ToArray))

                '*****************************************************
                '*依頼者情報をXML出力
                '*****************************************************
                xeContact = xmldoc.CreateElement(C_TAB_CONTACT, strXmlnsValue)    '依頼者情報
                ' Each Contact attribute is set unconditionally, so a blank field still produces
                ' the attribute rather than leaving it out.
                xeContact.SetAttribute(C_TAB_NAME, struClientData.依頼者名英)    '依頼者名英語
                xeContact.SetAttribute(C_TAB_TITLE, struClientData.役職英)  '役職英語
                xeContact.SetAttribute(C_TAB_EMAIL, struClientData.emailアドレス) 'E-mailアドレス
                xeContact.SetAttribute(C_TAB_PHONE, struClientData.電話番号)    '電話番号
                xeContact.SetAttribute(C_TAB_INTERNALADDRESS, struClientData.内線番号)     '内線番号
                xeContact.SetAttribute(C_TAB_STREET, struClientData.番地英)  '番地
                xeContact.SetAttribute(C_TAB_CITY, struClientData.市町村英)   '市町村
                xeContact.SetAttribute(C_TAB_STATEPROVINCE, struClientData.都道府県英)  '都道府県
                xeContact.SetAttribute(C_TAB_COUNTRY, struClientData.国)   '国
                xeContact.SetAttribute(C_TAB_POSTALCODE, struClientData.郵便番号)    '郵便番号
                xeContact.SetAttribute(C_TAB_COMMENT, struClientData.コメント英)  'コメント
                ' Contact is appended before RequestCompany, which gives Request the same child
                ' order that the writer overload emits.
                xeRequest.AppendChild(xeContact)

                '*****************************************************
                '*依頼元の会社情報をXML出力
                '*****************************************************
                xeRequestCompany = xmldoc.CreateElement(C_TAB_REQUESTCOMPANY, strXmlnsValue)   '会社情報
                xeRequestCompany.SetAttribute(C_TAB_NAME, struClientData.会社名英)     '会社名英語
                ' Like Request and Contact above, UniqueID is created in the file's default
                ' namespace. The saved XML therefore shows it as a plain element, without an added
                ' xmlns="" declaration.
                xeUniqueid = xmldoc.CreateElement(C_TAB_UNIQUEID, strXmlnsValue)  '唯一識別
                xeUniqueid.SetAttribute(C_TAB_AUTHORITY, struClientData.機関ID)          '機関ID
                xeUniqueid.SetAttribute(C_TAB_IDENTITY, struClientData.会社ID)   '会社ID
                xeRequestCompany.AppendChild(xeUniqueid)

                ' UniqueID is attached first and detached again only when both IDs are empty. If
                ' just one ID is empty, both attributes are kept and one of them is blank.
                If String.IsNullOrEmpty(struClientData.機関ID) AndAlso String.IsNullOrEmpty(struClientData.会社ID) Then
                    xeRequestCompany.RemoveChild(xeUniqueid)
                End If
                xeRequest.AppendChild(xeRequestCompany)

                '=================================================================
                'REQUESTをBusinessInfoへの子要素として追加
                'ここではResponseの前に追加するため、"InsertBefore"を使用している。
                'それ以降に追加する場合は"insertAfter"を使用すること
                xeBusinessInfo.InsertBefore(xeRequest, xmlsResponse)

                '書き込む要素の親タグ 書き換え
                xeMain = CType(xmlsMain(0), XmlElement)
                ' xeBusinessInfo is the node already held by Main, so the edits are already in the
                ' tree. This call still requires BusinessInfo to be a direct child of Main;
                ' otherwise ReplaceChild throws and the method returns False.
                xeMain.ReplaceChild(xeBusinessInfo, xmlsBusinessInfo(0))
                ' This requires Main to be a direct child of the document, that is, the root
                ' element. If it is not, ReplaceChild throws into the Catch.
                xmldoc.ReplaceChild(xeMain, xmlsMain(0))

                'SQL文を設定する
                If Not funcblnSetQueryListBase(xmldoc, strBaseData, strErrMsg) Then
                    Return False
                Else
                    ' The client builder runs only after the base builder has succeeded. A False
                    ' from either one returns before the file is written, and strErrMsg keeps
                    ' whatever the builder set.
                    If Not funcblnSetQueryListClient(xmldoc, struClientData, strErrMsg) Then
                        Return False
                    End If
                End If

            Else

                '書き込む要素の親タグ 書き換え
                xeMain = CType(xmlsMain(0), XmlElement)
                xeMain.ReplaceChild(xeBusinessInfo, xmlsBusinessInfo(0))
                xmldoc.ReplaceChild(xeMain, xmlsMain(0))

                'SQL文を設定する
                If Not funcblnSetQueryListBase(xmldoc, strBaseData, strErrMsg) Then
                    Return False
                Else
                    ' The client builder receives a struClientInfo whose fields are all at their
                    ' defaults, instead of the caller's requester data.
                    If Not funcblnSetQueryListClient(xmldoc, New struClientInfo, strErrMsg) Then
                        Return False
                    End If
                End If

            End If

            'ファイルへ書き出し
            sw = New StreamWriter(strXmlPath, False, ens)
            ' False in the constructor overwrites the file rather than appending to it. Save then
            ' writes the whole edited document through the encoding without a byte order mark.
            xmldoc.Save(sw)
            ' Finally closes the writer again; that second close is what handles the case where
            ' Save throws before reaching this line.
            sw.Close()
            sw.Dispose()

            blnRtn = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' The exception is logged and stored in the shared CommonUtils.errorContent, and the
            ' message is replaced by the fixed code.
            CommonUtils.errorContent = ex
            '例外が発生した時の処理
            strErrMsg = "AE00198"
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            ' This runs on every exit, including the early Returns, so each call logs an end line
            ' with its result.
            CommonLog.Loggers.Out().Info("funcblnSetClientInfo(String,struBaseInfo,struClientInfo,String) end Return =" & blnRtn)
        End Try
        Return blnRtn

    End Function

    ''' <summary>
    ''' XMLファイルに依頼者情報を書き込む(初期XML作成)
    ''' </summary>
    ''' <param name="wtWriter">ファイル情報</param>
    ''' <param name="struClientData">依頼元企業情報</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>TRUE:成功 FALSE:失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetClientInfo(ByRef wtWriter As XmlTextWriter, struClientData As struClientInfo, struPublisherData As struPublisherInfo, ByRef strMsg As String) As Boolean
        ' Streaming counterpart used when a new file is created: it writes Request, with its
        ' Contact and RequestCompany children, to a writer whose enclosing elements are already
        ' open.
        CommonLog.Loggers.Out().Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) start")
        Dim blnRtn As Boolean = False

        Dim arrayComment As New List(Of String) '(更新用) Comment

        Try
            '*****************************************************
            '依頼日、整理番号、依頼者情報入力フラグ、エリアをXML出力
            wtWriter.WriteStartElement(C_TAB_REQUEST)    '依頼日時
            wtWriter.WriteAttributeString(C_TAB_DATE, struClientData.依頼日)  '依頼日
            wtWriter.WriteAttributeString(C_TAB_DOCID, struClientData.整理番号)  '整理番号
            ' Same rule as the update path: Date and DocID always appear, and RespondByDate
            ' appears only when it has a value.
            If Not String.IsNullOrEmpty(struClientData.回答期限) Then
                wtWriter.WriteAttributeString(C_TAB_RESPONDBYDATE, struClientData.回答期限) '回答期限
            Else
                '回答期限の出力無し
            End If

            '各項目を"@"区切りで連結する
            arrayComment.Add(struClientData.エリア)
            arrayComment.Add(struClientData.伝達事項)
            arrayComment.Add(struClientData.依頼者情報入力フラグ)
            arrayComment.Add(struClientData.部署名英)
            ' The four-value "@" layout matches the update path, so a file created here and a file
            ' rewritten there carry the same Comment format.
            wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", arrayComment.ToArray))

            '*****************************************************
            '依頼者の基本情報をXML出力
            'Contact
            wtWriter.WriteStartElement(C_TAB_CONTACT)    '依頼者情報
            wtWriter.WriteAttributeString(C_TAB_NAME, struClientData.依頼者名英)   '依頼者名
            wtWriter.WriteAttributeString(C_TAB_TITLE, struClientData.役職英)  '役職
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struClientData.emailアドレス)   'e-mailアドレス
            wtWriter.WriteAttributeString(C_TAB_PHONE, struClientData.電話番号)  '電話番号
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struClientData.内線番号)  '内線番号
            wtWriter.WriteAttributeString(C_TAB_STREET, struClientData.番地英)  '番地
            wtWriter.WriteAttributeString(C_TAB_CITY, struClientData.市町村英)  '市町村
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struClientData.都道府県英)  '都道府県
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struClientData.国)  '国
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struClientData.郵便番号)  '郵便番号
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struClientData.コメント英)  'コメント
            ' Contact is closed before RequestCompany starts, which keeps the child order Contact,
            ' then RequestCompany.
            wtWriter.WriteEndElement()  'End "Contact"

            '*****************************************************
            '依頼者の会社情報をXML出力
            'RequestCompany
            wtWriter.WriteStartElement(C_TAB_REQUESTCOMPANY)    '依頼者情報
            wtWriter.WriteAttributeString(C_TAB_NAME, struClientData.会社名英)  '会社名
            '機関ID,会社IDがあれば書く
            If Not (String.IsNullOrEmpty(struClientData.機関ID) AndAlso String.IsNullOrEmpty(struClientData.会社ID)) Then
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)  '唯一識別
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struClientData.機関ID)   '機関ID
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, struClientData.会社ID)   '会社ID
                ' WriteFullEndElement always emits an explicit end tag, so UniqueID, and
                ' RequestCompany below, come out as start and end tags even with no content, never
                ' in self-closing form.
                wtWriter.WriteFullEndElement()  'End "UniqueID"
            End If
            wtWriter.WriteFullEndElement()  'End "RequestCompany"

            ' BusinessInfo and Main stay open after this. The approver writer for a new file
            ' closes BusinessInfo.
            wtWriter.WriteEndElement()  'End "Request"

            blnRtn = True

        Catch ex As Exception
            ' An exception can leave open elements on the writer. This method only reports False
            ' and does not close them.
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            '例外が発生した時の処理
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetClientInfo(XmlTextWriter,struClientInfo,String) end Return =" & blnRtn)
        End Try
        Return blnRtn

    End Function

    ''' <summary>
    ''' XMLファイルへ承認者情報を書き出し
    ''' </summary>
    ''' <param name="strXmlPath">パス</param>
    ''' <param name="struPublisherData">発行元企業情報</param>
    ''' <param name="struConfirmerData">承認者情報</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>TRUE:成功 FALSE:失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnSetConfirmerInfo(strXmlPath As String, struPublisherData As struPublisherInfo, struConfirmerData As struConfirmerInfo, ByRef strErrMsg As String) As Boolean

        ' Updates the existing P_Response section in place; it builds no new section. Element
        ' lookups use GetElementsByTagName, which matches the qualified tag name and needs no
        ' namespace manager.
        CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) start")
        Dim blnRtn As Boolean = False

        Dim sqlite As SQLiteDBHelper = Nothing
        Dim strXmlnsValue As String = String.Empty
        Dim xmldoc As New XmlDocument
        Dim xmlsBusinessInfo As XmlNodeList '(参照用) BusinessInfo
        Dim xmldsMain As XmlNodeList '(参照用) Main
        Dim xmlsSupplyCompany As XmlNodeList '(参照用) SupplyCompany
        Dim xmlsAuthorizer As XmlNodeList '(参照用) Authorizer
        Dim xmlsContact As XmlNodeList '(参照用) Contact
        Dim xmldsUniqueid As XmlNodeList, xmleUniqueid As XmlElement '(更新用) UniqueID
        Dim xmleAuthorizer As XmlElement '(更新用) Authorizer
        Dim xmleContact As XmlElement '(更新用) Contact
        Dim xmleSuppliercompany As XmlElement '(更新用) Suppliercompany
        Dim xmleP_Response As XmlElement '(更新用) P_Response
        Dim xmldsP_Response As XmlNodeList '(参照用) P_Response
        Dim xmlnNode As XmlNode
        Dim xmlnMain As XmlNode
        Dim arrayComment As New List(Of String) '(更新用) Comment

        Dim enc As System.Text.Encoding = New System.Text.UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing

        Try

            Try
                xmldoc.XmlResolver = Nothing
                xmldoc.Load(strXmlPath)
            Catch ex As Exception
                ' Load failures return this code without the log entry or errorContent that the
                ' outer Catch produces.
                strErrMsg = "AE00198"
                Return False
            End Try

            'ネームスペース(仮)を取得する
            xmldsMain = xmldoc.GetElementsByTagName(C_TAB_MAIN)
            ' Here the namespace is needed only when a missing UniqueID has to be created, so that
            ' the new element joins the file's default namespace.
            strXmlnsValue = xmldsMain.Item(0).Attributes(C_TAB_XMLNS).Value


            '*****************************************************
            'WORKSHEET:PRE_RESPONSE
            '*****************************************************
            'Responseの要素を取得する
            '更新用
            xmldsP_Response = xmldoc.GetElementsByTagName(C_TAB_P_RESPONSE)
            ' Only the first P_Response in the document is edited. A file without one makes the
            ' next line throw, and the method returns False.
            xmleP_Response = CType(xmldsP_Response.Item(0), XmlElement)

            xmleP_Response.SetAttribute(C_TAB_DATE, struPublisherData.作成日)  '作成日
            xmleP_Response.SetAttribute(C_TAB_DOCID, struPublisherData.整理番号)    '整理番号

            arrayComment.Add(struPublisherData.エリア)
            arrayComment.Add(struPublisherData.部署名英)
            arrayComment.Add(struConfirmerData.部署名英)
            arrayComment.Add(struConfirmerData.承認日)
            ' Comment holds the publisher area, publisher department, confirmer department and
            ' approval date. For example, "E", "Sales", "QA" and an empty date give "E@Sales@QA@".
            xmleP_Response.SetAttribute(C_TAB_COMMENT, String.Join("@", arrayComment.ToArray))

            '====================================================================================================
            '発行者情報をXML出力
            xmlsSupplyCompany = xmleP_Response.GetElementsByTagName(C_TAB_SUPPLYCOMPANY)    '会社情報
            ' GetElementsByTagName searches all descendants of P_Response, so the first
            ' SupplyCompany at any depth is used.
            xmleSuppliercompany = CType(xmlsSupplyCompany.Item(0), XmlElement)
            xmleSuppliercompany.SetAttribute(C_TAB_NAME, struPublisherData.会社名英)   '会社名英語
            xmldsUniqueid = xmleSuppliercompany.GetElementsByTagName(C_TAB_UNIQUEID)  '機関ID、会社ID
            ' An existing UniqueID is reused, which keeps its position among SupplyCompany's
            ' children. A new one is created only when none exists.
            If xmldsUniqueid.Count = 0 Then
                xmleUniqueid = xmldoc.CreateElement(C_TAB_UNIQUEID, strXmlnsValue)  '唯一識別
            Else
                xmleUniqueid = CType(xmldsUniqueid.Item(0), XmlElement)
            End If

            xmleUniqueid.SetAttribute(C_TAB_AUTHORITY, struPublisherData.機関ID)               '機関ID
            xmleUniqueid.SetAttribute(C_TAB_IDENTITY, struPublisherData.会社ID)       '会社ID
            'Uniqueがない場合、親子関係を作成後、親要素に追加する
            If xmldsUniqueid.Count = 0 Then
                xmleSuppliercompany.AppendChild(xmleUniqueid)
            Else
                xmleSuppliercompany.ReplaceChild(xmleUniqueid, xmldsUniqueid.Item(0))
            End If

            ' When both IDs are empty, no UniqueID remains: an existing one is removed from the
            ' file, not just cleared.
            If String.IsNullOrEmpty(struPublisherData.機関ID) AndAlso String.IsNullOrEmpty(struPublisherData.会社ID) Then
                xmleSuppliercompany.RemoveChild(xmleUniqueid)
            End If

            xmleP_Response.ReplaceChild(xmleSuppliercompany, xmlsSupplyCompany.Item(0))


            '*****************************************************
            '承認者情報をXML出力
            'Authorizerの要素を取得する
            xmlsAuthorizer = xmleP_Response.GetElementsByTagName(C_TAB_AUTHORIZER)
            ' Authorizer must exist under P_Response. All of its attributes are overwritten from
            ' struConfirmerData, blank values included.
            xmleAuthorizer = CType(xmlsAuthorizer.Item(0), XmlElement)
            xmleAuthorizer.SetAttribute(C_TAB_NAME, struConfirmerData.承認者名英)     '承認者名英語
            xmleAuthorizer.SetAttribute(C_TAB_TITLE, struConfirmerData.役職英)  '役職英語
            xmleAuthorizer.SetAttribute(C_TAB_EMAIL, struConfirmerData.emailアドレス)  'E-mailアドレス
            xmleAuthorizer.SetAttribute(C_TAB_PHONE, struConfirmerData.電話番号)    '電話番号
            xmleAuthorizer.SetAttribute(C_TAB_INTERNALADDRESS, struConfirmerData.内線番号)    '内線番号
            xmleAuthorizer.SetAttribute(C_TAB_STREET, struConfirmerData.番地英)  '番地
            xmleAuthorizer.SetAttribute(C_TAB_CITY, struConfirmerData.市町村英)   '市町村
            xmleAuthorizer.SetAttribute(C_TAB_STATEPROVINCE, struConfirmerData.都道府県英)  '都道府県
            xmleAuthorizer.SetAttribute(C_TAB_COUNTRY, struConfirmerData.国)   '国
            xmleAuthorizer.SetAttribute(C_TAB_POSTALCODE, struConfirmerData.郵便番号)  '郵便番号
            xmleAuthorizer.SetAttribute(C_TAB_COMMENT, struConfirmerData.コメント英)  'コメント
            xmleP_Response.ReplaceChild(xmleAuthorizer, xmlsAuthorizer.Item(0))


            '*****************************************************
            '発行者の基本情報をXML出力
            xmlsContact = xmleP_Response.GetElementsByTagName(C_TAB_CONTACT)
            ' The first Contact under P_Response takes the publisher's personal details. The
            ' confirmer's details go into Authorizer above.
            xmleContact = CType(xmlsContact.Item(0), XmlElement)
            xmleContact.SetAttribute(C_TAB_NAME, struPublisherData.発行者英)      '発行者名英語
            xmleContact.SetAttribute(C_TAB_TITLE, struPublisherData.役職英)    '役職英語
            xmleContact.SetAttribute(C_TAB_EMAIL, struPublisherData.emailアドレス)    'E-mailアドレス
            xmleContact.SetAttribute(C_TAB_PHONE, struPublisherData.電話番号)    '電話番号
            xmleContact.SetAttribute(C_TAB_INTERNALADDRESS, struPublisherData.内線番号)    '内線番号
            xmleContact.SetAttribute(C_TAB_STREET, struPublisherData.番地英)    '番地
            xmleContact.SetAttribute(C_TAB_CITY, struPublisherData.市町村英)    '市町村
            xmleContact.SetAttribute(C_TAB_STATEPROVINCE, struPublisherData.都道府県英)    '都道府県
            xmleContact.SetAttribute(C_TAB_COUNTRY, struPublisherData.国)    '国
            xmleContact.SetAttribute(C_TAB_POSTALCODE, struPublisherData.郵便番号)    '郵便番号
            xmleContact.SetAttribute(C_TAB_COMMENT, struPublisherData.コメント英)    'コメント
            xmleP_Response.ReplaceChild(xmleContact, xmlsContact.Item(0))


            ' ----------------------------------------------------------
            ' BusinessInfoの下位に要素をREPLACE
            ' ----------------------------------------------------------
            'BusinessInfoの要素を取得する
            xmlsBusinessInfo = xmldoc.GetElementsByTagName(C_TAB_BUSINESSINFO)
            xmlnNode = xmlsBusinessInfo.Item(0)
            ' Every element above was edited where it sits, so these calls pass the same node as
            ' both new and old child. They still require P_Response to be a direct child of the
            ' first BusinessInfo and BusinessInfo a direct child of Main; otherwise ReplaceChild
            ' throws.
            xmlnNode.ReplaceChild(xmleP_Response, xmldsP_Response.Item(0))

            ' ----------------------------------------------------------
            '参照要素のreplace
            ' ----------------------------------------------------------
            xmldsMain = xmldoc.GetElementsByTagName(C_TAB_MAIN)
            xmlnMain = xmldsMain.Item(0)
            ' xmldsMain is fetched again just above, and xmlnMain keeps the Main node for the
            ' document-level replace on the next line.
            xmldsMain.Item(0).ReplaceChild(xmlnNode, xmlsBusinessInfo(0))

            '下位ノードのREPLACE
            xmldoc.ReplaceChild(xmlnMain, xmldsMain.Item(0))

            'SQL文を設定する
            If Not funcblnSetQueryListPAC(xmldoc, struPublisherData, struConfirmerData, strErrMsg) Then
                ' The builder receives both the publisher and the confirmer data. A False from it
                ' returns before the file is overwritten.
                Return False
            End If

            '出力用ファイルを開く
            sw = New StreamWriter(strXmlPath, False, enc)
            'ファイルへ書き出し
            xmldoc.Save(sw)
            sw.Close()
            sw.Dispose()

            blnRtn = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            '例外が発生した時の処理
            strErrMsg = "AE00198"
            Return False
        Finally
            'DB切断処理
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & blnRtn)
        End Try
        Return blnRtn

    End Function
    ''' <summary>
    ''' XMLファイルへ承認者情報を書き出し(初期XML作成)
    ''' </summary>
    ''' <param name="wtWriter">ファイル情報</param>
    ''' <param name="struPublisherData">発行元企業情報</param>
    ''' <param name="struConfirmerData">承認者情報</param>
    ''' <param name="strMsg">エラーメッセージ</param>
    ''' <returns>TRUE:成功 FALSE:失敗</returns>
    ''' <remarks></remarks>
    Private Shared Function funcblnSetConfirmerInfo(ByRef wtWriter As XmlTextWriter, struPublisherData As struPublisherInfo, struConfirmerData As struConfirmerInfo, ByRef strMsg As String) As Boolean
        ' Writes P_Response for a new file in the order Authorizer, Contact, SupplyCompany,
        ' then closes P_Response and BusinessInfo. Main stays open for Product and
        ' ToolNameVersionID. It must be the last BusinessInfo section written. The update
        ' path edits in place and keeps whatever order the file already has.
        CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) start")
        ' The caller must already have opened Main and BusinessInfo; this method closes
        ' BusinessInfo itself.
        Dim blnRtn As Boolean = False

        Dim arrayComment As New List(Of String) '(更新用) Comment

        Try
            wtWriter.WriteStartElement(C_TAB_P_RESPONSE)    '提供依頼先情報
            wtWriter.WriteAttributeString(C_TAB_DATE, struPublisherData.作成日)  '作成日
            ' Date and DocID are always written. Unlike the requester writer, P_Response has no
            ' optional attribute.
            wtWriter.WriteAttributeString(C_TAB_DOCID, struPublisherData.整理番号)    '整理番号

            '各項目を"@"区切りで連結する
            arrayComment.Add(struPublisherData.エリア)
            arrayComment.Add(struPublisherData.部署名英)
            arrayComment.Add(struConfirmerData.部署名英)
            arrayComment.Add(struConfirmerData.承認日)
            ' Uses the same four-value layout as the update path, so P_Response comments agree
            ' between new and rewritten files.
            wtWriter.WriteAttributeString(C_TAB_COMMENT, String.Join("@", arrayComment.ToArray))

            '*****************************************************
            '承認者情報をXML出力
            '*****************************************************
            'Authorizer
            wtWriter.WriteStartElement(C_TAB_AUTHORIZER)    '承認者情報
            wtWriter.WriteAttributeString(C_TAB_NAME, struConfirmerData.承認者名英)  '承認者名英語
            wtWriter.WriteAttributeString(C_TAB_TITLE, struConfirmerData.役職英) '役職英語
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struConfirmerData.emailアドレス) 'E-mailアドレス
            wtWriter.WriteAttributeString(C_TAB_PHONE, struConfirmerData.電話番号) '電話番号
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struConfirmerData.内線番号)   '内線番号
            wtWriter.WriteAttributeString(C_TAB_STREET, struConfirmerData.番地英) '番地
            wtWriter.WriteAttributeString(C_TAB_CITY, struConfirmerData.市町村英)  '市町村
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struConfirmerData.都道府県英) '都道府県
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struConfirmerData.国) '国
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struConfirmerData.郵便番号) '郵便番号
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struConfirmerData.コメント英) 'コメント
            wtWriter.WriteEndElement()  'End "Authorizer"

            '*****************************************************
            '発行者の基本情報をXML出力
            'Contact
            wtWriter.WriteStartElement(C_TAB_CONTACT)    '発行者情報
            wtWriter.WriteAttributeString(C_TAB_NAME, struPublisherData.発行者英) '発行者名英語
            wtWriter.WriteAttributeString(C_TAB_TITLE, struPublisherData.役職英) '役職英語
            wtWriter.WriteAttributeString(C_TAB_EMAIL, struPublisherData.emailアドレス) 'E-mailアドレス
            wtWriter.WriteAttributeString(C_TAB_PHONE, struPublisherData.電話番号) '電話番号
            wtWriter.WriteAttributeString(C_TAB_INTERNALADDRESS, struPublisherData.内線番号)   '内線番号
            wtWriter.WriteAttributeString(C_TAB_STREET, struPublisherData.番地英) '番地
            wtWriter.WriteAttributeString(C_TAB_CITY, struPublisherData.市町村英)  '市町村
            wtWriter.WriteAttributeString(C_TAB_STATEPROVINCE, struPublisherData.都道府県英) '都道府県
            wtWriter.WriteAttributeString(C_TAB_COUNTRY, struPublisherData.国) '国
            wtWriter.WriteAttributeString(C_TAB_POSTALCODE, struPublisherData.郵便番号) '郵便番号
            wtWriter.WriteAttributeString(C_TAB_COMMENT, struPublisherData.コメント英) 'コメント
            wtWriter.WriteEndElement()  'End "Contact"

            '発行者の会社情報をXML出力
            wtWriter.WriteStartElement(C_TAB_SUPPLYCOMPANY)  '発行者情報
            wtWriter.WriteAttributeString(C_TAB_NAME, struPublisherData.会社名英)  '発行者会社英語
            '機関ID,会社IDがあれば書く
            If Not (String.IsNullOrEmpty(struPublisherData.機関ID) AndAlso String.IsNullOrEmpty(struPublisherData.会社ID)) Then
                wtWriter.WriteStartElement(C_TAB_UNIQUEID)  '唯一識別
                wtWriter.WriteAttributeString(C_TAB_AUTHORITY, struPublisherData.機関ID)   '機関ID
                wtWriter.WriteAttributeString(C_TAB_IDENTITY, struPublisherData.会社ID)   '会社ID
                ' Closed with WriteEndElement, so a UniqueID without content is written in
                ' self-closing form. This differs from the requester writer, which forces a full
                ' end tag.
                wtWriter.WriteEndElement()  'End "UniqueID"
            End If
            wtWriter.WriteEndElement()  'End "SupplyCompany"


            '====================================================================================================
            wtWriter.WriteEndElement()  'End "P_Response"
            wtWriter.WriteEndElement()  'End "BusinessInfo"

            blnRtn = True
        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            ' If an exception occurs, any elements already opened here stay open on the writer.
            ' The method only reports False.
            CommonUtils.errorContent = ex
            '例外が発生した時の処理
            strMsg = "AE00198"
            Return False
        Finally
            CommonLog.Loggers.Out().Info("funcblnSetConfirmerInfo(XmlTextWriter,struPublisherInfo,struConfirmerInfo,String) end Return =" & blnRtn)
        End Try
        Return blnRtn
    End Function
    ''' <summary>
    ''' XMLファイルへ製品情報を書き出し
    ''' </summary>
    ''' <param name="strXmlPath">出力するXMLファイル</param>
    ''' <param name="drProductData">製品情報</param>
    ''' <param name="strErrMsg">エラーメッセージ</param>
    ''' <returns>TRUE:成功 FALSE:失敗</returns>
    ''' <remarks></remarks>
    Public Shared Function funcblnSetProductInfo(ByRef strXmlPath As String,
                                                 drProductData As CommonDataSet.ProductDataTableRow, ByRef strErrMsg As String) As Boolean

        ' Fills the Product section from a data row, or clears it when the row is Nothing. It then
        ' passes the document to the product query builder and saves the file.
        CommonLog.Loggers.Out().Info("funcblnSetProductInfo(String,DataRow,String) start")
        Dim blnRtn As Boolean = False

        Dim xmldoc As XmlDocument = New XmlDocument()
        Dim xeProductIdentification As XmlElement '(更新用) ProductIdentification
        Dim xeMass As XmlElement '(更新用) Mass
        Dim xmlsProductIdentification As XmlNodeList '(参照用) ProductIdentification
        Dim xmlsMass As XmlNodeList '計量単位
        Dim xeMain As XmlElement '(更新用) Main
        Dim xmlsMain As XmlNodeList '(参照用) Main
        Dim xmlsMainRoot As XmlNodeList '(参照用) Main(差し替え用)
        Dim strUnitType As String = String.Empty ' 産構省UnitType
        Dim drProduct As CommonDataSet.ProductDataTableRow '製品データExcel格納用

        Dim arrayComment As New List(Of String) '(更新用) Comment

        Dim ens As System.Text.Encoding = New System.Text.UTF8Encoding(False)
        Dim sw As StreamWriter = Nothing

        Try
            'XMLファイルを読込む
            xmldoc.XmlResolver = Nothing
            ' Unlike the other path-based methods, a Load failure here is not caught separately.
            ' It reaches the outer Catch, which logs it and stores it in errorContent.
            xmldoc.Load(strXmlPath)

            '製品データが存在するとき
            If drProductData IsNot Nothing Then


                ' With a row, every value comes from it. The Else branch blanks the same Product
                ' attributes and passes an empty row to the builder.
                With drProductData

                    ' Main's version attribute is set only when a value is given. An empty value
                    ' leaves any existing attribute as it is rather than clearing it.
                    If Not String.IsNullOrEmpty(.IEC62474_DBバージョン) Then
                        xmlsMain = xmldoc.GetElementsByTagName(C_TAB_MAIN)
                        xeMain = CType(xmlsMain.Item(0), XmlElement)
                        xeMain.SetAttribute(C_TAB_SUBSTANCEDATABASEVERSION, .IEC62474_DBバージョン)    'IEC62474 DBバージョン
                    End If

                    If Not String.IsNullOrEmpty(.統合バージョン) Then
                        ' xmlsMain is reused here for ToolNameVersionID and below for Product, so
                        ' after this point it no longer refers to Main.
                        xmlsMain = xmldoc.GetElementsByTagName(C_TAB_TOOLNAMEVERSIONID)
                        xeMain = CType(xmlsMain.Item(0), XmlElement)
                        ' Identity gets the fixed literal prefix followed by the version. For
                        ' example, version "X" makes the attribute end in "@X". A missing
                        ' ToolNameVersionID element throws into the Catch.
                        xeMain.SetAttribute(C_TAB_IDENTITY, "chemSHERPA-A1.07.00@" & .統合バージョン) '統合バージョン
                    End If

                    'Productの要素を取得する
                    xmlsMain = xmldoc.GetElementsByTagName(C_TAB_PRODUCT)
                    ' Only the first Product is edited. It must be a direct child of the first
                    ' Main for the replace further down.
                    xeMain = CType(xmlsMain.Item(0), XmlElement)
                    xeMain.SetAttribute(C_TAB_PRODUCTFAMILYNAME, .シリーズ品名) 'シリーズ品名

                    If String.IsNullOrEmpty(.規制情報入力状況) Then
                        'データ:規制情報入力状況が入力されていない場合
                        '3入力なし固定
                        arrayComment.Add("3")
                    Else
                        'データ:規制情報入力状況が入力の場合
                        arrayComment.Add(.規制情報入力状況)
                    End If

                    ' The confirmation date next to each status is copied as it is, even when
                    ' empty. Only the two status fields get the default "3".
                    arrayComment.Add(.規制情報確定日時)

                    If String.IsNullOrEmpty(.成分情報入力状況) Then
                        'データ:成分情報入力状況が入力されていない場合
                        '3入力なし固定
                        arrayComment.Add("3")
                    Else
                        'データ:成分情報入力状況が入力の場合
                        arrayComment.Add(.成分情報入力状況)
                    End If

                    arrayComment.Add(.成分情報確定日時)
                    arrayComment.Add(.取込XMLステータス)
                    arrayComment.Add(.改訂日)
                    arrayComment.Add(.メーカ名)
                    arrayComment.Add(.コメント)

                    ' Comment holds eight values in order: regulation status, regulation date,
                    ' composition status, composition date, import status, revision date, maker
                    ' and comment. An empty regulation status, a composition status of "1" and
                    ' everything else empty give "3@@1@@@@@".
                    xeMain.SetAttribute(C_TAB_COMMENT, String.Join("@", arrayComment.ToArray))

                    '質量の単位から成分情報標準データの単位へ変換
                    Select Case .報告単位
                        ' All three piece spellings map to C_UNIT_EACH. Area and volume constants
                        ' map to their counterpart constants, and any other value, empty included,
                        ' is passed through unchanged.
                        Case "个", "piece", "個"
                            strUnitType = C_UNIT_EACH
                        Case C_UNIT_CM2
                            strUnitType = C_UNIT_CMAND2
                        Case C_UNIT_M2
                            strUnitType = C_UNIT_MAND2
                        Case C_UNIT_CM3
                            strUnitType = C_UNIT_CMAND3
                        Case C_UNIT_M3
                            strUnitType = C_UNIT_MAND3
                        Case Else
                            strUnitType = .報告単位
                    End Select

                    ' UnitType is always written in this branch, even when the mapped value is
                    ' empty.
                    xeMain.SetAttribute(C_TAB_UNITTYPE, strUnitType) '報告単位

                    '==下位要素==
                    'ProductIdentificationの設定
                    '*****************************************************
                    '*Productの下位
                    'ProductIdentificationの要素を取得する
                    xmlsProductIdentification = xeMain.GetElementsByTagName(C_TAB_PRODUCTID)

                    ' ProductIdentification and Mass are taken as the first descendants with those
                    ' tags. If either is missing, the code throws into the Catch and returns
                    ' False.
                    xeProductIdentification = CType(xmlsProductIdentification.Item(0), XmlElement)

                    xeProductIdentification.SetAttribute(C_TAB_NAME, .製品名) '製品名
                    xeProductIdentification.SetAttribute(C_TAB_IDENTIFIER, .製品品番) '製品品番
                    xeProductIdentification.SetAttribute(C_TAB_EFFECTIVEDATE, .発行日) '発行日
                    xeProductIdentification.SetAttribute(C_TAB_VERSION, .改訂履歴) '改訂履歴

                    xeProductIdentification.SetAttribute(C_TAB_REQUESTERNAME, .製品名依頼者情報) '依頼元依頼者製品名
                    ' These two attributes hold the requester's own product name and part number,
                    ' as opposed to the issuer's values above.
                    xeProductIdentification.SetAttribute(C_TAB_REQUESTERIDENTIFIER, .製品品番依頼者情報) '依頼元依頼者製品品番

                    'Massの要素を取得する
                    xmlsMass = xeProductIdentification.GetElementsByTagName(C_TAB_MASS)  '計量単位

                    xeMass = CType(xmlsMass.Item(0), XmlElement)
                    ' The mass value is passed through convertDecimalNumber with argument 2 before
                    ' it is stored. For the replace calls below, Mass must be a direct child of
                    ' ProductIdentification, and that must be a direct child of Product.
                    xeMass.SetAttribute(C_TAB_MASSVALUE, convertDecimalNumber(.質量, 2)) '質量
                    xeMass.SetAttribute(C_TAB_UNITOFMEASURE, .質量単位) '単位
                    xeProductIdentification.ReplaceChild(xeMass, xmlsMass.Item(0))

                    xeMain.ReplaceChild(xeProductIdentification, xmlsProductIdentification.Item(0))

                    ' Main is looked up again because xmlsMain now lists Product elements. xn
                    ' keeps the Main node for the document-level replace.
                    xmlsMainRoot = xmldoc.GetElementsByTagName(C_TAB_MAIN)

                    Dim xn As XmlNode = xmlsMainRoot.Item(0)
                    xmlsMainRoot.Item(0).ReplaceChild(xeMain, xmlsMain.Item(0))
                    xmldoc.ReplaceChild(xn, xmlsMainRoot.Item(0))

                    'SQL文を設定する(P_NORREZAProduct,P_NORREZAProductIdentification)
                    If Not funcblnSetQueryListPro(xmldoc, drProductData, strErrMsg) Then
                        ' The file is saved only if the product builder succeeds. On failure, its
                        ' strErrMsg is returned unchanged.
                        Return False
                    End If

                    'ファイルへ書き出し
                    sw = New StreamWriter(strXmlPath, False, ens)
                    xmldoc.Save(sw)
                    sw.Close()
                    sw.Dispose()

                End With

            Else
                '***************************************************************
                '------------------------------------------------------------------
                'チェックが入っていない場合の処理
                '------------------------------------------------------------------
                '***************************************************************
                'Productの要素を取得する
                xmlsMain = xmldoc.GetElementsByTagName(C_TAB_PRODUCT)
                xeMain = CType(xmlsMain.Item(0), XmlElement)
                ' This branch blanks the family name, unit type, identification and Mass
                ' attributes. It leaves Product's Comment, Main's version and ToolNameVersionID as
                ' they are in the file.
                xeMain.SetAttribute(C_TAB_PRODUCTFAMILYNAME, String.Empty) 'シリーズ品名
                xeMain.SetAttribute(C_TAB_UNITTYPE, String.Empty) '報告単位

                '==下位要素==
                'ProductIdentificationの設定
                '*****************************************************
                '*Productの下位
                'ProductIdentificationの要素を取得する
                xmlsProductIdentification = xeMain.GetElementsByTagName(C_TAB_PRODUCTID)

                xeProductIdentification = CType(xmlsProductIdentification.Item(0), XmlElement)
                xeProductIdentification.SetAttribute(C_TAB_NAME, String.Empty) '製品名
                xeProductIdentification.SetAttribute(C_TAB_IDENTIFIER, String.Empty) '製品品番
                xeProductIdentification.SetAttribute(C_TAB_EFFECTIVEDATE, String.Empty) '発行日
                xeProductIdentification.SetAttribute(C_TAB_VERSION, String.Empty) '改訂履歴

                xeProductIdentification.SetAttribute(C_TAB_REQUESTERNAME, String.Empty) '依頼元依頼者製品名
                xeProductIdentification.SetAttribute(C_TAB_REQUESTERIDENTIFIER, String.Empty) '依頼元依頼者製品品番

                'Massの要素を取得する
                xmlsMass = xeProductIdentification.GetElementsByTagName(C_TAB_MASS)  '計量単位

                xeMass = CType(xmlsMass.Item(0), XmlElement)
                xeMass.SetAttribute(C_TAB_MASSVALUE, String.Empty) '質量
                xeMass.SetAttribute(C_TAB_UNITOFMEASURE, String.Empty) '単位
                xeProductIdentification.ReplaceChild(xeMass, xmlsMass.Item(0))

                xeMain.ReplaceChild(xeProductIdentification, xmlsProductIdentification.Item(0))

                xmlsMainRoot = xmldoc.GetElementsByTagName(C_TAB_MAIN)
                Dim xn As XmlNode = xmlsMainRoot.Item(0)
                xmlsMainRoot.Item(0).ReplaceChild(xeMain, xmlsMain.Item(0))
                xmldoc.ReplaceChild(xn, xmlsMainRoot.Item(0))

                Dim dtProduct As New CommonDataSet.ProductDataTableDataTable
                ' A new, unfilled row from a fresh table gives the builder an empty row instead of
                ' Nothing.
                drProduct = dtProduct.NewProductDataTableRow
                'SQL文を設定する(P_NORREZAProduct,P_NORREZAProductIdentification)
                If Not funcblnSetQueryListPro(xmldoc, drProduct, strErrMsg) Then
                    Return False
                End If

                'ファイルへ書き出し
                sw = New StreamWriter(strXmlPath, False, ens)
                xmldoc.Save(sw)
                sw.Close()
                sw.Dispose()

            End If

            ' Reached only after one of the two branches has saved the file.
            blnRtn = True

        Catch ex As Exception
            CommonLog.Loggers.Out().Error(ex.ToString)
            CommonUtils.errorContent = ex
            '例外が発生した時の処理
            strErrMsg = "AE00198"
            ' A caught exception replaces any message with the fixed code. A builder failure
            ' returns earlier, with the builder's own message.
            Return False
        Finally
            If sw IsNot Nothing Then
                sw.Close()
                sw.Dispose()
            End If
            CommonLog.Loggers.Out().Info("funcblnSetProductInfo(String,DataRow,String) end Return =" & blnRtn)
        End Try
        Return blnRtn

    End Function

End Class
