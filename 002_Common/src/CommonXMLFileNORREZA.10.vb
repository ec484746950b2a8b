' Reads one XML declaration file from disk into the caller's requester, publisher/approver and
' product records through three public functions. Each one combines forward-only XmlReader passes
' over element attributes with XmlDocument lookups. Several text values are packed into a single
' Comment or Identity attribute separated by "@" and are unpacked by position. Each public
' function also calls funcblnGetQueryListInfo, which scans the file's query list elements for
' local-language values keyed by their Identity attribute. On any exception a function logs it,
' stores it in CommonUtils.errorContent, sets strMsg to AE00198 and returns False, and the public
' functions assign their output parameters only on success.
Imports System.Xml

Partial Public Class CommonXMLFileNORREZA

    ' ******************************************************************************
    ' * 機能      : 依頼者情報を取得する
    ' * 
    ' * 機能説明  : 依頼者情報を取得する
    ' * 
    ' * 引数      : [in]  strXmlPath                    XMLパス 
    ' *          : [in/out] struClienteData           構造体
    ' *          : [in/out] strMsg                     処理メッセージ
    ' *                     
    ' * 戻り値    : True/False                  True:成功/Flase:失敗
    ' * 
    ' ******************************************************************************
    Public Shared Function funcblnGetClientInfo(ByVal strXmlPath As String, _
                                                           ByRef struClienteData As struClientInfo, _
                                                           ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnGetClientInfo(String,struClientInfo,String) start")

        ' result only feeds the end-of-call log line in Finally; the value the caller gets comes
        ' from the Return statements.
        Dim result As Boolean = False

        Dim structClientInfo As New struClientInfo
        ' The base, publisher and approver records are needed only as ByRef arguments for
        ' funcblnGetQueryListInfo, and what it writes into them is discarded by this function.
        Dim structBaseInfo As New struBaseInfo
        Dim structPublisherInfo As New struPublisherInfo
        Dim structConfirmerInfo As New struConfirmerInfo

        Dim requestNodeList As XmlNodeList
        Dim requestcompanyNodeList As XmlNodeList
        Dim uniqueIDNodeList As XmlNodeList
        Dim mainNodeList As XmlNodeList
        Dim bussinessInfoNodeList As XmlNodeList

        ' Starts as Nothing so Finally can tell whether the reader was ever opened, since the
        ' query list scan may fail first.
        Dim reader As XmlReader = Nothing
        Dim xmlnameSpace As String = String.Empty
        Dim strCommentList() As String

        structClientInfo = New struClientInfo

        Dim mxlDoc As New XmlDocument
        Try
            ' クライアント構造体を初期化
            structClientInfo.subNew()


            ' 「照会一覧」の情報を取得する
            If Not funcblnGetQueryListInfo(strXmlPath, structBaseInfo, structPublisherInfo, structConfirmerInfo, _
                                 structClientInfo, Nothing, strMsg) Then
                ' When the query list scan fails it has already set strMsg, and this returns
                ' before the reader opens; Finally still runs and logs False.
                Return False
            End If

            ' The reader opens after the query list pass, so the local-language fields already in
            ' structClientInfo are kept and the English fields read below are added alongside
            ' them.
            reader = Xml.XmlReader.Create(strXmlPath)

            ' Moves to the first request element; every attribute read before the Contact step
            ' below comes from this element.
            reader.ReadToFollowing(C_TAB_REQUEST)
            ' The Comment attribute packs up to four values joined by "@": "JP@Please
            ' reply@1@Sales" gives area JP, message "Please reply", input flag "1" and English
            ' department Sales. A missing or empty attribute yields a one-element array, so
            ' nothing is set.
            strCommentList = Split(reader.GetAttribute(C_TAB_COMMENT), "@", , CompareMethod.Binary)
            
            ' At least two parts are needed before any part is used, so a comment without "@" is
            ' ignored entirely.
            If strCommentList.Length > 1 Then
                structClientInfo.エリア = strCommentList(0)
                structClientInfo.伝達事項 = strCommentList(1)
                If strCommentList.Length > 2 Then structClientInfo.依頼者情報入力フラグ = strCommentList(2)
                If strCommentList.Length > 3 Then structClientInfo.部署名英 = strCommentList(3)
            End If
            ' The detailed requester fields are read only when the flag is exactly "1", and the
            ' comment supplies the flag only when it has three or more parts; "1".Equals returns
            ' False for a Nothing flag instead of throwing.
            If "1".Equals(structClientInfo.依頼者情報入力フラグ) Then

                ' The document is loaded here only to reach the request company's UniqueID
                ' element; every other field in this block comes from the reader.
                mxlDoc.Load(strXmlPath)

                mainNodeList = mxlDoc.GetElementsByTagName(C_TAB_MAIN)
                ' The namespace URI is taken from the first main element's xmlns attribute and
                ' bound to the prefix ns, because XPath cannot match elements in a default
                ' namespace without a prefix. If BusinessInfo, Request or RequestCompany is
                ' absent, indexing (0) yields Nothing, the next SelectNodes call throws and the
                ' AE00198 path is taken.
                xmlnameSpace = mainNodeList(0).Attributes(C_TAB_XMLNS).Value
                Dim xmlnsm As New XmlNamespaceManager(mxlDoc.NameTable)
                xmlnsm.AddNamespace("ns", xmlnameSpace)
                bussinessInfoNodeList = mxlDoc.SelectNodes("//ns:BusinessInfo", xmlnsm)
                requestNodeList = bussinessInfoNodeList(0).SelectNodes("ns:Request", xmlnsm)

                requestcompanyNodeList = requestNodeList(0).SelectNodes("ns:RequestCompany", xmlnsm)

                uniqueIDNodeList = requestcompanyNodeList(0).SelectNodes("ns:UniqueID", xmlnsm)
                ' 依頼日
                structClientInfo.依頼日 = reader.GetAttribute(C_TAB_DATE)
                ' 整理番号
                structClientInfo.整理番号 = reader.GetAttribute(C_TAB_DOCID)
                ' The respond-by date is copied only when present, so an absent attribute leaves
                ' the field's initialized value; the date and document ID above are overwritten
                ' even when they are Nothing.
                If Not reader.GetAttribute(C_TAB_RESPONDBYDATE) Is Nothing Then
                    ' 回答期限
                    structClientInfo.回答期限 = reader.GetAttribute(C_TAB_RESPONDBYDATE)
                End If

                ' ReadToFollowing only moves forward, so the Contact and then the RequestCompany
                ' read here are the first such elements after the request element in document
                ' order.
                reader.ReadToFollowing(C_TAB_CONTACT)
                ' 依頼者名英
                structClientInfo.依頼者名英 = reader.GetAttribute(C_TAB_NAME)
                ' 役職英
                structClientInfo.役職英 = reader.GetAttribute(C_TAB_TITLE)

                ' Contact attributes fill the English contact and address fields; any attribute
                ' the element lacks leaves Nothing in its field.
                structClientInfo.emailアドレス = reader.GetAttribute(C_TAB_EMAIL)
                structClientInfo.電話番号 = reader.GetAttribute(C_TAB_PHONE)
                structClientInfo.内線番号 = reader.GetAttribute(C_TAB_INTERNALADDRESS)
                structClientInfo.番地英 = reader.GetAttribute(C_TAB_STREET)
                ' 市町村英
                structClientInfo.市町村英 = reader.GetAttribute(C_TAB_CITY)
                ' 都道府県英
                structClientInfo.都道府県英 = reader.GetAttribute(C_TAB_STATEPROVINCE)
                structClientInfo.国 = reader.GetAttribute(C_TAB_COUNTRY)
                structClientInfo.郵便番号 = reader.GetAttribute(C_TAB_POSTALCODE)
                structClientInfo.コメント英 = reader.GetAttribute(C_TAB_COMMENT)
                reader.ReadToFollowing(C_TAB_REQUESTCOMPANY)
                ' 会社名英
                structClientInfo.会社名英 = reader.GetAttribute(C_TAB_NAME)

                ' UniqueID is optional: with none, the authority and company IDs keep their
                ' initialized values, but a UniqueID missing either attribute throws.
                If uniqueIDNodeList.Count > 0 Then
                    Dim uniqueIDNode As XmlNode = uniqueIDNodeList(0)
                    ' 機関ID
                    structClientInfo.機関ID = uniqueIDNode.Attributes(C_TAB_AUTHORITY).Value
                    ' 会社ID
                    structClientInfo.会社ID = uniqueIDNode.Attributes(C_TAB_IDENTITY).Value
                End If
            End If
            ' 構造体に値を代入する
            struClienteData = structClientInfo

            result = True

        Catch ex As Exception

            ' Failures are reported through the log, CommonUtils.errorContent and the fixed
            ' message code AE00198 rather than rethrown, so callers must check the Boolean result.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"

            Return False
        Finally
            ' Closes the reader on every exit path, including the early Return after a failed
            ' query list scan and the catch path.
            If reader IsNot Nothing Then
                reader.Close()
            End If

            CommonLog.Loggers.Out.Info("funcblnGetClientInfo(String,struClientInfo,String) end Return =" & result)
        End Try

        ' Reached only when the Try block completes, since both failure paths return from inside
        ' it.
        Return True

    End Function
    ' ******************************************************************************
    ' * 機能      : 発行者情報を取得する
    ' * 
    ' * 機能説明  : 発行者情報を取得する
    ' * 
    ' * 引数      : [in]  strXmlPath                   XMLパス 
    ' *          : [in/out] struPublisherData          構造体
    ' *          : [in/out] struConfirmerData          構造体
    ' *          : [in/out] strMsg                     処理メッセージ
    ' *                     
    ' * 戻り値    : True/False                  True:成功/Flase:失敗
    ' * 
    ' ******************************************************************************
    Public Shared Function funcblnGetPubAndConInfo(ByVal strXmlPath As String, _
                                                           ByRef struPublisherData As struPublisherInfo, _
                                                           ByRef struConfirmerData As struConfirmerInfo, _
                                                           ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) start")

        Dim result As Boolean = False

        Dim reader As XmlReader = Nothing
        Dim xmlnameSpace As String = String.Empty

        ' structClientInfo and structBaseInfo exist only to satisfy funcblnGetQueryListInfo's
        ' ByRef parameters and are discarded.
        Dim structClientInfo As New struClientInfo
        Dim structBaseInfo As New struBaseInfo
        Dim structPublisherInfo As New struPublisherInfo
        Dim structConfirmerInfo As New struConfirmerInfo

        Dim strCommentList() As String

        structPublisherInfo = New struPublisherInfo
        structConfirmerInfo = New struConfirmerInfo

        Dim responseNodeList As XmlNodeList
        Dim supplyCompanyNodeList As XmlNodeList
        Dim supplyUniqueIDNodeList As XmlNodeList
        Dim mainNodeList As XmlNodeList
        Dim bussinessInfoNodeList As XmlNodeList

        Dim mxlDoc As New XmlDocument
        Try
            ' 発行者、承認者情報を構造体に格納する
            structPublisherInfo.subNew()
            structConfirmerInfo.subNew()

            ' The document is loaded before the reader opens, so if BusinessInfo, Response or
            ' SupplyCompany is missing, the chain below throws before any field is read.
            mxlDoc.Load(strXmlPath)

            mainNodeList = mxlDoc.GetElementsByTagName(C_TAB_MAIN)
            ' Same namespace binding as in funcblnGetClientInfo: the main element's xmlns value
            ' becomes the ns prefix for the XPath lookups.
            xmlnameSpace = mainNodeList(0).Attributes(C_TAB_XMLNS).Value
            Dim xmlnsm As New XmlNamespaceManager(mxlDoc.NameTable)
            xmlnsm.AddNamespace("ns", xmlnameSpace)
            bussinessInfoNodeList = mxlDoc.SelectNodes("//ns:BusinessInfo", xmlnsm)
            responseNodeList = bussinessInfoNodeList(0).SelectNodes("ns:Response", xmlnsm)

            supplyCompanyNodeList = responseNodeList(0).SelectNodes("ns:SupplyCompany", xmlnsm)

            supplyUniqueIDNodeList = supplyCompanyNodeList(0).SelectNodes("ns:UniqueID", xmlnsm)

            reader = Xml.XmlReader.Create(strXmlPath)
            ' Every attribute read before the Authorizer step comes from the response element this
            ' finds.
            reader.ReadToFollowing(C_TAB_P_RESPONSE)
            ' 発行者：作成日
            structPublisherInfo.作成日 = reader.GetAttribute(C_TAB_DATE)

            ' 発行者：整理番号
            structPublisherInfo.整理番号 = reader.GetAttribute(C_TAB_DOCID)

            ' Here the Comment packs publisher area, publisher English department, approver
            ' English department and approval date: "JP@Sales@QA@X" sets area JP, publisher
            ' department Sales, approver department QA and approval date X. Fewer than two parts
            ' sets none of them.
            strCommentList = Split(reader.GetAttribute(C_TAB_COMMENT), "@", , CompareMethod.Binary)
            If strCommentList.Length > 1 Then
                ' 発行者：エリア
                structPublisherInfo.エリア = strCommentList(0)
                ' 発行者：部署名英
                structPublisherInfo.部署名英 = strCommentList(1)
                ' 承認者：部署名英
                If strCommentList.Length > 2 Then structConfirmerInfo.部署名英 = strCommentList(2)
                ' 承認者：承認日
                If strCommentList.Length > 3 Then structConfirmerInfo.承認日 = strCommentList(3)
            End If

            ' The reader is forward-only, so the Contact read after this is the first one
            ' following the authorizer; the authorizer's fields go to the approver record and that
            ' contact's fields go to the publisher record.
            reader.ReadToFollowing(C_TAB_AUTHORIZER)

            ' 承認者：承認者名英
            structConfirmerInfo.承認者名英 = reader.GetAttribute(C_TAB_NAME)

            ' 承認者：役職英
            structConfirmerInfo.役職英 = reader.GetAttribute(C_TAB_TITLE)

            structConfirmerInfo.emailアドレス = reader.GetAttribute(C_TAB_EMAIL)
            structConfirmerInfo.電話番号 = reader.GetAttribute(C_TAB_PHONE)
            structConfirmerInfo.内線番号 = reader.GetAttribute(C_TAB_INTERNALADDRESS)
            structConfirmerInfo.番地英 = reader.GetAttribute(C_TAB_STREET)
            ' 市町村英
            structConfirmerInfo.市町村英 = reader.GetAttribute(C_TAB_CITY)
            ' 都道府県英
            structConfirmerInfo.都道府県英 = reader.GetAttribute(C_TAB_STATEPROVINCE)
            structConfirmerInfo.国 = reader.GetAttribute(C_TAB_COUNTRY)
            structConfirmerInfo.郵便番号 = reader.GetAttribute(C_TAB_POSTALCODE)
            structConfirmerInfo.コメント英 = reader.GetAttribute(C_TAB_COMMENT)

            ' Reads the same attribute set as the authorizer above, mapped into the publisher
            ' record instead.
            reader.ReadToFollowing(C_TAB_CONTACT)
            ' 発行者：発行者英
            structPublisherInfo.発行者英 = reader.GetAttribute(C_TAB_NAME)

            ' 発行者：役職英
            structPublisherInfo.役職英 = reader.GetAttribute(C_TAB_TITLE)

            structPublisherInfo.emailアドレス = reader.GetAttribute(C_TAB_EMAIL)
            structPublisherInfo.電話番号 = reader.GetAttribute(C_TAB_PHONE)
            structPublisherInfo.内線番号 = reader.GetAttribute(C_TAB_INTERNALADDRESS)
            structPublisherInfo.番地英 = reader.GetAttribute(C_TAB_STREET)
            ' 市町村英
            structPublisherInfo.市町村英 = reader.GetAttribute(C_TAB_CITY)
            ' 都道府県英
            structPublisherInfo.都道府県英 = reader.GetAttribute(C_TAB_STATEPROVINCE)
            structPublisherInfo.国 = reader.GetAttribute(C_TAB_COUNTRY)
            structPublisherInfo.郵便番号 = reader.GetAttribute(C_TAB_POSTALCODE)
            structPublisherInfo.コメント英 = reader.GetAttribute(C_TAB_COMMENT)

            ' The company name comes from the first SupplyCompany after that contact, while its
            ' IDs below come from the XmlDocument lookup done earlier.
            reader.ReadToFollowing(C_TAB_SUPPLYCOMPANY)
            ' 発行者：会社名英
            structPublisherInfo.会社名英 = reader.GetAttribute(C_TAB_NAME)

            ' UniqueID is optional; when present, both the Authority and Identity attributes must
            ' exist or the access throws.
            If supplyUniqueIDNodeList.Count > 0 Then
                Dim uniqueIDNode As XmlNode = supplyUniqueIDNodeList(0)
                ' 発行者：機関ID
                structPublisherInfo.機関ID = uniqueIDNode.Attributes(C_TAB_AUTHORITY).Value
                ' 発行者：会社ID
                structPublisherInfo.会社ID = uniqueIDNode.Attributes(C_TAB_IDENTITY).Value
            End If

            ' Unlike funcblnGetClientInfo, the query list scan runs after the English fields are
            ' read; it writes only local-language fields, so it does not overwrite them. A failure
            ' returns False with the message it set and leaves both outputs untouched.
            If Not funcblnGetQueryListInfo(strXmlPath, structBaseInfo, structPublisherInfo, structConfirmerInfo, _
                                           structClientInfo, Nothing, strMsg) Then
                Return False
            End If

            ' 構造体に値を代入する
            struPublisherData = structPublisherInfo
            ' Both outputs are assigned together, and only after every read above has succeeded.
            struConfirmerData = structConfirmerInfo

            result = True

        Catch ex As Exception

            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"

            Return False
        Finally
            If reader IsNot Nothing Then
                reader.Close()
            End If
            CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,struPublisherInfo,struConfirmerInfo,String) end Return =" & result)
        End Try

        Return True

    End Function

    ' ******************************************************************************
    ' * 機能      : 製品情報を取得する
    ' * 
    ' * 機能説明  : 製品情報を取得する
    ' * 
    ' * 引数      : [in]  strXmlPath                   XMLパス 
    ' *          : [in/out] drProductData      DataRow
    ' *          : [in/out] strMsg                     処理メッセージ
    ' *                     
    ' * 戻り値    : True/False                  True:成功/Flase:失敗
    ' * 
    ' ******************************************************************************
    Public Shared Function funcblnGetProductInfo(ByVal strXmlPath As String, _
                                                           ByRef drProductData As CommonDataSet.ProductDataTableRow, _
                                                           ByRef strMsg As String) As Boolean

        ' The start and end log lines carry the text
        ' funcblnGetPubAndConInfo(String,DataRow,String), so search for that string when tracing
        ' this function in the log.
        CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,DataRow,String) start")

        Dim result As Boolean = False

        Dim structClientInfo As New struClientInfo
        Dim structBaseInfo As New struBaseInfo
        Dim structPublisherInfo As New struPublisherInfo
        Dim structConfirmerInfo As New struConfirmerInfo

        Dim ProductData As CommonDataSet.ProductDataTableRow
        Dim ProductTable As CommonDataSet.ProductDataTableDataTable
        Dim reader As XmlReader
        Dim readerMain As XmlReader = Nothing
        Dim readerPRes As XmlReader = Nothing
        Dim strCommentList() As String
        Dim strUnitType As String = String.Empty

        ' The new table only acts as a row factory: the row is filled and handed back to the
        ' caller without being added to the table.
        ProductTable = New CommonDataSet.ProductDataTableDataTable

        reader = Nothing
        Try
            ProductData = ProductTable.NewProductDataTableRow
            ' readerMain moves forward through the main, Product, ProductID and Mass elements in
            ' that order, reading each one's attributes as it arrives.
            readerMain = Xml.XmlReader.Create(strXmlPath)

            With ProductData
                ' 製品データ匿名クラス格納
                readerMain.ReadToFollowing(C_TAB_MAIN)

                ' IEC62474_DBバージョン
                .IEC62474_DBバージョン = readerMain.GetAttribute(C_TAB_SUBSTANCEDATABASEVERSION)


                ' シリーズ品名
                readerMain.ReadToFollowing(C_TAB_PRODUCT)
                .シリーズ品名 = readerMain.GetAttribute(C_TAB_PRODUCTFAMILYNAME)

                strCommentList = New String(0) {}
                ' The Product Comment holds up to eight "@" parts by position: regulation input
                ' status, regulation fixed date-time, component input status, component fixed
                ' date-time, import XML status, revision date, maker name and comment. "A@B@C"
                ' sets only the first three, and a single part sets none.
                strCommentList = Split(readerMain.GetAttribute(C_TAB_COMMENT), "@", , CompareMethod.Binary)
                If strCommentList.Length > 1 Then

                    ' 規制情報入力状況
                    .規制情報入力状況 = strCommentList(0)
                    ' 規制情報確定日時
                    .規制情報確定日時 = strCommentList(1)
                    ' 成分情報入力状況
                    If strCommentList.Length > 2 Then .成分情報入力状況 = strCommentList(2)
                    ' 成分情報確定日時
                    If strCommentList.Length > 3 Then .成分情報確定日時 = strCommentList(3)
                    ' 取込XMLステータス
                    If strCommentList.Length > 4 Then .取込XMLステータス = strCommentList(4)
                    ' 改訂日
                    If strCommentList.Length > 5 Then .改訂日 = strCommentList(5)
                    If strCommentList.Length > 6 Then .メーカ名 = strCommentList(6)
                    If strCommentList.Length > 7 Then .コメント = strCommentList(7)
                End If
                ' 報告単位
                strUnitType = readerMain.GetAttribute(C_TAB_UNITTYPE)

                ' The unit code is converted to display text: the each-unit code becomes the
                ' translated lbl_Com_Entries label (with 個 passed as the third argument), the four
                ' area and volume codes map to their fixed labels, and any value no case matches
                ' is stored unchanged.
                Select Case strUnitType
                    Case C_UNIT_EACH
                        .報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, "lbl_Com_Entries", "個")
                    Case C_UNIT_CMAND2
                        .報告単位 = C_UNIT_CM2
                    Case C_UNIT_MAND2
                        .報告単位 = C_UNIT_M2
                    Case C_UNIT_CMAND3
                        .報告単位 = C_UNIT_CM3
                    Case C_UNIT_MAND3
                        .報告単位 = C_UNIT_M3
                    Case Else
                        .報告単位 = strUnitType
                End Select

                readerMain.ReadToFollowing(C_TAB_PRODUCTID)
                .製品名 = readerMain.GetAttribute(C_TAB_NAME)
                '製品品番
                .製品品番 = readerMain.GetAttribute(C_TAB_IDENTIFIER)
                ' 依頼者情報、発行日
                .発行日 = readerMain.GetAttribute(C_TAB_EFFECTIVEDATE)
                ' 依頼者情報、改訂履歴
                .改訂履歴 = readerMain.GetAttribute(C_TAB_VERSION)
                ' 製品名依頼者情報
                .製品名依頼者情報 = readerMain.GetAttribute(C_TAB_REQUESTERNAME)
                ' 製品品番依頼者情報
                .製品品番依頼者情報 = readerMain.GetAttribute(C_TAB_REQUESTERIDENTIFIER)
                ' The mass value passes through CommonUtils.convertDecimalNumber with argument 1
                ' before storage, while its unit is copied as read; the contained-substance
                ' judgement then comes from funcstrJudgeYN on the same file.
                readerMain.ReadToFollowing(C_TAB_MASS)
                '質量
                .質量 = CommonUtils.convertDecimalNumber(readerMain.GetAttribute(C_TAB_MASSVALUE), 1)
                '質量単位
                .質量単位 = readerMain.GetAttribute(C_TAB_UNITOFMEASURE)
                '含有判定
                .含有判定 = funcstrJudgeYN(strXmlPath)

            End With

            ' A second reader starts again from the top of the file to reach the tool name/version
            ' element inside BusinessInfo. Only the second "@" part of its Identity attribute is
            ' kept, so "Tool@X" stores X in 統合バージョン, and a value without "@" stores nothing.
            reader = Xml.XmlReader.Create(strXmlPath)

            reader.ReadToFollowing(C_TAB_MAIN)
            reader.ReadToFollowing(C_TAB_BUSINESSINFO)

            reader.ReadToFollowing(C_TAB_TOOLNAMEVERSIONID)
            strCommentList = Split(reader.GetAttribute(C_TAB_IDENTITY), "@", , CompareMethod.Binary)
            If strCommentList.Length > 1 Then
                ' 統合バージョン、comment（統合バージョン取得）
                ProductData.統合バージョン = strCommentList(1)
            End If

            ' ProductData is passed to the query list scan, but no case there writes the product
            ' row; the client, publisher and approver values it fills are discarded here.
            If Not funcblnGetQueryListInfo(strXmlPath, structBaseInfo, structPublisherInfo, structConfirmerInfo, _
                                           structClientInfo, ProductData, strMsg) Then
                Return False
            End If
            ' A third reader reopens the file to reach the response element. Only the first
            ' Comment part, the area, is copied into the row, and only when the comment has at
            ' least two parts.
            readerPRes = XmlReader.Create(strXmlPath)

            readerPRes.ReadToFollowing(C_TAB_P_RESPONSE)


            strCommentList = Split(readerPRes.GetAttribute(C_TAB_COMMENT), "@", , CompareMethod.Binary)
            If strCommentList.Length > 1 Then
                ' エリア（発行者コメント取得）
                ProductData.エリア = strCommentList(0)

            End If

            ' The row reaches the caller only here, after every read has succeeded.
            drProductData = ProductData

            result = True

        Catch ex As Exception

            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"

            Return False
        Finally
            ' Each reader is checked and closed separately because an exception partway through
            ' can leave any of them still Nothing.
            If readerMain IsNot Nothing Then
                readerMain.Close()
            End If
            If readerPRes IsNot Nothing Then
                readerPRes.Close()
            End If
            If reader IsNot Nothing Then
                reader.Close()
            End If

            CommonLog.Loggers.Out.Info("funcblnGetPubAndConInfo(String,DataRow,String) end Return =" & result)
        End Try
        Return True

    End Function
    ' ******************************************************************************
    ' * 機能      : 「照会一覧」情報を取得する
    ' * 
    ' * 機能説明  : 「照会一覧」情報を取得する
    ' * 
    ' * 引数      : [in]  strXmlPath                   XMLパス 
    ' *          : [in/out] struBaseData         構造体
    ' *          : [in/out] struPublisherData          構造体
    ' *          : [in/out] struConfirmerData          構造体
    ' *          : [in/out] struClientData             構造体
    ' *          : [in/out] DrProductData              構造体
    ' *          : [in/out] strMsg                     処理メッセージ
    ' *                     
    ' * 戻り値    : True/False                  True:成功/Flase:失敗
    ' * 
    ' ******************************************************************************

    Private Shared Function funcblnGetQueryListInfo(ByVal strXmlPath As String, _
                                                       ByRef struBaseData As struBaseInfo, _
                                                       ByRef struPublisherData As struPublisherInfo, _
                                                       ByRef struConfirmerData As struConfirmerInfo, _
                                                       ByRef struClientData As struClientInfo, _
                                                       ByRef drProductData As CommonDataSet.ProductDataTableRow, _
                                                       ByRef strMsg As String) As Boolean

        CommonLog.Loggers.Out.Info("funcblnGetQueryListInfo(String,struBaseInfo,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) start")

        Dim result As Boolean = False

        Dim xmlNodes As XmlNodeList

        Dim mxlDoc As New XmlDocument
        Try
            ' The whole file is parsed again here, so every public function reads the same file
            ' several times.
            mxlDoc.Load(strXmlPath)

            ' GetElementsByTagName matches query list elements at any depth, in document order, by
            ' element name only, without the ns prefix the XPath lookups need.
            xmlNodes = mxlDoc.GetElementsByTagName(C_TAB_QUERYLIST)

            Dim queryNode As XmlNode
            ' Each element's Identity attribute decides which field receives the Statement
            ' attribute of its first child. When two elements share an Identity, the later one
            ' wins. An element without Identity, with no child, or whose first child lacks
            ' Statement throws, and the whole scan returns False.
            For Each queryNode In xmlNodes
                Dim strChildIdentity As String = queryNode.Attributes(C_TAB_IDENTITY).Value
                Select Case strChildIdentity
                    ' 照会一覧　全バージョン
                    Case C_TAB_ALLVERSION
                    Case C_TAB_LANGUAGE
                        ' 照会一覧　言語フラグ
                        struBaseData.言語フラグ = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    ' Visual Basic Case branches do not fall through, so this Case and the other
                    ' empty ones match their identities and do nothing; they do not share the
                    ' assignment in the next Case.
                    Case C_TAB_REQUEST_FLG
                    ' The requester's local-language fields that follow complement the English
                    ' fields funcblnGetClientInfo reads from the Contact element.
                    Case C_TAB_R_COMPANYNAME
                        ' 名前（依頼者会社名ローカル）
                        struClientData.会社名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_NAME
                        ' 名前（依頼者名ローカル）
                        struClientData.依頼者名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_POST_ENG
                    Case C_TAB_R_POST_LOCAL
                        ' 名前（依頼者部署名ローカル）
                        struClientData.部署名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_TITLE
                        ' 名前（依頼者役職ローカル）
                        struClientData.役職ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_AREA
                    Case C_TAB_R_NOTIFICATION
                    Case C_TAB_R_ADDRESS
                        ' 名前（依頼者番地ローカル）
                        struClientData.番地ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_CITY
                        ' 名前（依頼者市町村ローカル）
                        struClientData.市町村ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_STATEPROVINCE
                        ' 名前（依頼者都道府県ローカル）
                        struClientData.都道府県ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_R_COMMENT
                        struClientData.コメントローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    ' Publisher and approver identities are interleaved; where a value lands
                    ' depends only on the target variable, not on the order of these Cases.
                    Case C_TAB_P_COMPANYNAME
                        ' 名前（発行者会社名ローカル）
                        struPublisherData.会社名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_DATE
                    Case C_TAB_A_NAME
                        ' 名前（承認者名ローカル）
                        struConfirmerData.承認者名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_POST_ENG
                    Case C_TAB_A_POST_LOCAL
                        ' 名前（承認者部署名ローカル）
                        struConfirmerData.部署名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_TITLE
                        ' 名前（承認者役職ローカル）
                        struConfirmerData.役職ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_ADDRESS
                        ' 名前（承認者番地ローカル）
                        struConfirmerData.番地ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_CITY
                        ' 名前（承認者市町村ローカル）
                        struConfirmerData.市町村ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_STATEPROVINCE
                        ' 名前（承認者都道府県ローカル）
                        struConfirmerData.都道府県ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_A_COMMENT
                    Case C_TAB_P_NAME
                        ' 名前（発行者名ローカル）
                        struPublisherData.発行者名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_POST_ENG
                    Case C_TAB_P_POST_LOCAL
                        ' 名前（発行者部署名ローカル）
                        struPublisherData.部署名ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_TITLE
                        ' 名前（発行者役職ローカル）
                        struPublisherData.役職ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_COMMENT
                        struPublisherData.コメントローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_AREA
                    Case C_TAB_P_ADDRESS
                        ' 名前（発行者番地ローカル）
                        struPublisherData.番地ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_CITY
                        ' 名前（発行者市町村ローカル）
                        struPublisherData.市町村ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    Case C_TAB_P_STATEPROVINCE
                        ' 名前（発行者都道府県ローカル）
                        struPublisherData.都道府県ローカル = queryNode.FirstChild.Attributes(C_TAB_STATEMENT).Value
                    ' Product-related identities are recognized but not copied, so drProductData
                    ' is never written by this function; an identity that matches no Case is
                    ' skipped.
                    Case C_TAB_MAKERNAME
                    Case C_TAB_PRODUCTCOMMENT
                    Case C_TAB_PRODUCTSTATUS
                    Case C_TAB_REVISIONDATE
                    Case C_TAB_PRODUCTREGSTATUS
                    Case C_TAB_DECISIONREGDATE
                    Case C_TAB_PRODUCTCOMPSTATUS
                    Case C_TAB_DECISIONINGDATE

                End Select
            Next

            ' An empty query list still reaches this line, so the scan succeeds and leaves every
            ' field unchanged.
            result = True

        Catch ex As Exception

            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            strMsg = "AE00198"

            ' This is the False that callers see as a failed scan; strMsg is already set to
            ' AE00198 for them to pass on.
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnGetQueryListInfo(String,struBaseInfo,struPublisherInfo,struConfirmerInfo,struClientInfo,DataRow,String) end Return =" & result)
        End Try

        Return True

    End Function

End Class
