' Prepares and opens the IMH01 form, which turns a DataSet into a language-specific Excel report.
' Callers set the shared NowTime and ReferenceNo properties first, because subExcelOutput reads
' those values into the output file name. The sub then selects a template for the current language
' and stops with message AE00078 if that template file is missing. Otherwise it gives the form a
' per-process temp folder, a file name, the data and several version strings, and then shows the
' form.
Imports System.IO

Public Class IAC01Print

    ''' <summary>出力ファイル名　中間部分作成用文字列</summary>
    Private Const C_MIDDLE_FILE_NAME = "_List_RegulationInfo_"
    ''' <summary>テンポラリー1 </summary>
    Private Const cstr_TEMP As String = "Temp"

    ''' <summary>テンポラリー2 </summary>
    Private Const cstr_TEMP1 As String = "Temp1"
    ''' <summary>時間形式</summary>
    Private Const cstrFORMAT As String = "yyyyMMdd"
    ''' <summary>エクセルExtension</summary>
    Private Const C_XLSX As String = ".xlsx"
    ''' <summary>帳票ID（IAC01）</summary>
    Private Const cstrA_REGULATION As String = "A_Regulation"
    Private objImh01 As IMH01

    ''' <summary>
    ''' These values are shared, so a value set once stays in effect for every later export until it
    ''' is overwritten. If it is never set, the name segment is empty.
    ''' </summary>
    Private Shared strNowTime As String = String.Empty
    Private Shared strhakkoban As String = String.Empty

    ''' <summary>
    ''' This property is write-only, and only subExcelOutput reads the value, so it must be assigned
    ''' before that call.
    ''' </summary>
    Public Shared WriteOnly Property NowTime As String
        Set(value As String)
            strNowTime = value
        End Set
    End Property
    Public Shared WriteOnly Property ReferenceNo As String
        Set(value As String)
            strhakkoban = value
        End Set
    End Property

    ''' <summary>
    ''' エクセル出力
    ''' </summary>
    ''' <param name="dsOutput">出力データセット</param>
    ''' <remarks></remarks>
    ''' <history>
    ''' <hr />
    ''' <para> 2016/03/02 ： 新規作成 </para>
    ''' </history>
    Public Shared Sub subExcelOutput(ByVal dsOutput As DataSet)
        Common.CommonLog.Loggers.Out().Info("subExcelOutput(dsOutput) start")
        Try
            Dim strExcelPath As String = String.Empty
            Dim strTemp As String = String.Empty
            Dim strTemplateFilePath As String = String.Empty
            Dim strExcelTemplatePath As String = String.Empty

            'IMH01画面にフォーム名を設定します
            IMH01.subSetFormID(cstrA_REGULATION)

            'Excelテンプレートのパスをセットします。
            strExcelTemplatePath = Path.Combine(Common.CommonUtils.P_strIecArticleHomePath, "EXCEL")
            'IMH01画面にExcelテンプレートのパスを設定します
            IMH01.subSetExcelTemplateFolder(strExcelTemplatePath)

            '言語に応じて、エクセルテンプレート名称を取得します
            If Common.CommonUtils.P_strLanName.Equals("Chinese") Then
                strTemplateFilePath = "A_Regulation_Template_chn.xlsx"
            ElseIf Common.CommonUtils.P_strLanName.Equals("Japanese") Then
                strTemplateFilePath = "A_Regulation_Template_jpn.xlsx"
            ElseIf Common.CommonUtils.P_strLanName.Equals("English") Then
                strTemplateFilePath = "A_Regulation_Template_eng.xlsx"
            End If

            Dim objCommonFileIo As New Common.CommonFileIo
            ' When the check fails, the form has already received its form ID and template folder
            ' but is never shown.
            If Not objCommonFileIo.funcBoolExistsFile(System.IO.Path.Combine(strExcelTemplatePath, strTemplateFilePath)) Then
                'テンプレートファイルが存在しない場合、メッセージを表示します
                Common.CommonUtils.P_FuncMsgDisp("AE00078", 0, "")
                Exit Sub
            End If

            'IMH01画面にエクセルテンプレートファイル名を設定します
            IMH01.subSetExcelTemFileName(strTemplateFilePath)

            'Excel出力するためのテンポラリーフォルダパスを取得します。
            strTemp = System.Diagnostics.Process.GetCurrentProcess.Id

            'IMH01画面のエクセル出力用"一時保存先"パスを設定します
            IMH01.subSetExcelFolderPath(Path.Combine(Common.CommonUtils.P_strIecArticleHomePath, cstr_TEMP1, cstr_TEMP & strTemp))
            'IMH01画面にEXCEL出力ファイル名を入力する
            IMH01.subSetExcelFileName(Common.CommonUtils.P_strFunctionIdNORREZA01 & C_MIDDLE_FILE_NAME & strNowTime & "_" & strhakkoban & C_XLSX)
            'IMH01画面にEXCEL出力データを設定します
            IMH01.subSetOutputDt(dsOutput)
            'IMH01画面にEXCEL出力ファイル名を表示します
            IMH01.lbl_fileName.Text = Common.CommonUtils.P_strFunctionIdNORREZA01 & C_MIDDLE_FILE_NAME & strNowTime & "_" & strhakkoban & C_XLSX
            'IMH01画面に統合バージョンを設定します
            IMH01.subSetConsolidatedVer(Common.CommonUtils.P_strConsolidatedVersion)
            'IMH01画面に物質バージョンを設定します
            IMH01.subSetSubstanceVer(Common.CommonUtils.P_strSubStanceMaxVersion)
            'IMH01画面にツールバージョンを設定します
            IMH01.subSetToolVer("chemSHERPA-A1.07.00")
            'IMH01画面を開く
            IMH01.Show()
        Catch ex As Exception
            ' The Finally block still writes the end log before the exception reaches the caller.
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out().Info("subExcelOutput(dsOutput) end")
        End Try
    End Sub

End Class
