' Validates the header fields of the client-information screen and adds one row to the caller's
' error table for each failed check, also colouring the control that failed. Required fields get a
' null check first, and their format checks run only when a value is present; optional fields get
' only the format checks. Company-name and client-name errors are reported under strCFormName and
' also colour the matching controls on aClientInfo, so both screens flag the same field. When
' blnAreaChkFlg is True and a P area box is ticked, each ticked C area box is compared with its P
' counterpart between a P_SubEnable and P_SubDisable pair. Checks build up in dtError rather than
' stopping at the first failure.
Imports Common
Imports fnc = Common.CommonUtils

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' クライアント情報Head入力チェック
    ''' </summary>
    Private Sub subCHeadChk(ByRef dtError As DataTable, Optional blnAreaChkFlg As Boolean = False)
        CommonLog.Loggers.Out().Info("subCHeadChk(DataTable) start")

        'NORREZA_ClientにもValidChk処理がある為、チェック後DetailのValidチェック実施

        ''Customer reference no.
        If fnc.P_FuncNullChk(txt_C_ReferenceNo.Text) = False Then
            'Column Nameは必須入力となります。
            fnc.P_SubSetMsg("AE00015", Me.strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
            fnc.P_SubSetErrorColor(txt_C_ReferenceNo)
        Else
            ' Runs only for a non-empty reference number. The P_FuncTrussNumChk check (bound 40)
            ' and the half-width check below are independent Ifs, so a value failing both adds
            ' both AE00168 and AE00185.
            If fnc.P_FuncTrussNumChk(txt_C_ReferenceNo.Text, 40) = False Then
                ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
                fnc.P_SubSetMsg("AE00168", Me.strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
                fnc.P_SubSetErrorColor(txt_C_ReferenceNo)
            End If
            If Not fnc.P_FuncCheckAllHalf(txt_C_ReferenceNo.Text) Then
                'Column Name には全角文字を入力できません。
                fnc.P_SubSetMsg("AE00185", Me.strFormName, "-", lbl_C_ReferenceNo.Text, dtError)
                fnc.P_SubSetErrorColor(txt_C_ReferenceNo)
            End If
        End If


        ''Request date
        If fnc.P_FuncNullChk(txt_RequestDate.Text) = False Then
            'Column Nameは必須入力となります。
            fnc.P_SubSetMsg("AE00016", strFormName, "-", lbl_RequestDate.Text, dtError)
            fnc.P_SubSetErrorColor(txt_RequestDate)
        Else
            ' The date format is checked only when text is present, so an empty request date
            ' produces only AE00016 and not also AE00031.
            If fnc.P_FuncDateChk(txt_RequestDate.Text) = False Then
                'Column Nameの入力形式が不正です。
                fnc.P_SubSetMsg("AE00031", strFormName, "-", lbl_RequestDate.Text, dtError)
                fnc.P_SubSetErrorColor(txt_RequestDate)
            End If
        End If

        ' No required check comes before this one, so an empty reply deadline is reported only if
        ' P_FuncDateChk rejects empty text.
        If fnc.P_FuncDateChk(txt_ReplyDeadLine.Text) = False Then
            'Column Nameの入力形式が不正です。
            fnc.P_SubSetMsg("AE00032", strFormName, "-", lbl_ReplyDeadLine.Text, dtError)
            fnc.P_SubSetErrorColor(txt_ReplyDeadLine)
        End If

        ''Company name
        ''英語
        If fnc.P_FuncNullChk(txt_C_CompanyName_E.Text) = False Then
            'Column Nameは必須入力となります。
            fnc.P_SubSetMsg("AE00017", strCFormName, "-", lbl_C_CompanyName.Text & strlblEn, dtError)
            fnc.P_SubSetErrorColor(txt_C_CompanyName_E)
            fnc.P_SubSetErrorColor(aClientInfo.txt_C_CompanyName_E)
        Else
            If fnc.P_FuncTrussNumChk(txt_C_CompanyName_E.Text, 128) = False Then
                ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
                fnc.P_SubSetMsg("AE00123", strCFormName, "-", lbl_C_CompanyName.Text & strlblEn, dtError)
                fnc.P_SubSetErrorColor(txt_C_CompanyName_E)
                fnc.P_SubSetErrorColor(aClientInfo.txt_C_CompanyName_E)
            End If
            If Not fnc.P_FuncCheckAllHalf(txt_C_CompanyName_E.Text) Then
                'Column Name には全角文字を入力できません。
                fnc.P_SubSetMsg("AE00186", strCFormName, "-", lbl_C_CompanyName.Text & strlblEn, dtError)
                fnc.P_SubSetErrorColor(txt_C_CompanyName_E)
                fnc.P_SubSetErrorColor(aClientInfo.txt_C_CompanyName_E)
            End If
        End If
        ''現地語
        If fnc.P_FuncTrussNumChk(txt_C_CompanyName_L.Text, 128) = False Then
            ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
            fnc.P_SubSetMsg("AE00124", strCFormName, "-", lbl_C_CompanyName.Text & strlblLocal, dtError)
            fnc.P_SubSetErrorColor(txt_C_CompanyName_L)
            fnc.P_SubSetErrorColor(aClientInfo.txt_C_CompanyName_L)
        End If

        ''Client name
        ''英語
        If fnc.P_FuncNullChk(txt_ClientName_E.Text) = False Then
            'Column Nameは必須入力となります。
            fnc.P_SubSetMsg("AE00018", strCFormName, "-", lbl_ClientName.Text & strlblEn, dtError)
            fnc.P_SubSetErrorColor(txt_ClientName_E)
            fnc.P_SubSetErrorColor(aClientInfo.txt_ClientName_E)
        Else
            If fnc.P_FuncTrussNumChk(txt_ClientName_E.Text, 128) = False Then
                ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
                fnc.P_SubSetMsg("AE00125", strCFormName, "-", lbl_ClientName.Text & strlblEn, dtError)
                fnc.P_SubSetErrorColor(txt_ClientName_E)
                fnc.P_SubSetErrorColor(aClientInfo.txt_ClientName_E)
            End If
            If Not fnc.P_FuncCheckAllHalf(txt_ClientName_E.Text) Then
                'Column Name には全角文字を入力できません。
                fnc.P_SubSetMsg("AE00187", strCFormName, "-", lbl_ClientName.Text & strlblEn, dtError)
                fnc.P_SubSetErrorColor(txt_ClientName_E)
                fnc.P_SubSetErrorColor(aClientInfo.txt_ClientName_E)
            End If
        End If
        ''現地語
        If fnc.P_FuncTrussNumChk(txt_ClientName_L.Text, 128) = False Then
            ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
            fnc.P_SubSetMsg("AE00126", strCFormName, "-", lbl_ClientName.Text & strlblLocal, dtError)
            fnc.P_SubSetErrorColor(txt_ClientName_L)
            fnc.P_SubSetErrorColor(aClientInfo.txt_ClientName_L)
        End If

        ' Both comment fields are optional with a bound of 2048. Only the English one is also
        ' checked for half-width text.
        If fnc.P_FuncTrussNumChk(txt_ClientComment_E.Text, 2048) = False Then
            ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
            fnc.P_SubSetMsg("AE00127", strCFormName, "-", lbl_ClientComment.Text & strlblEn, dtError)
            fnc.P_SubSetErrorColor(txt_ClientComment_E)
        End If
        If Not fnc.P_FuncCheckAllHalf(txt_ClientComment_E.Text) Then
            'Column Name には全角文字を入力できません。
            fnc.P_SubSetMsg("AE00188", strCFormName, "-", lbl_ClientComment.Text & strlblEn, dtError)
            fnc.P_SubSetErrorColor(txt_ClientComment_E)
        End If
        If fnc.P_FuncTrussNumChk(txt_ClientComment_L.Text, 2048) = False Then
            ' 入力された [文字列] は、[項目名] の仕様に反しています。仕様を満たした値を入力してください。
            fnc.P_SubSetMsg("AE00128", strCFormName, "-", lbl_ClientComment.Text & strlblLocal, dtError)
            fnc.P_SubSetErrorColor(txt_ClientComment_L)
        End If
        ' Skipped unless the caller passes True. The optional parameter defaults to False.
        If blnAreaChkFlg = True Then
            ' If no P area box is ticked, the whole C-versus-P comparison is skipped, so C
            ' selections go unchecked in that case.
            If chk_P_Eria_1.Checked Or chk_P_Eria_2.Checked Or _
            chk_P_Eria_3.Checked Or chk_P_Eria_4.Checked Or _
            chk_P_Eria_5.Checked Or chk_P_Eria_6.Checked Then

                ' Each of the six box pairs is read after this call, and P_SubDisable below runs
                ' whether or not a mismatch is found. Code added inside this block must not bypass
                ' that closing call.
                fnc.P_SubEnable(Me)

                ' Starts True, and any ticked C box whose same-numbered P box is unticked clears
                ' it. For example, C2 and C5 ticked with P1 and P2 ticked: C5 lacks P5, so the
                ' flag becomes False. Any number of mismatches still yields a single AW00001 row.
                Dim blnChkFlg As Boolean = True

                If chk_C_Eria_1.Checked AndAlso chk_P_Eria_1.Checked = False Then blnChkFlg = False
                If chk_C_Eria_2.Checked AndAlso chk_P_Eria_2.Checked = False Then blnChkFlg = False
                If chk_C_Eria_3.Checked AndAlso chk_P_Eria_3.Checked = False Then blnChkFlg = False
                If chk_C_Eria_4.Checked AndAlso chk_P_Eria_4.Checked = False Then blnChkFlg = False
                If chk_C_Eria_5.Checked AndAlso chk_P_Eria_5.Checked = False Then blnChkFlg = False
                If chk_C_Eria_6.Checked AndAlso chk_P_Eria_6.Checked = False Then blnChkFlg = False

                If blnChkFlg = False Then
                    '選択された[C Eria]は[P Eria]に選択されている必要があります。
                    'select C Eria is need select in P Eria.

                    fnc.P_SubSetMsg("AW00001", strFormName, "-", lbl_C_Eria.Text, dtError)

                    'checkbox色変更
                    If chk_C_Eria_1.Enabled = True Then
                        lbl_C_Eria_Group.BackColor = Color.Yellow
                    Else
                        lbl_C_Eria_Group.BackColor = Color.FromArgb(209, 204, 0)
                    End If

                    ' All six C boxes are marked, not only the ones whose P box is missing.
                    fnc.P_SubSetErrorColor(chk_C_Eria_1)
                    fnc.P_SubSetErrorColor(chk_C_Eria_2)
                    fnc.P_SubSetErrorColor(chk_C_Eria_3)
                    fnc.P_SubSetErrorColor(chk_C_Eria_4)
                    fnc.P_SubSetErrorColor(chk_C_Eria_5)
                    fnc.P_SubSetErrorColor(chk_C_Eria_6)
                End If
                ' Paired with P_SubEnable above and reached on both the error and no-error paths
                ' inside this block.
                fnc.P_SubDisable(Me)

            End If
        End If

        ' Serviceチェック他はCommon処理からの呼び出しとなる

        CommonLog.Loggers.Out().Info("subCHeadChk(DataTable) end")
    End Sub

End Class
