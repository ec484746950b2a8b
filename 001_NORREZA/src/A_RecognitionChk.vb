' A dialog owned by an A_BasicInfo form. Its output button writes one XML file for each checked
' row of the owner's spread sheet, packs the files into a .shai archive at a path the user picks,
' and marks those rows as output. Load fixes the window style and applies translated texts. The
' output handler reads publisher, base, confirmer and client data from the owner once, before the
' row loop. Each checked row then gets its XML file built in the temp path, copied into a work
' folder and, when the INI flag is "0", schema-checked. All file and folder names in one click
' share a single timestamp.
Imports System.IO
Imports Common

Public Class A_RecognitionChk
    Inherits System.Windows.Forms.Form

#Region "定数定義"

    ''--Load---
    '連番(XML1)
    Private Const C_STATUS_XML_1 As String = "1"
    '出力済
    Private Const C_STATUS_OUTPUT As String = "5"

#End Region

#Region "変数定義"

    ''ラベルマネージャー変数
    Dim comLanguage As CommonLanguageManager

    'A_BasicInfoクラス変数
    Dim aBasicInfo As A_BasicInfo

    '共通IO変数
    Dim comFileIo As New CommonFileIo

#End Region

#Region "定数定義"

    Private Const C_IEC As String = ".xml"
    Private Const C_SHAI As String = ".shai"
    Private Const C_UNDERSCORE As String = "_"
    ''' <summary>
    ''' Together with C_LINE this builds the save dialog filter "*.shai|*.shai".
    ''' </summary>
    Private Const C_STAR As String = "*"
    Private Const C_LINE As String = "|"

    ''' <summary>
    ''' Fourteen digits from year to second, so two clicks within the same second produce the same
    ''' names.
    ''' </summary>
    Private Const C_FORMART_DATE As String = "yyyyMMddHHmmss"
    ''' <summary>
    ''' Pads the one-based row number to three digits: sheet row index 4 becomes "005".
    ''' </summary>
    Private Const C_FORMART_NO As String = "000"

    Private Const C_LIST As String = "List"

