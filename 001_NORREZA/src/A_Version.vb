''' <summary>
''' Shows the version of each of the tool's data sets, read from a local SQLite database, in a
''' fixed-size dialog. On Load the form translates its captions and title through subSetLanguage and
''' subSetOthersLan, then calls subSetVersionValue. subSetVersionValue gets its data from
''' funcDtbGetVer, which opens the database, runs C_GET_VER_SQL and closes the connection again. The
''' helpers rethrow their exceptions so that the Load handler logs them and shows message AE00198. A
''' failure part-way leaves some boxes filled and others unchanged.
''' </summary>
Public Class A_Version
    ''' <summary>
    ''' Shared by subSetLanguage and subSetOthersLan; subSetOthersLan creates its own instance when
    ''' this is still Nothing, so it can also be called alone.
    ''' </summary>
    Private comLanguage As Common.CommonLanguageManager

    'バージョン項目名
    Private Const cstrINTEGERATION_VERSION As String = "VER_ALL"
    ''' <summary>
    ''' Each of these names must match a column selected by C_GET_VER_SQL, because
    ''' subSetVersionValue reads row items by these names and an unknown name throws.
    ''' </summary>
    Private Const cstrTOOL_VERSION As String = "VER_TOOL"
    Private Const cstrAREA_VERSION As String = "VER_M_AREA"
    Private Const cstrAREA_INFO_VERSION As String = "VER_M_AREA_INFO"
    Private Const cstrAREA_SUBSTANCE_VERSION As String = "VER_M_AREA_SUBSTANCE"
    Private Const cstrSUBTANCE_VERSION As String = "VER_M_SUBSTANCE"
    Private Const cstrREGULATION_VERSION As String = "VER_M_REGULATION"
    Private Const cstrUSE_LIST_VERSION As String = "VER_M_USE_LIST"
    Private Const cstrQUALITY_MATERIAL_LIST_VERSION As String = "VER_M_MATERIAL_LIST"
    Private Const cstrCONVERT_CAS_VERSION As String = "VER_M_CONV_AIS_CAS"
    Private Const cstrCONVERT_MATERIAL_VERSION As String = "VER_M_CONV_AIS_MATERIAL"
    Private Const cstrIEC62474_SUBSTQANCE_VERSION As String = "VER_SUBSTANCE_LIST"
    Private Const cstrIEC62474_MATERIAL_VERSION As String = "VER_MATERIAL_LIST"
    Private Const cstrSCHEMA_VERSION As String = "VER_XSD"
    Private Const cstrCONV_USE_VERSION As String = "VER_M_CONV_USE"
    Private Const cstrCONV_USE_YN_VERSION As String = "VER_M_CONV_USE_YN"
    Private Const cstrARIA_REGURATION_VERSION As String = "VER_M_ARIA_REGURATION"
    Private Const cstrIEC_RELATION_VERSION As String = "VER_M_IEC_RELATION"
    ''' <summary>
    ''' The subquery finds the largest VER_ALL and the join keeps every row with that value; if two
    ''' rows share the maximum, both are returned and only the first is shown. With VER_ALL values
    ''' 1, 2 and 2, two rows come back.
    ''' </summary>
    Private Const C_GET_VER_SQL As String = " SELECT  MB1.VER_ALL,MB1.VER_TOOL,MB1.VER_M_AREA,MB1.VER_M_AREA_INFO,MB1.VER_M_AREA_SUBSTANCE,MB1.VER_M_SUBSTANCE,MB1.VER_M_REGULATION,MB1.VER_M_USE_LIST,MB1.VER_M_MATERIAL_LIST,MB1.VER_M_CONV_AIS_CAS,MB1.VER_M_CONV_AIS_MATERIAL,MB1.VER_M_CONV_USE,MB1.VER_M_CONV_USE_YN,MB1.VER_M_ARIA_REGURATION,MB1.VER_M_IEC_RELATION,MB1.VER_SUBSTANCE_LIST,MB1.VER_MATERIAL_LIST,MB1.VER_XSD FROM `M_VERSION` MB1, (SELECT MAX(VER_ALL) AS VER_ALL FROM M_VERSION) MB2 WHERE MB1.VER_ALL = MB2.VER_ALL"
    ''' <summary>
    ''' Replaced with a new helper on each funcDtbGetVer call and closed in its Finally, so no
    ''' connection stays open between calls.
    ''' </summary>
    Private sqlite As Common.SQLiteDBHelper
    Private _strVer As String = String.Empty
    Public Property P_strVer() As String
        Get
            Return _strVer
        End Get
        Set(ByVal value As String)
            _strVer = value
        End Set
    End Property

#Region "A_Version_Load"
    ''' <summary>
    ''' A_Version_Load()
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub A_Version_Load() Handles MyBase.Load
        Common.CommonLog.Loggers.Out.Info("A_Version_Load() start")

        Try
            'フォームの定義である事を明確にする
            Me.FormBorderStyle = FormBorderStyle.FixedSingle
            ' With a FixedSingle border and no maximize button the dialog keeps its designed size,
            ' while minimizing is still allowed.
            Me.MaximizeBox = False
            Me.MinimizeBox = True

            '言語設定
            subSetLanguage()

            '履歴情報設定
            subSetVersionValue()

        Catch ex As Exception
            ' Any exception from the language or version steps ends here: it is logged, stored in
            ' CommonUtils.errorContent for the message routine and reported as AE00198, and the
            ' form still opens.
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("A_Version_Load() end")
        End Try

    End Sub
#End Region

#Region "Window 閉じる"

    ''' <summary>
    ''' Window　閉じる
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Common.CommonLog.Loggers.Out.Info("btn_Cancel_Click() start")

        Try

            '直前の画面に戻る
            Me.Close()

        Catch ex As Exception
            ' Same error reporting as the Load handler, so a failure while closing is shown to the
            ' user rather than escaping the event.
            Common.CommonLog.Loggers.Out.Error(ex.ToString)
            Common.CommonUtils.errorContent = ex
            Common.CommonUtils.P_FuncMsgDisp("AE00198")
        Finally
            Common.CommonLog.Loggers.Out.Info("btn_Cancel_Click() end")
        End Try
    End Sub
#End Region

#Region "履歴情報設定"
    ''' <summary>
    ''' Subsystem Version取得
    ''' </summary>
    ''' <remarks>Subsystem Version取得処理</remarks>
    Public Sub subSetVersionValue()
        Common.CommonLog.Loggers.Out.Info("subSetVersionValue() start")

        ' Replaced by the table that funcDtbGetVer returns.
        Dim dtSubsystem As New DataTable

        Try

            'MAXのバージョン取得
            dtSubsystem = funcDtbGetVer()

            'MAXのバージョンを画面にセットする
            If dtSubsystem.Rows.Count > 0 Then
                ' Only the first row is read; when M_VERSION is empty no row exists and every box
                ' keeps its designer text.
                Dim dr As DataRow = dtSubsystem.Rows(0)

                ' Each column is checked for DBNull separately, so a NULL version leaves that one
                ' box unchanged instead of stopping the other assignments.
                If Not (IsDBNull(dr.Item(cstrINTEGERATION_VERSION))) Then
                    Me.txt_IntegrationVer.Text = dr.Item(cstrINTEGERATION_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrAREA_VERSION))) Then
                    Me.txt_AreaVer.Text = dr.Item(cstrAREA_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrAREA_INFO_VERSION))) Then
                    Me.txt_AreaInfoVer.Text = dr.Item(cstrAREA_INFO_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrAREA_SUBSTANCE_VERSION))) Then
                    Me.txt_AreaSubstanceVer.Text = dr.Item(cstrAREA_SUBSTANCE_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrSUBTANCE_VERSION))) Then
                    Me.txt_SubstanceVer.Text = dr.Item(cstrSUBTANCE_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrREGULATION_VERSION))) Then
                    Me.txt_RegulationVer.Text = dr.Item(cstrREGULATION_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrUSE_LIST_VERSION))) Then
                    Me.txt_UseListVer.Text = dr.Item(cstrUSE_LIST_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrQUALITY_MATERIAL_LIST_VERSION))) Then
                    Me.txt_QualityMaterialListVer.Text = dr.Item(cstrQUALITY_MATERIAL_LIST_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrCONVERT_CAS_VERSION))) Then
                    Me.txt_ConvCasVer.Text = dr.Item(cstrCONVERT_CAS_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrCONVERT_MATERIAL_VERSION))) Then
                    Me.txt_ConvMaterialVer.Text = dr.Item(cstrCONVERT_MATERIAL_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrCONV_USE_VERSION))) Then
                    Me.txt_ConvUseVer.Text = dr.Item(cstrCONV_USE_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrCONV_USE_YN_VERSION))) Then
                    Me.txt_ConvUseYNVer.Text = dr.Item(cstrCONV_USE_YN_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrARIA_REGURATION_VERSION))) Then
                    Me.txt_AreaRegurationVer.Text = dr.Item(cstrARIA_REGURATION_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrIEC_RELATION_VERSION))) Then
                    Me.txt_IECRelationVer.Text = dr.Item(cstrIEC_RELATION_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrIEC62474_SUBSTQANCE_VERSION))) Then
                    Me.txt_IEC62474SubstanceVer.Text = dr.Item(cstrIEC62474_SUBSTQANCE_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrIEC62474_MATERIAL_VERSION))) Then
                    Me.txt_IEC62474MaterialVer.Text = dr.Item(cstrIEC62474_MATERIAL_VERSION).ToString()
                End If

                If Not (IsDBNull(dr.Item(cstrSCHEMA_VERSION))) Then
                    Me.txt_SchemaVer.Text = dr.Item(cstrSCHEMA_VERSION).ToString()
                End If

            End If

        Catch ex As Exception
            ' Passed up to A_Version_Load, which reports it; callers of this public method from
            ' elsewhere must handle it themselves.
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetVersionValue() end")
        End Try
    End Sub
#End Region

#Region "MAXのバージョン取得Function"
    ''' <summary>
    ''' MAXのバージョン取得Function
    ''' </summary>
    ''' <returns>MAXのバージョンを返す</returns>
    ''' <remarks></remarks>
    Private Function funcDtbGetVer() As DataTable
        Common.CommonLog.Loggers.Out.Info("funcDtbGetVer() start")

        Dim dtSubsystem As New DataTable
        ' Assigning the empty table before the Try means the Finally log line can call ToString on
        ' the return value even when opening or querying fails.
        funcDtbGetVer = dtSubsystem

        Try
            ' The path is a plain concatenation, so P_strDataPath must already end with a
            ' directory separator for the database name to land in that folder.
            sqlite = New Common.SQLiteDBHelper(Common.CommonUtils.P_strDataPath & Common.CommonUtils.P_strDbName)
            sqlite.subOpenDB()
            ' The query has no placeholders, so an empty parameter array is passed.
            Dim params() As System.Data.SQLite.SQLiteParameter = New System.Data.SQLite.SQLiteParameter() {}
            'MAXのバージョン取得
            sqlite.subExecuteDataTable(C_GET_VER_SQL, params, dtSubsystem)
            funcDtbGetVer = dtSubsystem
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure, so the connection is closed before the result is
            ' returned or the exception leaves the method.
            If sqlite IsNot Nothing Then
                sqlite.subCloseDB()
            End If
            Common.CommonLog.Loggers.Out.Info("funcDtbGetVer() end RETURN=" & funcDtbGetVer.ToString)
        End Try
    End Function
