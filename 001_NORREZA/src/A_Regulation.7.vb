' Loads area regulation rows and material rows from the SQLite database, converts each area row
' into the regulation list, and sets the form text for the current language. subSetPageParams
' calls InitializeComponent, so it must run before anything touches the form's controls; it also
' stores the version, parent key and area text. The area load binds the selected area IDs through
' funcBuildAreaIdParams and leaves areaInfoDataTable sorted. subInitRegulatiojnDataGrid walks that
' table in order, writes a tab-separated conversion log to strLogFilePath, passes each row to one
' of the conversion routines and then rebuilds the page list. subSetLanguage creates the shared
' comLanguage manager, which subSetOthersLan reuses for the title, list labels and regulation
' names.
Option Explicit On
Option Strict On

Imports Common
Imports System.Text
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.SQLite
Imports GrapeCity.Win.Editors
Imports GrapeCity.Win.Input
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model

Partial Public Class A_Regulation
    Inherits System.Windows.Forms.Form

#Region "   定数"
#End Region

#Region "  定数  "

#End Region
#Region "   変数定義 "

    '------------------一覧表ローカル　STR---------------------
    '

#End Region

#Region " 一覧表　データ変換処理"

    ''' <summary>
    ''' 規制一覧のデータを変換の処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subInitRegulatiojnDataGrid()
        'Loggerクラス
        CommonLog.Loggers.Out.Info("subInitRegulatiojnDataGrid() start")
        ' Every path, including the early exit on a bad denominator and the Catch, runs inside
        ' this Try, so the Finally block writes the method-end log line every time.
        Try
            ' The decision time is cleared and the status set to "3" at the start of every run,
            ' even when there are no area rows to convert.
            txt_DecisionTime.Text = String.Empty
            _streRegulationStatus = "3"
            'EXCLUDED組成変換リスト作成
            CommonUtils.convertExcludedList = CommonUtils.funcgetConvertExcludedList()
            ' The flag is cleared here and read only after all rows are done, so a value left over
            ' from an earlier run cannot raise the warning below.
            CommonUtils.P_blnConvMaxFlg = False
            ' With no area rows, the grid is not cleared and nothing is logged, but subSetPageList
            ' still runs and the log prompt is still shown.
            If areaInfoDataTable.Rows.Count > 0 Then
                Dim nCnt As Integer

                subClearDataGrid(False)

                ' The start line and the Area/ID/Detail column header are written once, before the
                ' lines for any row.
                subWriteConvlog(strLogFilePath, "Start convert " & vbTab & Date.Now(), False)
                subWriteConvlog(strLogFilePath, "Area" & vbTab & "ID" & vbTab & "Detail", True)

                For nCnt = 0 To areaInfoDataTable.Rows.Count - 1

                    ' Denominator codes "1" to "4" and cstrREGULATION_TYPE_VALUE_99 map to log
                    ' labels, and any other value stays "-". For example, a DENOMINATOR of "2" is
                    ' logged as Material.
                    Dim denominatorStr As String = "-"
                    If "1".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then
                        denominatorStr = "Product"
                    ElseIf "2".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then
                        denominatorStr = "Material"
                    ElseIf "3".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then
                        denominatorStr = "Material(Specific material only)"
                    ElseIf "4".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then
                        denominatorStr = "Parts"
                    ElseIf cstrREGULATION_TYPE_VALUE_99.Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then
                        denominatorStr = "other"
                    End If
                    ' A CONVERT_TYPE of "1" logs Yes and "0" logs No. Anything else logs "-" and
                    ' is then handled by the Else branch below, the same way as "0".
                    Dim convertStr As String = "-"
                    If "1".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("CONVERT_TYPE"))) Then
                        convertStr = "Yes"
                    ElseIf "0".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("CONVERT_TYPE"))) Then
                        convertStr = "No"
                    End If
                    ' Each area row gets two log lines with the same area ID and report ID: a
                    ' caption line and a value line. The extra tab in the value line leaves the
                    ' Area ID Information column empty, so each value falls under its caption.
                    subWriteConvlog(strLogFilePath, funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item(C_AREA_ID)) & vbTab & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("REPORT_ID")) & vbTab & "Area ID Information" & vbTab & "(Chemical_CD)" & vbTab & "(Denominator)" & vbTab & "(Reporting threshold(%))" & vbTab & "(Convert_type)", True)
                    subWriteConvlog(strLogFilePath, funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item(C_AREA_ID)) & vbTab & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("REPORT_ID")) & vbTab & vbTab & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("CHEMICAL_CD")) & vbTab & denominatorStr & vbTab & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("REPORTING_TRESHOLD")) & vbTab & convertStr, True)
                    ' Only rows whose CONVERT_TYPE is exactly "1" go to subConvertYu. Every other
                    ' row is checked for composition data and converted with "Y" or "N".
                    If "1".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("CONVERT_TYPE"))) Then

                        ' A converting row must have a denominator from "1" to "4". Any other
                        ' code, including 99, stops the whole run here, after the rows before it
                        ' have already been converted.
                        If Not "1".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) _
                        AndAlso Not "2".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) _
                        AndAlso Not "3".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) _
                        AndAlso Not "4".Equals(funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("DENOMINATOR"))) Then

                            ' The error log names the row by NS_REPORT_ID, while the conversion
                            ' log above names it by AREA_ID and REPORT_ID.
                            CommonLog.Loggers.Out.Error("報告ID：" & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("NS_REPORT_ID")) & "の規制変換有無が「有」ですが、分母が「製品」または「材料」以外となっています。外部リストの設定を再確認下さい。")
                            CommonUtils.P_FuncMsgDisp("AE00198", 0, "")
                            ' The screen is reset and the method is left at once. This skips the
                            ' end-of-convert log line, subSetPageList and the log prompt, while
                            ' the Finally block still logs the method end.
                            subInitRegulation()
                            Exit Sub
                        End If

                        subConvertYu(areaInfoDataTable.Rows(nCnt))

                    Else  '規制変換なし
                        '組成データの存在チェック
                        Dim qyAreaSubStance() As DataRow = areaSubstanceDataTable.Select("NS_REPORT_ID = '" _
                                                & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item("NS_REPORT_ID")) _
                                                & "' AND AREA_ID='" & funcStrConverToString(areaInfoDataTable.Rows(nCnt).Item(C_AREA_ID)) & "'")

                        'エリア情報には組成なし
                        If IsNothing(qyAreaSubStance) OrElse qyAreaSubStance.Length = 0 Then

                            ' No composition rows exist for this NS_REPORT_ID and AREA_ID pair, so
                            ' the row is converted with "N".
                            subConvertMuOrNoSubtance(areaInfoDataTable.Rows(nCnt), "N")

                        Else
                            'ある場合
                            '組成一覧表情報と同じCASがあるか
                            Dim intIECExistFlag As Integer = 0
                            ' qyIEC holds the ingredient matches for the current substance only.
                            ' intIECExistFlag counts the substances that have at least one match,
                            ' and only whether that count is above zero matters.
                            Dim qyIEC() As DataRow
                            For nC As Integer = 0 To qyAreaSubStance.Length - 1

                                '組成一覧表に既存して、値がある場合 
                                If CommonUtils.strConvertFlg.Equals(funcStrConverToString(qyAreaSubStance(nC).Item("CONVERT_FLAG"))) Then
                                    ' A substance whose CONVERT_FLAG equals
                                    ' CommonUtils.strConvertFlg counts only when the ingredient
                                    ' list has its CAS number on a row whose LR06 use code is not
                                    ' SVHCLR06. Any other substance counts on any CAS match.
                                    qyIEC = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" _
                                                        & funcStrConverToString(qyAreaSubStance(nC).Item("CAS_NO")) _
                                                        & "' AND LR06用途コード<>'" & CommonUtils.SVHCLR06 & "'")
                                Else

                                    qyIEC = DetailDataSet.IngredientInfoDataTable.Select("CAS番号='" _
                                                        & funcStrConverToString(qyAreaSubStance(nC).Item("CAS_NO")) & "' ")

                                End If

                                If Not IsNothing(qyIEC) AndAlso qyIEC.Length > 0 Then
                                    intIECExistFlag += 1
                                End If

                            Next

                            ' Example: with three composition rows where only the second CAS
                            ' number appears in the ingredient list, the count is 1, so the row is
                            ' converted with cstrENTRY_Y. With zero matches the row gets "N".
                            If intIECExistFlag > 0 Then

                                subConvertMuOrNoSubtance(areaInfoDataTable.Rows(nCnt), cstrENTRY_Y)

                            Else
                                subConvertMuOrNoSubtance(areaInfoDataTable.Rows(nCnt), "N")
                            End If
                        End If

                    End If
                Next
                ' This line is reached only when every row has passed the denominator check.
                subWriteConvlog(strLogFilePath, "End convert" & vbTab & Date.Now(), True)
            End If

            'ページ内容を取得する
            subSetPageList(False)
            ' The flag is reset right after the warning, so AW10053 appears at most once per run,
            ' however many rows were converted.
            If CommonUtils.P_blnConvMaxFlg Then
                CommonUtils.P_FuncMsgDisp("AW10053", 0, "") 'メッセージ表示        
                CommonUtils.P_blnConvMaxFlg = False
            End If
            ' Message AI00012 is shown with option 1, and only a reply of 1 opens the log.
            ' Process.Start passes the file path to the shell, which opens it with the program
            ' associated with its file type.
            If CommonUtils.P_FuncMsgDisp("AI00012", 1, "") = 1 Then
                Dim pObj1 As Process = Process.Start(strLogFilePath)
            End If
        Catch ex As Exception
            ' Any exception in the run, including one from a conversion routine, is logged, kept
            ' in CommonUtils.errorContent and reported with AE00210 before the screen is reset.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            CommonUtils.P_FuncMsgDisp("AE00210", 0, "") 'MSG：予期しないエラーが発生しました。
            subInitRegulation()
            Exit Sub
        Finally
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subInitRegulatiojnDataGrid() end")
        End Try

    End Sub

