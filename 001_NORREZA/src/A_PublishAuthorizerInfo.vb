' Declares one part of a Windows Forms form class. It covers the override that disposes the form's
' designer component container, the custom text boxes and labels that event handlers can bind to,
' a set of string keys, and the fields holding the language manager, file I/O helper, version text
' and two info records. Several of the keys are the name of a text box with its txt_ prefix
' removed, such as "A_Prefectures_E" for txt_A_Prefectures_E. Other parts of the class use these
' declarations; this part holds no logic of its own beyond disposal.
Imports Common
Imports Common.CommonConst
Imports Common.FileConst
Imports Common.CommonConst.LANGUAGEDIV
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class A_PublishAuthorizerInfo
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws, so the form's own resources are still released.
        Try
            ' Managed components are released only when disposing is True, which is the explicit
            ' Dispose path. The Nothing check covers a container that was never assigned.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base class is disposed last, after the form's own components, so the child
            ' resources go before the parent that owns them.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class attach to these controls'
    ''' events with Handles clauses. Friend makes the controls reachable from anywhere in the same
    ''' assembly.
    ''' </summary>
    Friend WithEvents txt_P_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_P_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_P_Address_L As Common.CustomTextBox
    Friend WithEvents txt_A_Prefectures_L As Common.CustomTextBox
    Friend WithEvents txt_A_Address_E As Common.CustomTextBox
    Friend WithEvents txt_AuthorizerName_E As Common.CustomTextBox
    Friend WithEvents txt_A_DepartmentName_E As Common.CustomTextBox
    Friend WithEvents txt_A_Post_E As Common.CustomTextBox
    Friend WithEvents txt_A_CitiesTownsVillages_L As Common.CustomTextBox
    Friend WithEvents txt_A_Address_L As Common.CustomTextBox
    Friend WithEvents txt_A_ExtensionNo As Common.CustomTextBox
    Friend WithEvents txt_A_TelNo As Common.CustomTextBox
    Friend WithEvents txt_A_Prefectures_E As Common.CustomTextBox
    Friend WithEvents txt_A_PostalNo As Common.CustomTextBox
    Friend WithEvents txt_AuthorizerName_L As Common.CustomTextBox
    Friend WithEvents txt_A_DepartmentName_L As Common.CustomTextBox
    Friend WithEvents txt_A_Post_L As Common.CustomTextBox
    Friend WithEvents txt_A_Mail As Common.CustomTextBox
    Friend WithEvents txt_A_CitiesTownsVillages_E As Common.CustomTextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    '*******************************************************************************
    '* 定数定義
    '*******************************************************************************
#Region "定数定義"
    ''' <summary>
    ''' These two keys differ only in their P_ or A_ letter, which matches the way the keys below
    ''' are split into a P_ group and an A_ group.
    ''' </summary>
    Private Const C_A_P_DEVELOPSFORM As String = "A_P_DevelopsForm"
    Private Const C_A_A_DEVELOPSFORM As String = "A_A_DevelopsForm"
    'テキストボックス
    Private Const P_ORGANIZATIONID As String = "P_OrganizationID"
    ''' <summary>
    ''' Most keys come in _E and _L pairs for the same item, for example P_CompanyName_E and
    ''' P_CompanyName_L. A change to one side of a pair usually needs the same change to the other
    ''' side.
    ''' </summary>
    Private Const P_COMPANYID As String = "P_CompanyID"
    Private Const P_COMPANYNAME_E As String = "P_CompanyName_E"
    Private Const P_COMPANYNAME_L As String = "P_CompanyName_L"
    Private Const P_DEPARTMENTNAME_E As String = "P_DepartmentName_E"
    Private Const P_DEPARTMENTNAME_L As String = "P_DepartmentName_L"
    Private Const P_POST_E As String = "P_Post_E"
    Private Const P_POST_L As String = "P_Post_L"
    Private Const PUBLISHERNAME_E As String = "PublisherName_E"
    Private Const PUBLISHERNAME_L As String = "PublisherName_L"
    ''' <summary>
    ''' String comparison is exact, so this spelling must stay as written wherever the key is
    ''' compared or looked up.
    ''' </summary>
    Private Const P_MAIIL As String = "P_Maiil"
    Private Const P_TELNO As String = "P_TelNo"
    Private Const P_EXTENSIONNO As String = "P_ExtensionNo"
    Private Const P_POSTALNO As String = "P_PostalNo"
    Private Const P_COUNTRY As String = "P_Country"
    Private Const P_PREFECTURES_E As String = "P_Prefectures_E"
    Private Const P_PREFECTURES_L As String = "P_Prefectures_L"
    Private Const P_CITIESTOWNSVILLAGES_E As String = "P_CitiesTownsVillages_E"
    Private Const P_CITIESTOWNSVILLAGES_L As String = "P_CitiesTownsVillages_L"
    Private Const P_ADDRESS_E As String = "P_Address_E"
    Private Const P_ADDRESS_L As String = "P_Address_L"
    ''' <summary>
    ''' The A_ keys mirror the P_ keys item for item, such as post, mail, telephone, postal number,
    ''' country and address parts, but this group has no organization or company entries.
    ''' </summary>
    Private Const A_DEPARTMENTNAME_E As String = "A_DepartmentName_E"
    Private Const A_DEPARTMENTNAME_L As String = "A_DepartmentName_L"
    Private Const A_POST_E As String = "A_Post_E"
    Private Const A_POST_L As String = "A_Post_L"
    Private Const AUTHORIZERNAME_E As String = "AuthorizerName_E"
    Private Const AUTHORIZERNAME_L As String = "AuthorizerName_L"
    Private Const A_MAIIL As String = "A_Maiil"
    Private Const A_TELNO As String = "A_TelNo"
    Private Const A_EXTENSIONNO As String = "A_ExtensionNo"
    Private Const A_POSTALNO As String = "A_PostalNo"
    Private Const A_COUNTRY As String = "A_Country"
    Private Const A_PREFECTURES_E As String = "A_Prefectures_E"
    Private Const A_PREFECTURES_L As String = "A_Prefectures_L"
    Private Const A_CITIESTOWNSVILLAGES_E As String = "A_CitiesTownsVillages_E"
    Private Const A_CITIESTOWNSVILLAGES_L As String = "A_CitiesTownsVillages_L"
    Private Const A_ADDRESS_E As String = "A_Address_E"
    Private Const A_ADDRESS_L As String = "A_Address_L"

#End Region
    '*******************************************************************************
    '* メンバー変数宣言
    '*******************************************************************************
#Region "メンバー変数宣言"
    Private comLanguage As CommonLanguageManager

    Private comFileIo As CommonFileIo

    'ファイルバージョン
    Private strVer As String

#End Region

    '報誌情報
    Private stru_PublishiInfo As struPublishInfo
    '許諾者情報
    Private stru_AuthorizerInfo As struAuthorizerInfo
End Class
