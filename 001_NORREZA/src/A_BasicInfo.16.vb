' Fills the A_BasicInfo form, its two sub-forms aPublishAuthorizerInfo and aClientInfo, and the
' product grid BasicSpread_Sheet from parsed XML structures and product rows. It also provides
' helpers for row validation, error-rank checks, a server-supplied date and comparing dotted
' version strings. The publisher and client loaders each dispose and recreate their sub-form
' before writing, so any values already in that sub-form are discarded. The authorizer loader
' writes into aPublishAuthorizerInfo without recreating it, so it has to run after
' subSetPublishFromXML or its values are lost. Area strings are matched against the first column
' of dtbAreaDB to tick up to six checkboxes per party, and subBasicClosing closes both sub-forms
' and removes temp files when the form is finished.
Option Strict On
Imports Common
Imports Common.CommonUtils
Imports Common.CommonDataSet.ProductDataTable
Imports Common.CommonXML


Partial Public Class A_BasicInfo
    Inherits Form

    '2016/4/26 Ⅰ-③-2発行者情報のセットをiPodB_PublishInfoFGのsubSetPublishOutPutに依存しないように改修
    ''' <summary>
    ''' 発行者情報のセットを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetPublishFromXML(ByRef struPublisherInfo As CommonXMLFileNORREZA.struPublisherInfo)
        ' Copies one publisher record into the main form and into aPublishAuthorizerInfo. Company
        ' and publisher names go to both forms, while contact and address fields go only to the
        ' sub-form.
        CommonLog.Loggers.Out.Info("subSetPublishXML(struPublisherInfo) start")

        'Ⅰ-③-2発行者情報関連 2016/7/19 追加 start
        If Not IsNothing(aPublishAuthorizerInfo) AndAlso Not aPublishAuthorizerInfo.IsDisposed Then
            aPublishAuthorizerInfo.Dispose()
            aPublishAuthorizerInfo = New A_PublishAuthorizerInfo(strHardCodingVer)
        End If

        txt_P_ReferenceNo.Text = struPublisherInfo.整理番号
        txt_P_CreationDate.Text = struPublisherInfo.作成日
        aPublishAuthorizerInfo.txt_P_OrganizationID.Text = struPublisherInfo.機関ID
        aPublishAuthorizerInfo.txt_P_CompanyID.Text = struPublisherInfo.会社ID
        aPublishAuthorizerInfo.txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
        aPublishAuthorizerInfo.txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル
        txt_P_CompanyName_E.Text = struPublisherInfo.会社名英
        txt_P_CompanyName_L.Text = struPublisherInfo.会社名ローカル
        aPublishAuthorizerInfo.txt_P_DepartmentName_E.Text = struPublisherInfo.部署名英
        aPublishAuthorizerInfo.txt_P_DepartmentName_L.Text = struPublisherInfo.部署名ローカル
        aPublishAuthorizerInfo.txt_P_Post_E.Text = struPublisherInfo.役職英
        aPublishAuthorizerInfo.txt_P_Post_L.Text = struPublisherInfo.役職ローカル
        aPublishAuthorizerInfo.txt_PublisherName_E.Text = struPublisherInfo.発行者英
        aPublishAuthorizerInfo.txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル
        txt_PublisherName_E.Text = struPublisherInfo.発行者英
        txt_PublisherName_L.Text = struPublisherInfo.発行者名ローカル
        aPublishAuthorizerInfo.txt_P_Mail.Text = struPublisherInfo.emailアドレス
        aPublishAuthorizerInfo.txt_P_TelNo.Text = struPublisherInfo.電話番号
        aPublishAuthorizerInfo.txt_P_ExtensionNo.Text = struPublisherInfo.内線番号
        aPublishAuthorizerInfo.txt_P_PostalNo.Text = struPublisherInfo.郵便番号
        aPublishAuthorizerInfo.P_pul_P_Country.SelectedValue = struPublisherInfo.国
        strPCountry = struPublisherInfo.国
        aPublishAuthorizerInfo.txt_P_Prefectures_E.Text = struPublisherInfo.都道府県英
        aPublishAuthorizerInfo.txt_P_Prefectures_L.Text = struPublisherInfo.都道府県ローカル
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Text = struPublisherInfo.市町村英
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Text = struPublisherInfo.市町村ローカル
        aPublishAuthorizerInfo.txt_P_Address_E.Text = struPublisherInfo.番地英
        aPublishAuthorizerInfo.txt_P_Address_L.Text = struPublisherInfo.番地ローカル
        'コメント
        txt_PublishComment_E.Text = struPublisherInfo.コメント英
        txt_PublishComment_L.Text = struPublisherInfo.コメントローカル

        ' エリア is a comma-separated list. Each token is compared exactly, case and spaces included,
        ' with column 0 of dtbAreaDB, and a match in the k-th row ticks chk_P_Eria_k. For example,
        ' if the first six rows hold A to F, "B,E" ticks boxes 2 and 5, while "B, E" ticks only
        ' box 2 because of the leading space. Rows after the sixth never tick anything, and boxes
        ' whose area is not listed keep their current state.
        Dim strArea As String
        strArea = struPublisherInfo.エリア
        'エリア忘れ
        If Not String.IsNullOrEmpty(strArea) Then
            Dim arrstrArea() As String
            arrstrArea = strArea.Split(CChar(","))

            For Each Area As String In arrstrArea
                ' iCount is the 1-based row position and is reset for each token, so every token
                ' scans the whole table.
                Dim iCount As Integer = 1
                For Each AreaRow As DataRow In dtbAreaDB.Rows
                    If iCount = 1 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_1.Checked = True
                    End If
                    If iCount = 2 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_2.Checked = True
                    End If
                    If iCount = 3 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_3.Checked = True
                    End If
                    If iCount = 4 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_4.Checked = True
                    End If
                    If iCount = 5 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_5.Checked = True
                    End If
                    If iCount = 6 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_P_Eria_6.Checked = True
                    End If
                    iCount = iCount + 1
                Next

            Next

        End If

        CommonLog.Loggers.Out.Info("subSetPublishOutPut(struPublisherInfo) end")
    End Sub

    '2016/4/26 Ⅰ-③-2承認者情報のセットをiPodB_PublishInfoFGのsubSetPublishOutPutに依存しないように改修
    ' <summary>
    ''' 承認者情報のセットを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetAuthorizerFromXML(ByRef struConfirmerInfo As CommonXMLFileNORREZA.struConfirmerInfo)
        ' Writes the confirmer record into the main form and into the existing
        ' aPublishAuthorizerInfo. Unlike the publisher and client loaders it does not recreate the
        ' sub-form, so it relies on subSetPublishFromXML having already built it; calling it first
        ' would let that method discard these values.
        CommonLog.Loggers.Out.Info("subSetAuthorizerXML(struConfirmerInfo) start")

        txt_ApprovalDate.Text = struConfirmerInfo.承認日

        txt_AuthorizerName_E.Text = struConfirmerInfo.承認者名英
        txt_AuthorizerName_L.Text = struConfirmerInfo.承認者名ローカル
        aPublishAuthorizerInfo.txt_AuthorizerName_E.Text = struConfirmerInfo.承認者名英
        aPublishAuthorizerInfo.txt_AuthorizerName_L.Text = struConfirmerInfo.承認者名ローカル
        aPublishAuthorizerInfo.txt_A_DepartmentName_E.Text = struConfirmerInfo.部署名英
        aPublishAuthorizerInfo.txt_A_DepartmentName_L.Text = struConfirmerInfo.部署名ローカル
        aPublishAuthorizerInfo.txt_A_Post_E.Text = struConfirmerInfo.役職英
        aPublishAuthorizerInfo.txt_A_Post_L.Text = struConfirmerInfo.役職ローカル
        aPublishAuthorizerInfo.txt_A_Mail.Text = struConfirmerInfo.emailアドレス
        aPublishAuthorizerInfo.txt_A_TelNo.Text = struConfirmerInfo.電話番号
        aPublishAuthorizerInfo.txt_A_ExtensionNo.Text = struConfirmerInfo.内線番号
        aPublishAuthorizerInfo.txt_A_PostalNo.Text = struConfirmerInfo.郵便番号
        aPublishAuthorizerInfo.P_pul_A_Country.SelectedValue = struConfirmerInfo.国
        strACountry = struConfirmerInfo.国
        aPublishAuthorizerInfo.txt_A_Prefectures_E.Text = struConfirmerInfo.都道府県英
        aPublishAuthorizerInfo.txt_A_Prefectures_L.Text = struConfirmerInfo.都道府県ローカル
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Text = struConfirmerInfo.市町村英
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Text = struConfirmerInfo.市町村ローカル
        aPublishAuthorizerInfo.txt_A_Address_E.Text = struConfirmerInfo.番地英
        aPublishAuthorizerInfo.txt_A_Address_L.Text = struConfirmerInfo.番地ローカル

        CommonLog.Loggers.Out.Info("subSetAuthorizerXML(struConfirmerInfo) end")
    End Sub


    '2016/4/26 Ⅰ-③-2依頼者情報のセットをiPodB_PublishInfoFGのsubSetPublishOutPutに依存しないように改修
    ' <summary>
    ''' 依頼者情報のセットを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetClientFromXML(ByRef struClientInfo As CommonXMLFileNORREZA.struClientInfo)
        ' Copies one client record into the main form and aClientInfo, following
        ' subSetPublishFromXML. A live sub-form is disposed and recreated first, names are shown
        ' on both forms, and contact and address details go only to the sub-form.
        CommonLog.Loggers.Out.Info("subSetClientXML(struClientInfo) start")

        'Ⅰ-③-3依頼者情報関連
        If Not IsNothing(aClientInfo) AndAlso Not aClientInfo.IsDisposed Then
            aClientInfo.Dispose()
            aClientInfo = New A_ClientInfo(strHardCodingVer)
        End If
        txt_C_ReferenceNo.Text = struClientInfo.整理番号

        txt_RequestDate.Text = struClientInfo.依頼日
        txt_ReplyDeadLine.Text = struClientInfo.回答期限
        ' The 伝達事項 and 依頼者情報入力フラグ flags are stored as text. Only exactly "1" checks the box, and
        ' any other value, including empty or Nothing, unchecks it.
        If struClientInfo.伝達事項 = "1" Then
            txt_C_Message.Checked = True
        Else
            txt_C_Message.Checked = False
        End If

        aClientInfo.txt_C_OrganizationID.Text = struClientInfo.機関ID
        aClientInfo.txt_C_CompanyID.Text = struClientInfo.会社ID
        txt_C_CompanyName_E.Text = struClientInfo.会社名英
        txt_C_CompanyName_L.Text = struClientInfo.会社名ローカル
        aClientInfo.txt_C_CompanyName_E.Text = struClientInfo.会社名英
        aClientInfo.txt_C_CompanyName_L.Text = struClientInfo.会社名ローカル
        txt_ClientName_E.Text = struClientInfo.依頼者名英
        txt_ClientName_L.Text = struClientInfo.依頼者名ローカル
        aClientInfo.txt_ClientName_E.Text = struClientInfo.依頼者名英
        aClientInfo.txt_ClientName_L.Text = struClientInfo.依頼者名ローカル
        aClientInfo.txt_C_DepartmentName_E.Text = struClientInfo.部署名英
        aClientInfo.txt_C_DepartmentName_L.Text = struClientInfo.部署名ローカル
        aClientInfo.txt_C_Post_E.Text = struClientInfo.役職英
        aClientInfo.txt_C_Post_L.Text = struClientInfo.役職ローカル
        aClientInfo.txt_C_Mail.Text = struClientInfo.emailアドレス
        aClientInfo.txt_C_TelNo.Text = struClientInfo.電話番号
        aClientInfo.txt_C_ExtensionNo.Text = struClientInfo.内線番号
        aClientInfo.txt_C_PostalNo.Text = struClientInfo.郵便番号
        aClientInfo.pul_C_Country.SelectedValue = struClientInfo.国
        strCCountry = struClientInfo.国
        aClientInfo.txt_C_Prefectures_E.Text = struClientInfo.都道府県英
        aClientInfo.txt_C_Prefectures_L.Text = struClientInfo.都道府県ローカル
        aClientInfo.txt_C_CitiesTownsVillages_E.Text = struClientInfo.市町村英
        aClientInfo.txt_C_CitiesTownsVillages_L.Text = struClientInfo.市町村ローカル
        aClientInfo.txt_C_Address_E.Text = struClientInfo.番地英
        aClientInfo.txt_C_Address_L.Text = struClientInfo.番地ローカル
        'コメント
        txt_ClientComment_E.Text = struClientInfo.コメント英
        txt_ClientComment_L.Text = struClientInfo.コメントローカル

        If struClientInfo.依頼者情報入力フラグ = "1" Then
            chk_ClientInfoInputted.Checked = True
        Else
            chk_ClientInfoInputted.Checked = False
        End If


        ' Same area matching as the publisher loader, but it ticks chk_C_Eria_1 to chk_C_Eria_6
        ' instead.
        Dim strArea As String = struClientInfo.エリア
        'エリア忘れ
        If Not String.IsNullOrEmpty(strArea) Then
            Dim arrstrArea() As String
            arrstrArea = strArea.Split(CChar(","))

            For Each Area As String In arrstrArea
                Dim iCount As Integer = 1
                For Each AreaRow As DataRow In dtbAreaDB.Rows
                    If iCount = 1 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_1.Checked = True
                    End If
                    If iCount = 2 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_2.Checked = True
                    End If
                    If iCount = 3 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_3.Checked = True
                    End If
                    If iCount = 4 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_4.Checked = True
                    End If
                    If iCount = 5 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_5.Checked = True
                    End If
                    If iCount = 6 AndAlso Area = CStr(AreaRow(0)) Then
                        chk_C_Eria_6.Checked = True
                    End If
                    iCount = iCount + 1
                Next

            Next

        End If

        CommonLog.Loggers.Out.Info("subSetClientXML(struClientInfo) end")
    End Sub
    ' <summary>
    ''' 製品情報のセットを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetProductFromXML(ByRef dtrProductData As Common.CommonDataSet.ProductDataTableRow, rowNum As Integer, Optional blnDElflg As Boolean = True)
        Dim strOtherver() As String
        CommonLog.Loggers.Out.Info("subSetProductFromXML(ProductDataTableRow) start")




        '依頼者情報と同じ場合、依頼者情報をセットしない


        If blnDElflg = True Then
            BasicSpread_Sheet.Cells(rowNum, 1).Value = dtrProductData.製品名依頼者情報
            BasicSpread_Sheet.Cells(rowNum, 2).Value = dtrProductData.製品品番依頼者情報
        End If

        BasicSpread_Sheet.Cells(rowNum, 3).Value = dtrProductData.製品名
        BasicSpread_Sheet.Cells(rowNum, 4).Value = dtrProductData.製品品番
        BasicSpread_Sheet.Cells(rowNum, 5).Value = dtrProductData.メーカ名
        ' An empty or Nothing 質量 is written as it is, so the cell stays blank. Otherwise CDbl
        ' turns it into a number, which throws InvalidCastException for non-numeric text.
        If String.IsNullOrEmpty(dtrProductData.質量) Then
            BasicSpread_Sheet.Cells(rowNum, 6).Value = dtrProductData.質量
        Else
            BasicSpread_Sheet.Cells(rowNum, 6).Value = CDbl(dtrProductData.質量)
        End If
        BasicSpread_Sheet.Cells(rowNum, 7).Value = dtrProductData.質量単位
        BasicSpread_Sheet.Cells(rowNum, 8).Value = dtrProductData.シリーズ品名

        '報告単位
        BasicSpread_Sheet.Cells(rowNum, 9).Text = dtrProductData.報告単位

        BasicSpread_Sheet.Cells(rowNum, 10).Value = dtrProductData.コメント
        BasicSpread_Sheet.Cells(rowNum, 11).Value = dtrProductData.含有判定

        ' Dates are converted with CDate only when the column is neither DBNull nor empty, so the
        ' cell holds a Date value; otherwise the raw value is written. CDate parses using the
        ' current culture.
        If Not dtrProductData.Is発行日Null AndAlso Not String.IsNullOrEmpty(dtrProductData.発行日) Then
            BasicSpread_Sheet.Cells(rowNum, 12).Value = CDate(dtrProductData.発行日)
        Else
            BasicSpread_Sheet.Cells(rowNum, 12).Value = dtrProductData.発行日
        End If

        If Not dtrProductData.Is改訂日Null AndAlso Not String.IsNullOrEmpty(dtrProductData.改訂日) Then
            BasicSpread_Sheet.Cells(rowNum, 13).Value = CDate(dtrProductData.改訂日)
        Else
            BasicSpread_Sheet.Cells(rowNum, 13).Value = dtrProductData.改訂日
        End If

        BasicSpread_Sheet.Cells(rowNum, 14).Value = dtrProductData.改訂履歴

        ' Columns 15 and 16 show the confirmation timestamp followed by the text funcInputInfo
        ' returns for the matching input status. Column 18 shows the import status through
        ' funcXmlStatusInfo, and the second write to it stores the same value.
        BasicSpread_Sheet.Cells(rowNum, 15).Value = dtrProductData.成分情報確定日時 + funcInputInfo(dtrProductData.成分情報入力状況)
        BasicSpread_Sheet.Cells(rowNum, 18).Value = funcXmlStatusInfo(dtrProductData.取込XMLステータス)
        BasicSpread_Sheet.Cells(rowNum, 16).Value = dtrProductData.規制情報確定日時 + funcInputInfo(dtrProductData.規制情報入力状況)
        BasicSpread_Sheet.Cells(rowNum, 18).Value = funcXmlStatusInfo(dtrProductData.取込XMLステータス)

        '2016/7/19 Ⅰ-③-2発行者改修 前バージョン（制定版）の取得追加 start
        strOtherver = funcStrGetOtherVer(dtrProductData.統合バージョン)
        '2016/7/19 Ⅰ-③-2発行者改修 前バージョン（制定版）の取得追加 end
        '2016/4/8 Ⅰ-③-1エリア情報表示改修 start
        BasicSpread_Sheet.Cells(rowNum, 19).Value = dtrProductData.エリア
        ' An empty element 0 from funcStrGetOtherVer shows the consolidated version unchanged.
        ' Otherwise P_getConsolidatedVersion builds the display from the stored version, elements
        ' 1 and 0, and both input statuses, so the array must then hold at least two items.
        If String.IsNullOrEmpty(strOtherver(0)) Then   ''前のバージョンフラグがNULLの場合、統合バージョンそのまま
            BasicSpread_Sheet.Cells(rowNum, 20).Value = dtrProductData.統合バージョン
        Else
            '統合バージョン生成 2016/7/24 追加
            BasicSpread_Sheet.Cells(rowNum, 20).Value = Common.CommonUtils.P_getConsolidatedVersion(dtrProductData.統合バージョン, _
                           strOtherver(1), strOtherver(0), dtrProductData.成分情報入力状況, _
                           dtrProductData.規制情報入力状況)

        End If

        BasicSpread_Sheet.Cells(rowNum, 21).Value = dtrProductData.XMLパス


        ' Columns 23 to 27 keep the raw status codes and timestamps next to the formatted text in
        ' columns 15, 16 and 18. Column 27 is written twice with the same value.
        BasicSpread_Sheet.Cells(rowNum, 23).Value = dtrProductData.成分情報入力状況
        BasicSpread_Sheet.Cells(rowNum, 25).Value = dtrProductData.成分情報確定日時
        BasicSpread_Sheet.Cells(rowNum, 27).Value = dtrProductData.取込XMLステータス
        BasicSpread_Sheet.Cells(rowNum, 24).Value = dtrProductData.規制情報入力状況
        BasicSpread_Sheet.Cells(rowNum, 26).Value = dtrProductData.規制情報確定日時
        BasicSpread_Sheet.Cells(rowNum, 27).Value = dtrProductData.取込XMLステータス

        ' When the regulation status is empty, Nothing or "3", the row's IEC62474_DBバージョン is
        ' replaced with P_IECSubStanceListMaxVersion before display. Or evaluates both sides, and
        ' comparing Nothing with "3" in VB yields False instead of throwing.
        If String.IsNullOrEmpty(dtrProductData.規制情報入力状況) Or _
            dtrProductData.規制情報入力状況 = "3" Then
            dtrProductData.IEC62474_DBバージョン = P_IECSubStanceListMaxVersion
        End If
        BasicSpread_Sheet.Cells(rowNum, 28).Value = dtrProductData.IEC62474_DBバージョン

        CommonLog.Loggers.Out.Info("subSetProductFromXML(ProductDataTableRow) end")
    End Sub
    ' <summary>
    ''' エラーランクにエラーが含まれるかを判定する
    ''' </summary>
    ''' <param name="dtError"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcHasError(ByVal dtError As DataTable) As Boolean
        ' Reports whether any row of dtError has "E" as the second character of column 5,
        ' returning True at the first match: "1E" counts, while "1W" or "E1" does not. An empty
        ' table returns False. A rank shorter than two characters makes Substring throw
        ' ArgumentOutOfRangeException, and a DBNull rank makes CStr throw.
        CommonLog.Loggers.Out.Info("funcHasError(String) start")


        For Each dtrError As DataRow In dtError.Rows
            Dim strErrRank As String
            strErrRank = CStr(dtrError(5))
            If strErrRank.Substring(1, 1) = "E" Then
                Return True
            End If
        Next

        CommonLog.Loggers.Out.Info("funcHasError(String) end")
        Return False
    End Function
    ' <summary>
    ''' 特殊記号をチェックする
    ''' true:OK
    ''' </summary>
    ''' <param name="strProNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcCheckSplKigo(ByVal strProNo As String) As Boolean
        CommonLog.Loggers.Out.Info("funcCheckSplKigo(String) start")

        Return True
    End Function
    ' <summary>
    ''' ファイナル・クロージング
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subBasicClosing()

        ' Closes both sub-forms and then deletes temp files through subDelTempFile. An exception
        ' from any step skips the remaining steps and is rethrown, while the Finally block still
        ' logs the end.
        Try
            CommonLog.Loggers.Out.Info("subBasicClosing(String) start")

            aPublishAuthorizerInfo.Close()
            aClientInfo.Close()
            subDelTempFile()

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subBasicClosing(String) end")
        End Try

    End Sub
    ' <summary>
    ''' 特殊記号をチェックする
    ''' true:OK
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function funcProNoChk() As Boolean
        ' Checks column 4 (the product number) of every row whose column 0 converts to True, using
        ' funcCheckSplKigo. The loop does not stop at the first failure, so every failing cell is
        ' coloured through P_SubSetErrorColor, and the result is False if at least one row failed.
        ' A column 0 cell holding Nothing converts to False, and that row is skipped.
        Try
            CommonLog.Loggers.Out.Info("funcProNoChk() start")
            Dim fleflg As Boolean = True
            '全行チェック
            For i As Integer = 0 To BasicSpread_Sheet.RowCount - 1
                Dim strProNo As String = CStr(BasicSpread_Sheet.Cells(i, 4).Value)

                If CBool(BasicSpread_Sheet.Cells(i, 0).Value) Then
                    If Not funcCheckSplKigo(strProNo) Then
                        P_SubSetErrorColor(BasicSpread_Sheet, i, 4, False)
                        fleflg = False
                    End If
                End If
            Next
            Return fleflg
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("funcProNoChk() end")
        End Try
    End Function


    '2016/04/13 Ⅰ-⑦ 一覧シート底部に入力規則を追加 追加 Start 
    Public Function funcdtmGetDateTime(ByVal strUrl As String) As Date
        ' Returns the date reported by the web server at strUrl, read from the HTTP Date header of
        ' a synchronous GET through MSXML2.XMLHTTP. If strUrl equals C_TIME_LOCAL, the local Now
        ' is returned at once, time of day included, and no request is made.
        Dim xmlhttp As New MSXML2.XMLHTTP
        Dim StrDate As String = String.Empty
        Dim ServerDate() As String
        Dim ServerTime() As String
        Dim DteNow As Date = Now



        If C_TIME_LOCAL.Equals(strUrl) Then
            Return DteNow
        End If

        With xmlhttp

            Try
                .open("Get", strUrl, False)
                .send()
                ' The Date header has the form "Day, DD Mon YYYY hh:mm:ss GMT". Splitting at the
                ' comma and then at spaces gives an empty first token from the leading space, so
                ' index 1 is the day, 2 the month abbreviation and 3 the year. The time and zone
                ' are ignored, and the result is midnight of that date.
                StrDate = xmlhttp.getResponseHeader("Date")
                ServerDate = StrDate.Split(CChar(","))
                ServerTime = ServerDate(1).Split(CChar(" "))
                Dim numYear As Integer = CInt(ServerTime(3))
                Dim strMonth As String = ServerTime(2)
                Dim numDate As Integer = CInt(ServerTime(1))
                ' The month starts as the local month, so an abbreviation outside Jan to Dec keeps
                ' it.
                Dim numMonth As Integer = Now.Month
                Select Case strMonth
                    Case "Jan"
                        numMonth = 1
                    Case "Feb"
                        numMonth = 2
                    Case "Mar"
                        numMonth = 3
                    Case "Apr"
                        numMonth = 4
                    Case "May"
                        numMonth = 5
                    Case "Jun"
                        numMonth = 6
                    Case "Jul"
                        numMonth = 7
                    Case "Aug"
                        numMonth = 8
                    Case "Sep"
                        numMonth = 9
                    Case "Oct"
                        numMonth = 10
                    Case "Nov"
                        numMonth = 11
                    Case "Dec"
                        numMonth = 12
                End Select
                DteNow = New Date(numYear, numMonth, numDate)
                Return DteNow
            Catch ex As Exception
                ' Network failures, a missing header and a malformed value all propagate to the
                ' caller.
                Throw ex
            End Try

        End With

    End Function

    ''' <summary>
    ''' Compares two dotted version strings and returns 1, -1 or 0 when strVer1 is greater, smaller
    ''' or equal. A result of 2 means they could not be compared: either one has no dot, or an
    ''' exception occurred (for example, Nothing input), which is written to the console.
    ''' </summary>
    Private Function funcVerChk(ByVal strVer1 As String, ByVal strVer2 As String) As Integer
        Try

            If Not strVer1.Contains(".") OrElse Not strVer2.Contains(".") Then
                Return 2
            End If
            Dim arrVer1() As String = strVer1.Split(CChar("."))
            Dim arrVer2() As String = strVer2.Split(CChar("."))
            ' A version with more segments counts as greater whatever the values, so "1.2.3"
            ' against "9.9" returns 1.
            If arrVer1.Count > arrVer2.Count Then
                Return 1
            ElseIf arrVer1.Count < arrVer2.Count Then
                Return -1
            End If
            Dim i As Integer
            For i = 0 To arrVer1.Count - 1 Step 1


                Dim subVer1 As String = arrVer1(i)
                Dim subVer2 As String = arrVer2(i)

                ' Each segment is compared by length first, so a longer segment is larger: "1.10"
                ' against "1.9" returns 1 because "10" has two characters. Only segments of equal
                ' length fall back to CompareTo, which ranks "2" below "3", and the first
                ' differing segment decides the result.
                If subVer1.Length > subVer2.Length Then
                    Return 1
                ElseIf subVer1.Length < subVer2.Length Then
                    Return -1
                ElseIf subVer1.Length = subVer2.Length Then
                    If subVer1.CompareTo(subVer2) < 0 Then
                        Return -1
                    ElseIf subVer1.CompareTo(subVer2) > 0 Then
                        Return 1
                    End If

                End If

            Next
            ' Every segment matched, so the versions are equal.
            Return 0
        Catch ex As Exception
            Console.WriteLine(ex.ToString)
            Return 2
        End Try

    End Function
    '2016/04/13 Ⅰ-⑦ 一覧シート底部に入力規則を追加 追加 End

End Class
