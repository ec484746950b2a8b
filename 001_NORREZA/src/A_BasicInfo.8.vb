' Resets the basic-information screen and reads version numbers from the local SQLite database.
' The clear routines empty the publisher/authorizer and client inputs, both on this form and on
' the aPublishAuthorizerInfo and aClientInfo objects, and they also blank the cached country
' strings. The colour routines repaint those same controls: subClearColor handles the form and
' then calls subPClearColor and subCClearColor in that order, and subProductClearColor resets the
' spread sheet cells. blnAreaCleaeFlg is shared state that lets a caller skip clearing the
' publisher area checkboxes for one call to subPClear. The two version functions share the sqlite
' field: each creates its own helper, opens it and closes it in Finally.
Imports System.Data.SQLite
Imports FarPoint.Win.Spread
Imports Common.ComCConstNORREZA

Partial Public Class A_BasicInfo
    Inherits System.Windows.Forms.Form

#Region "定数定義"


#End Region

#Region "プロパティ"
    '公開者/許可者情報

    '依頼者情報

    'SQLiteDBHelper

    '共通サブファイル.vb

    '公開者国名格納

    '許可者国名格納

    '依頼者国名格納

    'エリア部分クリアフラグ
#End Region

    ''' <summary>
    ''' 公開者情報クリア関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPClear()
        ' Empties the publisher-side basic fields on the form and every publisher and authorizer
        ' detail field on aPublishAuthorizerInfo, resets both country lists and their cached
        ' strings, and unticks the six area checkboxes only when blnAreaCleaeFlg allows it.
        Common.CommonLog.Loggers.Out().Info("subPClear() start")

        '基本情報クリア
        Me.txt_P_ReferenceNo.Clear()                    '参照番号(公開者)
        Me.txt_P_CreationDate.Clear()                   '作成日
        Me.txt_ApprovalDate.Clear()                     '承認日
        Me.txt_P_CompanyName_E.Clear()                  '会社名(英語)
        Me.txt_P_CompanyName_L.Clear()                  '会社名(現地語)
        Me.txt_PublisherName_E.Clear()                  '公開者(英語)
        Me.txt_PublisherName_L.Clear()                  '公開者(現地語)
        Me.txt_PublishComment_E.Clear()                 'コメント(英語)
        Me.txt_PublishComment_L.Clear()                 'コメント(現地語)
        Me.txt_AuthorizerName_E.Clear()                 '許可者氏名(英語)
        Me.txt_AuthorizerName_L.Clear()                 '許可者氏名(現地語)

        ' A caller that sets blnAreaCleaeFlg to False just before calling this keeps the current
        ' area ticks while every other field is emptied.
        If (blnAreaCleaeFlg) Then
            '該当エリアのチェック状態をクリア
            Me.chk_P_Eria_1.Checked = False                 '含浸
            Me.chk_P_Eria_2.Checked = False                 '表面
            Me.chk_P_Eria_3.Checked = False                 '銅箔エリア
            Me.chk_P_Eria_4.Checked = False                 '金めっき(コンタクトエリア)
            Me.chk_P_Eria_5.Checked = False                 '金めっき以外
            Me.chk_P_Eria_6.Checked = False                 'ベアラミネート材料
        End If
        ' The flag is set back to True at once, so suppression lasts for exactly one call; the
        ' next call clears the area boxes unless the caller sets False again.
        blnAreaCleaeFlg = True

        '公開者情報クリア
        aPublishAuthorizerInfo.txt_P_OrganizationID.SelectedIndex = 0 '組織ID
        aPublishAuthorizerInfo.txt_P_CompanyID.Clear()          '会社ID
        aPublishAuthorizerInfo.txt_P_CompanyName_E.Clear()      '会社名(英語)
        aPublishAuthorizerInfo.txt_P_CompanyName_L.Clear()      '会社名(現地語)
        aPublishAuthorizerInfo.txt_P_DepartmentName_E.Clear()   '部署(英語)
        aPublishAuthorizerInfo.txt_P_DepartmentName_L.Clear()   '部署(現地語)
        aPublishAuthorizerInfo.txt_P_Post_E.Clear()             '肩書(英語)
        aPublishAuthorizerInfo.txt_P_Post_L.Clear()             '肩書(現地語)
        aPublishAuthorizerInfo.txt_PublisherName_E.Clear()      '公開者(英語)
        aPublishAuthorizerInfo.txt_PublisherName_L.Clear()      '公開者(現地語)
        aPublishAuthorizerInfo.txt_P_Mail.Clear()               'E-mail
        aPublishAuthorizerInfo.txt_P_TelNo.Clear()              'TEL No
        aPublishAuthorizerInfo.txt_P_ExtensionNo.Clear()        '内線No
        aPublishAuthorizerInfo.txt_P_PostalNo.Clear()           '郵便番号
        aPublishAuthorizerInfo.txt_P_Prefectures_E.Clear()      '都道府県/州等(英語)
        aPublishAuthorizerInfo.txt_P_Prefectures_L.Clear()      '都道府県/州等(現地語)
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.Clear() '市区町村(英語)
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.Clear() '市区町村(現地語)
        aPublishAuthorizerInfo.txt_P_Address_E.Clear()          '詳細住所(英語)
        aPublishAuthorizerInfo.txt_P_Address_L.Clear()          '詳細住所(現地語)
        aPublishAuthorizerInfo.txt_A_DepartmentName_E.Clear()   '部署(英語)
        aPublishAuthorizerInfo.txt_A_DepartmentName_L.Clear()   '部署(現地語)
        aPublishAuthorizerInfo.txt_A_Post_E.Clear()             '肩書(英語)
        aPublishAuthorizerInfo.txt_A_Post_L.Clear()             '肩書(現地語)
        aPublishAuthorizerInfo.txt_AuthorizerName_E.Clear()     '許可者(英語)
        aPublishAuthorizerInfo.txt_AuthorizerName_L.Clear()     '許可者(現地語)
        aPublishAuthorizerInfo.txt_A_Mail.Clear()               'E-mail
        aPublishAuthorizerInfo.txt_A_TelNo.Clear()              'TEL No
        aPublishAuthorizerInfo.txt_A_ExtensionNo.Clear()        '内線No
        aPublishAuthorizerInfo.txt_A_PostalNo.Clear()           '郵便番号
        aPublishAuthorizerInfo.txt_A_Prefectures_E.Clear()      '都道府県/州等(英語)
        aPublishAuthorizerInfo.txt_A_Prefectures_L.Clear()      '都道府県/州等(現地語)
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.Clear() '市区町村(英語)
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.Clear() '市区町村(現地語)
        aPublishAuthorizerInfo.txt_A_Address_E.Clear()          '詳細住所(英語)
        aPublishAuthorizerInfo.txt_A_Address_L.Clear()          '詳細住所(現地語)

        '国コンボボックス
        aPublishAuthorizerInfo.pul_P_Country.SelectedValue = String.Empty
        ' The form-level cached country values are blanked together with the combo selections, so
        ' neither keeps the previous country.
        aPublishAuthorizerInfo.pul_A_Country.SelectedValue = String.Empty

        strPCountry = String.Empty
        strACountry = String.Empty

        Common.CommonLog.Loggers.Out().Info("subPClear() end")
    End Sub

    ''' <summary>
    ''' 依頼者情報クリア関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCClear()
        ' Client counterpart of subPClear, with one difference: the six client area checkboxes are
        ' always unticked, because no flag guards them.
        Common.CommonLog.Loggers.Out().Info("subCClear() start")

        'プロパティクリア
        Me.txt_C_ReferenceNo.Clear() '参照番号(依頼者)
        Me.txt_RequestDate.Clear() '依頼日
        Me.txt_ReplyDeadLine.Clear() '回答期限
        Me.txt_C_Message.Checked = False '連絡事項
        Me.txt_C_CompanyName_E.Clear() '会社名(英語)
        Me.txt_C_CompanyName_L.Clear() '会社名(現地語)
        Me.txt_ClientName_E.Clear() '依頼者(英語)
        Me.txt_ClientName_L.Clear() '依頼者(現地語)
        Me.txt_ClientComment_E.Clear() 'コメント(英語)
        Me.txt_ClientComment_L.Clear() 'コメント(現地語)

        Me.chk_C_Eria_1.Checked = False '含浸
        Me.chk_C_Eria_2.Checked = False '表面
        Me.chk_C_Eria_3.Checked = False '銅箔エリア
        Me.chk_C_Eria_4.Checked = False '金めっき(コンタクトエリア)
        Me.chk_C_Eria_5.Checked = False '金めっき以外
        Me.chk_C_Eria_6.Checked = False 'ベアラミネート材料

        ' Selecting index 0 moves the organization list back to its first entry, so the list must
        ' hold at least one item when this runs.
        aClientInfo.txt_C_OrganizationID.SelectedIndex = 0 '組織ID
        aClientInfo.txt_C_CompanyID.Clear() '会社ID
        aClientInfo.txt_C_CompanyName_E.Clear() '会社名(英語)
        aClientInfo.txt_C_CompanyName_L.Clear() '会社名(現地語)
        aClientInfo.txt_C_DepartmentName_E.Clear() '部署(英語)
        aClientInfo.txt_C_DepartmentName_L.Clear() '部署(現地語)
        aClientInfo.txt_C_Post_E.Clear() '肩書(英語)
        aClientInfo.txt_C_Post_L.Clear() '肩書(現地語)
        aClientInfo.txt_ClientName_E.Clear() '依頼者(英語)
        aClientInfo.txt_ClientName_L.Clear() '依頼者(現地語)
        aClientInfo.txt_C_Mail.Clear() 'E-mail
        aClientInfo.txt_C_TelNo.Clear() 'TEL No
        aClientInfo.txt_C_ExtensionNo.Clear() '内線No
        aClientInfo.txt_C_PostalNo.Clear() '郵便番号
        aClientInfo.txt_C_Prefectures_E.Clear() '都道府県/州等(英語)
        aClientInfo.txt_C_Prefectures_L.Clear() '都道府県/州等(現地語)
        aClientInfo.txt_C_CitiesTownsVillages_E.Clear() '市区町村(英語)
        aClientInfo.txt_C_CitiesTownsVillages_L.Clear() '市区町村(現地語)
        aClientInfo.txt_C_Address_E.Clear() '詳細住所(英語)
        aClientInfo.txt_C_Address_L.Clear() '詳細住所(現地語)

        aClientInfo.P_pul_C_Country.SelectedValue = String.Empty

        ' The cached client country is blanked together with the combo so both agree after the
        ' reset.
        strCCountry = String.Empty

        Common.CommonLog.Loggers.Out().Info("subCClear() end")
    End Sub

    ''' <summary>
    ''' 背景色クリア関数
    ''' </summary>
    ''' <remarks>
    ''' 引数1：なし
    ''' </remarks>
    Private Sub subClearColor()
        ' Repaints the form's publisher and client fields with their default background colours,
        ' then calls the two object-level helpers. Fixed fields become white, and the company,
        ' publisher, authorizer and client name fields get C_COLOR_219.
        Common.CommonLog.Loggers.Out().Info("subClearColor() start")

        '基本情報色クリア
        Me.txt_P_ReferenceNo.BackColor = Color.White                        '参照番号(公開者)
        Me.txt_P_CreationDate.BackColor = Color.White                       '作成日
        Me.txt_ApprovalDate.BackColor = Color.White                         '承認日
        Me.txt_PublishComment_E.BackColor = Color.White                     'コメント(英語)
        Me.txt_PublishComment_L.BackColor = Color.White                     'コメント(現地語)

        Me.lbl_P_Eria_Group.BackColor = Color.White                       '該当エリア
        Me.chk_P_Eria_1.BackColor = Color.White                       '含浸
        Me.chk_P_Eria_2.BackColor = Color.White                       '表面
        Me.chk_P_Eria_3.BackColor = Color.White                       '銅箔エリア
        Me.chk_P_Eria_4.BackColor = Color.White                       '金めっき(コンタクトエリアのみ)
        Me.chk_P_Eria_5.BackColor = Color.White                       '金めっき以外
        Me.chk_P_Eria_6.BackColor = Color.White                       'ベアラミネート材料

        ' The name fields always get C_COLOR_219, not white, in both the publisher block and
        ' either client branch.
        Me.txt_P_CompanyName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '会社名(英語)
        Me.txt_P_CompanyName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '会社名(現地語)
        Me.txt_PublisherName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '公開者(英語)
        Me.txt_PublisherName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '公開者(現地語)
        Me.txt_AuthorizerName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219        '許可者氏名(英語)
        Me.txt_AuthorizerName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219        '許可者氏名(現地語)

        ' When chk_ClientInfoInputted is ticked, the client reference, dates, message and comment
        ' turn white and only the names keep C_COLOR_219. When it is not ticked, every client
        ' field on the form gets C_COLOR_219.
        If Me.chk_ClientInfoInputted.Checked Then
            Me.txt_C_ReferenceNo.BackColor = Color.White     '参照番号(依頼者)
            Me.txt_RequestDate.BackColor = Color.White       '依頼日
            Me.txt_ReplyDeadLine.BackColor = Color.White     '回答期限
            Me.lbl_C_Message_Null.BackColor = Color.White    '連絡事項
            Me.txt_C_Message.BackColor = Color.White         '連絡事項
            Me.txt_C_CompanyName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219            '会社名(英語)
            Me.txt_C_CompanyName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219            '会社名(現地語)
            Me.txt_ClientName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219               '依頼者(英語)
            Me.txt_ClientName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219               '依頼者(現地語)
            Me.txt_ClientComment_E.BackColor = Color.White   'コメント(英語)
            Me.txt_ClientComment_L.BackColor = Color.White   'コメント(現地語)
        Else
            Me.txt_C_ReferenceNo.BackColor = Common.ComCConstNORREZA.C_COLOR_219           '参照番号(依頼者)
            Me.txt_RequestDate.BackColor = Common.ComCConstNORREZA.C_COLOR_219             '依頼日
            Me.txt_ReplyDeadLine.BackColor = Common.ComCConstNORREZA.C_COLOR_219           '回答期限
            Me.lbl_C_Message_Null.BackColor = Common.ComCConstNORREZA.C_COLOR_219          '連絡事項
            Me.txt_C_Message.BackColor = Common.ComCConstNORREZA.C_COLOR_219               '連絡事項
            Me.txt_C_CompanyName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '会社名(英語)
            Me.txt_C_CompanyName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219         '会社名(現地語)
            Me.txt_ClientName_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219            '依頼者(英語)
            Me.txt_ClientName_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219            '依頼者(現地語)
            Me.txt_ClientComment_E.BackColor = Common.ComCConstNORREZA.C_COLOR_219            'コメント(英語)
            Me.txt_ClientComment_L.BackColor = Common.ComCConstNORREZA.C_COLOR_219            'コメント(現地語)
        End If

        ' Both helpers run on every call, whatever chk_ClientInfoInputted says, so the controls on
        ' aPublishAuthorizerInfo and aClientInfo always end up white.
        subPClearColor() '公開者情報クリア関数

        subCClearColor() '依頼者情報クリア関数

        Common.CommonLog.Loggers.Out().Info("subClearColor() end")

    End Sub

    ''' <summary>
    ''' 公開者情報背景色クリア関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subPClearColor()
        ' Sets every publisher and authorizer detail control on aPublishAuthorizerInfo to white
        ' without conditions. It covers the organization selector and text fields that subPClear
        ' empties, but not the two country combos.
        Common.CommonLog.Loggers.Out().Info("subPClearColor() start")

        '公開者情報クリア関数
        aPublishAuthorizerInfo.txt_P_OrganizationID.BackColor = Color.White        '組織ID
        aPublishAuthorizerInfo.txt_P_CompanyID.BackColor = Color.White       '会社ID
        aPublishAuthorizerInfo.txt_P_CompanyName_E.BackColor = Color.White  '会社名(英語)
        aPublishAuthorizerInfo.txt_P_CompanyName_L.BackColor = Color.White  '会社名(現地語)
        aPublishAuthorizerInfo.txt_P_DepartmentName_E.BackColor = Color.White  '部署(英語)
        aPublishAuthorizerInfo.txt_P_DepartmentName_L.BackColor = Color.White   '部署(現地語)
        aPublishAuthorizerInfo.txt_P_Post_E.BackColor = Color.White  '肩書(英語)
        aPublishAuthorizerInfo.txt_P_Post_L.BackColor = Color.White       '肩書(現地語)
        aPublishAuthorizerInfo.txt_PublisherName_E.BackColor = Color.White   '公開者(英語)
        aPublishAuthorizerInfo.txt_PublisherName_L.BackColor = Color.White   '公開者(現地語)
        aPublishAuthorizerInfo.txt_P_Mail.BackColor = Color.White   'E-mail
        aPublishAuthorizerInfo.txt_P_TelNo.BackColor = Color.White    'TEL No
        aPublishAuthorizerInfo.txt_P_ExtensionNo.BackColor = Color.White    '内線No
        aPublishAuthorizerInfo.txt_P_PostalNo.BackColor = Color.White    '郵便番号
        aPublishAuthorizerInfo.txt_P_Prefectures_E.BackColor = Color.White   '都道府県/州等(英語)
        aPublishAuthorizerInfo.txt_P_Prefectures_L.BackColor = Color.White   '都道府県/州等(現地語)
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_E.BackColor = Color.White    '市区町村(英語)
        aPublishAuthorizerInfo.txt_P_CitiesTownsVillages_L.BackColor = Color.White    '市区町村(現地語)
        aPublishAuthorizerInfo.txt_P_Address_E.BackColor = Color.White    '詳細住所(英語)
        aPublishAuthorizerInfo.txt_P_Address_L.BackColor = Color.White       '詳細住所(現地語)
        aPublishAuthorizerInfo.txt_A_DepartmentName_E.BackColor = Color.White       '部署(英語)
        aPublishAuthorizerInfo.txt_A_DepartmentName_L.BackColor = Color.White       '部署(現地語)
        aPublishAuthorizerInfo.txt_A_Post_E.BackColor = Color.White       '肩書(英語)
        aPublishAuthorizerInfo.txt_A_Post_L.BackColor = Color.White       '肩書(現地語)
        aPublishAuthorizerInfo.txt_AuthorizerName_E.BackColor = Color.White       '許可者(英語)
        aPublishAuthorizerInfo.txt_AuthorizerName_L.BackColor = Color.White       '許可者(現地語)
        aPublishAuthorizerInfo.txt_A_Mail.BackColor = Color.White       'E-mail
        aPublishAuthorizerInfo.txt_A_TelNo.BackColor = Color.White       'TEL No
        aPublishAuthorizerInfo.txt_A_ExtensionNo.BackColor = Color.White       '内線No
        aPublishAuthorizerInfo.txt_A_PostalNo.BackColor = Color.White       '郵便番号
        aPublishAuthorizerInfo.txt_A_Prefectures_E.BackColor = Color.White       '都道府県/州等(英語)
        aPublishAuthorizerInfo.txt_A_Prefectures_L.BackColor = Color.White       '都道府県/州等(現地語)
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_E.BackColor = Color.White       '市区町村(英語)
        aPublishAuthorizerInfo.txt_A_CitiesTownsVillages_L.BackColor = Color.White       '市区町村(現地語)
        aPublishAuthorizerInfo.txt_A_Address_E.BackColor = Color.White       '詳細住所(英語)
        aPublishAuthorizerInfo.txt_A_Address_L.BackColor = Color.White       '詳細住所(現地語)

        Common.CommonLog.Loggers.Out().Info("subPClearColor() end")
    End Sub

    ''' <summary>
    ''' 依頼者情報背景色クリア関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subCClearColor()
        ' Sets every client detail control on aClientInfo to white without conditions, including
        ' the organization selector but not the country combo.
        Common.CommonLog.Loggers.Out().Info("subCClearColor() start")

        '依頼者情報クリア関数
        aClientInfo.txt_C_OrganizationID.BackColor = Color.White        '組織ID
        aClientInfo.txt_C_CompanyID.BackColor = Color.White       '会社ID
        aClientInfo.txt_C_CompanyName_E.BackColor = Color.White  '会社名(英語)
        aClientInfo.txt_C_CompanyName_L.BackColor = Color.White  '会社名(現地語)
        aClientInfo.txt_C_DepartmentName_E.BackColor = Color.White  '部署(英語)
        aClientInfo.txt_C_DepartmentName_L.BackColor = Color.White   '部署(現地語)
        aClientInfo.txt_C_Post_E.BackColor = Color.White  '肩書(英語)
        aClientInfo.txt_C_Post_L.BackColor = Color.White       '肩書(現地語)
        aClientInfo.txt_ClientName_E.BackColor = Color.White   '依頼者(英語)
        aClientInfo.txt_ClientName_L.BackColor = Color.White   '依頼者(現地語)
        aClientInfo.txt_C_Mail.BackColor = Color.White   'E-mail
        aClientInfo.txt_C_TelNo.BackColor = Color.White    'TEL No
        aClientInfo.txt_C_ExtensionNo.BackColor = Color.White    '内線No
        aClientInfo.txt_C_PostalNo.BackColor = Color.White    '郵便番号
        aClientInfo.txt_C_Prefectures_E.BackColor = Color.White   '都道府県/州等(英語)
        aClientInfo.txt_C_Prefectures_L.BackColor = Color.White   '都道府県/州等(現地語)
        aClientInfo.txt_C_CitiesTownsVillages_E.BackColor = Color.White    '市区町村(英語)
        aClientInfo.txt_C_CitiesTownsVillages_L.BackColor = Color.White    '市区町村(現地語)
        aClientInfo.txt_C_Address_E.BackColor = Color.White    '詳細住所(英語)
        aClientInfo.txt_C_Address_L.BackColor = Color.White       '詳細住所(現地語)

        Common.CommonLog.Loggers.Out().Info("subCClearColor() end")
    End Sub

    '''Sub Name       :   subProductClearColor
    '''Overview       :   購入明細クリア
    '''Arguments      :   
    '''Returns        :   
    Private Sub subProductClearColor()
        ' Removes any per-cell background colour from the spread sheet by giving each cell its
        ' column's colour again.
        Common.CommonLog.Loggers.Out().Info("subProductClearColor() start")

        Dim intRowIndex As Integer
        Dim intColIndex As Integer

        ' Both loops run over the sheet's current size. For example, 3 rows and 5 columns make 15
        ' assignments, and a sheet with zero rows makes none.
        For intRowIndex = 0 To BasicSpread_Sheet.RowCount - 1
            For intColIndex = 0 To BasicSpread_Sheet.ColumnCount - 1

                ' Copying the column's own BackColor into the cell keeps each column's styling
                ' after the reset, where a single fixed colour would flatten it.
                BasicSpread_Sheet.Cells(intRowIndex, intColIndex).BackColor = BasicSpread_Sheet.Columns(intColIndex).BackColor
            Next
        Next

        Common.CommonLog.Loggers.Out().Info("subProductClearColor() end")
    End Sub

    '一時ファイルを削除
    Private Sub subDelTempFile()

        ' Calls comFileIo.funcBoolRemoveAll on the temp path with True; the Boolean result is not
        ' checked. Any exception is passed on to the caller, and Finally still writes the end log
        ' line.
        Try
            Common.CommonLog.Loggers.Out().Info("subDelTempFile() start")
            comFileIo.funcBoolRemoveAll(Common.ComCConstNORREZA.P_strTempPath, True)
        Catch ex As Exception

            Throw ex
        Finally
            Common.CommonLog.Loggers.Out().Info("subDelTempFile() end")
        End Try

    End Sub

    '前世代のバージョンを取得します
    Private Function funcStrGetVer() As String

        ' Opens the database, runs C_VERGET_SQL with no parameters and copies columns 0 to 5 of
        ' each row into the CommonUtils version properties. Column 0 is also returned. Every row
        ' overwrites the previous values, so the last row read wins. If no row comes back, the
        ' function returns an empty string and leaves the properties unchanged.
        Dim strRES As String
        Dim aDR As SQLiteDataReader = Nothing

        Try
            Common.CommonLog.Loggers.Out().Info("funcGetVer() start")

            strRES = String.Empty

            ' sqlite is a class field, not a local. funcStrGetOtherVer assigns the same field, so
            ' each function replaces the other's helper and then closes it.
            sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)

            sqlite.subOpenDB()

            ' An empty parameter array is passed because C_VERGET_SQL is run with no parameters.
            Dim aParam() As SQLiteParameter = {}

            sqlite.subExecuteReader(C_VERGET_SQL, aParam, aDR)

            While (aDR.Read)
                ' Columns map by position: 0 is the consolidated version, 1 substance, 2 area, 3
                ' IEC substance list, 4 material and 5 MIEC relation. Reordering the query's
                ' select list would silently swap these.
                strRES = aDR(0)
                Common.CommonUtils.P_strConsolidatedVersion = aDR(0)
                Common.CommonUtils.P_strAreaVersion = aDR(2)
                Common.CommonUtils.P_strSubStanceMaxVersion = aDR(1)
                Common.CommonUtils.P_IECSubStanceListMaxVersion = aDR(3)
                Common.CommonUtils.P_MaterialMaxVersion = aDR(4)
                Common.CommonUtils.P_MIECRelationMaxVersion = aDR(5)
            End While

        Catch ex As Exception

            Throw ex
        Finally
            ' The reader is closed before the connection, and each close is guarded because an
            ' exception may come before either object exists.
            If aDR IsNot Nothing Then aDR.Close()
            If sqlite IsNot Nothing Then sqlite.subCloseDB()
            ' Logs the returned version. If nothing was read, the text after RETURN= is empty.
            Common.CommonLog.Loggers.Out().Info("funcGetVer() end RETURN=" + strRES)
        End Try
        Return strRES
    End Function

    ''' <summary>
    ''' バージョンより前バージョンを取得します
    ''' </summary>
    ''' <param name="strAllVer">[I/String]今のバージョン</param>
    ''' <returns></returns>
    ''' <remarks>バージョン取得ロジック
    ''' strReturn(0):材料の前バージョン
    ''' strReturn(1):有害物質の前バージョン</remarks>
    Private Function funcStrGetOtherVer(strAllVer As String) As String()
        ' strReturn(2) gives three elements, indexes 0 to 2. Only 0 and 1 are ever filled, so
        ' index 2 is always Nothing.
        Dim strReturn(2) As String

        Try

            Common.CommonLog.Loggers.Out().Info("funcStrGetotherVer() start")

            ''データベース操作のインスタンスを作る
            sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)

            ''データベースを開く
            sqlite.subOpenDB()

            Dim aRows As DataRow()
            Dim dt_VerCheck As New DataTable
            ' Loads the whole result of C_ALLVERGET_SQL into a DataTable with no parameters, then
            ' filters it in memory instead of in SQL.
            sqlite.subExecuteDataTable(C_ALLVERGET_SQL, Nothing, dt_VerCheck)
            ' DataTable.Select keeps only rows whose VER_ALL equals strAllVer exactly.
            aRows = dt_VerCheck.Select("VER_ALL ='" & strAllVer & "'")

            ' Only a single match fills the array. With zero rows, or with duplicate VER_ALL rows,
            ' both entries stay Nothing and the caller gets an array of three Nothing values.
            If aRows.Length = 1 Then
                ' Convert.ToString turns DBNull into an empty string. A NULL VER_M_IEC_RELATION
                ' therefore becomes "0.00.00", while a NULL VER_M_SUBSTANCE comes back as an empty
                ' string with no default.
                strReturn(0) = Convert.ToString(aRows(0).Item("VER_M_IEC_RELATION"))
                If String.IsNullOrEmpty(strReturn(0)) Then
                    strReturn(0) = "0.00.00"
                End If
                strReturn(1) = Convert.ToString(aRows(0).Item("VER_M_SUBSTANCE"))
            End If

            ' The Return happens inside Try, but Finally still runs, so the database is closed
            ' before the caller receives the array.
            Return strReturn

        Catch ex As Exception

            Throw ex
        Finally
            'データベースを閉じる
            If sqlite IsNot Nothing Then sqlite.subCloseDB()
            ' The end line is written whether the lookup succeeded or threw, so start and end
            ' entries in the log always come in pairs.
            Common.CommonLog.Loggers.Out().Info("funcStrGetotherVer() end")
        End Try

    End Function

End Class
