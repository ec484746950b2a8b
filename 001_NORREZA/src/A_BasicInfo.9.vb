' Sets the form's translated titles and status texts, loads regional-agency checkboxes from
' SQLite, and checks the parent-company header fields before saving. subSetOthersLan fills the
' shared caption fields (strDecision, strTempSave, strlblEn, strlblLocal, strFormName,
' strPFormName and the others) and rewrites the status columns of BasicSpread_Sheet in the current
' language. subPHeadChk later puts several of those captions into its error messages, so
' subSetOthersLan must run first. subGetIra fills dtbAreaDB and dtbAreaChk, or reuses the
' dtbAreaDB already loaded, and maps up to six rows onto matching parent and consolidated checkbox
' pairs.
Imports System.Data.SQLite
Imports Common


Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    'IRA定数

    '言語切替クラス
    'SQLiteクラス
    'ハードコンディングバージョン
    'フォーム名

    ''' <summary>
    ''' その他の単文言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()

        ' Reads each caption from the language table by form name and label key. It then refreshes
        ' the language-dependent text already in the grid, so the grid can be retranslated after a
        ' language switch without reloading its data.
        CommonLog.Loggers.Out().Info("subSetOthersLan() start")
        ' The three title parts are kept apart so the window caption can be built with padding
        ' between them.
        Dim lblTitle1Str As String
        Dim lblTitle2Str As String
        Dim lblTitle3Str As String
        Dim I As Integer
        Dim status1 As String

        'タイトル
        lblTitle1Str = language.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
        lblTitle2Str = language.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
        lblTitle3Str = language.funcstrTranslatestr(Me.Name, "lbl_Title3", "")
        '言語
        strlblEn = language.funcstrTranslatestr(Me.Name, "lbl_Com_En", "")
        strlblLocal = language.funcstrTranslatestr(Me.Name, "lbl_Com_Local", "")
        ' No translation key is read for strNoInput; it is always the empty string.
        strNoInput = String.Empty
        '決定
        strDecision = language.funcstrTranslatestr(Me.Name, "lbl_Com_Decision", "")
        '一時保存
        strTempSave = language.funcstrTranslatestr(Me.Name, "lbl_Com_Temp_Save", "")
        'アップロードしない
        strNoOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_No_Output", "")
        '報告書原本
        strSaveOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Save_Output", "")
        '監査報告書
        strClentOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Clent_Output", "")
        'エラー報告書
        strErrorOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Error_Output", "")
        '報告書種類
        strOutput = language.funcstrTranslatestr(Me.Name, "lbl_Com_Output", "")
        '監査No確定
        strXmlStatus1 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_1", "")
        '報告書内容確定
        strXmlStatus2 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_2", "")
        'アップロード完了
        strXmlStatus3 = language.funcstrTranslatestr(Me.Name, "lbl_Com_Status_3", "")
        ' Each row's display columns 15 to 18 are rebuilt from hidden code columns: 23 drives 15,
        ' 24 drives 16, 22 drives 17 and 27 drives 18. The captions are assigned above, before
        ' this loop, so the new language is applied. Empty display cells are skipped and stay
        ' empty.
        For I = 0 To BasicSpread_Sheet.RowCount - 1
            ' A code other than "1" or "2" leaves the column-15 text as it is.
            If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(I, 15).Value, String)) Then
                ' Code "1" keeps the first 16 characters and replaces the rest with the current
                ' decision caption. For example, "ABCDEFGHIJKLMNOP" followed by an old caption
                ' becomes "ABCDEFGHIJKLMNOP" plus strDecision. The cell must hold at least 16
                ' characters or Substring throws.
                If "1".Equals(CType(BasicSpread_Sheet.Cells(I, 23).Value, String)) Then
                    status1 = CType(BasicSpread_Sheet.Cells(I, 15).Value, String).Substring(0, 16)
                    BasicSpread_Sheet.Cells(I, 15).Value = status1 + strDecision
                End If

                ' Code "2" drops the whole cell text and puts only the temporary-save caption in
                ' its place.
                If "2".Equals(CType(BasicSpread_Sheet.Cells(I, 23).Value, String)) Then
                    BasicSpread_Sheet.Cells(I, 15).Value = strTempSave
                End If
            End If
            ' Column 16 follows the same rules as column 15, using code column 24.
            If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(I, 16).Value, String)) Then
                If "1".Equals(CType(BasicSpread_Sheet.Cells(I, 24).Value, String)) Then
                    Dim status2 = CType(BasicSpread_Sheet.Cells(I, 16).Value, String).Substring(0, 16)
                    BasicSpread_Sheet.Cells(I, 16).Value = status2 + strDecision
                End If

                If "2".Equals(CType(BasicSpread_Sheet.Cells(I, 24).Value, String)) Then
                    BasicSpread_Sheet.Cells(I, 16).Value = strTempSave
                End If
            End If
            ' Column 17 is regenerated from the output-type code in column 22 by funcOutputInfo,
            ' not from its current text.
            If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(I, 17).Value, String)) Then
                Dim saveOutput = CType(BasicSpread_Sheet.Cells(I, 22).Value, String)
                BasicSpread_Sheet.Cells(I, 17).Value = Me.funcOutputInfo(saveOutput)
            End If
            ' Column 18 is regenerated from the status code in column 27 by funcXmlStatusInfo.
            If Not String.IsNullOrEmpty(CType(BasicSpread_Sheet.Cells(I, 18).Value, String)) Then
                Dim xmlStatus = CType(BasicSpread_Sheet.Cells(I, 27).Value, String)
                BasicSpread_Sheet.Cells(I, 18).Value = Me.funcXmlStatusInfo(xmlStatus)
            End If
        Next

        ' The number of spaces between title parts depends on the language: 49 and 42 for Japanese
        ' and Chinese, 43 and 35 for English. For example, Japanese gives title1 + 49 spaces +
        ' title2 + 42 spaces + title3 + version. Any other language name leaves Me.Text unchanged.
        If CommonUtils.P_strLanName.Equals("Japanese") Then
            '日本語の場合
            Me.Text = lblTitle1Str & Space(49) & lblTitle2Str & Space(42) & lblTitle3Str & strHardCodingVer
        ElseIf CommonUtils.P_strLanName.Equals("English") Then
            'English
            Me.Text = lblTitle1Str & Space(43) & lblTitle2Str & Space(35) & lblTitle3Str & strHardCodingVer
        ElseIf CommonUtils.P_strLanName.Equals("Chinese") Then
            '中国語の場合
            Me.Text = lblTitle1Str & Space(49) & lblTitle2Str & Space(42) & lblTitle3Str & strHardCodingVer
        End If

        ' strFormName is the screen name that subPHeadChk passes with the reference-number and
        ' date messages.
        strFormName = lblTitle2Str
        '連結基本情報のメッセージID取得用
        strPFormName = language.funcstrTranslatestr(Me.Name, "lbl_Title5", "")
        ' strPFormName is used with the parent-company field messages in subPHeadChk. strCFormName
        ' is set here as well.
        strCFormName = language.funcstrTranslatestr(Me.Name, "lbl_Title6", "")
        CommonLog.Loggers.Out().Info("subSetOthersLan() end")

    End Sub

    ''' <summary>
    ''' 地域機関の呼び出し
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subGetIra(ByVal blnDbSelectFlg As Boolean)

        ' With blnDbSelectFlg True, reloads the area list from the database. With False, it only
        ' redraws the checkboxes from the dtbAreaDB already in memory, so an earlier call with
        ' True must have filled it.
        CommonLog.Loggers.Out().Info("subGetIra(Boolean) start")
        ' Set only after the database opens successfully. If the helper constructor or subOpenDB
        ' throws, the Finally block then does not try to close a connection that never opened.
        Dim blnDbOpened As Boolean = False

        Try
            If blnDbSelectFlg Then
                sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
                sqlite.subOpenDB()
                blnDbOpened = True
                dtbAreaDB = New DataTable
                ' The query result fills dtbAreaDB. The code below reads column 1 as the Chinese
                ' name, column 2 as the Japanese name and column 3 as the name for any other
                ' language.
                sqlite.subExecuteDataTable(C_IRAGET_SQL, Nothing, dtbAreaDB)
                ' dtbAreaChk is a separate copy with column 0 blanked in every row. The same rows
                ' can then be marked in it without changing dtbAreaDB.
                dtbAreaChk = dtbAreaDB.Copy()
                For Each dataRows As DataRow In dtbAreaChk.Rows
                    dataRows(0) = String.Empty
                Next
            End If

            ' All twelve checkboxes are hidden and cleared first. When the list has fewer rows
            ' than before, the leftover boxes do not keep old captions or stay visible.
            chk_P_Eria_1.Visible = False
            chk_P_Eria_1.Text = String.Empty
            chk_P_Eria_2.Visible = False
            chk_P_Eria_2.Text = String.Empty
            chk_P_Eria_3.Visible = False
            chk_P_Eria_3.Text = String.Empty
            chk_P_Eria_4.Visible = False
            chk_P_Eria_4.Text = String.Empty
            chk_P_Eria_5.Visible = False
            chk_P_Eria_5.Text = String.Empty
            chk_P_Eria_6.Visible = False
            chk_P_Eria_6.Text = String.Empty

            chk_C_Eria_1.Visible = False
            chk_C_Eria_1.Text = String.Empty
            chk_C_Eria_2.Visible = False
            chk_C_Eria_2.Text = String.Empty
            chk_C_Eria_3.Visible = False
            chk_C_Eria_3.Text = String.Empty
            chk_C_Eria_4.Visible = False
            chk_C_Eria_4.Text = String.Empty
            chk_C_Eria_5.Visible = False
            chk_C_Eria_5.Text = String.Empty
            chk_C_Eria_6.Visible = False
            chk_C_Eria_6.Text = String.Empty

            ' Row i drives checkbox pair i+1 (P and C get the same caption), and rows after the
            ' sixth are ignored. For example, four rows show pairs 1 to 4 and leave pairs 5 and 6
            ' hidden and empty.
            For i As Integer = 0 To dtbAreaDB.Rows.Count - 1
                If i = 0 Then
                    chk_P_Eria_1.Visible = True
                    chk_C_Eria_1.Visible = True
                    ' The language test is repeated for each pair; any language other than Chinese
                    ' or Japanese falls through to column 3.
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_1.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_1.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_1.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_1.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_1.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_1.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                ElseIf i = 1 Then
                    chk_P_Eria_2.Visible = True
                    chk_C_Eria_2.Visible = True
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_2.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_2.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_2.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_2.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_2.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_2.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                ElseIf i = 2 Then
                    chk_P_Eria_3.Visible = True
                    chk_C_Eria_3.Visible = True
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_3.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_3.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_3.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_3.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_3.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_3.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                ElseIf i = 3 Then
                    chk_P_Eria_4.Visible = True
                    chk_C_Eria_4.Visible = True
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_4.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_4.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_4.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_4.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_4.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_4.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                ElseIf i = 4 Then
                    chk_P_Eria_5.Visible = True
                    chk_C_Eria_5.Visible = True
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_5.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_5.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_5.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_5.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_5.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_5.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                ElseIf i = 5 Then
                    chk_P_Eria_6.Visible = True
                    chk_C_Eria_6.Visible = True
                    If "Chinese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_6.Text = dtbAreaDB.Rows(i)(1).ToString
                        chk_C_Eria_6.Text = dtbAreaDB.Rows(i)(1).ToString
                    ElseIf "Japanese" = CommonUtils.P_strLanName Then
                        chk_P_Eria_6.Text = dtbAreaDB.Rows(i)(2).ToString
                        chk_C_Eria_6.Text = dtbAreaDB.Rows(i)(2).ToString
                    Else
                        chk_P_Eria_6.Text = dtbAreaDB.Rows(i)(3).ToString
                        chk_C_Eria_6.Text = dtbAreaDB.Rows(i)(3).ToString
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure goes back to the caller. The Finally block still closes the connection
            ' when it was opened and writes the end log line.
            Throw ex
        Finally
            If blnDbOpened Then
                sqlite.subCloseDB()
            End If
            CommonLog.Loggers.Out().Info("subGetIra(Boolean) end")
        End Try

    End Sub