#End Region
#Region " 言語対応  "
    ''' <summary>
    ''' フォーム項目の言語対応の設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        'Loggerクラス
        CommonLog.Loggers.Out.Info("subSetLanguage() start")
        Try
            ' A new language manager is created on every call and replaces any earlier one.
            ' subSetOthersLan uses this instance and creates its own only when comLanguage is
            ' Nothing.
            comLanguage = New CommonLanguageManager
            comLanguage.subTranslateForm(Me)
            subSetOthersLan()
            ' Fonts are applied last, after the control texts, the title and the cached strings
            ' have all been translated.
            CommonUtils.P_SubSetControlFont(Me)

        Catch ex As Exception
            ' Errors are not shown here; they go back to the caller.
            Throw ex
        Finally
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' ControlItem外の部分を、言語変換する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        'Loggerクラス
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        Try
            ' This guard lets the method work when it is called without subSetLanguage having
            ' created the manager first.
            If IsNothing(comLanguage) Then
                comLanguage = New CommonLanguageManager
            End If

            ' All three title parts are looked up by form name and key, with "" as the third
            ' argument.
            Dim strTitle1 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Dim strTitle2 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title2", "")
            Dim strTitle3 As String = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title3", "")

            ' The padding between title parts depends on the language: 47 and 40 spaces for
            ' Japanese and Chinese, 38 and 30 for English, with _strVer appended at the end. Any
            ' other language leaves Me.Text as it was.
            If CommonUtils.P_strLanName.Equals("Japanese") = True Then
                Me.Text = strTitle1 + Space(47) + strTitle2 + Space(40) + strTitle3 + _strVer
            ElseIf CommonUtils.P_strLanName.Equals("English") = True Then
                Me.Text = strTitle1 + Space(38) + strTitle2 + Space(30) + strTitle3 + _strVer
            ElseIf CommonUtils.P_strLanName.Equals("Chinese") = True Then
                Me.Text = strTitle1 + Space(47) + strTitle2 + Space(40) + strTitle3 + _strVer
            End If

            ' strFormName keeps the middle title part alone, without the padding or the version.
            strFormName = strTitle2

            '一覧表に対して処理

            strALL = comLanguage.funcstrTranslatestr(Me.Name, cstrALL, "")
            ' The list labels, the regulation type names and the finalize texts are stored in form
            ' fields, and each is looked up again on every call to this method.
            strYuHyoJi = comLanguage.funcstrTranslatestr(Me.Name, cstrYU_HYOJI, "")
            strYHyoJi = comLanguage.funcstrTranslatestr(Me.Name, cstrY_HYOJI, "")
            strGroup = comLanguage.funcstrTranslatestr(Me.Name, cstrGROUP, "")
            strSubstance = comLanguage.funcstrTranslatestr(Me.Name, cstrSUBSTANCE, "")
            '------------------一覧表END-------------------------

            'REGULATION_NAMEの翻訳を取得
            strRegulationName1 = comLanguage.funcstrTranslatestr(Me.Name, cstrREGULATION_TYPE_NAME_1, "")
            strRegulationName2 = comLanguage.funcstrTranslatestr(Me.Name, cstrREGULATION_TYPE_NAME_2, "")
            strRegulationName99 = comLanguage.funcstrTranslatestr(Me.Name, cstrREGULATION_TYPE_NAME_99, "")

            '結果確定
            strFinalize = comLanguage.funcstrTranslatestr(Me.Name, cstrFINALIZE, "")
            '結果確定の解除
            strReleaseFinalize = comLanguage.funcstrTranslatestr(Me.Name, cstrRELEASEFINALIZE, "")

        Catch ex As Exception
            ' Translation errors are passed on to the caller unchanged in type.
            Throw ex
        Finally
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try

    End Sub

