' Reads a tab-separated JGPSSI text file and fills the client structure, the publisher structure
' and the product table, treating most missing fields as warnings rather than failures.
' funcblnJGPSSIConvert checks the extension, detects the encoding and scans to the 100 header line
' to validate the version and a flag field, taking the reference number and dates from that line.
' It then buffers every remaining line once and passes the same buffer first to
' funcblnJGPSSIGetCliAndPub for the 110 and 120 lines and then to funcblnJGPSSIGetDetail for
' product data. Fatal problems return False with an error code in the ByRef message string, and
' any exception maps to AE10007. The shared dtbErrInfo table is merged into the caller's error
' table only on success, and it is cleared on every exit.
Option Strict Off
Option Explicit On
Partial Public Class CommonXMLFileNORREZA

#Region "定数 - Constants"

    ' 様式
    '   A_BasicInfo:基本事項
    '   A_ClientInfo:依頼者情報
    '   A_PublishAuthorizerInfo:発行許可者情報
    'add start 20121025

    'add end   20121025
#End Region

#Region "変数 - Field"

#End Region

#Region "パブリック　メソッド"
    ''' <summary>
    ''' JGPSSIFormat convert method
    ''' </summary>
    ''' <param name="strXmlPath">string format</param>
    ''' <param name="struClientData">struClientInfo format</param>
    ''' <param name="struPublisherData">struPublisherInfo format</param>
    ''' <param name="dtbProductData">dtbProductData format</param>
    ''' <param name="dtbErrRtn">dtbErrRtn format</param>
    ''' <param name="strErrMsg">strErrMsg format</param>
    ''' <returns>True:正常、False:エラー</returns>
    ''' <remarks>
    ''' JGPSSIファイルの形式に変換する
    ''' </remarks>
    Public Shared Function funcblnJGPSSIConvert(ByVal strXmlPath As String, _
                                          ByRef struClientData As struClientInfo, _
                                          ByRef struPublisherData As struPublisherInfo, _
                                          ByRef dtbProductData As CommonDataSet.ProductDataTableDataTable, _
                                          ByRef dtbErrRtn As CommonDataSet.ErrorDataTableDataTable, _
                                          ByRef strErrMsg As String) As Boolean
        ' This start log pairs with the end log in the Finally block, which also runs after each
        ' early Return and so records the result of every path.
        CommonLog.Loggers.Out().Info("funcblnJGPSSIConvert(String,struClientInfo,struPublisherInfo,DataTable,DataTable,String) start")

        ' Stays Nothing when the extension check fails, which is why the Finally block tests it
        ' before closing.
        Dim srReader As System.IO.StreamReader = Nothing
        ' Fields are reset for each line read, so arr holds only the current line. Once the 100
        ' header is found, arr(1) to arr(8) come from it alone.
        Dim arr As New ArrayList
        ' Holds each line after the 100 header, already split by tab, so the file is read once and
        ' both helper functions work from the same buffer.
        Dim arrReader As New List(Of String())
        Dim dtbRegulation As New CommonDataSet.RegulationDataTableDataTable
        ' Becomes True only after both helpers succeed; every early Return False leaves it False,
        ' so the end log reports False for those paths.
        Dim blnRtn As Boolean = False

        Dim clsFile As New CommonFileIo
        ' The encoding is detected before the reader is opened, so the StreamReader decodes with
        ' the detected encoding rather than its own default.
        Dim enc As System.Text.Encoding = Nothing
        Try
            '20111227 JGPSSI仕様調整
            If String.Compare(System.IO.Path.GetExtension(strXmlPath), C_EXTENSION_JGP4, True) <> 0 Then
                ' The third argument makes the comparison ignore case, so an extension that
                ' differs only in letter case passes; any other extension fails here before the
                ' file is opened.
                strErrMsg = "AE10009"
                Return False
            End If
            '20111227 JGPSSI仕様調整

            'add start 20140616 障害No.UT-O05-0014
            enc = funcencodingGetFileEncoding(strXmlPath)
            'add end 20140616 障害No.UT-O05-0014


            srReader = New System.IO.StreamReader(strXmlPath, enc)

            ' 読み込み(行)
            Do Until srReader.EndOfStream
                ' 読み込んだものをタブによって分けて配列にする
                ' 配列の中から条件に合う内容を取得し処理する
                arr.Clear()
                ' Split keeps empty fields, so positions stay fixed: "a<Tab><Tab>c" gives three
                ' fields with an empty middle one, and the index numbers used below match column
                ' positions.
                arr.AddRange(srReader.ReadLine().Split(ControlChars.Tab))
                If 0 < arr.Count Then
                    ' Lines before the 100 line are skipped. Reading stops at the 100 line, and
                    ' the checks below see only its fields.
                    If C_LINECODE_100.Equals(arr(0)) Then
                        ' Leaving the loop here leaves the reader positioned just after the
                        ' header, so the later buffering loop starts at the following line.
                        Exit Do
                    End If
                End If
            Loop
            ' バージョンチェック
            If 2 < arr.Count Then
                ' If no 100 line exists, the loop ends at end of stream with arr holding the last
                ' line's fields, so these checks then test that line. Field 2 must be exactly four
                ' characters and its first two must match C_JGPSSI_VERSION_XX; a three-character
                ' value fails with AE10011 even if its prefix matches.
                If Not String.IsNullOrEmpty(arr(2)) AndAlso CStr(arr(2)).Length = 4 AndAlso C_JGPSSI_VERSION_XX.Equals(CStr(arr(2)).Substring(0, 2)) Then
                    ' 正常
                Else
                    strErrMsg = "AE10011"
                    Return False
                End If
            Else
                ' Fewer than three fields means there is no version field at all, which gets its
                ' own code.
                strErrMsg = "AE10010"
                Return False
            End If

            ' arr(1) is sure to exist here because Count > 2 has already passed. Only "0", "1" and
            ' "2" are accepted; "3" or an empty field gives AE10012.
            If Not "0".Equals(arr(1)) AndAlso Not "2".Equals(arr(1)) AndAlso Not "1".Equals(arr(1)) Then
                strErrMsg = "AE10012"
                Return False
            End If
            ' Set once the header has passed its checks, before any client or publisher field is
            ' read.
            struClientData.依頼者情報入力フラグ = "1"

            ' メインデータの検索
            If 3 < arr.Count Then
                ' With Option Strict Off, the Object elements of arr convert to String implicitly.
                ' From here on a missing header field only records a warning and processing
                ' continues.
                struClientData.整理番号 = arr(3)
                ' These replacements turn each character that Windows forbids in file names into
                ' an underscore, so "AB/12:3" becomes "AB_12_3".
                struClientData.整理番号 = struClientData.整理番号.Replace("\", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("/", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace(":", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("*", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("?", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("""", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("<", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace(">", "_")
                struClientData.整理番号 = struClientData.整理番号.Replace("|", "_")
            Else
                ' Records warning AW10007 through subSetErrInfo and does not stop the conversion;
                ' the structure field keeps whatever value it had on entry.
                subSetErrInfo("-", C_FORM_NM_NORREZA01, C_LBLCONNM_REFERENCENO, "AW10007", String.Empty, C_CONNM_C_REFERENCENO, -1, -1, "")
            End If
            If 4 < arr.Count Then
                ' Reformatted by CommonUtils.P_FuncDateFormat from the Slash date type to the
                ' ShortLine date type.
                struClientData.依頼日 = CommonUtils.P_FuncDateFormat(arr(4), ComCConstNORREZA.enmDateType.Slash, ComCConstNORREZA.enmDateType.ShortLine)
            Else
                subSetErrInfo("-", C_FORM_NM_NORREZA01, C_LBLCONNM_REQUESTDATE, "AW10007", String.Empty, C_CONNM_REQUESTDATE, -1, -1, "")
            End If
            ' Fields 5 to 7 of the header are not read; the creation date comes from field 8 and
            ' is stored on the publisher, not the client.
            If 8 < arr.Count Then
                struPublisherData.作成日 = CommonUtils.P_FuncDateFormat(arr(8), ComCConstNORREZA.enmDateType.Slash, ComCConstNORREZA.enmDateType.ShortLine)
            Else
                subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_CREATIONDATE, "AW10007", String.Empty, C_CONNM_P_CREATIONDATE, -1, -1, "")
            End If

            ' EOFまで読み込む
            Do Until srReader.EndOfStream
                ' Every remaining line is buffered, including blank ones, which split into a
                ' single empty field; the helpers pick lines by their line code.
                arrReader.Add(srReader.ReadLine().Split(ControlChars.Tab))
            Loop

            '依頼者情報の取得(110、120)
            If Not funcblnJGPSSIGetCliAndPub(arrReader, struClientData, struPublisherData, strErrMsg) Then
                ' The helper has already set strErrMsg when it fails, so returning here passes its
                ' code to the caller unchanged.
                Return False
            End If

            '製品情報の取得(000,110、120)
            If Not funcblnJGPSSIGetDetail(arrReader, struClientData, struPublisherData, dtbProductData, strErrMsg) Then
                ' Runs after the client and publisher structures are filled and receives the same
                ' buffer and structures, so it sees the values set by the previous call.
                Return False
            End If
            ' preserveChanges True keeps the target's current row values on conflict, and
            ' MissingSchemaAction.Ignore drops columns of dtbErrInfo that dtbErrRtn lacks instead
            ' of adding them.
            dtbErrRtn.Merge(dtbErrInfo, True, MissingSchemaAction.Ignore)
            blnRtn = True
        Catch ex As Exception
            ' その他例外エラーの場合、ログを出す
            CommonLog.Loggers.Out.Error(ex.ToString)
            ' The exception is kept in CommonUtils.errorContent for callers, besides being logged.
            CommonUtils.errorContent = ex
            strErrMsg = "AE10007"
            Return False
        Finally
            ' Runs on every exit, including the early returns and exceptions, so the file handle
            ' is released on every path.
            If srReader IsNot Nothing Then
                srReader.Close()
            End If
            ' Because this runs after failures too, warnings gathered before a failure never reach
            ' dtbErrRtn, and the next call starts with an empty table.
            dtbErrInfo.Clear()
            dtbErrInfo.Dispose()
            CommonLog.Loggers.Out().Info("funcblnJGPSSIConvert(String,struClientInfo,struPublisherInfo,DataTable,DataTable,String) end Return =" & blnRtn)
        End Try

        Return blnRtn
    End Function

    ''' <summary>
    ''' 依頼者情報の取得(110、120)
    ''' </summary>
    ''' <param name="arrReader">読込データ</param>
    ''' <param name="struClientData">依頼者情報</param>
    ''' <param name="struPublisherData">発行許諾者情報</param>
    ''' <param name="strMsg">メッセージ</param>
    ''' <returns>True:正常、False:エラー</returns>
    ''' <remarks>依頼者情報の取得(110、120)</remarks>
    Private Shared Function funcblnJGPSSIGetCliAndPub(ByVal arrReader As List(Of String()), _
                                                      ByRef struClientData As struClientInfo, _
                                                      ByRef struPublisherData As struPublisherInfo, _
                                                      ByRef strMsg As String) As Boolean
        CommonLog.Loggers.Out().Info("funcblnJGPSSIGetCliAndPub(List(Of String()),struClientInfo,struPublisherInfo,String) start")
        Dim blnRtn As Boolean = False
        ' Together with the 120 flag, this lets the scan stop as soon as both line types have been
        ' seen.
        Dim blnLineCode110 As Boolean = False       'Line Code=110の存在フラグ
        Dim blnLineCode120 As Boolean = False       'Line Code=120の存在フラグ
        Try
            '依頼者情報及び発行許諾者情報の取得
            For Each tmpArr As String() In arrReader
                ' Each line is tested against 110 and 120 independently; lines with any other code
                ' pass through untouched.
                If 0 < tmpArr.Length Then
                    If C_LINECODE_110.Equals(tmpArr(0)) Then
                        'add start 20121025
                        If Not tmpArr.Count > 1 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_DEPARTMENTNAME, "AW10007", "lbl_Com_En", C_CONNM_C_DEPARTMENTNAME_E, -1, -1, "")
                        Else
                            ' "Count > n" means index n exists. Each field is checked separately,
                            ' so a short line fills the fields it has and warns for every missing
                            ' one: a 110 line with four fields sets indices 1 to 3, then warns for
                            ' the email and every later field.
                            struClientData.部署名英 = tmpArr(1)
                        End If
                        If Not tmpArr.Count > 2 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, "lbl_ClientName", "AW10007", "lbl_Com_En", C_CONNM_CLIENTNAME_E, -1, -1, "")
                            ' Some missing fields are warned twice, once for each form constant
                            ' passed, so the same gap can appear on two screens.
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, "lbl_ClientName", "AW10007", "lbl_Com_En", C_CONNM_CLIENTNAME_E, -1, -1, "")
                        Else
                            struClientData.依頼者名英 = tmpArr(2)
                        End If
                        If Not tmpArr.Count > 3 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_TELNO, "AW10007", String.Empty, C_CONNM_C_TELNO, -1, -1, "")
                        Else
                            struClientData.電話番号 = tmpArr(3)
                        End If
                        If Not tmpArr.Count > 5 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_MAIIL, "AW10007", String.Empty, C_CONNM_C_MAIL, -1, -1, "")
                        Else
                            struClientData.emailアドレス = tmpArr(5)
                        End If
                        ' Fields 4 and 6 to 8 of the 110 line are not read. Some positions below
                        ' come from C_COLNO_* constants rather than literals, so their order
                        ' depends on those constants.
                        If Not tmpArr.Count > 9 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYNAME, "AW10007", "lbl_Com_En", C_CONNM_P_COMPANYNAME_E, -1, -1, "")
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_COMPANYNAME, "AW10007", "lbl_Com_En", C_CONNM_P_COMPANYNAME_E, -1, -1, "")
                        Else
                            struPublisherData.会社名英 = tmpArr(9)
                        End If
                        If Not tmpArr.Count > C_COLNO_COMMENT Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_CITIESTOWNSVILLAGES, "AW10007", "lbl_Com_En", C_CONNM_P_CITIESTOWNSVILLAGES_E, -1, -1, "")
                        Else
                            struPublisherData.市町村英 = tmpArr(C_COLNO_COMMENT)

                        End If
                        If Not tmpArr.Count > 11 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_DEPARTNAME, "AW10007", "lbl_Com_En", C_CONNM_P_DEPARTMENTNAME_E, -1, -1, "")
                        Else
                            struPublisherData.部署名英 = tmpArr(11)
                        End If
                        If Not tmpArr.Count > C_COLNO_PUBLISHDATE Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_PUBLISHERNAME, "AW10007", "lbl_Com_En", C_CONNM_PUBLISHERNAME_E, -1, -1, "")
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_PUBLISHERNAME, "AW10007", "lbl_Com_En", C_CONNM_PUBLISHERNAME_E, -1, -1, "")
                        Else
                            struPublisherData.発行者英 = tmpArr(C_COLNO_PUBLISHDATE)
                        End If
                        If Not tmpArr.Count > C_COLNO_CHANGEDATE Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_LBLCONNM_P_TELNO, "AW10007", String.Empty, C_CONNM_P_TELNO, -1, -1, "")
                        Else
                            struPublisherData.電話番号 = tmpArr(C_COLNO_CHANGEDATE)
                        End If
                        If Not tmpArr.Count > 15 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_MAIL, "AW10007", String.Empty, C_CONNM_P_MAIL, -1, -1, "")
                        Else
                            struPublisherData.emailアドレス = tmpArr(15)
                        End If
                        If Not tmpArr.Count > 19 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYNAME, "AW10007", "lbl_Com_En", C_CONNM_C_COMPANYNAME_E, -1, -1, "")
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_C_COMPANYNAME, "AW10007", "lbl_Com_En", C_CONNM_C_COMPANYNAME_E, -1, -1, "")
                        Else
                            struClientData.会社名英 = tmpArr(19)
                        End If
                        ' Set whenever a 110 line is processed, whatever its field count, and
                        ' likewise for the publisher below.
                        struClientData.機関ID = C_AGENCYID_DUNS
                        If Not tmpArr.Count > 20 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYID, "AW10007", String.Empty, C_TXTCONNM_C_COMPANYID, -1, -1, "")
                        Else
                            struClientData.会社ID = tmpArr(20)
                        End If
                        struPublisherData.機関ID = C_AGENCYID_DUNS
                        If Not tmpArr.Count > 21 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYID, "AW10007", String.Empty, C_CONNM_P_COMPANYID, -1, -1, "")
                        Else
                            struPublisherData.会社ID = tmpArr(21)
                        End If

                        If Not tmpArr.Count > 22 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_PUBLISHCOMMENT, "AW10007", "lbl_Com_En", C_CONNM_PUBLISHCOMMENT_E, -1, -1, "")
                        Else
                            struPublisherData.コメント英 = tmpArr(22)
                        End If
                        If Not tmpArr.Count > 23 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_CLIENTCOMMENT, "AW10007", "lbl_Com_En", C_CONNM_CLIENTCOMMENT_E, -1, -1, "")
                        Else
                            struClientData.コメント英 = tmpArr(23)

                        End If
                        'add end 20121025
                        blnLineCode110 = True
                    End If
                    ' The 120 line carries the local-language counterparts of the 110 fields,
                    ' packed into positions 1 to 9 in a different order.
                    If C_LINECODE_120.Equals(tmpArr(0)) Then
                        'add start 20121025
                        If Not tmpArr.Count > 1 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_DEPARTMENTNAME, "AW10007", "lbl_Com_Local", C_CONNM_C_DEPARTMENTNAME_L, -1, -1, "")
                        Else
                            struClientData.部署名ローカル = tmpArr(1)
                        End If
                        If Not tmpArr.Count > 2 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_CLIENTNAME, "AW10007", "lbl_Com_Local", C_CONNM_CLIENTNAME_L, -1, -1, "")
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_CLIENTNAME, "AW10007", "lbl_Com_Local", C_CONNM_CLIENTNAME_L, -1, -1, "")
                        Else
                            struClientData.依頼者名ローカル = tmpArr(2)
                        End If

                        If Not tmpArr.Count > 3 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_COMPANYNAME, "AW10007", "lbl_Com_Local", C_CONNM_P_COMPANYNAME_L, -1, -1, "")
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_COMPANYNAME, "AW10007", "lbl_Com_Local", C_CONNM_P_COMPANYNAME_L, -1, -1, "")
                        Else
                            struPublisherData.会社名ローカル = tmpArr(3)
                        End If

                        If Not tmpArr.Count > 4 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_CITIESTOWNSVILLAGES, "AW10007", "lbl_Com_Local", C_CONNM_P_CITIESTOWNSVILLAGES_L, -1, -1, "")
                        Else
                            struPublisherData.市町村ローカル = tmpArr(4)

                        End If
                        If Not tmpArr.Count > 5 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_DEPARTNAME, "AW10007", "lbl_Com_Local", C_CONNM_P_DEPARTMENTNAME_L, -1, -1, "")
                        Else
                            struPublisherData.部署名ローカル = tmpArr(5)
                        End If
                        If Not tmpArr.Count > 6 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMA01, C_CONNM_PUBLISHERNAME, "AW10007", "lbl_Com_Local", "txt_PublisherName_L", -1, -1, "")
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_PUBLISHERNAME, "AW10007", "lbl_Com_Local", "txt_PublisherName_L", -1, -1, "")
                        Else
                            struPublisherData.発行者名ローカル = tmpArr(6)
                        End If
                        If Not tmpArr.Count > 7 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_IMB01, C_CONNM_C_COMPANYNAME, "AW10007", "lbl_Com_Local", "txt_C_CompanyName_L", -1, -1, "")
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_C_COMPANYNAME, "AW10007", "lbl_Com_Local", "txt_C_CompanyName_L", -1, -1, "")
                        Else
                            struClientData.会社名ローカル = tmpArr(7)
                        End If
                        If Not tmpArr.Count > 8 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_PUBLISHCOMMENT, "AW10007", "lbl_Com_Local", C_CONNM_PUBLISHCOMMENT_L, -1, -1, "")
                        Else
                            struPublisherData.コメントローカル = tmpArr(8)
                        End If
                        If Not tmpArr.Count > 9 Then
                            'エラーメッセージ設定
                            subSetErrInfo("-", C_FORM_NM_NORREZA01, C_CONNM_CLIENTCOMMENT, "AW10007", "lbl_Com_Local", C_CONNM_CLIENTCOMMENT_L, -1, -1, "")
                        Else
                            struClientData.コメントローカル = tmpArr(9)
                        End If

                        'add end 20121025
                        blnLineCode120 = True
                    End If
                    ' The scan stops only once both codes are seen, so any later 110 or 120 line
                    ' is ignored, but a second 110 that appears before the first 120 overwrites
                    ' the values of the first.
                    If blnLineCode110 Then
                        If blnLineCode120 Then
                            'Line Codeは110及び120が存在する場合、処理終了
                            Exit For
                        End If
                    End If
                End If
            Next
            ' Also True when no 110 or 120 line exists; then none of these fields are set, the
            ' agency IDs stay unset, and no warning is recorded.
            blnRtn = True


        Catch ex As Exception
            ' その他例外エラーの場合、ログを出す
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            ' The same code as the entry method's exception path, so the caller cannot tell which
            ' method threw; the logged stack trace shows it.
            strMsg = "AE10007"
            Return False
        Finally
            CommonLog.Loggers.Out.Info("funcblnJGPSSIGetCliAndPub(List(Of String()),struClientInfo,struPublisherInfo,String) end Return =" & blnRtn)
        End Try

        ' Reached only when the loop completes without an exception.
        Return blnRtn
    End Function


#End Region

End Class
