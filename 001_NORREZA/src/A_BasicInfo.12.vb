' Checks the client-information fields on the aClientInfo form and collects one error per failed
' check, each field being checked in a fixed order. Each check reads a TextBox's Text and passes
' it to a CommonUtils test. On failure, it passes a message code, strCFormName, "-", the field's
' label text and dtError to P_SubSetMsg, then calls P_SubSetErrorColor on that TextBox. Checks do
' not stop at the first failure, so the caller's dtError gathers every problem across the form in
' one pass. Log lines mark the start and end of subCFormChk.
Option Explicit On

Imports Common
Imports Common.CommonLog
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "メンバー定数/変数"
#End Region

#Region "C振込元情報チェック"
    ' 機能      :会社情報のチェック
    ' 返り値    :なし
    ' 機能説明  :会社情報チェック
    ' 備考      :
    Private Sub subCFormChk(ByRef dtError As DataTable)
        'メソッド名をログに出力する
        Loggers.Out().Info("subCFormChk(DataTable) start")

        '会社ID
        If Not CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_CompanyID, TextBox).Text, 20) Then
            'AE00216:は半角数字20桁以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00216", strCFormName, "-", aClientInfo.lbl_C_CompanyID.Text, dtError)
            ' The company ID has no required check, so this test and the next one run even when
            ' the box is empty; the test is called with a limit of 20.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_CompanyID)
        End If

        ' This is a separate If from the previous test, so a company ID that fails both adds two
        ' messages for the same label and is coloured twice.
        If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_CompanyID, TextBox).Text) = False Then
            'AE00228:に全角が含まれています。半角で入力してください。
            CommonUtils.P_SubSetMsg("AE00228", strCFormName, "-", aClientInfo.lbl_C_CompanyID.Text, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_CompanyID)
        End If

        '部門名(英語)
        If CommonUtils.P_FuncNullChk(CType(aClientInfo.txt_C_DepartmentName_E, TextBox).Text) = False Then
            'AE00019:を入力してください。
            CommonUtils.P_SubSetMsg("AE00019", strCFormName, "-", aClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)
            ' Required fields use If/Else: when the null check fails, the Else branch is skipped,
            ' so an empty value produces only AE00019 and never the limit or half-width messages
            ' as well.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_DepartmentName_E)
        Else
            ' Inside the Else branch the limit test and the half-width test are independent Ifs,
            ' so a non-empty department name can add both AE00129 and AE00189.
            If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_DepartmentName_E, TextBox).Text, 128) = False Then
                'AE00129:は文字（全角、半角）128文字以内で入力してください。
                CommonUtils.P_SubSetMsg("AE00129", strCFormName, "-", aClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_DepartmentName_E)
            End If

            '全角チェック
            If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_DepartmentName_E, TextBox).Text) = False Then
                'AE00189:に全角が含まれています。
                CommonUtils.P_SubSetMsg("AE00189", strCFormName, "-", aClientInfo.lbl_C_DepartmentName.Text & strlblEn, dtError)
                ' Each English-variant message joins the shared label with strlblEn, and each
                ' local variant joins it with strlblLocal. This keeps errors on the two boxes that
                ' share lbl_C_DepartmentName apart in dtError.
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_DepartmentName_E)
            End If
        End If

        '部門名(ローカル)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_DepartmentName_L, TextBox).Text, 128) = False Then
            'AE00130:はローカル言語128文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00130", strCFormName, "-", aClientInfo.lbl_C_DepartmentName.Text & strlblLocal, dtError)
            ' The local department name gets only a limit test of 128: it has no required check
            ' and no half-width check.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_DepartmentName_L)
        End If

        '役職(英語)
        If CommonUtils.P_FuncNullChk(CType(aClientInfo.txt_C_Post_E, TextBox).Text) = False Then
            'AE00020:を入力してください。
            CommonUtils.P_SubSetMsg("AE00020", strCFormName, "-", aClientInfo.lbl_C_Post.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Post_E)
        Else
            ' The English post reuses the required-then-Else pattern of the department name, but
            ' with a limit of 64.
            If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Post_E, TextBox).Text, 64) = False Then
                'AE00131:は文字（全角、半角）64文字以内で入力してください。
                CommonUtils.P_SubSetMsg("AE00131", strCFormName, "-", aClientInfo.lbl_C_Post.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Post_E)
            End If

            '全角チェック
            If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_Post_E, TextBox).Text) = False Then
                'AE00190:に全角が含まれています。
                CommonUtils.P_SubSetMsg("AE00190", strCFormName, "-", aClientInfo.lbl_C_Post.Text & strlblEn, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Post_E)
            End If
        End If

        '役職(ローカル)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Post_L, TextBox).Text, 64) = False Then
            'AE00132:はローカル言語64文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00132", strCFormName, "-", aClientInfo.lbl_C_Post.Text & strlblLocal, dtError)
            ' The local post mirrors the local department name, with only a limit test of 64.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Post_L)
        End If

        'メール
        If CommonUtils.P_FuncNullChk(CType(aClientInfo.txt_C_Mail, TextBox).Text) = False Then
            'AE00021:を入力してください。
            CommonUtils.P_SubSetMsg("AE00021", strCFormName, "-", aClientInfo.lbl_C_Mail.Text, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Mail)
        Else
            ' Mail is required and then tested against a limit of 128 and the half-width check.
            ' Both tests run only when the null check has passed.
            If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Mail, TextBox).Text, 128) = False Then
                'AE00133:は文字（全角、半角）128文字以内で入力してください。
                CommonUtils.P_SubSetMsg("AE00133", strCFormName, "-", aClientInfo.lbl_C_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Mail)
            End If

            '全角チェック
            If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_Mail, TextBox).Text) = False Then
                'AE00229:に全角が含まれています。半角英数字のみで入力してください。
                CommonUtils.P_SubSetMsg("AE00229", strCFormName, "-", aClientInfo.lbl_C_Mail.Text, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Mail)
            End If
        End If

        '電話番号
        If CommonUtils.P_FuncNullChk(CType(aClientInfo.txt_C_TelNo, TextBox).Text) = False Then
            'AE00022:を入力してください。
            CommonUtils.P_SubSetMsg("AE00022", strCFormName, "-", aClientInfo.lbl_C_TelNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_TelNo)
        Else
            ' The telephone number limit is 32, and this test runs only for a non-empty value.
            If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_TelNo, TextBox).Text, 32) = False Then
                'AE00134:は文字（全角、半角）32文字以内で入力してください。
                CommonUtils.P_SubSetMsg("AE00134", strCFormName, "-", aClientInfo.lbl_C_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_TelNo)
            End If

            ' The telephone number uses P_FuncblnCheckCode instead of the half-width check used
            ' for mail. It sits in the Else branch, so an empty number never reaches it.
            If CommonUtils.P_FuncblnCheckCode(CType(aClientInfo.txt_C_TelNo, TextBox).Text) = False Then
                'AE00230:に使用可能でない文字が含まれています。
                CommonUtils.P_SubSetMsg("AE00230", strCFormName, "-", aClientInfo.lbl_C_TelNo.Text, dtError)
                CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_TelNo)
            End If
        End If

        '内線番号
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_ExtensionNo, TextBox).Text, 32) = False Then
            'AE00135:は半角数字32桁以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00135", strCFormName, "-", aClientInfo.lbl_C_ExtensionNo.Text, dtError)
            ' The extension number is not required, so both of its tests run whatever the box
            ' holds; its limit is 32.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_ExtensionNo)
        End If

        ' The extension and postal numbers use P_FuncblnCheckNumber as their second test, where
        ' the English text fields use P_FuncCheckAllHalf. The two number fields use different
        ' message codes: AE00231 here and AE00232 for the postal number.
        If CommonUtils.P_FuncblnCheckNumber(CType(aClientInfo.txt_C_ExtensionNo, TextBox).Text) = False Then
            'AE00231:に英数字以外の文字が含まれています。
            CommonUtils.P_SubSetMsg("AE00231", strCFormName, "-", aClientInfo.lbl_C_ExtensionNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_ExtensionNo)
        End If

        '郵便番号
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_PostalNo, TextBox).Text, 16) = False Then
            'AE00136:は半角数字16桁以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00136", strCFormName, "-", aClientInfo.lbl_C_PostalNo.Text, dtError)
            ' The postal number follows the extension-number pattern with a limit of 16, and again
            ' has no required check.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_PostalNo)
        End If

        If CommonUtils.P_FuncblnCheckNumber(CType(aClientInfo.txt_C_PostalNo, TextBox).Text) = False Then
            'AE00232:に英数字以外の文字が含まれています。
            CommonUtils.P_SubSetMsg("AE00232", strCFormName, "-", aClientInfo.lbl_C_PostalNo.Text, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_PostalNo)
        End If

        '都道府県(英語)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Prefectures_E, TextBox).Text, 64) = False Then
            'AE00138:は文字（全角、半角）64文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00138", strCFormName, "-", aClientInfo.lbl_C_Prefectures.Text & strlblEn, dtError)
            ' From here the address parts are optional. Each English box gets a limit test and
            ' then a half-width test, both always run, so a value that fails both adds two
            ' messages.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Prefectures_E)
        End If

        '全角チェック
        If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_Prefectures_E, TextBox).Text) = False Then
            'AE00191:に全角が含まれています。
            CommonUtils.P_SubSetMsg("AE00191", strCFormName, "-", aClientInfo.lbl_C_Prefectures.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Prefectures_E)
        End If

        '都道府県(ローカル)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Prefectures_L, TextBox).Text, 64) = False Then
            'AE00139:はローカル言語64文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00139", strCFormName, "-", aClientInfo.lbl_C_Prefectures.Text & strlblLocal, dtError)
            ' The local prefecture box is tested only against a limit of 64.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Prefectures_L)
        End If

        '市区町村(英語)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_CitiesTownsVillages_E, TextBox).Text, 128) = False Then
            'AE00140:は文字（全角、半角）128文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00140", strCFormName, "-", aClientInfo.lbl_C_CitiesTownsVillages.Text & strlblEn, dtError)
            ' Cities, towns and villages use a limit of 128 for both the English and the local
            ' box, twice the prefecture limit.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_CitiesTownsVillages_E)
        End If

        '全角チェック
        If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_CitiesTownsVillages_E, TextBox).Text) = False Then
            'AE00192:に全角が含まれています。
            CommonUtils.P_SubSetMsg("AE00192", strCFormName, "-", aClientInfo.lbl_C_CitiesTownsVillages.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_CitiesTownsVillages_E)
        End If

        '市区町村(ローカル)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_CitiesTownsVillages_L, TextBox).Text, 128) = False Then
            'AE00141:はローカル言語128文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00141", strCFormName, "-", aClientInfo.lbl_C_CitiesTownsVillages.Text & strlblLocal, dtError)
            ' The local city box is tested only against its limit of 128.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_CitiesTownsVillages_L)
        End If

        '番地(英語)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Address_E, TextBox).Text, 32) = False Then
            'AE00142:は文字（全角、半角）32文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00142", strCFormName, "-", aClientInfo.lbl_C_Address.Text & strlblEn, dtError)
            ' The street address has the smallest address limit, 32, for both the English and the
            ' local box.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Address_E)
        End If

        '全角チェック
        If CommonUtils.P_FuncCheckAllHalf(CType(aClientInfo.txt_C_Address_E, TextBox).Text) = False Then
            'AE00193:に全角が含まれています。
            CommonUtils.P_SubSetMsg("AE00193", strCFormName, "-", aClientInfo.lbl_C_Address.Text & strlblEn, dtError)
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Address_E)
        End If

        '番地(ローカル)
        If CommonUtils.P_FuncTrussNumChk(CType(aClientInfo.txt_C_Address_L, TextBox).Text, 32) = False Then
            'AE00143:はローカル言語32文字以内で入力してください。
            CommonUtils.P_SubSetMsg("AE00143", strCFormName, "-", aClientInfo.lbl_C_Address.Text & strlblLocal, dtError)
            ' This is the last check. Results reach the caller only through the rows passed to
            ' dtError and through the colours set on the failing boxes; the sub returns nothing.
            CommonUtils.P_SubSetErrorColor(aClientInfo.txt_C_Address_L)
        End If

        'メソッド名をログに出力する
        Loggers.Out().Info("subCFormChk(DataTable) end")
    End Sub
#End Region

End Class