#End Region

#Region " パラメータ設定  "
    ''' <summary>
    ''' パラメータを設定処理
    ''' </summary>
    ''' <param name="pstrVer"></param>
    ''' <param name="strMoveId"></param>
    ''' <remarks></remarks>
    Public Sub subSetPageParams(ByVal pstrVer As String, Optional ByVal strMoveId As String = Nothing, Optional ByVal strAreas As String = Nothing)
        CommonLog.Loggers.Out.Info("subSetPageParams(string, string,string) start")
        ' InitializeComponent is called inside this method, so the form's controls exist only
        ' after it runs. That is why txt_ObjectEria is set further down in the same call.
        Try
            InitializeComponent()
            ' Each argument replaces its stored value only when it is neither Nothing nor empty.
            ' Otherwise the current _strVer, _streParentId or area text is kept.
            If Not (IsNothing(pstrVer)) AndAlso Not String.IsNullOrEmpty(pstrVer) Then
                _strVer = pstrVer
            End If
            '親キー取得する
            If Not (IsNothing(strMoveId)) AndAlso Not String.IsNullOrEmpty(strMoveId) Then
                _streParentId = strMoveId
            End If
            If Not (IsNothing(strAreas)) AndAlso Not String.IsNullOrEmpty(strAreas) Then
                txt_ObjectEria.Text = strAreas
            End If
        Catch ex As Exception
            ' Errors, including any from InitializeComponent, go back to the caller.
            Throw ex
        Finally
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subSetPageParams(string, string,string) end")
        End Try
    End Sub
