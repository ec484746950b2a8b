' Lets the user pick a material usage and then one material class under it, and hands the choice
' back to the owning A_IngredientInfo form. On load, every row of M_MATERIAL_LIST is read from
' SQLite into mdtbPara, and a copy holding one row per MATERIAL_ID fills the usage list. Picking a
' usage fills the class list with that usage's rows, each shown as CLASS_ID, a tab and the class
' symbol. Names and symbols come from the _C, _J or _E columns according to P_strLanName.
' Selecting a class fills the code and name boxes and enables the selection button, which sends
' the values to the owner and closes the form. Usage and class IDs given to the constructor are
' preselected through the same selection-change handlers.
Option Explicit On

Imports Common
Imports Common.CommonUtils

Public Class A_QualityMaterialSelect

#Region "変数"

    ''' <summary>
    ''' 材質情報取得用SQL
    ''' </summary>
    ''' <remarks></remarks>
    Private Const C_MATERIAL_USE_SQL As String = _
            "SELECT " & _
            " MATERIAL_ID" & _
            ",MATERIAL_APP_NAME_E" & _
            ",  MATERIAL_APP_NAME_J" & _
            ",  MATERIAL_APP_NAME_C" & _
            ",   CLASS_ID" & _
            ", CLASS_SYMBOL_E" & _
            ", CLASS_SYMBOL_J" & _
            ", CLASS_SYMBOL_C" & _
            " FROM " & _
            " M_MATERIAL_LIST  "

    ''' <summary>
    ''' 言語管理
    ''' </summary>
    ''' <remarks></remarks>
    Private comLanguage As CommonLanguageManager

    ''' <summary>
    ''' SQLite操作クラス
    ''' </summary>
    ''' <remarks></remarks>
    Private sqlite As SQLiteDBHelper

    ''' <summary>
    ''' 材料依存関係更新用変数
    ''' </summary>
    ''' <remarks></remarks>
    Private mstrUseId As String = String.Empty
    ''' <summary>
    ''' With mstrUseId, holds the IDs passed to the constructor, which are applied as the initial
    ''' selection when the form loads; an empty value means nothing is preselected.
    ''' </summary>
    Private mstrClassId As String = String.Empty

    ''' <summary>
    ''' Every row of M_MATERIAL_LIST from the last load; the class list is filtered from it by
    ''' MATERIAL_ID.
    ''' </summary>
    Private mdtbPara As New DataTable
    ''' <summary>
    ''' Has the same columns as mdtbPara but only the first row for each MATERIAL_ID; the usage list
    ''' is built from it, and selected usage names are mapped back to IDs through it.
    ''' </summary>
    Private mdtbUseNew As New DataTable

    ''' <summary>
    ''' MATERIAL_ID of the usage last selected in the list, passed to the owner on selection; it
    ''' keeps its previous value when a selected name matches no row.
    ''' </summary>
    Private strUseCd As String = String.Empty
#End Region

