' Handles a dialog that edits publisher (P_) and authorizer (A_) details. Two register buttons
' save the on-screen fields as keys in A_P_DevelopsForm.ini and A_A_DevelopsForm.ini under
' P_strDataPath. A load button reads the authorizer file back into the same controls through the
' matching section and key constants. OK runs the restore helpers and hands the names to
' A_BasicInfo before hiding, while the close box cancels the close, hides, then runs the reflect
' helpers; either way the same instance keeps its values, and hiding re-enables the owner through
' VisibleChanged. KeyPress handlers route fields to shared character checks, Validated handlers
' strip CR-LF pairs from four name boxes, and the logged handlers store any exception in
' errorContent and show AE00198.
Imports System.IO
Imports Common.CommonUtils
Imports Common
Imports Common.CommonLog
Imports Common.CustomFpSpread
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Windows.Forms

Partial Public Class A_PublishAuthorizerInfo
    Inherits Form

    ''' <summary>
    ''' subBtnPRegistersFormClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnPRegistersFormClick(sender As Object, e As EventArgs) Handles btn_P_RegistersForm.Click

        ' Saves the publisher fields. Nothing is written unless the user confirms message AW10034;
        ' on Cancel the handler returns before the file is touched.
        Loggers.Out().Info("subBtnPRegistersFormClick(Object,EventArgs) start")

        Try
            If (P_FuncMsgDisp("AW10034", 1, "") = DialogResult.Cancel) Then
                Exit Sub
            End If

            '文件路径
            Dim filepath As String = String.Empty
            ' The file name is appended straight onto P_strDataPath with no separator added, so
            ' that path must already end with one.
            filepath = String.Concat(P_strDataPath, "A_P_DevelopsForm.ini")

            '初始化文件
            Dim objsw As StreamWriter = New StreamWriter(filepath, False, System.Text.Encoding.Unicode)
            ' Opening with append set to False creates the file or truncates it, and it is closed
            ' at once, so whatever an earlier save left there is gone before the keys below are
            ' written.
            objsw.Close()

            '组织ID
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ORGANIZATIONID, filepath, txt_P_OrganizationID.Text)

            '会社ID
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYID, filepath, txt_P_CompanyID.Text)

            '会社名称_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYNAME_E, filepath, txt_P_CompanyName_E.Text)

            '会社名称_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COMPANYNAME_L, filepath, txt_P_CompanyName_L.Text)

            '所属名称_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_E, filepath, txt_P_DepartmentName_E.Text)

            '所属名称_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_DEPARTMENTNAME_L, filepath, txt_P_DepartmentName_L.Text)

            '役職名称_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POST_E, filepath, txt_P_Post_E.Text)

            '役職名称_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POST_L, filepath, txt_P_Post_L.Text)

            '発行者名称_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, PUBLISHERNAME_E, filepath, txt_PublisherName_E.Text)

            '発行者名称_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, PUBLISHERNAME_L, filepath, txt_PublisherName_L.Text)

            'Meaild
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_MAIIL, filepath, txt_P_Mail.Text)

            'TelNo
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_TELNO, filepath, txt_P_TelNo.Text)

            'ExtensionNo
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_EXTENSIONNO, filepath, txt_P_ExtensionNo.Text)

            'PostalNo
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_POSTALNO, filepath, txt_P_PostalNo.Text)

            '国
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_COUNTRY, filepath, pul_P_Country.SelectedValue.ToString())

            '都道府県_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_PREFECTURES_E, filepath, txt_P_Prefectures_E.Text)

            '都道府県_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_PREFECTURES_L, filepath, txt_P_Prefectures_L.Text)

            '市区町村_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_E, filepath, txt_P_CitiesTownsVillages_E.Text)

            '市区町村_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_CITIESTOWNSVILLAGES_L, filepath, txt_P_CitiesTownsVillages_L.Text)

            '住所1_全角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ADDRESS_E, filepath, txt_P_Address_E.Text)

            '住所1_半角
            P_FunclngWriterIni(C_A_P_DEVELOPSFORM, P_ADDRESS_L, filepath, txt_P_Address_L.Text)

        Catch ex As Exception
            ' Any failure lands here after the file was already truncated, including ToString on a
            ' Nothing SelectedValue when no country is chosen, so the file then holds only the
            ' keys written before the failing one.
            Loggers.Out().Error(ex.ToString())
            ' errorContent holds only the latest exception; every handler in this file overwrites
            ' the same field.
            errorContent = ex
            ' AE00198 is the common error message of every logged handler here; errors pass 0 as
            ' the second argument, while confirmations pass 1 and compare the result with
            ' DialogResult.Cancel.
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            ' Finally also runs after the early Exit Sub on Cancel, so each start entry in the log
            ' is paired with an end entry.
            Loggers.Out().Info("subBtnPRegistersFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' subBtnADevelopsFormClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnADevelopsFormClick(sender As Object, e As EventArgs) Handles btn_A_DevelopsForm.Click

        ' Loads the authorizer fields from the file that subBtnARegistersFormClick writes, with
        ' the same section and key constants, so a save followed by a load brings back every
        ' authorizer field.
        Loggers.Out().Info("subBtnADevelopsFormClick(Object,EventArgs) start")

        Try

            Dim outData As String = String.Empty

            Dim inFileName As String = String.Empty

            ' Same file name that the authorizer save builds, so both handlers must change
            ' together.
            inFileName = String.Concat(P_strDataPath, "A_A_DevelopsForm.ini")

            ' The helper goes into the shared comFileIo field rather than a local, replacing any
            ' instance another method left there.
            comFileIo = New CommonFileIo

            ' Existence is checked before the confirmation, so a missing file shows AW10015 alone
            ' and the confirmation never appears.
            If Not comFileIo.funcBoolExistsFile(inFileName) Then
                P_FuncMsgDisp("AW10015", 0, "")
                Exit Sub
            End If

            ' On Cancel the handler returns and the controls keep their current text.
            If (P_FuncMsgDisp("AW00012", 1, "") = DialogResult.Cancel) Then
                Exit Sub
            End If

            ' outData is reset before each read so that, should a read leave it unassigned, the
            ' control gets an empty string instead of the previous key's value.
            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_E, inFileName, outData)
            txt_A_DepartmentName_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_L, inFileName, outData)
            txt_A_DepartmentName_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POST_E, inFileName, outData)
            txt_A_Post_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POST_L, inFileName, outData)
            txt_A_Post_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_E, inFileName, outData)
            txt_AuthorizerName_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_L, inFileName, outData)
            txt_AuthorizerName_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_MAIIL, inFileName, outData)
            txt_A_Mail.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_TELNO, inFileName, outData)
            txt_A_TelNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_EXTENSIONNO, inFileName, outData)
            txt_A_ExtensionNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_POSTALNO, inFileName, outData)
            txt_A_PostalNo.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_COUNTRY, inFileName, outData)
            ' Country goes back through SelectedValue rather than Text, so the stored string must
            ' match an item value, which is what the save writes from
            ' pul_A_Country.SelectedValue.ToString().
            pul_A_Country.SelectedValue = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_PREFECTURES_E, inFileName, outData)
            txt_A_Prefectures_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_PREFECTURES_L, inFileName, outData)
            txt_A_Prefectures_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_E, inFileName, outData)
            txt_A_CitiesTownsVillages_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_L, inFileName, outData)
            txt_A_CitiesTownsVillages_L.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_ADDRESS_E, inFileName, outData)
            txt_A_Address_E.Text = outData

            outData = String.Empty
            P_FuncIniGetIniValue(C_A_A_DEVELOPSFORM, A_ADDRESS_L, inFileName, outData)
            txt_A_Address_L.Text = outData

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnADevelopsFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' subBtnARegistersFormClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnARegistersFormClick(sender As Object, e As EventArgs) Handles btn_A_RegistersForm.Click

        ' Saves the authorizer fields with the same confirm, truncate and write sequence as the
        ' publisher save, into A_A_DevelopsForm.ini under section C_A_A_DEVELOPSFORM; unlike that
        ' save it writes no organization or company keys.
        Loggers.Out().Info("subBtnARegistersFormClick(Object,EventArgs) start")

        Try
            If (P_FuncMsgDisp("AW10034", 1, "") = DialogResult.Cancel) Then
                Exit Sub
            End If

            '文件路径
            Dim filepath As String = String.Empty
            filepath = String.Concat(P_strDataPath, "A_A_DevelopsForm.ini")

            '初始化文件
            Dim objsw As StreamWriter = New StreamWriter(filepath, False, System.Text.Encoding.Unicode)
            ' Truncation happens only after confirmation; if a write below throws, the file keeps
            ' only the keys written up to that point.
            objsw.Close()

            '部署名称_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_E, filepath, txt_A_DepartmentName_E.Text)

            '部署名称_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_DEPARTMENTNAME_L, filepath, txt_A_DepartmentName_L.Text)

            '役職名称_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POST_E, filepath, txt_A_Post_E.Text)

            '役職名称_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POST_L, filepath, txt_A_Post_L.Text)

            '承認者名称_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_E, filepath, txt_AuthorizerName_E.Text)

            '承認者名称_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, AUTHORIZERNAME_L, filepath, txt_AuthorizerName_L.Text)

            'Meail
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_MAIIL, filepath, txt_A_Mail.Text)

            'TelNo
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_TELNO, filepath, txt_A_TelNo.Text)

            'ExtensionNo
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_EXTENSIONNO, filepath, txt_A_ExtensionNo.Text)

            'PostalNo
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_POSTALNO, filepath, txt_A_PostalNo.Text)

            '国
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_COUNTRY, filepath, pul_A_Country.SelectedValue.ToString())

            '都道府県_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_PREFECTURES_E, filepath, txt_A_Prefectures_E.Text)

            '都道府県_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_PREFECTURES_L, filepath, txt_A_Prefectures_L.Text)

            '市区町村_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_E, filepath, txt_A_CitiesTownsVillages_E.Text)

            '市区町村_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_CITIESTOWNSVILLAGES_L, filepath, txt_A_CitiesTownsVillages_L.Text)

            '住所1_全角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_ADDRESS_E, filepath, txt_A_Address_E.Text)

            '住所1_半角
            P_FunclngWriterIni(C_A_A_DEVELOPSFORM, A_ADDRESS_L, filepath, txt_A_Address_L.Text)

        Catch ex As Exception
            ' Same handling as the publisher save, including an empty country selection that makes
            ' ToString throw partway through the writes.
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnARegistersFormClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' subBtnOKClick
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subBtnOKClick(sender As Object, e As EventArgs) Handles btn_OK.Click

        ' Confirms the dialog and pushes the names to A_BasicInfo before hiding.
        Loggers.Out().Info("subBtnOKClick(Object,EventArgs) start")

        Try
            ' Both restore helpers run before the text boxes are read below, so the header
            ' receives whatever they leave in the controls.
            subRestorePublishiInfo()

            subRestoreAuthorizerInfo()

            ' Passes the full-width and half-width pairs of the company, publisher and authorizer
            ' names, in that order, to A_BasicInfo for its header.
            A_BasicInfo.subSetHeadTitleInfo(txt_P_CompanyName_E.Text, txt_P_CompanyName_L.Text, txt_PublisherName_E.Text, txt_PublisherName_L.Text, txt_AuthorizerName_E.Text, txt_AuthorizerName_L.Text)

            ' Hide rather than Close keeps this instance and its field values for the next
            ' display; the VisibleChanged handler re-enables Owner as a result.
            Me.Hide()
            ' Owner must be set; with no owner this line throws, and the error message appears
            ' after the form is already hidden.
            Owner.BringToFront()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subBtnOKClick(Object,EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' KeyPress_Check半角数字
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNum(sender As Object, e As KeyPressEventArgs) _
            Handles txt_P_PostalNo.KeyPress, txt_P_ExtensionNo.KeyPress,
            txt_A_ExtensionNo.KeyPress, txt_A_PostalNo.KeyPress

        ' Serves the postal and extension number boxes of both groups; P_SubCheckNum receives the
        ' KeyPressEventArgs before the text box inserts the character.
        Loggers.Out().Info("subKeyPressCheckNum(Object,KeyPressEventArgs) start")

        Try
            P_SubCheckNum(e)
        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subKeyPressCheckNum(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' KeyPress_Check半角数字(+可)
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckNumPlus(sender As Object, e As KeyPressEventArgs) Handles txt_P_TelNo.KeyPress, txt_A_TelNo.KeyPress

        ' Same pattern for the two telephone boxes, using P_SubCheckNumPlus instead.
        Loggers.Out().Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) start")

        Try
            P_SubCheckNumPlus(e)
        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subKeyPressCheckNumPlus(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' KeyPress_Check半角英数記号
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subKeyPressCheckEngNum(sender As Object, e As KeyPressEventArgs) _
            Handles txt_P_CompanyID.KeyPress, txt_P_Mail.KeyPress, txt_A_Mail.KeyPress,
            txt_P_Prefectures_E.KeyPress, txt_PublisherName_E.KeyPress, txt_P_Post_E.KeyPress,
            txt_P_DepartmentName_E.KeyPress, txt_P_CompanyName_E.KeyPress, txt_P_CitiesTownsVillages_E.KeyPress,
            txt_P_Address_E.KeyPress, txt_A_Prefectures_E.KeyPress, txt_AuthorizerName_E.KeyPress,
            txt_A_Post_E.KeyPress, txt_A_CitiesTownsVillages_E.KeyPress, txt_A_DepartmentName_E.KeyPress,
            txt_A_Address_E.KeyPress

        ' Serves the company ID, both mail boxes and every full-width (_E) name and address box of
        ' both groups; the organization ID box is not hooked here.
        Loggers.Out().Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) start")

        Try
            ' The character check runs before the Enter check, and both get the same event
            ' arguments, so the Enter check sees whatever the first one left in them.
            P_SubCheckEngNum(e)
            P_SubCheckEnter(e)

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subKeyPressCheckEngNum(Object,KeyPressEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' FormClosing
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subAClientInfoFormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Intercepts every attempt to close the form.
        Loggers.Out().Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) start")

        Try
            ' Cancelling for every CloseReason keeps the form alive so it can be shown again; this
            ' path only ever hides it.
            e.Cancel = True
            ' Hiding first raises VisibleChanged, which re-enables Owner before the reflect
            ' helpers run.
            Me.Hide()

            ' Unlike OK, closing runs the reflect helpers and does not update A_BasicInfo's
            ' header.
            subReflectPublishInfo()

            subReflectAuthorizerInfo()

            Owner.BringToFront()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subAClientInfoFormClosing(Object,FormClosingEventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' 画面初期メソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subPublishAuthorizerInfoShown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Shown fires only the first time the form is displayed, so this restore runs once per
        ' instance; later displays after Hide go through VisibleChanged only.
        Loggers.Out().Info("subPublishAuthorizerInfoShown(Object, EventArgs) start")

        Try
            'ファイル情報を復元
            subRestorePublishiInfo()

            'ファイル情報を復元
            subRestoreAuthorizerInfo()

            'フォーカス設定
            btn_P_DevelopsForm.Focus()

        Catch ex As Exception
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subPublishAuthorizerInfoShown(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' Visibleメソッド
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subPublishAuthorizerVisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged

        Loggers.Out().Info("subPublishAuthorizerVisibleChanged(Object, EventArgs) start")

        Try
            ' Runs on every Show and Hide, including those done by OK and FormClosing.
            If (Me.Visible) Then
                ' Focus starts on the publisher load button each time the form becomes visible.
                Me.ActiveControl = btn_P_DevelopsForm
                ' A length of 0 at Text.Length only moves the caret to the end, for example to
                ' index 5 for a five-character ID, so that box has no selected text when focus
                ' reaches it.
                txt_P_OrganizationID.Select(txt_P_OrganizationID.Text.Length, 0)

            Else
                ' Re-enables the owner whenever this form is hidden; Owner must be set or this
                ' throws into the Catch.
                Owner.Enabled = True
            End If

        Catch ex As Exception
            ' Same logging and AE00198 message as the other handlers.
            Loggers.Out().Error(ex.ToString())
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            Loggers.Out().Info("subPublishAuthorizerVisibleChanged(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>
    ''' Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_CompanyName_E_Validated(sender As Object, e As EventArgs) Handles txt_P_CompanyName_E.Validated
        '開業者情報詳細.会社名称_全角
        txt_P_CompanyName_E.Text = txt_P_CompanyName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_CompanyName_L_Validated(sender As Object, e As EventArgs) Handles txt_P_CompanyName_L.Validated
        '開業者情報詳細.会社名称_半角
        txt_P_CompanyName_L.Text = txt_P_CompanyName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_DepartmentName_E_Validated(sender As Object, e As EventArgs) Handles txt_P_DepartmentName_E.Validated
        '開業者情報詳細.所属名称_全角
        txt_P_DepartmentName_E.Text = txt_P_DepartmentName_E.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' Validated
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_DepartmentName_L_Validated(sender As Object, e As EventArgs) Handles txt_P_DepartmentName_L.Validated
        '開業者情報詳細.所属名称_半角
        txt_P_DepartmentName_L.Text = txt_P_DepartmentName_L.Text.Replace(vbCrLf, String.Empty)
    End Sub

    ''' <summary>
    ''' KeyPress_CheckEnter
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_DepartmentName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_DepartmentName_L.KeyPress
        '開業者情報詳細.所属名称_半角
        P_SubCheckEnter(e)
    End Sub

    ''' <summary>
    ''' KeyPress_CheckEnter
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txt_P_CompanyName_L_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_P_CompanyName_L.KeyPress
        '開業者情報詳細.会社名称_半角
        P_SubCheckEnter(e)
    End Sub


End Class
