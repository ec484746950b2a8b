' Converts an AIS-format XML product declaration into in-memory publisher, product and ingredient
' data, then hands that data on to generate an IEC file. funcblnAISConvert drives the work: it
' checks the file extension, loads the document with external resolution disabled, requires
' exactly one product-information element with an accepted format version and exactly one accepted
' language tag, then calls funcblnReadPubData, funcblnReadProData, funcblnGetXmlElementData and
' funcblnCreatIECFile in that order. It stops at the first step that fails and leaves an error
' code in strErrMsg. The shared dtbErrInfo table is replaced at the start of each conversion,
' merged into the caller's table on success, and cleared and disposed when the call ends.
' funcblnSchemaCheck is a separate check that validates a file against the IEC 62474 and xmldsig
' schemas.
Imports System.Xml
Imports System.IO
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports log4net
Imports System.Xml.Schema

Partial Public Class CommonXMLFileNORREZA

	' 定数定義
	' VERSION_0
	' VERSION_1
	' KJA017(製品情報)
	' KJA026(製品)
	' KJA018(会社情報)
	' KJA019(部署情報)

	' KJE136(AIS使用書式バージョン)
	' KJE098(整理番号)
	' KJE181(AIS材質リストバージョン)
	' KJE182(AIS物質リストバージョン)
	' KJE016(発行日)
	' KJE017(改訂日)
	' KJE014(改訂履歴)
	' KJE012(会社名英)
	' KJE297(会社名ローカル)
	' KJE138(機関ID)
	' KJE011(会社ID)
	' KJE143(部署名)
	' KJE144(市町村ローカル)
	' KJE145(電話番号)
	' KJE147(メールアドレス)
	' KJE101(メーカー名)
	' KJE172(製品名)
	' KJE018(製品品番)
	' KJE173(シリーズ品名)
	' KJE174(コメント)
	' KJE177(報告単位(質量))
	' KJE023(質量)

	' UNIT_PC
	' UNIT_MTR
	' UNIT_MTK
	' UNIT_MTQ
	' UNIT_CMT
	' UNIT_CMK
	' UNIT_CMQ
	' MASSUNIT_KG

	' A_BasicInfo(NORREZA01)

	' UNIT_M3
	' UNIT_M2
	' UNIT_CM
	' UNIT_CM2
	' UNIT_CM3

	' OFFICE_060
	' OFFICE_147

	' prefix属性
	'　LANG

	'　ERROR TABLE STEATEMENT
	Private Shared dtbErrInfo As New CommonDataSet.ErrorDataTableDataTable
	''' <summary>
	''' Shared language manager, used only to translate the piece-count unit label when
	''' funcblnReadProData maps the reporting unit.
	''' </summary>
	Private Shared clsLanManager As New CommonLanguageManager