#Region "Private function Sub"

    ''' <summary>
    ''' フォームロード処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subLoad() Handles Me.Load
        CommonLog.Loggers.Out.Info("subLoad() start")

        Try
            ' The selection button stays disabled until a class is picked in
            ' subQualityMaterialChanged.
            FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            '
            btn_Selection.Enabled = False

            list_QualityMaterialUse.Items.Clear()
            '画像材料文字設定
            subSetLanguage()

            ' Runs after subSetLanguage so the lists are filled in the display language; it
            ' reloads the data and applies the constructor's IDs, which fires the selection
            ' handlers below.
            subSetQualityMaterialUseYiRan(mstrUseId, mstrClassId)

            lbl_Ver.Text = "Ver." & CommonUtils.P_MaterialMaxVersion

        Catch ex As Exception
            ' Any failure is logged, stored in errorContent and reported with message AE00198; the
            ' helpers below rethrow, so their errors end up here.
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subLoad() end")
        End Try
    End Sub

    ''' <summary>
    ''' 材質用途選択処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subQualityMaterialUse(sender As System.Object, e As System.EventArgs) Handles list_QualityMaterialUse.SelectedIndexChanged
        CommonLog.Loggers.Out.Info("subQualityMaterialUse() start")

        Try
            ' Reached both by user clicks and by the preselection in
            ' subSetQualityMaterialUseYiRan, which sets SelectedItem.
            If Not IsNothing(list_QualityMaterialUse.SelectedItem) Then
                txt_S_QualityMaterialUse.Text = list_QualityMaterialUse.SelectedItem
                ' A new usage invalidates any earlier class choice, so the class boxes are cleared
                ' and the button is disabled until a class is picked again.
                txt_S_ClassCode.Clear()
                txt_S_QualityMaterialName.Clear()
                btn_Selection.Enabled = False
                '
                list_QualityMaterial.Items.Clear()
                '
                Dim strUseText As String = String.Empty
                strUseText = list_QualityMaterialUse.SelectedItem.ToString
                Dim rowTemp() As DataRow
                ' The selected text is a display name, so it is mapped back to an ID through the
                ' name column of the current language. Doubling single quotes keeps the filter
                ' literal valid, e.g. O'Ring becomes 'O''Ring'. If several rows share the name,
                ' the first row's ID wins; for any other P_strLanName, strUseCd is left as it was.
                If CommonUtils.P_strLanName.Equals("Chinese") Then
                    rowTemp = mdtbUseNew.Select("MATERIAL_APP_NAME_C = '" & Replace(strUseText, "'", "''") & "'")
                    If rowTemp.Count > 0 Then
                        strUseCd = rowTemp(0).Item("MATERIAL_ID")
                    End If
                ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                    rowTemp = mdtbUseNew.Select("MATERIAL_APP_NAME_J = '" & Replace(strUseText, "'", "''") & "'")
                    If rowTemp.Count > 0 Then
                        strUseCd = rowTemp(0).Item("MATERIAL_ID")
                    End If
                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    rowTemp = mdtbUseNew.Select("MATERIAL_APP_NAME_E = '" & Replace(strUseText, "'", "''") & "'")
                    If rowTemp.Count > 0 Then
                        strUseCd = rowTemp(0).Item("MATERIAL_ID")
                    End If
                End If
                '
                subMaterialUseClass(strUseCd)
            End If
        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subQualityMaterialUse() end")
        End Try
    End Sub

    ''' <summary>
    ''' 材質選択処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subQualityMaterialChanged(sender As System.Object, e As System.EventArgs) Handles list_QualityMaterial.SelectedIndexChanged
        CommonLog.Loggers.Out.Info("subQualityMaterialChanged() start")

        Try
            'nullチェック
            If Not IsNothing(list_QualityMaterial.SelectedItem) Then
                '
                Dim strTempClass As String = list_QualityMaterial.SelectedItem.ToString
                ' Items are built by subMaterialUseClass as CLASS_ID, tab, symbol, so part 0 is
                ' the class code and part 1 is the symbol shown as the material name; e.g.
                ' "C1<tab>ABC" gives C1 and ABC.
                Dim strArrayTemp() As String = strTempClass.Split(CChar(vbTab))
                txt_S_ClassCode.Text = strArrayTemp(0)
                txt_S_QualityMaterialName.Text = strArrayTemp(1)

                ' The selection button is enabled only here, so it becomes usable once a class has
                ' been chosen.
                btn_Selection.Enabled = True
            End If

        Catch ex As Exception
            errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
            CommonLog.Loggers.Out.Error(ex.ToString)
        Finally
            CommonLog.Loggers.Out.Info("subQualityMaterialChanged() end")
        End Try
    End Sub
    ''' <summary>
    ''' 添加材質依存関係
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSelectionClick(sender As System.Object, e As System.EventArgs) Handles btn_Selection.Click
        CommonLog.Loggers.Out.Info("subSelectionClick() start")
        Try
            '入力チェック
            If String.IsNullOrEmpty(txt_S_ClassCode.Text) _
                OrElse String.IsNullOrEmpty(txt_S_QualityMaterialName.Text) Then
                ' This is hit, for example, when the chosen row's class symbol is empty, because
                ' the split then leaves the name box blank.
                P_FuncMsgDisp("AE00061", 0, "")

            Else
                ' A missing or non-A_IngredientInfo owner makes this line throw, and the catch
                ' below shows AE00198 without closing. The unit passed is always the literal "g",
                ' and strUseCd is the usage ID matched in subQualityMaterialUse.
                CType(Me.Owner, A_IngredientInfo).subSetQualityMaterialFromIAE(txt_S_QualityMaterialUse.Text, txt_S_ClassCode.Text, txt_S_QualityMaterialName.Text, "g", strUseCd)
                Close()
            End If


        Catch ex As Exception
            'アプリケーションログ出力
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
            CommonLog.Loggers.Out.Error(ex.ToString)
        Finally
            CommonLog.Loggers.Out.Info("subSelectionClick() end")
        End Try
    End Sub

    ''' <summary>
    ''' フォームクロ―ズ処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub subCancelClick(sender As System.Object, e As System.EventArgs) Handles btn_Cancel.Click
        CommonLog.Loggers.Out.Info("subCancelClick(Object,EventArgs) start")

        Try

            ' Closes without calling the owner, so nothing chosen here is passed back.
            Me.Close()

        Catch ex As Exception
            CommonLog.Loggers.Out.Error(ex.ToString)
            CommonUtils.errorContent = ex
            P_FuncMsgDisp("AE00198", 0, "")
        Finally
            CommonLog.Loggers.Out.Info("subCancelClick(Object,EventArgs) end")
        End Try
    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal strParamUseId As String, ByVal strParamClassId As String)

        CommonLog.Loggers.Out.Info("New() start")

        Try
            InitializeComponent()
            ' The IDs are only stored here; they are applied in subLoad after the lists are
            ' filled.
            mstrUseId = strParamUseId
            mstrClassId = strParamClassId

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("New() end")
        End Try
    End Sub

    ''' <summary>
    ''' 言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        CommonLog.Loggers.Out.Info("subSetLanguage() start")

        ' Order matters: the form is translated first, then the caption is set, and only then are
        ' fonts fitted, so P_SubSetControlFont sees the final text.
        Try
            '言語設定
            comLanguage = New CommonLanguageManager()

            '通常の項目の言語設定
            comLanguage.subTranslateForm(Me)

            'その他の言語設定は「その他」のユーザコントロールにて行う
            subSetOthersLan()

            '項目の言語の長さに応じてフォントを調整する
            P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub
    ''' <summary>
    ''' 材質原料依存関係（材質の選択、使用）
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetQualityMaterialUseYiRan(ByRef strUseId As String, ByRef strClassId As String)
        CommonLog.Loggers.Out.Info("subSetQualityMaterialUseYiRan() start")
        Try
            ' Reloads the data and appends to the usage list before the ID lookup below; it does
            ' not clear the list, which subLoad does beforehand.
            subMaterialAll(strUseId)
            If Not String.IsNullOrEmpty(strUseId) Then
                Dim strTempUse As String = String.Empty
                Dim arrTempUse() As DataRow

                ' The ID is turned into its display name because the list holds names. Setting
                ' SelectedItem below fires subQualityMaterialUse, which sets strUseCd and fills
                ' the class list.
                If CommonUtils.P_strLanName.Equals("Chinese") Then
                    arrTempUse = mdtbPara.Select("MATERIAL_ID = '" & Replace(strUseId, "'", "''") & "'")
                    If arrTempUse.Count > 0 Then
                        strTempUse = arrTempUse(0).Item("MATERIAL_APP_NAME_C")
                    End If
                ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                    arrTempUse = mdtbPara.Select("MATERIAL_ID = '" & Replace(strUseId, "'", "''") & "'")
                    If arrTempUse.Count > 0 Then
                        strTempUse = arrTempUse(0).Item("MATERIAL_APP_NAME_J")
                    End If
                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    arrTempUse = mdtbPara.Select("MATERIAL_ID = '" & Replace(strUseId, "'", "''") & "'")
                    If arrTempUse.Count > 0 Then
                        strTempUse = arrTempUse(0).Item("MATERIAL_APP_NAME_E")
                    End If
                End If
                list_QualityMaterialUse.SelectedItem = strTempUse
            End If
            If Not String.IsNullOrEmpty(strUseId) Then
                ' A class is preselected only when both IDs are given. The class list is rebuilt
                ' from strUseId directly, so it matches the requested usage even if the name
                ' lookup above found nothing.
                If Not String.IsNullOrEmpty(strClassId) Then
                    '刷新添加材質用途材質依存関係
                    subMaterialUseClass(strUseId)
                    'strClassIdから選択
                    For i = 0 To list_QualityMaterial.Items.Count() - 1
                        ' Compares the CLASS_ID part of each item. The loop does not stop at a
                        ' match, so with duplicate class IDs the last one stays selected. Each
                        ' selection fires subQualityMaterialChanged, which fills the boxes and
                        ' enables the button.
                        Dim TempArray() As String = list_QualityMaterial.Items(i).ToString().Split(CChar(vbTab))
                        If TempArray(0).Equals(strClassId) Then
                            list_QualityMaterial.SelectedIndex = i
                        End If
                    Next
                End If
            End If

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetQualityMaterialUseYiRan() end")
        End Try
    End Sub
    ''' <summary>
    ''' 材質用途を設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subMaterialAll(ByRef strUseId As String)
        CommonLog.Loggers.Out.Info("subMaterialAll() start")

        Try
            'SQLite接続
            sqlite = New SQLiteDBHelper(P_strDataPath & P_strDbName)
            ' The connection is opened on each call and closed in Finally, even when the query
            ' fails.
            sqlite.subOpenDB()

            ' The query has no placeholders, so an empty parameter array is passed.
            Dim para() As SQLite.SQLiteParameter = New SQLite.SQLiteParameter() {}
            '
            mdtbPara = New DataTable()
            sqlite.subExecuteDataTable(C_MATERIAL_USE_SQL, para, mdtbPara)
            '重複を避けるためにDataTableを作成する
            mdtbUseNew = New DataTable
            ' Clone copies the columns but no rows, giving an empty table with the same schema for
            ' the dedup loop.
            mdtbUseNew = mdtbPara.Clone()
            ' A row is imported only when its MATERIAL_ID is not yet in mdtbUseNew, so one row
            ' per usage is kept in first-seen order. Example: IDs A,A,B,A give A,B.
            For i = 0 To mdtbPara.Rows.Count - 1
                ' Row 0 is imported here, so the lookup test below skips it rather than importing
                ' it a second time.
                If i = 0 Then
                    mdtbUseNew.ImportRow(mdtbPara.Rows(i))
                End If
                If mdtbUseNew.Select("MATERIAL_ID = '" & Replace(Convert.ToString(mdtbPara.Rows(i).Item("MATERIAL_ID")), "'", "''") & "'").Length > 0 Then
                    'skip
                Else
                    mdtbUseNew.ImportRow(mdtbPara.Rows(i))
                End If
            Next
            '
            For index As Integer = 0 To mdtbUseNew.Rows.Count() - 1

                ' Adds one list entry per unique usage, in the order of mdtbUseNew, using the name
                ' column for P_strLanName; for any other language nothing is added.
                If CommonUtils.P_strLanName.Equals("Chinese") Then
                    '添加語言簡体化
                    Dim strTempCName As String = String.Empty
                    strTempCName = mdtbUseNew.Rows(index).Item("MATERIAL_APP_NAME_C").ToString
                    list_QualityMaterialUse.Items.Add(strTempCName)

                ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then

                    '添加語言日文
                    Dim strTempJName As String = String.Empty
                    strTempJName = mdtbUseNew.Rows(index).Item("MATERIAL_APP_NAME_J").ToString
                    list_QualityMaterialUse.Items.Add(strTempJName)

                ElseIf CommonUtils.P_strLanName.Equals("English") Then

                    '添加語言英語
                    Dim strTempEName As String = String.Empty
                    strTempEName = mdtbUseNew.Rows(index).Item("MATERIAL_APP_NAME_E").ToString
                    list_QualityMaterialUse.Items.Add(strTempEName)
                End If
            Next

        Catch ex As Exception
            Throw ex
        Finally
            'データベース接続解除
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            CommonLog.Loggers.Out.Info("subMaterialAll() end ")
        End Try
    End Sub
    ''' <summary>
    ''' 材質用途を設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subMaterialUseClass(ByRef strUseId As String)
        CommonLog.Loggers.Out.Info("subMaterialUseClass() start")

        Try


            ' Filters the full table, not mdtbUseNew, so every class row of the usage is listed;
            ' an ID matching no row yields an empty class list.
            Dim arrTempUse() As DataRow = mdtbPara.Select("MATERIAL_ID = '" & Replace(strUseId, "'", "''") & "'")
            'Chinese（簡体字中国語）Japanese（日本語）English（英語）
            list_QualityMaterial.Items.Clear()

            Dim strTempCType As String = String.Empty
            Dim strTempClass As String = String.Empty

            For index As Integer = 0 To arrTempUse.Count() - 1


                ' Each item is CLASS_ID, a tab, then the class symbol in the current language.
                ' subQualityMaterialChanged and the preselection loop split on that tab, so this
                ' format must stay in step with them.
                If CommonUtils.P_strLanName.Equals("Chinese") Then

                    strTempClass = String.Empty
                    strTempClass = arrTempUse(index).Item("CLASS_ID").ToString

                    strTempCType = String.Empty
                    strTempCType = arrTempUse(index).Item("CLASS_SYMBOL_C").ToString()

                    list_QualityMaterial.Items.Add(strTempClass & vbTab & strTempCType)

                ElseIf CommonUtils.P_strLanName.Equals("Japanese") Then
                    strTempClass = String.Empty
                    strTempClass = arrTempUse(index).Item("CLASS_ID").ToString

                    Dim strTempJType As String = String.Empty
                    strTempJType = arrTempUse(index).Item("CLASS_SYMBOL_J").ToString()

                    list_QualityMaterial.Items.Add(strTempClass & vbTab & strTempJType)

                ElseIf CommonUtils.P_strLanName.Equals("English") Then
                    strTempClass = String.Empty
                    strTempClass = arrTempUse(index).Item("CLASS_ID").ToString

                    Dim strTempEType As String = String.Empty
                    strTempEType = arrTempUse(index).Item("CLASS_SYMBOL_E").ToString()

                    list_QualityMaterial.Items.Add(strTempClass & vbTab & strTempEType)
                End If
            Next

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subMaterialUseClass() end ")
        End Try
    End Sub
    ''' <summary>
    ''' その他言語設定関連
    ''' 以下、その他言語に設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        Try
            Dim strTemp As String

            ' The window caption is taken from the translation entry for lbl_Title1 under this
            ' form's name.
            strTemp = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = strTemp

        Catch ex As Exception
            Throw ex
        Finally
            CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub

#End Region

End Class