#End Region

#Region " SQLite用データテーブルの取得処理 "
    ''' <summary>
    ''' M_MATERIAL_LISTのデータを取得します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subGetMaterialList()
        'Loggerクラス
        CommonLog.Loggers.Out.Info("subGetMaterialList() start")
        Dim strSql As New StringBuilder

        Try
            ' A new helper is built from the data path and database name for each load and
            ' assigned to the shared sqlite field, which the Finally block then closes.
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            ' The material query takes no parameters, so an empty array is passed.
            Dim prms() As SQLiteParameter = {}
            With strSql
                .Append("SELECT                           ")
                .Append("   MATERIAL_ID                   ")
                .Append("   ,CLASS_ID                     ")
                .Append("   ,CNV_MATERIAL_IDENTIFICATION  ")
                .Append(" FROM  M_MATERIAL_LIST ")
            End With
            ' The three selected columns are filled into MaterialListDataTable.
            sqlite.subExecuteDataTable(strSql.ToString(), prms, MaterialListDataTable)
        Catch ex As Exception
            Throw ex
        Finally
            ' Closing in Finally releases the connection after success and after an error. The
            ' error itself is passed on to the caller.
            If Not IsNothing(sqlite) Then sqlite.subCloseDB()
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subGetMaterialList() end")
        End Try

    End Sub

    ''' <summary>
    ''' M_AREA_INFOのデータを取得し、データテーブルに格納します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subDtbGetAreaInfo()
        'Loggerクラス
        CommonLog.Loggers.Out.Info("subDtbGetAreaInfo() start")
        Dim strSql As New StringBuilder
        Try

            ' This load opens its own helper in the shared sqlite field and closes it in Finally,
            ' just as the material load does.
            sqlite = New SQLiteDBHelper(CommonUtils.P_strDataPath & CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            Dim prmList As New List(Of SQLiteParameter)
            ' @IecDbVer limits both halves of the union to relation rows for the current IEC
            ' substance list version.
            prmList.Add(New SQLiteParameter("@IecDbVer", CommonUtils.P_IECSubStanceListCurVersion))
            ' The area ID placeholders are added to the same list, so one array binds the version
            ' and every area ID. Both SELECTs reuse the same parameter names, so each value is
            ' bound once.
            Dim strAreaIdParams As String = funcBuildAreaIdParams(prmList)
            Dim prms() As SQLiteParameter = prmList.ToArray()
            With strSql
                .Append("SELECT                             ")
                .Append("   MAI.AREA_ID                     ")
                .Append("   ,MAI.NS_REPORT_ID               ")
                .Append("   ,MAI.SORT_NO                    ")
                .Append("   ,MAI.REPORT_ID                  ")
                .Append("   ,MAI.CHEMICAL_TYPE              ")
                .Append("   ,MAI.CHEMICAL_CD                ")
                .Append("   ,MAI.REGULATION_TYPE            ")
                .Append("   ,MAI.DENOMINATOR                ")
                .Append("   ,MAI.REPORTING_TRESHOLD         ")
                .Append("   ,MAI.CONVERT_TYPE               ")
                .Append("   ,MAI.REGULATION_TYPE            ")

                '言語によって名称をセット
                Select Case CommonUtils.P_strLanName
                    ' The _C, _J or _E columns are chosen by the current language and given fixed
                    ' aliases, so the result has the same column names whatever the language. Any
                    ' other language falls back to English.
                    Case "Chinese"
                        .Append("        ,MAI.REGULATION_NAME_C AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_C AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_C AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_C AS REPORTING_TRESHOLD_NAME ")
                    Case "Japanese"
                        .Append("        ,MAI.REGULATION_NAME_J AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_J AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_J AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_J AS REPORTING_TRESHOLD_NAME ")
                    Case "English"
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                    Case Else
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                End Select

                ' The English report application text is also returned under its own column name,
                ' whatever the language.
                .Append("  ,MAI.REPORT_APP_E AS REPORT_APP_E            ")

                ' The first half returns group rows (CHEMICAL_TYPE 'G') and the second returns
                ' chemical rows ('C'). Each half is an inner join, so an area row with no relation
                ' row for this version is left out.
                .Append("FROM M_AREA_INFO MAI, M_IEC_RELATION MIR       ")
                .Append("WHERE MAI.CHEMICAL_TYPE = 'G'                 ")
                .Append("    AND MAI.AREA_ID IN (" & strAreaIdParams & ") ")
                .Append("    AND MAI.AREA_ID = MIR.AREA_ID             ")
                .Append("    AND MAI.NS_REPORT_ID = MIR.NS_REPORT_ID   ")
                .Append("    AND MAI.REPORT_ID = MIR.REPORT_ID         ")
                .Append("    AND MIR.IEC62474_DB_VER = @IecDbVer ")

                ' UNION ALL keeps every row from both halves without removing duplicates.
                .Append("UNION ALL                          ")

                .Append("SELECT                             ")
                .Append("   MAI.AREA_ID                     ")
                .Append("   ,MAI.NS_REPORT_ID               ")
                .Append("   ,MAI.SORT_NO                    ")
                .Append("   ,MAI.REPORT_ID                  ")
                .Append("   ,MAI.CHEMICAL_TYPE              ")
                .Append("   ,MAI.CHEMICAL_CD                ")
                .Append("   ,MAI.REGULATION_TYPE            ")
                .Append("   ,MAI.DENOMINATOR                ")
                .Append("   ,MAI.REPORTING_TRESHOLD         ")
                .Append("   ,MAI.CONVERT_TYPE               ")
                .Append("   ,MAI.REGULATION_TYPE            ")

                '言語によって名称をセット
                Select Case CommonUtils.P_strLanName
                    Case "Chinese"
                        .Append("        ,MAI.REGULATION_NAME_C AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_C AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_C AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_C AS REPORTING_TRESHOLD_NAME ")
                    Case "Japanese"
                        .Append("        ,MAI.REGULATION_NAME_J AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_J AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_J AS G_OR_C_NAME   ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_J AS REPORTING_TRESHOLD_NAME ")
                    Case "English"
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME     ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                    Case Else
                        .Append("        ,MAI.REGULATION_NAME_E AS REGULATION_NAME  ")
                        .Append("        ,MAI.REPORT_APP_E AS REPORT_APP            ")
                        .Append("        ,MAI.AREA_CHEMICAL_NAME_E AS G_OR_C_NAME     ")
                        .Append("        ,MAI.REPORTING_TRESHOLD_NAME_E AS REPORTING_TRESHOLD_NAME ")
                End Select
                .Append("  ,MAI.REPORT_APP_E AS REPORT_APP_E            ")
                .Append("FROM M_AREA_INFO MAI, M_IEC_RELATION MIR       ")
                .Append("WHERE MAI.CHEMICAL_TYPE = 'C'                 ")
                .Append("    AND MAI.AREA_ID IN (" & strAreaIdParams & ") ")
                .Append("    AND MAI.AREA_ID = MIR.AREA_ID             ")
                .Append("    AND MAI.NS_REPORT_ID = MIR.NS_REPORT_ID   ")
                .Append("    AND MAI.REPORT_ID = MIR.REPORT_ID         ")
                .Append("    AND MIR.IEC62474_DB_VER = @IecDbVer ")
            End With

            ' The helper fills the table it is given, so the rows of an earlier load are dropped first.
            areaInfoDataTable.Clear()
            sqlite.subExecuteDataTable(strSql.ToString(), prms, areaInfoDataTable)


            If areaInfoDataTable.Rows.Count > 0 Then
                ' The sort puts 'G' rows before 'C' rows through the descending CHEMICAL_TYPE,
                ' then orders by chemical code and sort number. For example, (C, X, 1), (G, B, 2)
                ' and (G, A, 5) become G/A/5, G/B/2, C/X/1.
                Dim dr() As DataRow = areaInfoDataTable.Select("", " CHEMICAL_TYPE DESC, CHEMICAL_CD ASC, SORT_NO ASC")
                ' Clone copies the schema without any rows, and ImportRow copies each row in
                ' sorted order. The field then points at the new table, while an empty result
                ' keeps the cleared table.
                Dim tt As DataTable = areaInfoDataTable.Clone
                For i As Integer = 0 To dr.Length - 1
                    tt.ImportRow(dr(i))
                Next
                areaInfoDataTable = tt
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed whether the query succeeds or fails.
            If Not IsNothing(sqlite) Then sqlite.subCloseDB()
            'Loggerクラス
            CommonLog.Loggers.Out.Info("subDtbGetAreaInfo() end")
        End Try
    End Sub

    ''' <summary>
    ''' エリアIDごとにパラメータを追加し、IN句のプレースホルダを返します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Function funcBuildAreaIdParams(ByVal prmList As List(Of SQLiteParameter)) As String
        ' strAreaIds is expected as area IDs joined by "', '" (funcstrArea), so "A01', 'A02" splits into A01 and
        ' A02. Nothing is treated as empty, which still gives one element, so at least one
        ' parameter is always added and the IN list is never empty.
        Dim ids() As String = If(strAreaIds, String.Empty).Split(New String() {"', '"}, StringSplitOptions.None)
        Dim names As New List(Of String)
        For i As Integer = 0 To ids.Length - 1
            ' Names are numbered from zero, so two IDs give @AreaId0 and @AreaId1 and the returned
            ' text "@AreaId0,@AreaId1".
            Dim name As String = "@AreaId" & i.ToString()
            ' Each ID is bound as a parameter value rather than written into the SQL text. It is
            ' added to the caller's list, which the caller then turns into its parameter array.
            prmList.Add(New SQLiteParameter(name, ids(i)))
            names.Add(name)
        Next
        Return String.Join(",", names)
    End Function

#End Region
End Class