#Region "スキーマチェック(XmlReader)"
	''' <summary>
	''' スキーマチェック
	''' </summary>
	''' <param name="strXmlPath">対象ファイル格納文件パス</param>
	''' <returns>True:正常 False:異常</returns>
	Public Shared Function funcblnSchemaCheck(ByVal strXmlPath As String) As Boolean
		' The whole file is pulled through a validating reader, and any validation problem is
		' raised as an exception, so the result is True only when every node was read without a
		' schema error.
		CommonLog.Loggers.Out().Info("funcblnSchemaCheck(String) start")

		' Declared outside the Try so the Finally block can close the reader even when Create or
		' Read throws.
		Dim xrdData As XmlReader = Nothing
		Dim blnReturn As Boolean = False

		Try
			'設定をインスタンス化してxsdを追加する
			Dim setData As New XmlReaderSettings
			'IEC62474_Schema_X6.01_20150408.xsdを追加する
			setData.Schemas.Add(Nothing, CommonUtils.P_strDataPath & "IEC62474_Schema_X6.01_20150408.xsd")
			'-----------------------xmldsigを読み込みのAdd処理--------------------
			'XmlReaderSettingsをインスタンス化する
			Dim xmlReaderSettingsOptionsTemp = New XmlReaderSettings()
			'外部DTDの処理方法を指定する
			xmlReaderSettingsOptionsTemp.DtdProcessing = DtdProcessing.Ignore
			'xmldsig-core-schema.xsdを追加する
			Using xrdSchema As XmlReader = XmlReader.Create(CommonUtils.P_strDataPath & "xmldsig-core-schema.xsd", xmlReaderSettingsOptionsTemp)
				' The xmldsig schema is loaded through its own reader whose settings ignore DTDs,
				' so a DOCTYPE in that schema file is skipped rather than rejected under the
				' default Prohibit setting.
				setData.Schemas.Add(Nothing, xrdSchema)
			End Using

			' Without ValidationType.Schema the schemas added above would not be applied while
			' reading.
			setData.ValidationType = ValidationType.Schema
			'オプションの設定
			setData.ValidationFlags = XmlSchemaValidationFlags.ProcessInlineSchema Or XmlSchemaValidationFlags.ReportValidationWarnings
			'設定やイベントハンドラを追加（省略）
			setData.IgnoreComments = True       'コメントを無視
			setData.IgnoreWhitespace = True     '空白と空文字列無視
			setData.CloseInput = True
			' ReportValidationWarnings routes warnings to this handler too, and the handler
			' rethrows them, so even a warning makes the check fail.
			AddHandler setData.ValidationEventHandler, AddressOf ValidationCallBack
			'検証
			xrdData = XmlReader.Create(strXmlPath, setData)
			' The empty loop reads every node, because validation only happens as the reader
			' advances.
			While (xrdData.Read())
			End While
			blnReturn = True
			Return blnReturn

		Catch ex As Exception
			'例外が発生した時の処理
			CommonLog.Loggers.Out.Error(ex.Message)
			CommonUtils.errorContent = ex

			' Return Nothing from a Boolean function yields False, and blnReturn stays False, so
			' the end log also reports False.
			Return Nothing
		Finally
			If xrdData IsNot Nothing Then
				' CloseInput is True, so closing the reader also releases the underlying file.
				xrdData.Close()
			End If
			CommonLog.Loggers.Out().Info("funcblnSchemaCheck(String) end Return =" & blnReturn)
		End Try

	End Function

	''' <summary>
	''' Throws the event's exception so it unwinds into funcblnSchemaCheck's Catch, which logs it
	''' and stores it in CommonUtils.errorContent.
	''' </summary>
	Private Shared Sub ValidationCallBack(ByVal sender As Object, ByVal e As ValidationEventArgs)
		Throw e.Exception
	End Sub
#End Region

#Region "AIS->AIS変換処理"
	''' <summary>
	''' AIS->AIS変換処理処理
	''' </summary>
	Public Shared Function funcblnAISConvert(ByVal strXmlPath As String, ByRef struPublisherData As struPublisherInfo,
								ByRef drProductData As CommonDataSet.ProductDataTableRow, ByRef dtbErrRtn As CommonDataSet.ErrorDataTableDataTable, ByRef strErrMsg As String) As Boolean

		' Error codes set here: AE10008 for a non-.xml extension or an unloadable file, AE10001
		' for a missing or repeated product-information element or a missing version tag, AE10002
		' for an unsupported version, AE10003 for the language tag, and AE10007 for any unexpected
		' exception.
		CommonLog.Loggers.Out().Info("funcblnAISConvert(String,struPublisherInfo,DataRow,DataTable,String) start")

		Dim xmlDoc As New XmlDocument
		Dim nodeList As XmlNodeList
		Dim nodeListSub As XmlNodeList
		Dim blnReturn As Boolean = False
		' Row created from a local table and never added to it, so it is a detached row that is
		' handed back to the caller.
		Dim drProductDatas As CommonDataSet.ProductDataTableRow

		'InitPuData
		Dim struPubData As New struPublisherInfo

		Dim dtProductDatas As New CommonDataSet.ProductDataTableDataTable
		Dim dtbIngredientInfoData As New CommonDataSet.IngredientInfoDataTableDataTable

		Try
			'Product情報作成
			drProductDatas = dtProductDatas.NewProductDataTableRow()
			'エラーメッセージタブル初期化
			dtbErrInfo = New CommonDataSet.ErrorDataTableDataTable

			'XMLファイルの拡張子は".xml"以外の場合
			If String.Compare(".xml", System.IO.Path.GetExtension(strXmlPath), True) <> 0 Then
				' The comparison ignores case, so "A.XML" passes, while a path with no extension
				' yields an empty string and is rejected.
				strErrMsg = "AE10008"
				Return False
			End If

			'不正なXMLファイル判定
			Try
				' With no resolver, Load does not fetch external DTDs or entities, and any load
				' failure is reported as AE10008 instead of the generic exception code.
				xmlDoc.XmlResolver = Nothing
				xmlDoc.Load(strXmlPath)
			Catch xmlEx As Exception
				strErrMsg = "AE10008"
				Return False
			End Try

			'製品情報タグ有無判定
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_017)
			' Exactly one product-information element is required; zero or several give AE10001.
			If nodeList.Count = 1 Then
				' [KJA017(製品情報)/KJE136(AIS使用書式バージョン)]
				nodeListSub = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_136)
				'タグは必須
				If nodeListSub.Count < 1 Then
					'例）管理様式しか無い⇒ERROR
					strErrMsg = "AE10001"
					Return False
				End If
				'データが存在する場合のみ
				If Not ((C_VERSION_0.Equals(nodeListSub(0).FirstChild.NextSibling.InnerText) = True) OrElse (C_VERSION_1.Equals(nodeListSub(0).FirstChild.NextSibling.InnerText) = True)) Then
					' Reached when the text of the second child node of the first version element
					' matches neither C_VERSION_0 nor C_VERSION_1 exactly. A version element with
					' no such child throws instead and ends as AE10007.
					strErrMsg = "AE10002"
					Return False
				End If
			Else
				'エラー
				strErrMsg = "AE10001"
				Return False
			End If

			' [LANG]
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_LANG)
			' Exactly one LANG element is required, and its whole text must equal one of the three
			' language constants; a missing, repeated or other value all give AE10003.
			If nodeList.Count = 1 Then
				'データが存在する場合のみ
				If Not ((C_LANG_EN.Equals(nodeList(0).InnerText) = True) OrElse (C_LANG_JA.Equals(nodeList(0).InnerText) = True) OrElse (C_LANG_ZH.Equals(nodeList(0).InnerText) = True)) Then
					strErrMsg = "AE10003"
					Return False
				End If
			Else
				'エラー
				strErrMsg = "AE10003"
				Return False
			End If

			'出版者情報
			If funcblnReadPubData(xmlDoc, struPubData, strErrMsg) Then
				' The caller's publisher data is only overwritten after the read succeeds.
				struPublisherData = struPubData
			Else
				Return False
			End If

			'製品-基本情報
			If funcblnReadProData(xmlDoc, drProductDatas, strErrMsg) Then
				'製品情報データ行にセット
				drProductData = drProductDatas
				' Set after the row is handed back, and it is the same row object, so the caller
				' sees this input-status value.
				drProductData.成分情報入力状況 = "2"
			Else
				Return False
			End If

			'Ingredientテーブル
			If funcblnGetXmlElementData(xmlDoc, dtbIngredientInfoData, strErrMsg) Then
				dtbIngredientInfoData.Dispose()
			Else
				Return False
			End If

			'エラーテーブル混ぜる
			dtbErrRtn.Merge(dtbErrInfo, True, MissingSchemaAction.Ignore)

			'CMSファイル生成
			Dim struBaseData As New struBaseInfo
			'CMS生成処理の量を１つ追加する理由：新規の場合は1。その以外は0になるため
			Dim struServerClientInfo As New struClientInfo
			Dim dtbReg As New CommonDataSet.RegulationDataTableDataTable
			' Receives the same publisher data and product row that were returned to the caller,
			' plus an empty regulation table. On failure strErrMsg is left as that call set it.
			If funcblnCreatIECFile(struBaseData, struServerClientInfo, struPubData, drProductData, dtbIngredientInfoData, dtbReg, 1, strErrMsg) = False Then
				Return False
			End If

			blnReturn = True
			Return blnReturn

		Catch ex As Exception
			'例外が発生した時の処理
			CommonLog.Loggers.Out.Error(ex.ToString)
			CommonUtils.errorContent = ex
			' Any exception not handled by an inner step ends here with the generic code AE10007.
			strErrMsg = "AE10007"
			Return False
		Finally
			'エラー情報のテーブルメモリ解放
			dtbErrInfo.Clear()
			' Finally runs on every return, including the early validation exits, so the shared
			' error table is released after each call. It is only merged into dtbErrRtn when
			' control reaches the merge.
			dtbErrInfo.Dispose()

			CommonLog.Loggers.Out().Info("funcblnAISConvert(String,struPublisherInfo,DataRow,DataTable,String) end Return =" & blnReturn)
		End Try

	End Function
