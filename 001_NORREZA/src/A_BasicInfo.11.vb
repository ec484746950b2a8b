' Validates the creator and approver contact fields of the publish-authorizer panel on this form
' and gathers every failure into an error table that the caller supplies. Each check passes a text
' box's text to a CommonUtils predicate. When the predicate fails, the code adds a message keyed
' by a code, the form name and the field label, and marks that box with the error color. Checking
' never stops at the first failure, so one pass can report many fields, and one box can collect
' more than one message. The approver half runs only while the optional flag stays True, so a
' caller can validate the creator half alone.
Imports Common

Partial Class A_BasicInfo
    Inherits System.Windows.Forms.Form


#Region "変数"

#End Region

#Region "チェック処理"
    ''' <summary>
    ''' The method returns nothing, so the caller must look at dtError afterward to learn whether
    ''' the input passed. Passing False for blnChkAppFlg skips every approver box, and leaving it
    ''' out checks both halves. Every control is cast with CType to TextBox. If one of these
    ''' controls is replaced by a type that cannot convert to TextBox, the cast throws and
    ''' validation ends partway.
    ''' </summary>
    Private Sub subPFormChk(ByRef dtError As DataTable, _
                             Optional ByVal blnChkAppFlg As Boolean = True)

        ' The start and end log lines bracket the whole run. If a cast or helper throws, only the
        ' start line is written, which marks an aborted check in the log.
        CommonLog.Loggers.Out().Info("subPFormChk(DataTable) start")

        '**********
        '作成者チェック
        '***********

        '利用機関ID
        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_CompanyID, TextBox).Text, 20) Then
            ' Company ID has no emptiness check, unlike the required fields below. Both its
            ' limit-20 check and its format check therefore always run, and a value that fails
            ' both adds two messages for the same label.
            CommonUtils.P_SubSetMsg("AE00214", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_CompanyID.Text, dtError)
            ' This method only ever sets the error color and never resets it, so nothing here
            ' clears a color left by an earlier run.
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_CompanyID)
        End If

        'チェック④　文字形式チェック(半角英数字)
        If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_CompanyID, TextBox).Text) Then
            ' This check is independent of the one above, so a failure there does not stop this
            ' one from adding its own message.
            CommonUtils.P_SubSetMsg("AE00218", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_CompanyID.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_CompanyID)
        End If

        '所属部署
        'チェック①　必須入力No.1
        If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E, TextBox).Text) Then
            ' Department (English) is required. When P_FuncNullChk fails, only this message is
            ' added and the Else branch skips the limit and format checks, so an empty box yields
            ' one message instead of three. The label is suffixed with strlblEn so the message can
            ' tell this box from the local box that shares the same label.
            CommonUtils.P_SubSetMsg("AE00007", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_DepartmentName.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E)
        Else
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E, TextBox).Text, 128) Then
                ' The limit passed here is 128. A value that fails both this check and the format
                ' check below adds AE00093 and AE00174, which gives two messages for one box.
                CommonUtils.P_SubSetMsg("AE00093", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_DepartmentName.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E)
            End If
            'チェック④　文字形式チェック(半角英数字)
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E, TextBox).Text) Then
                ' This runs whatever the limit check above returned, so both results are reported
                ' together.
                CommonUtils.P_SubSetMsg("AE00174", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_DepartmentName.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_E)
            End If
        End If

        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_L, TextBox).Text, 128) Then
            ' The local department box gets only a limit check, with no emptiness or format check.
            ' It sits outside the English box's If/Else, so it is checked whether or not the
            ' English box was empty. Its label uses strlblLocal.
            CommonUtils.P_SubSetMsg("AE00094", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_DepartmentName.Text & strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_DepartmentName_L)
        End If

        '職位
        'チェック①　必須入力No.1
        If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_P_Post_E, TextBox).Text) Then
            ' Post follows the same required pattern as department, but its limit is 64 for both
            ' language boxes.
            CommonUtils.P_SubSetMsg("AE00008", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Post.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Post_E)
        Else

            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Post_E, TextBox).Text, 64) Then
                ' This check is reached only when the English post box passed P_FuncNullChk.
                CommonUtils.P_SubSetMsg("AE00095", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Post.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Post_E)
            End If
            'チェック④　文字形式チェック(半角英数字)
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_Post_E, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00175", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Post.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Post_E)
            End If
        End If
        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Post_L, TextBox).Text, 64) Then
            ' The local post box is checked even when the English post box was empty, so an empty
            ' English post plus a failing local post adds two messages.
            CommonUtils.P_SubSetMsg("AE00105", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Post.Text & strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Post_L)
        End If

        'メールアドレス
        'チェック①　必須入力No.1
        If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_P_Mail, TextBox).Text) Then
            ' Mail is required and has a single box, so its label is passed without a language
            ' suffix.
            CommonUtils.P_SubSetMsg("AE00009", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Mail)
        Else
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Mail, TextBox).Text, 128) Then
                ' The mail limit is 128, the same as department and city.
                CommonUtils.P_SubSetMsg("AE00096", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Mail)
            End If

            'チェック④　文字形式チェック(半角英数記号(メールアドレス用))
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_Mail, TextBox).Text) Then
                ' This check and the limit check above both run once the box passed P_FuncNullChk,
                ' so they can add two messages together.
                CommonUtils.P_SubSetMsg("AE00219", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Mail)
            End If

        End If

        '電話番号
        'チェック①　必須入力No.1
        If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_P_TelNo, TextBox).Text) Then
            ' Telephone is required, with a limit of 32. Its format is checked by
            ' P_FuncblnCheckCode, not by the P_FuncblnCheckNumber helper used for the extension
            ' and postal boxes. Swapping helpers would change which characters the box accepts.
            CommonUtils.P_SubSetMsg("AE00010", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_TelNo)
        Else
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_TelNo, TextBox).Text, 32) Then
                CommonUtils.P_SubSetMsg("AE00097", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_TelNo)
            End If

            'チェック④　文字形式チェック(数字とハイフン)
            If Not CommonUtils.P_FuncblnCheckCode(CType(Me.aPublishAuthorizerInfo.txt_P_TelNo, TextBox).Text) Then
                ' This message is added only when the telephone box was non-empty, because the
                ' emptiness failure above takes the other branch.
                CommonUtils.P_SubSetMsg("AE00220", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_TelNo)
            End If

        End If

        '内線番号
        'チェック②
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_ExtensionNo, TextBox).Text, 32) Then
            ' Extension is optional. With no emptiness gate, its limit-32 check and its
            ' numeric-format check both run on every call, including for a blank box. Whatever
            ' these two helpers return for blank text decides whether a blank extension is
            ' accepted.
            CommonUtils.P_SubSetMsg("AE00098", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_ExtensionNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_ExtensionNo)
        End If

        'チェック④　文字形式チェック(半角数字)
        If Not CommonUtils.P_FuncblnCheckNumber(CType(Me.aPublishAuthorizerInfo.txt_P_ExtensionNo, TextBox).Text) Then
            ' The extension and postal boxes share P_FuncblnCheckNumber, so a change to that
            ' helper affects both, on the creator side and the approver side alike.
            CommonUtils.P_SubSetMsg("AE00221", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_ExtensionNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_ExtensionNo)
        End If

        '郵便番号
        'チェック②
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_PostalNo, TextBox).Text, 16) Then
            ' Postal number repeats the optional pattern. Its limit of 16 is the smallest in this
            ' method.
            CommonUtils.P_SubSetMsg("AE00099", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_PostalNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_PostalNo)
        End If

        'チェック④　文字形式チェック(半角数字)
        If Not CommonUtils.P_FuncblnCheckNumber(CType(Me.aPublishAuthorizerInfo.txt_P_PostalNo, TextBox).Text) Then
            CommonUtils.P_SubSetMsg("AE00222", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_PostalNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_PostalNo)
        End If

        '都道府県
        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Prefectures_E, TextBox).Text, 64) Then
            ' Prefecture, city and address are optional pairs. The English box gets a limit check
            ' and a format check, while the local box gets only a limit check.
            CommonUtils.P_SubSetMsg("AE00101", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Prefectures.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Prefectures_E)
        End If

        'チェック④　文字形式チェック(半角英数字)
        If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_Prefectures_E, TextBox).Text) Then
            ' This runs without any emptiness gate, so the English prefecture box is
            ' format-checked even when the limit check above already failed.
            CommonUtils.P_SubSetMsg("AE00176", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Prefectures.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Prefectures_E)
        End If

        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Prefectures_L, TextBox).Text, 64) Then
            ' The local prefecture box shares the English limit of 64 and gets no format check, so
            ' any characters pass as long as the limit check passes.
            CommonUtils.P_SubSetMsg("AE00102", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Prefectures.Text & strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Prefectures_L)
        End If

        '市区町村
        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E, TextBox).Text, 128) Then
            ' City uses a limit of 128 for both language boxes.
            CommonUtils.P_SubSetMsg("AE00113", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E)
        End If

        'チェック④　文字形式チェック(半角英数字)
        If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E, TextBox).Text) Then
            CommonUtils.P_SubSetMsg("AE00177", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E)
        End If

        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L, TextBox).Text, 128) Then
            ' As with the other local boxes, this is the only check applied to the local city box.
            CommonUtils.P_SubSetMsg("AE00114", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_CitiesTownsVillages.Text & strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L)
        End If

        '住所
        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Address_E, TextBox).Text, 32) Then
            ' Address uses a limit of 32 for both boxes, smaller than city's 128. Changing one
            ' box's limit without the other lets the pair accept different inputs.
            CommonUtils.P_SubSetMsg("AE00115", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Address.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Address_E)
        End If

        'チェック④　文字形式チェック(半角英数字)
        If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_P_Address_E, TextBox).Text) Then
            CommonUtils.P_SubSetMsg("AE00178", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Address.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Address_E)
        End If

        'チェック②　必須入力No.2
        If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_P_Address_L, TextBox).Text, 32) Then
            ' This is the last creator check. Every message added so far comes from the creator
            ' boxes, in field order from top to bottom.
            CommonUtils.P_SubSetMsg("AE00116", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_P_Address.Text & strlblLocal, dtError)
            CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_P_Address_L)
        End If

        '********************
        '承認者チェック
        '********************
        '2015/6/16 依頼NO9 オリジナルDB対応 If条件追加
        If blnChkAppFlg = True Then
            '所属部署
            'チェック①　必須入力No.1
            If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E, TextBox).Text) Then
                ' This block runs only when blnChkAppFlg is True. It mirrors the creator checks
                ' field for field, with the same limits and helpers but its own message codes. It
                ' reads the txt_A_ and lbl_A_ controls, and it has no company ID check. A change
                ' to a creator rule needs the matching edit here to keep the two halves
                ' consistent.
                CommonUtils.P_SubSetMsg("AE00011", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_DepartmentName.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E)
            Else
                'チェック②　必須入力No.2
                If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E, TextBox).Text, 128) Then
                    ' As on the creator side, this runs only after the English approver department
                    ' box passed P_FuncNullChk. Its limit is 128.
                    CommonUtils.P_SubSetMsg("AE00103", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_DepartmentName.Text & strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E)
                End If

                'チェック④　文字形式チェック(半角英数字)
                If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E, TextBox).Text) Then
                    ' The label suffix strlblEn separates this message from the local-box message
                    ' below, which uses the same lbl_A_DepartmentName text.
                    CommonUtils.P_SubSetMsg("AE00179", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_DepartmentName.Text & strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_E)
                End If

            End If
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_L, TextBox).Text, 128) Then
                ' The local approver department box gets only the limit check and runs whether or
                ' not the English box was empty.
                CommonUtils.P_SubSetMsg("AE00104", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_DepartmentName.Text & strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_DepartmentName_L)
            End If

            '職位
            'チェック①　必須入力No.1
            If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_A_Post_E, TextBox).Text) Then
                ' The approver post is required, with a limit of 64 once non-empty. An empty box
                ' adds only AE00012.
                CommonUtils.P_SubSetMsg("AE00012", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Post.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Post_E)
            Else
                'チェック②　必須入力No.2
                If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Post_E, TextBox).Text, 64) Then
                    CommonUtils.P_SubSetMsg("AE00106", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Post.Text & strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Post_E)
                End If
                'チェック④　文字形式チェック(半角英数字)
                If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_Post_E, TextBox).Text) Then
                    CommonUtils.P_SubSetMsg("AE00180", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Post.Text & strlblEn, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Post_E)
                End If

            End If
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Post_L, TextBox).Text, 64) Then
                ' This check runs regardless of the English post result.
                CommonUtils.P_SubSetMsg("AE00105", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Post.Text & strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Post_L)
            End If

            'メールアドレス
            'チェック①　必須入力No.1
            If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_A_Mail, TextBox).Text) Then
                ' The approver mail is required. An empty box adds only AE00013, and the limit-128
                ' and format checks are skipped.
                CommonUtils.P_SubSetMsg("AE00013", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Mail)
            Else
                'チェック②　必須入力No.2
                If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Mail, TextBox).Text, 128) Then
                    ' This is reached only for non-empty approver mail, and the format check below
                    ' is reached the same way.
                    CommonUtils.P_SubSetMsg("AE00108", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Mail)
                End If

                'チェック④　文字形式チェック(半角英数記号(メールアドレス用))
                If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_Mail, TextBox).Text) Then
                    CommonUtils.P_SubSetMsg("AE00223", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Mail.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Mail)
                End If
            End If

            '電話番号
            'チェック①　必須入力No.1
            If Not CommonUtils.P_FuncNullChk(CType(Me.aPublishAuthorizerInfo.txt_A_TelNo, TextBox).Text) Then
                ' The approver telephone is required. The empty case adds AE00014 alone and skips
                ' both follow-up checks.
                CommonUtils.P_SubSetMsg("AE00014", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_TelNo)
            Else
                'チェック②　必須入力No.2
                If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_TelNo, TextBox).Text, 32) Then
                    CommonUtils.P_SubSetMsg("AE00109", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_TelNo)
                End If

                'チェック④　文字形式チェック(数字とハイフン)
                If Not CommonUtils.P_FuncblnCheckCode(CType(Me.aPublishAuthorizerInfo.txt_A_TelNo, TextBox).Text) Then
                    ' This uses P_FuncblnCheckCode, matching the creator telephone rather than the
                    ' numeric-only helper.
                    CommonUtils.P_SubSetMsg("AE00224", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_TelNo.Text, dtError)
                    CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_TelNo)
                End If
            End If
            '内線番号
            'チェック②
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_ExtensionNo, TextBox).Text, 32) Then
                ' The approver extension is optional. Both its limit-32 check and its
                ' numeric-format check run on every call with the flag set, even for a blank box.
                CommonUtils.P_SubSetMsg("AE00110", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_ExtensionNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_ExtensionNo)
            End If
            'チェック④　文字形式チェック(半角数字)
            If Not CommonUtils.P_FuncblnCheckNumber(CType(Me.aPublishAuthorizerInfo.txt_A_ExtensionNo, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00225", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_ExtensionNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_ExtensionNo)
            End If
            '郵便番号
            'チェック②
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_PostalNo, TextBox).Text, 16) Then
                ' The approver postal number uses the same limit of 16 and the same numeric helper
                ' as the creator's.
                CommonUtils.P_SubSetMsg("AE00111", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_PostalNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_PostalNo)
            End If
            'チェック④　文字形式チェック(半角数字)
            If Not CommonUtils.P_FuncblnCheckNumber(CType(Me.aPublishAuthorizerInfo.txt_A_PostalNo, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00226", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_PostalNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_PostalNo)
            End If

            '都道府県
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Prefectures_E, TextBox).Text, 64) Then
                ' The approver prefecture pair repeats the creator rule: the English box gets a
                ' limit of 64 plus a format check, and the local box gets a limit of 64 only.
                CommonUtils.P_SubSetMsg("AE00117", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Prefectures.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Prefectures_E)
            End If
            'チェック④　文字形式チェック(半角英数字)
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_Prefectures_E, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00181", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Prefectures.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Prefectures_E)
            End If
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Prefectures_L, TextBox).Text, 64) Then
                CommonUtils.P_SubSetMsg("AE00118", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Prefectures.Text & strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Prefectures_L)
            End If

            '市区町村
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E, TextBox).Text, 128) Then
                ' The approver city pair uses a limit of 128 for both boxes. Only the English box
                ' gets a format check.
                CommonUtils.P_SubSetMsg("AE00119", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E)
            End If
            'チェック④　文字形式チェック(半角英数字)
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00182", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E)
            End If
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L, TextBox).Text, 128) Then
                CommonUtils.P_SubSetMsg("AE00120", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_CitiesTownsVillages.Text & strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L)
            End If

            '住所
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Address_E, TextBox).Text, 32) Then
                ' The approver address pair uses a limit of 32 for both boxes, matching the
                ' creator address.
                CommonUtils.P_SubSetMsg("AE00121", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Address.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Address_E)
            End If
            'チェック④　文字形式チェック(半角英数字)
            If Not CommonUtils.P_FuncCheckAllHalf(CType(Me.aPublishAuthorizerInfo.txt_A_Address_E, TextBox).Text) Then
                CommonUtils.P_SubSetMsg("AE00183", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Address.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Address_E)
            End If
            'チェック②　必須入力No.2
            If Not CommonUtils.P_FuncTrussNumChk(CType(Me.aPublishAuthorizerInfo.txt_A_Address_L, TextBox).Text, 32) Then
                ' This is the final check. With the flag False, none of the approver checks from
                ' AE00011 through here run, so none of their messages can appear in dtError.
                CommonUtils.P_SubSetMsg("AE00122", strPFormName, "-", Me.aPublishAuthorizerInfo.lbl_A_Address.Text & strlblLocal, dtError)
                CommonUtils.P_SubSetErrorColor(Me.aPublishAuthorizerInfo.txt_A_Address_L)
            End If
        End If

        ' This line is reached only when no cast or helper threw. Every failed check has by then
        ' passed dtError to P_SubSetMsg, so the caller can judge the whole form from that one
        ' table.
        CommonLog.Loggers.Out().Info("subPFormChk(DataTable) end")


    End Sub
#End Region

End Class