#End Region

#Region "言語設定"
    ''' <summary>
    ''' 言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub subSetLanguage()
        Common.CommonLog.Loggers.Out.Info("subSetLanguage() start")

        Try
            ' subTranslateForm works on the controls of this form, and subSetOthersLan runs after
            ' it, so the title it sets is the one that stays.
            comLanguage = New Common.CommonLanguageManager
            comLanguage.subTranslateForm(Me)
            subSetOthersLan()

            ' Fonts are applied after all texts are translated, so every control carries its final
            ' text when its font changes.
            Common.CommonUtils.P_SubSetControlFont(Me)
        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetLanguage() end")
        End Try
    End Sub

    ''' <summary>
    ''' 言語設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub subSetOthersLan()
        Common.CommonLog.Loggers.Out.Info("subSetOthersLan() start")

        Try
            ' Lets this method run even when subSetLanguage has not created the manager.
            If IsNothing(comLanguage) Then
                comLanguage = New Common.CommonLanguageManager
            End If

            'タイトル
            Dim lblTitleSubsystemVersion As String
            ' The lookup key is this form's Name together with the label key "lbl_Title1", so
            ' renaming the form changes which translation is found.
            lblTitleSubsystemVersion = comLanguage.funcstrTranslatestr(Me.Name, "lbl_Title1", "")
            Me.Text = lblTitleSubsystemVersion

        Catch ex As Exception
            Throw ex
        Finally
            Common.CommonLog.Loggers.Out.Info("subSetOthersLan() end")
        End Try
    End Sub
#End Region

End Class