#End Region

#Region "出版者データ取得(AIS用)"
	''' <summary>
	''' 出版者基本情報読み込み
	''' </summary>
	''' <returns>出版者情報読み込み成功可否</returns>
	Private Shared Function funcblnReadPubData(ByVal xmlDoc As XmlDocument, ByRef struPubDetail As struPublisherInfo, ByRef strMsg As String) As Boolean
		' Fields are collected in a temporary structure and copied to the ByRef argument only at
		' the end, so an exception leaves the caller's structure untouched. Each value is read
		' only when exactly one matching element exists; a missing or repeated tag leaves the
		' field as subNew set it.
		CommonLog.Loggers.Out().Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) start")

		Dim nodeList As XmlNodeList
		Dim nodeListDetail As XmlNodeList
		Dim blnReturn As Boolean = False
		Dim strTemp_officeId As String = String.Empty

		Dim struPubTempData As New struPublisherInfo

		Try

			struPubTempData.subNew()

			'出版者詳細
			'------------------整理番号------------------
			nodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_098) 'KJE098
			If nodeList.Count = 1 Then
				' The value is the text of the element's second child node, as for every field
				' read in this file.
				struPubTempData.整理番号 = nodeList(0).FirstChild.NextSibling.InnerText
				' Line breaks are removed first, then each of \ / : * ? " < > | becomes an
				' underscore; for example "AB/12:3" becomes "AB_12_3".
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace(vbCr, "").Replace(vbLf, "")

				'整理番号に禁止文字が存在する場合、「_」に置換
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("\", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("/", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace(":", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("*", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("?", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("""", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("<", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace(">", "_")
				struPubTempData.整理番号 = struPubTempData.整理番号.Replace("|", "_")

			End If

			'------------------作成日------------------
			nodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_016) 'KJE016
			If nodeList.Count = 1 Then
				' Taken from the first KJE016 anywhere in the document, without removing line
				' breaks; the same tag also fills 発行日 in funcblnReadProData.
				struPubTempData.作成日 = nodeList(0).FirstChild.NextSibling.InnerText
			End If

			'-------------------------------------------会社情報-----------------------------------------------
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_018) 'KJA018
			' Company fields are searched only inside the single KJA018 element.
			If nodeList.Count = 1 Then
				'------------------会社名(KJE012会社名英)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_012) 'KJE012
				If nodeListDetail.Count = 1 Then
					struPubTempData.会社名英 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.会社名英 = struPubTempData.会社名英.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------会社名ローカル(KJE297会社名ローカル)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_297) 'KJE297
				If nodeListDetail.Count = 1 Then
					struPubTempData.会社名ローカル = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.会社名ローカル = struPubTempData.会社名ローカル.Replace(vbCr, "").Replace(vbLf, "")
				End If

				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_138) 'KJE138 機関ID
				If nodeListDetail.Count = 1 Then
					strTemp_officeId = nodeListDetail(0).FirstChild.NextSibling.InnerText
					' C_OFFICE_060 maps to C_AGENCYID_DUNS and C_OFFICE_147 to C_AGENCYID_CII. Any
					' other code gives an empty ID, while an absent element leaves the field
					' unchanged.
					If C_OFFICE_060.Equals(strTemp_officeId) = True Then
						struPubTempData.機関ID = C_AGENCYID_DUNS
					Else
						If C_OFFICE_147.Equals(strTemp_officeId) = True Then
							struPubTempData.機関ID = C_AGENCYID_CII
						Else
							struPubTempData.機関ID = String.Empty
						End If
					End If
				End If

				'------------------会社ID(KJE011)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_011) 'KJE011
				If nodeListDetail.Count = 1 Then
					struPubTempData.会社ID = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.会社ID = struPubTempData.会社ID.Replace(vbCr, "").Replace(vbLf, "")
				End If
			End If

			'------------------------------------------------部署情報-----------------------------------------------
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_019) 'KJA019
			If nodeList.Count = 1 Then
				'------------------部署名ローカル------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_143) 'KJE143
				If nodeListDetail.Count = 1 Then
					struPubTempData.部署名ローカル = nodeListDetail(0).FirstChild.NextSibling.InnerText
					' The same text fills both the local and the English department name; the city
					' below is handled the same way.
					struPubTempData.部署名英 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.部署名ローカル = struPubTempData.部署名ローカル.Replace(vbCr, "").Replace(vbLf, "")
					struPubTempData.部署名英 = struPubTempData.部署名英.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------市町村ローカル(KJE144)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_144) 'KJE144
				If nodeListDetail.Count = 1 Then
					struPubTempData.市町村ローカル = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.市町村英 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.市町村ローカル = struPubTempData.市町村ローカル.Replace(vbCr, "").Replace(vbLf, "")
					struPubTempData.市町村英 = struPubTempData.市町村英.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------電話番号(KJE145)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_145) 'KJE145
				If nodeListDetail.Count = 1 Then
					struPubTempData.電話番号 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.電話番号 = struPubTempData.電話番号.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------emailアドレス(KJE147)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_147) 'KJE147
				If nodeListDetail.Count = 1 Then
					struPubTempData.emailアドレス = nodeListDetail(0).FirstChild.NextSibling.InnerText
					struPubTempData.emailアドレス = struPubTempData.emailアドレス.Replace(vbCr, "").Replace(vbLf, "")
				End If
			End If

			'コメント
			Dim strAIS = String.Empty
			' These default to empty, so a missing version tag leaves its label in the comment
			' with nothing after it.
			Dim strAIS_Material = String.Empty
			Dim strAIS_Substance = String.Empty

			'AIS使用書式バージョン
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_017) 'KJA017
			If nodeList.Count = 1 Then
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_136) ' KJE136
				If nodeListDetail.Count = 1 Then
					strAIS = nodeListDetail(0).FirstChild.NextSibling.InnerText
				End If
			End If

			'AIS材質リストバージョン・AIS物質リストバージョン
			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_026) 'KJA026
			If nodeList.Count = 1 Then
				'------------------AIS材質リストバージョン------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_181) 'KJE181
				If nodeListDetail.Count = 1 Then
					strAIS_Material = nodeListDetail(0).FirstChild.NextSibling.InnerText
				End If

				'------------------AIS物質リストバージョン------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_182) 'KJE182
				If nodeListDetail.Count = 1 Then
					strAIS_Substance = nodeListDetail(0).FirstChild.NextSibling.InnerText
				End If
			End If

			' Builds one line such as "AIS使用書式バージョン：X AIS材質リストバージョン：Y AIS物質リストバージョン：Z", joined by
			' single spaces.
			struPubTempData.コメントローカル = "AIS使用書式バージョン：" & strAIS
			struPubTempData.コメントローカル &= Space(1) & "AIS材質リストバージョン：" & strAIS_Material
			struPubTempData.コメントローカル &= Space(1) & "AIS物質リストバージョン：" & strAIS_Substance

			' Copied to the caller only once every read above has succeeded.
			struPubDetail = struPubTempData

			blnReturn = True
			Return blnReturn

		Catch ex As Exception
			'例外が発生した時の処理
			CommonLog.Loggers.Out.Error(ex.ToString)
			CommonUtils.errorContent = ex
			' On an exception the caller's struPubDetail is not assigned, and the message is the
			' generic AE10007.
			strMsg = "AE10007"
			Return False
		Finally
			CommonLog.Loggers.Out().Info("funcblnReadPubData(XmlDocument,struPublisherInfo,String) end Return =" & blnReturn)
		End Try

	End Function
#End Region

#Region "製品データ取得(AIS用)"
	''' <summary>
	''' 製品基本情報読み込み
	''' </summary>
	Private Shared Function funcblnReadProData(ByVal xmlDoc As XmlDocument, ByRef drProDataRow As CommonDataSet.ProductDataTableRow, ByRef strMsg As String) As Boolean

		' The ByRef row is replaced by a new detached row from a local table, so values the
		' caller's row held before are not kept. Product fields are read only inside a single
		' KJA026 element; if it is missing, only the three date and history fields can be filled.
		CommonLog.Loggers.Out().Info("funcBlnReadProData(XmlDocument,DataRow,String) start")

		Dim nodeList As XmlNodeList
		Dim nodeListDetail As XmlNodeList
		Dim drProductData As New CommonDataSet.ProductDataTableDataTable
		Dim blnReturn As Boolean = False
		Dim strTemp As String = String.Empty
		Dim strTempPrefix As String = String.Empty

		Try
			drProDataRow = drProductData.NewProductDataTableRow()

			'------------------発行日(KJE016)------------------
			nodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_016)
			If nodeList.Count = 1 Then
				' 発行日, 改訂日 and 改訂履歴 are searched across the whole document and keep any line
				' breaks.
				drProDataRow.発行日 = nodeList(0).FirstChild.NextSibling.InnerText
			End If
			'------------------改訂日(KJE017)------------------
			nodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_017)
			If nodeList.Count = 1 Then
				drProDataRow.改訂日 = nodeList(0).FirstChild.NextSibling.InnerText
			End If
			'------------------改訂履歴(KJE014)ローカル------------------
			nodeList = xmlDoc.GetElementsByTagName(C_PROPERTY_014)
			If nodeList.Count = 1 Then
				drProDataRow.改訂履歴 = nodeList(0).FirstChild.NextSibling.InnerText
			End If

			nodeList = xmlDoc.GetElementsByTagName(C_CLASS_026)
			If nodeList.Count = 1 Then
				'------------------メーカ名(KJE101)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_101)
				If nodeListDetail.Count = 1 Then
					drProDataRow.メーカ名 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					drProDataRow.メーカ名 = drProDataRow.メーカ名.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------製品名(KJE172)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_172)
				If nodeListDetail.Count = 1 Then
					drProDataRow.製品名 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					drProDataRow.製品名 = drProDataRow.製品名.Replace(vbCr, "").Replace(vbLf, "")
				End If
				'------------------製品品番(KJE018)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_018)
				If nodeListDetail.Count = 1 Then
					drProDataRow.製品品番 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					drProDataRow.製品品番 = drProDataRow.製品品番.Replace(vbCr, "").Replace(vbLf, "")
				End If
				'------------------シリーズ品名(KJE173)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_173)
				If nodeListDetail.Count = 1 Then
					drProDataRow.シリーズ品名 = nodeListDetail(0).FirstChild.NextSibling.InnerText
					drProDataRow.シリーズ品名 = drProDataRow.シリーズ品名.Replace(vbCr, "").Replace(vbLf, "")
				End If
				'------------------コメント(KJE174)ローカル------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_174)
				If nodeListDetail.Count = 1 Then
					drProDataRow.コメント = nodeListDetail(0).FirstChild.NextSibling.InnerText
					drProDataRow.コメント = drProDataRow.コメント.Replace(vbCr, "").Replace(vbLf, "")
				End If

				'------------------報告単位(質量)の固定値(KJE177)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_177)
				If nodeListDetail.Count = 1 Then
					strTemp = nodeListDetail(0).FirstChild.NextSibling.InnerText
					' Maps the unit code to the displayed unit: C_UNIT_PC becomes a translated
					' label, C_UNIT_MTR the literal "m", and the rest their matching constants. An
					' unknown code leaves 報告単位 unset.
					Select Case strTemp
						Case C_UNIT_PC
							drProDataRow.報告単位 = clsLanManager.funcstrTranslatestr(C_FORM_NM_NORREZA01, "lbl_Com_Entries", "個")
						Case C_UNIT_MTR
							drProDataRow.報告単位 = "m"
						Case C_UNIT_MTK
							drProDataRow.報告単位 = C_UNIT_M2
						Case C_UNIT_MTQ
							drProDataRow.報告単位 = C_UNIT_M3
						Case C_UNIT_CMT
							drProDataRow.報告単位 = C_UNIT_CM
						Case C_UNIT_CMK
							drProDataRow.報告単位 = C_UNIT_CM2
						Case C_UNIT_CMQ
							drProDataRow.報告単位 = C_UNIT_CM3
					End Select
				End If

				'------------------質量(KJE023)------------------
				nodeListDetail = DirectCast(nodeList(0), XmlElement).GetElementsByTagName(C_PROPERTY_023)
				If nodeListDetail.Count = 1 Then
					' The mass text is converted with CommonUtils.convertDecimalNumber before the
					' unit is decided.
					drProDataRow.質量 = CommonUtils.convertDecimalNumber(nodeListDetail(0).FirstChild.NextSibling.InnerText, 1)
					' The unit comes from the prefix attribute on the same child node as the
					' value. No prefix means "g", "k" means C_MASSUNIT_KG, "m" means "mg", and any
					' other prefix leaves 質量単位 unset.
					If nodeListDetail(0).FirstChild.NextSibling.Attributes(C_PREFIX) Is Nothing Then
						drProDataRow.質量単位 = "g"
					Else
						strTempPrefix = nodeListDetail(0).FirstChild.NextSibling.Attributes(C_PREFIX).InnerText
						Select Case strTempPrefix
							Case "k"
								drProDataRow.質量単位 = C_MASSUNIT_KG
							Case "m"
								drProDataRow.質量単位 = "mg"
						End Select
					End If
				End If
			End If


			' True is returned even when KJA026 is absent, in which case the product fields stay
			' empty.
			blnReturn = True
			Return blnReturn

		Catch ex As Exception
			'例外が発生した時の処理
			CommonLog.Loggers.Out.Error(ex.ToString)
			CommonUtils.errorContent = ex
			' An exception replaces no further data and reports the generic code AE10007.
			strMsg = "AE10007"
			Return False
		Finally
			CommonLog.Loggers.Out().Info("funcBlnReadProData(XmlDocument,DataRow,String) end Return =" & blnReturn)

		End Try

	End Function
#End Region

End Class
