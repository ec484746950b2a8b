Imports Common
Imports System.Runtime.InteropServices
Imports System.IO


''' <summary>
''' Builds the Excel export of the ingredient list. subExcelOutput picks a template by UI language
''' and reshapes the second table of the given DataSet into the template's column layout. It then
''' derives substance mass and unit for each row, passes the settings and data to IMH01, and shows
''' it. NowTime and ReferenceNo are shared and write-only, so callers set them before the export;
''' otherwise both parts of the file name stay empty.
''' </summary>
Public Class IAB01Print
    ''' <summary>
    ''' Index of the check-box column in table 1. The export replaces it with a text column at the
    ''' same position.
    ''' </summary>
    Private Const C_COL_CHK As Integer = 15
    Private Const C_MIDDLE_FILE_NAME As String = "_List_IngredientInfo_"
    Private Const C_CHK As String = "CHK"
    Private Const C_TURE As String = "1"
    Private Const C_DATE_FORMAT As String = "yyyyMMdd"
    Private Const C_XLSX As String = ".xlsx"
    Private m_imh01 As IMH01

    '//////////////////////////////////
    Private Const C_MASS_SUBSTANCE As String = "質量（物質）"                       '質量（物質） 列名称
    Private Const C_UNIT_SUBSTANCE As String = "単位"                               '単位
    Private Const C_MASS_MATERIAL As String = "材質質量"                            '材質質量
    Private Const C_UNIT_MATERIAL As String = "材質単位"                            '材質単位
    Private Const C_RATE As String = "含有率"                                       '含有率
    '//////////////////////////////////

    '印刷日時文字列
    Private Shared strNowTime As String = String.Empty
    Private Shared strhakkoban As String = String.Empty
    Private Shared strConsolidatedVersion As String = String.Empty
    Private Shared strSubstanceVersion As String = String.Empty
    Private Shared strToolVersion As String = String.Empty
    ''' <summary>
    ''' 印刷日時文字列
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared WriteOnly Property NowTime() As String
        Set(value As String)
            strNowTime = value
        End Set
    End Property

    ''' <summary>
    ''' 発行版
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared WriteOnly Property ReferenceNo() As String
        Set(value As String)
            strhakkoban = value
        End Set
    End Property

    ''' <summary>
    ''' Excelファイル出力
    ''' </summary>
    ''' <param name="dsOutput">表示データセット</param>
    ''' <remarks></remarks>
    Public Shared Sub subExcelOutput(dsOutput As DataSet)
        CommonLog.Loggers.Out.Info("subExcelOutput(dsOutput) start")
        Try
            Dim strdir As String = String.Empty
            Dim strtempstr As String = String.Empty
            Dim strProcessId As String
            Dim CommonFileIo As CommonFileIo
            Dim intI As Integer
            Dim intT2 As Integer
            Dim intC2 As Integer
            Dim intRow As Integer
            Dim strEkiyuoDen As String
            Dim strYukouKaSou As String
            'EXCEL
            strdir = String.Empty
            strtempstr = String.Empty
            IMH01.subSetFormID("A_IngredientInfo")
            strdir = Path.Combine(CommonUtils.P_strIecArticleHomePath, "EXCEL")
            IMH01.subSetExcelTemplateFolder(strdir)
            ' Only Chinese, Japanese and English map to a template. For any other language
            ' strtempstr stays empty, and the existence check is made on the folder path alone.
            If CommonUtils.P_strLanName.Equals("Chinese") Then
                strtempstr = "A_IngredientInfo_Template_chn.xlsx"
            ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                strtempstr = "A_IngredientInfo_Template_jpn.xlsx"
            ElseIf CommonUtils.P_strLanName.Equals("English") Then
                strtempstr = "A_IngredientInfo_Template_eng.xlsx"
            End If
            'ファイル存在チェック
            CommonFileIo = New CommonFileIo
            'ファイルが存在しない場合、メッセージを表示する。
            If CommonFileIo.funcBoolExistsFile(Path.Combine(strdir, strtempstr)) = False Then
                '存在する場合、続ける。
                '無い場合、メッセージを表示する。
                CommonUtils.P_FuncMsgDisp("AE00077", 0, "")
                ' The export ends here after the message, and dsOutput has not been changed yet.
                Exit Sub
            End If

            IMH01.subSetExcelTemFileName(strtempstr)
            strProcessId = Process.GetCurrentProcess.Id
            IMH01.subSetExcelFolderPath(CommonUtils.P_strIecArticleHomePath)
            ' The name is the function ID + "_List_IngredientInfo_" + NowTime + "_" + ReferenceNo
            ' + ".xlsx". The same string is rebuilt for lbl_fileName below, so the two must change
            ' together.
            IMH01.subSetExcelFileName(CommonUtils.P_strFunctionIdNORREZA01 & C_MIDDLE_FILE_NAME & strNowTime & "_" & strhakkoban & C_XLSX)

            ' ヘッダーに”チェック”列を追加
            dsOutput.Tables(1).Columns.Add(C_CHK)

            With dsOutput.Tables(1)
                ' Column 15 of each row must hold a value that Convert.ToBoolean accepts. Checked
                ' rows get "1" in CHK, and unchecked rows leave it empty, so the exported column
                ' carries text instead of a Boolean.
                For intI = 0 To .Rows.Count - 1
                    If Convert.ToBoolean(.Rows(intI).Item(C_COL_CHK)) = True Then
                        .Rows(intI).Item(C_CHK) = C_TURE
                    End If
                Next
            End With

            ' 不要な列を削除
            dsOutput.Tables(1).Columns.RemoveAt(C_COL_CHK)


            ' チェックボックス列を前にずらす
            dsOutput.Tables(1).Columns(C_CHK).SetOrdinal(C_COL_CHK)


            ' Runs 39 times, each time dropping the current last column, so the 39 right-most
            ' columns are discarded.
            For intT2 = 0 To 38
                dsOutput.Tables(1).Columns.RemoveAt(dsOutput.Tables(1).Columns.Count - 1)
            Next


            For intC2 = 0 To 3
                ' Count - 4 is re-evaluated after each removal, so the four columns just before
                ' the last three are dropped and those three remain. With 30 columns, indexes 26,
                ' 25, 24 and 23 are removed in turn.
                dsOutput.Tables(1).Columns.RemoveAt(dsOutput.Tables(1).Columns.Count - 4)
            Next

            dsOutput.Tables(1).Columns.Add(C_UNIT_SUBSTANCE)
            dsOutput.Tables(1).Columns.Add(C_MASS_SUBSTANCE)

            ' Unit goes to 14 first, then mass is inserted at 14 ahead of it. That leaves mass at
            ' 14 and unit at 15, and the former columns from 14 on, including CHK, shift right by
            ' two.
            dsOutput.Tables(1).Columns(C_UNIT_SUBSTANCE).SetOrdinal(14)
            dsOutput.Tables(1).Columns(C_MASS_SUBSTANCE).SetOrdinal(14)

            For intRow = 0 To dsOutput.Tables(1).Rows.Count - 1

                If IsDBNull(dsOutput.Tables(1).Rows(intRow).Item(C_MASS_MATERIAL)) Then
                    strEkiyuoDen = String.Empty
                Else
                    strEkiyuoDen = dsOutput.Tables(1).Rows(intRow).Item(C_MASS_MATERIAL)
                End If

                If IsDBNull(dsOutput.Tables(1).Rows(intRow).Item(C_RATE)) Then
                    strYukouKaSou = String.Empty
                Else
                    strYukouKaSou = dsOutput.Tables(1).Rows(intRow).Item(C_RATE)
                End If

                ' Substance mass is material mass times content rate divided by 100, passed to
                ' CommonUtils.convertDecimalNumber with 1. For mass 20 and rate 5, the value
                ' passed is 1. Both strings must parse as Decimal; otherwise CDec throws, and the
                ' error goes back to the caller.
                If Not String.IsNullOrEmpty(strEkiyuoDen) AndAlso Not String.IsNullOrEmpty(strYukouKaSou) Then
                    dsOutput.Tables(1).Rows(intRow).Item(C_MASS_SUBSTANCE) = CommonUtils.convertDecimalNumber(CDec(CDec(strEkiyuoDen) * CDec(strYukouKaSou)) / 100, 1)
                End If

                If Not String.IsNullOrEmpty(strYukouKaSou) Then
                    ' The unit is copied from the material unit whenever a rate exists, even if no
                    ' mass could be computed.
                    dsOutput.Tables(1).Rows(intRow).Item(C_UNIT_SUBSTANCE) = dsOutput.Tables(1).Rows(intRow).Item(C_UNIT_MATERIAL)
                End If

            Next

            ' dsOutput is changed in place, so the caller's DataSet keeps the reshaped layout
            ' after the export.
            IMH01.subSetOutputDt(dsOutput)

            '確認画面に表示するファイル名の設定を行う。
            IMH01.lbl_fileName.Text = CommonUtils.P_strFunctionIdNORREZA01 & C_MIDDLE_FILE_NAME & strNowTime & "_" & strhakkoban & C_XLSX

            IMH01.subSetConsolidatedVer(CommonUtils.P_strConsolidatedVersion)
            IMH01.subSetSubstanceVer(CommonUtils.P_strSubStanceMaxVersion)
            IMH01.subSetToolVer("chemSHERPA-A1.07.00")
            IMH01.Show()


        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subExcelOutput(dsOutput) end")
        End Try
    End Sub

End Class