#End Region


    ''' <summary>
    ''' Lets the owner form set or read the authorizer labels shown on this dialog.
    ''' </summary>
    Public Property P_lbl_Authorizer_Name_E As String
        Get
            Return lbl_Authorizer_Name_E.Text
        End Get
        Set(value As String)
            lbl_Authorizer_Name_E.Text = value
        End Set
    End Property

    Public Property P_lbl_Authorizer_Name_L As String
        Get
            Return lbl_Authorizer_Name_L.Text
        End Get
        Set(value As String)
            lbl_Authorizer_Name_L.Text = value
        End Set
    End Property

    ''' <summary>A_RecognitionChkのLoad処理</summary>
    ''' <remarks></remarks>
    Private Sub A_RecognitionChk_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        CommonLog.Loggers.Out.Info("subLoad() start")

        Try
            'タブバーの非表示
            FormBorderStyle = FormBorderStyle.FixedSingle

            '最大化ボタンの非表示
            MaximizeBox = False

            '言語セット
            subSetLanguage()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)

            ' Load reports the failure here rather than rethrowing it, so errors raised by
            ' subSetLanguage end at this handler.
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")

        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try
    End Sub

    ''' <summary>A_BasicInfo 見直し</summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub subBtnOutputClick(sender As Object, e As EventArgs) Handles btn_Output.Click
        ' Serves as the work folder name and as the default archive name in the save dialog.
        Dim strFileName As String

        Try
            CommonLog.Loggers.Out.Info("subBtnOutputClick(Object, EventArgs) start")

            '処理が終わるまでボタンを選択不能にする
            CommonUtils.P_SubDisable(Me)

            Dim strDatetime As String = String.Empty

            '①発行者情報記録シートのデータをXML出力
            Dim struPublisherInfo As New CommonXMLFileNORREZA.struPublisherInfo

            ' Captured once and reused for the work folder, the archive name and every XML file
            ' name. The owner then fills the publisher info, whose 整理番号 also goes into
            ' strFileName.
            strDatetime = Now.ToString(C_FORMART_DATE)

            'A_BasicInfoの画面制御（最初に画面表示、言語切り替え、検品エラーの場合、'諸事情の関係でXML出力タイミングが一番遅くなる）
            DirectCast(Me.Owner, A_BasicInfo).subSetPublishXML(struPublisherInfo)

            ''処理番号（MD + yyyyMMddHHmmss）
            strFileName = CommonUtils.P_strFunctionIdNORREZA01 + C_UNDERSCORE + struPublisherInfo.整理番号 + C_UNDERSCORE + strDatetime


            ' The work folder is the temp path plus function id, 整理番号 and timestamp joined by
            ' underscores. It is created and then emptied, so files left from a run with the same
            ' name do not reach the archive.
            Dim strTempOutFilePath As String = Path.Combine(ComCConstNORREZA.P_strTempPath, strFileName)

            'フォルダ作成
            comFileIo.funcBoolCreateFolder(strTempOutFilePath)

            'フォルダ内部ファイルを削除
            comFileIo.funcBoolRemoveAll(strTempOutFilePath, False)

            ''Step5対応 出力場所指定
            Dim strOutPath As String
            ' Suggests strFileName plus ".shai" under C_SAVE_PATH. An empty return is treated as
            ' the user cancelling.
            strOutPath = CommonFileIo.funcStrSaveDialog(ComCConstNORREZA.C_SAVE_PATH, strFileName + C_SHAI, String.Empty, C_STAR + C_SHAI + C_LINE + C_STAR + C_SHAI)

            'Step5対応 キャンセルの場合処理を中止する
            If String.IsNullOrEmpty(strOutPath) Then
                ' The Finally block still runs after this early exit and re-enables the controls;
                ' the work folder created above is left in place. A disabled form does not close
                ' under Mono: enabled first.
                CommonUtils.P_SubEnable(Me)
                Me.Close()
                Exit Sub
            End If

            ' The base info holds the current language and a client-input flag: "1" when the
            ' owner's checkbox is checked, otherwise "0".
            Dim struBaseInfo As New CommonXMLFileNORREZA.struBaseInfo

            struBaseInfo.言語フラグ = CommonUtils.P_strLanName

            '依頼者(Client)の情報入力済みかをチェックする
            If DirectCast(Me.Owner, A_BasicInfo).chk_ClientInfoInputted.Checked Then
                struBaseInfo.依頼者情報入力フラグ = "1"
            Else
                struBaseInfo.依頼者情報入力フラグ = "0"
            End If

            ' The confirmer and client info are filled once here and shared by every row written
            ' in the loop.
            Dim struConfirmerInfo As New CommonXMLFileNORREZA.struConfirmerInfo
            DirectCast(Me.Owner, A_BasicInfo).subSetAuthorizerXML(struConfirmerInfo)

            Dim struClientInfo As New CommonXMLFileNORREZA.struClientInfo
            DirectCast(Me.Owner, A_BasicInfo).subSetClientXML(struClientInfo)

            Dim strErrerCode As String = String.Empty
            Dim strOutputXMLCheckFlag As String = String.Empty

            ' The flag is read from the XMLValidationChk key of Article.INI. The schema check
            ' further down runs only when it equals "0".
            Dim strIniFilePath = CommonUtils.P_strIecArticleHomePath + "Article.INI"

            'IAAパス＋Article.INI → XMLValidationChk
            CommonUtils.P_FuncIniGetIniValue("XMLValidationChk", "XMLValidationChk", strIniFilePath, strOutputXMLCheckFlag)

            ''②製品情報記録シートのデータをXML出力
            For i = 0 To DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.RowCount - 1

                '「選択」にチェックが付いていることを確認！！！

                If Not String.IsNullOrEmpty(DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 0).Value) Then
                    ' A row is processed only when column 0 is non-empty and its value converts to
                    ' True; empty cells are skipped before that conversion.
                    If DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 0).Value Then

                        ' Column 21 holds the path of the row's XML file from an earlier pass, and
                        ' column 4 supplies the product part of the new file name.
                        Dim annuTime As String = (DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 21).Value)

                        Dim excelFileName As String = (DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 4).Value)

                        ' For sheet row index 2 this gives function id, "_", timestamp, "_", the
                        ' result of P_StrProductAfterNm on column 4, "_003.xml".
                        Dim strXmlFileName As String = CommonUtils.P_strFunctionIdNORREZA01 + C_UNDERSCORE + strDatetime + C_UNDERSCORE + CommonUtils.P_StrProductAfterNm(excelFileName) + C_UNDERSCORE + (i + 1).ToString(C_FORMART_NO) + C_IEC

                        DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 27).Value = C_STATUS_XML_1

                        Dim P_dtProdutct As New CommonDataSet.ProductDataTableDataTable

                        'Product側のXML出力項目をセットする
                        Dim P_drProduct As CommonDataSet.ProductDataTableRow = P_dtProdutct.NewProductDataTableRow
                        ' The owner copies sheet row i into a fresh product row, which is later
                        ' used by funcblnSetProductInfo.
                        DirectCast(Me.Owner, A_BasicInfo).subSetProductXML(P_drProduct, i)

                        ' A full write happens only for a row with no recorded path. A row that
                        ' already has one keeps its file, which the Set calls below update section
                        ' by section.
                        If String.IsNullOrEmpty(annuTime) Then

                            annuTime = Path.Combine(ComCConstNORREZA.P_strTempPath, strXmlFileName)

                            ' When a file with this name already exists it is neither recreated
                            ' nor recorded in column 21, but it is still written below.
                            If comFileIo.funcBoolExistsFile(annuTime) = False Then
                                '出力先にファイルを作成！（Temp配下固定でファイルcreate）拡張子xml
                                File.Create(annuTime).Close()

                                DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 21).Value = annuTime
                            End If

                            ' On failure the message is shown and the handler leaves. Rows handled
                            ' earlier keep their statuses, no archive is made, and Finally
                            ' re-enables the controls.
                            If CommonXMLFileNORREZA.funcblnWriteXml(annuTime, struBaseInfo, struClientInfo, struConfirmerInfo, struPublisherInfo, P_drProduct, Nothing, Nothing, strErrerCode) = False Then
                                CommonUtils.P_FuncMsgDisp(strErrerCode, 0, "")
                                Exit Sub
                            End If

                        End If

                        'structure構造（3.1章　出力XML構造）
                        '①構造情報：BaseInfo
                        '装置(Client)側が発行(Publish)した依頼者情報をXMLに記録する
                        If CommonXMLFileNORREZA.funcblnSetBaseInfo(annuTime, strErrerCode) = False Then
                            CommonUtils.P_FuncMsgDisp(strErrerCode, 0, "")
                            Exit Sub
                        End If

                        '②構造情報：ConfirmerInfo
                        '鑑定者(Confirmer)の情報をXMLに記録する
                        If CommonXMLFileNORREZA.funcblnSetConfirmerInfo(annuTime, struPublisherInfo, struConfirmerInfo, strErrerCode) = False Then
                            CommonUtils.P_FuncMsgDisp(strErrerCode, 0, "")
                            Exit Sub
                        End If

                        '③構造情報：ClientInfo
                        '装置(Client)が定型子の破損をチェックする時に必要な情報をXMLに記録する
                        If CommonXMLFileNORREZA.funcblnSetClientInfo(annuTime, struBaseInfo, struClientInfo, struPublisherInfo, strErrerCode) = False Then
                            CommonUtils.P_FuncMsgDisp(strErrerCode, 0, "")
                            Exit Sub
                        End If

                        DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 27).Value = C_STATUS_XML_1

                        '④構造情報：ProdauctInfo
                        '製品情報記録シートのデータをXML出力
                        If CommonXMLFileNORREZA.funcblnSetProductInfo(annuTime, P_drProduct, strErrerCode) = False Then
                            CommonUtils.P_FuncMsgDisp(strErrerCode, 0, "")
                            Exit Sub
                        End If

                        ' The copy takes the timestamped name, so a row reusing an older path from
                        ' column 21 still appears in the archive under this run's name.
                        comFileIo.funcCopyFile(annuTime, Path.Combine(strTempOutFilePath, strXmlFileName))

                        'Step5対応
                        If "0".Equals(strOutputXMLCheckFlag) Then
                            ' The check runs on the file after it has been copied into the work
                            ' folder. A failure exits before compression, so no archive is
                            ' produced.
                            If Not CommonXMLFileNORREZA.funcblnSchemaCheck(annuTime) Then
                                CommonUtils.P_FuncMsgDisp("AE00233", 0, "")
                                Exit Sub
                            End If
                        End If

                        ' Reached only after every step for the row has succeeded. Rows that are
                        ' not checked keep their earlier status.
                        DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 22).Value = C_STATUS_OUTPUT
                        DirectCast(Me.Owner, A_BasicInfo).BasicSpread_Sheet.Cells(i, 17).Value = DirectCast(Me.Owner, A_BasicInfo).funcOutputInfo(C_STATUS_OUTPUT)

                    End If
                End If

            Next

            '④縮小版IAAファイルを圧縮する
            '　NORREZA（受入・分析記録台帳）ファイルを圧嗿し、選択されたフォルダに保存する機能を実装する｡NORREZA_MD02_yyyyMMddHHmmss.shaiを作成し、選択されたフォルダに保存する。

            CommonCompressFiles.subCompressed(strTempOutFilePath, strOutPath)

            'WorkFolder削除
            comFileIo.funcBoolRemoveAll(strTempOutFilePath, True)

            ' Reached only when every checked row succeeded, the work folder was compressed to
            ' strOutPath and then removed.
            CommonUtils.P_FuncMsgDisp("AI00002", 0, "")

            CommonUtils.P_SubEnable(Me)
            ' Controls are re-enabled before closing; Finally enables them a second time after the
            ' form closes.
            Me.Close()

        Catch ex As Exception

            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally

            '処理が終わるとボタンを選択可にする
            CommonUtils.P_SubEnable(Me)

            CommonLog.Loggers.Out.Info("subBtnOutputClick(Object, EventArgs) end")
        End Try

    End Sub

    ''' <summary>A_BasicInfo 見直し</summary>
    ''' <param name="sender">Object</param>
    ''' <param name="e">EventArgs</param>
    ''' <remarks></remarks>
    Private Sub subBtnCancelClick(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Try
            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) start")

            ' Cancelling closes the dialog without writing any file or changing the owner's sheet.
            Me.Close()

        Catch ex As Exception

            CommonLog.Loggers.Out.Error(ex.ToString)

            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
        Finally

            CommonLog.Loggers.Out.Info("subBtnCancelClick(Object, EventArgs) end")
        End Try
    End Sub

    ''' <summary>言語変換処理</summary>
    ''' <remarks></remarks>
    Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")
        Try
            ''ラベルマネージャーのインスタンス生成
            comLanguage = New CommonLanguageManager()

            ''語学マネージャーにより言語変換
            comLanguage.subTranslateForm(Me)

            ' The window title comes from the "lbl_Title1" entry of this form rather than from the
            ' automatic form translation.
            Me.Text = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")

            '諸事情の関係で言語が適用しない部分手動調整
            Dim lbl_NoBlame_Info_1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_1", "")
            Dim lbl_NoBlame_Info_2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_2", "")
            Dim lbl_NoBlame_Info_3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_3", "")
            Dim lbl_NoBlame_Info_4 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_4", "")
            Dim lbl_NoBlame_Info_5 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_5", "")
            Dim lbl_NoBlame_Info_6 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_6", "")
            Dim lbl_NoBlame_Info_7 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_7", "")
            Dim lbl_NoBlame_Info_8 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_NoBlame_Info_8", "")

            ' Joins the texts in the order 1, 2, 8, 5, 6, with a blank line after 1 and after 2
            ' and single line breaks after that.
            lbl_NoBlame_Info.Text = lbl_NoBlame_Info_1 & Environment.NewLine & Environment.NewLine & lbl_NoBlame_Info_2 + Environment.NewLine + Environment.NewLine + lbl_NoBlame_Info_8 + Environment.NewLine + lbl_NoBlame_Info_5 & Environment.NewLine & lbl_NoBlame_Info_6
            ' Fonts are applied after all texts are set, so the translated texts are shown in the
            ' font it selects.
            CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            ' Passes the error up to the Load handler, which logs it and shows the error message.
            Throw ex

        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

End Class