#Region "メソッド"

    ''' <summary>
    ''' 連結情報取得時のエラーチェック
    ''' </summary>
    ''' <param name="dtError"></param>
    ''' <param name="blnChkAppFlg"></param>
    ''' <remarks></remarks>
    Private Sub subPHeadChk(ByRef dtError As DataTable, Optional ByVal blnChkAppFlg As Boolean = True)

        ' Every check runs even after an earlier one fails, so dtError can gather several messages
        ' in one pass, including more than one for the same field. Each failure passes a message
        ' code, a screen name, "-", the field label and dtError to P_SubSetMsg, and marks the
        ' control with the error colour.
        CommonLog.Loggers.Out().Info("subErrChk(DataTable) start")

        '親会社組織コード確認
        If CommonUtils.P_FuncNullChk(txt_P_ReferenceNo.Text) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00001", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
        Else
            '入力確認
            If CommonUtils.P_FuncTrussNumChk(txt_P_ReferenceNo.Text, 40) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00082", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
            End If

            If CommonUtils.P_FuncCheckAllHalf(txt_P_ReferenceNo.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00184", strFormName, "-", lbl_P_ReferenceNo.Text, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_P_ReferenceNo)
            End If

        End If

        '作成日付
        If CommonUtils.P_FuncNullChk(txt_P_CreationDate.Text) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00002", strFormName, "-", lbl_P_CreationDate.Text, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_P_CreationDate)
        Else
            '入力確認
            If CommonUtils.P_FuncDateChk(txt_P_CreationDate.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00028", strFormName, "-", lbl_P_CreationDate.Text, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_P_CreationDate)
            End If
        End If

        ' 決定でなかった場合のチェック処理
        If blnChkAppFlg = True Then
            '承認日付
            If CommonUtils.P_FuncNullChk(txt_ApprovalDate.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00003", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
            Else
                '入力確認
                If CommonUtils.P_FuncDateChk(txt_ApprovalDate.Text) = False Then
                    'メッセージサブ
                    CommonUtils.P_SubSetMsg("AE00030", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                    '色付け
                    CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
                End If
            End If
        Else
            ' P_FuncNullChk returns True when a value is present, which is the opposite sense to
            ' the required-field tests above.
            If CommonUtils.P_FuncNullChk(txt_ApprovalDate.Text) = True Then
                '入力確認
                If CommonUtils.P_FuncDateChk(txt_ApprovalDate.Text) = False Then
                    'メッセージサブ
                    CommonUtils.P_SubSetMsg("AE00030", strFormName, "-", lbl_ApprovalDate.Text, dtError)
                    '色付け
                    CommonUtils.P_SubSetErrorColor(txt_ApprovalDate)
                End If
            End If
        End If

        '企業名称（英）
        If CommonUtils.P_FuncNullChk(txt_P_CompanyName_E.Text) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00004", strPFormName, "-", lbl_P_CompanyName.Text & strlblEn, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
            '色付け（公認会計士事務所及び被監査会社情報画面）
            CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_P_CompanyName_E)
        Else
            '入力確認
            If CommonUtils.P_FuncTrussNumChk(txt_P_CompanyName_E.Text, 128) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00083", strPFormName, "-", lbl_P_CompanyName.Text & strlblEn, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_P_CompanyName_E)
            End If

            If CommonUtils.P_FuncCheckAllHalf(txt_P_CompanyName_E.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00169", strPFormName, "-", lbl_P_CompanyName.Text & strlblEn, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_E)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_P_CompanyName_E)
            End If

        End If

        '企業名称（現地語）
        '入力確認
        If CommonUtils.P_FuncTrussNumChk(txt_P_CompanyName_L.Text, 128) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00084", strPFormName, "-", lbl_P_CompanyName.Text & strlblLocal, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_P_CompanyName_L)
            '色付け（公認会計士事務所及び被監査会社情報画面）
            CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_P_CompanyName_L)
        End If

        '報告書作成者（英）
        '値入力確認
        If CommonUtils.P_FuncNullChk(txt_PublisherName_E.Text) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00005", strPFormName, "-", lbl_PublisherName.Text & strlblEn, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
            '色付け（公認会計士事務所及び被監査会社情報画面）
            CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_PublisherName_E)
        Else
            '入力確認
            If CommonUtils.P_FuncTrussNumChk(txt_PublisherName_E.Text, 128) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00085", strPFormName, "-", lbl_PublisherName.Text & strlblEn, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_PublisherName_E)
            End If

            If CommonUtils.P_FuncCheckAllHalf(txt_PublisherName_E.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00170", strPFormName, "-", lbl_PublisherName.Text & strlblEn, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_PublisherName_E)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_PublisherName_E)
            End If

        End If

        '報告書作成者（現地語）
        '入力確認
        If CommonUtils.P_FuncTrussNumChk(txt_PublisherName_L.Text, 128) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00086", strPFormName, "-", lbl_PublisherName.Text & strlblLocal, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_PublisherName_L)
            '色付け（公認会計士事務所及び被監査会社情報画面）
            CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_PublisherName_L)
        End If

        '報告書作成者コメント(英）
        '入力確認
        If CommonUtils.P_FuncTrussNumChk(txt_PublishComment_E.Text, 2048) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00087", strPFormName, "-", lbl_PublishComment.Text & strlblEn, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_E)
        End If

        ' Unlike the company and publisher names, this half-width check is not inside a non-empty
        ' branch, so it runs on the comment whatever its content.
        If CommonUtils.P_FuncCheckAllHalf(txt_PublishComment_E.Text) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00171", strPFormName, "-", lbl_PublishComment.Text & strlblEn, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_E)
        End If

        '報告書作成者コメント(現地語）
        '入力確認
        If CommonUtils.P_FuncTrussNumChk(txt_PublishComment_L.Text, 2048) = False Then
            'メッセージサブ
            CommonUtils.P_SubSetMsg("AE00088", strPFormName, "-", lbl_PublishComment.Text & strlblLocal, dtError)
            '色付け
            CommonUtils.P_SubSetErrorColor(txt_PublishComment_L)
        End If

        ' 決定でなかった場合のチェック処理
        If blnChkAppFlg = True Then
            '承認者 氏名（英）
            '値入力確認
            If CommonUtils.P_FuncNullChk(txt_AuthorizerName_E.Text) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00006", strPFormName, "-", lbl_AuthorizerName.Text & strlblEn, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_AuthorizerName_E)
            Else
                '入力確認
                If CommonUtils.P_FuncTrussNumChk(txt_AuthorizerName_E.Text, 128) = False Then
                    'メッセージサブ
                    CommonUtils.P_SubSetMsg("AE00089", strPFormName, "-", lbl_AuthorizerName.Text & strlblEn, dtError)
                    '色付け
                    CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                    '色付け（公認会計士事務所及び被監査会社情報画面）
                    CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_AuthorizerName_E)
                End If

                If CommonUtils.P_FuncCheckAllHalf(txt_AuthorizerName_E.Text) = False Then
                    'メッセージサブ
                    CommonUtils.P_SubSetMsg("AE00172", strPFormName, "-", lbl_AuthorizerName.Text & strlblEn, dtError)
                    '色付け
                    CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_E)
                    '色付け（公認会計士事務所及び被監査会社情報画面）
                    CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_AuthorizerName_E)
                End If
            End If

            '承認者 氏名（現地語）
            '入力確認
            If CommonUtils.P_FuncTrussNumChk(txt_AuthorizerName_L.Text, 128) = False Then
                'メッセージサブ
                CommonUtils.P_SubSetMsg("AE00090", strPFormName, "-", lbl_AuthorizerName.Text & strlblLocal, dtError)
                '色付け
                CommonUtils.P_SubSetErrorColor(txt_AuthorizerName_L)
                '色付け（公認会計士事務所及び被監査会社情報画面）
                CommonUtils.P_SubSetErrorColor(aPublishAuthorizerInfo.txt_AuthorizerName_L)
            End If
        End If
        ' The caller reads the collected entries from dtError. Nothing is returned and no
        ' exception is raised for invalid input.
        CommonLog.Loggers.Out().Info("subErrChk(DataTable) end")
    End Sub

#End Region

End Class
